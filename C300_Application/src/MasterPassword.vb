Public Class MasterPassword
    Dim butOKClicked As Byte


    Private Sub MasterPassword_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'close the application if the password form is closed; Application.Exit closes this form
        'again, so it is called only once (Mono's Application.Exit has no guard of its own)
        If butOKClicked = 0 And e.CloseReason <> CloseReason.ApplicationExitCall Then
            Application.Exit()
        End If
    End Sub

    Private Sub MasterPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        butOKClicked = 0
        LabelMessage.Text = ""
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim iEntered As Integer

        If TextBoxPassword.Text = "" Then
            LabelMessage.Text = "Please enter the password"
            Exit Sub
        End If

        '//compare the entry with the password read from the transmitter
        Try
            iEntered = Convert.ToInt32(TextBoxPassword.Text)
        Catch ex As Exception
            iEntered = -1
        End Try
        If iEntered <> iPasswordValue Then
            LabelMessage.Text = "Wrong password"
            Exit Sub
        End If

        '//full access
        LockStatus = 0
        OpenMeterWindow()
    End Sub

    Private Sub ButtonReadOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReadOnly.Click
        ' LockStatus stays 1, so the configuration window opens read only.
        OpenMeterWindow()
    End Sub

    Private Sub OpenMeterWindow()
        ' Must be set before Me.Close, or FormClosing sees 0 and exits the application instead of
        ' opening the configuration window.
        butOKClicked = 1
        If Not bM200orM300 Then
            Dim C300Wnd As New C300
            C300Wnd.Show()
        Else
            Dim M200Wnd As New M200
            M200Wnd.Show()
        End If
        Me.Close()
    End Sub
End Class
