''' <summary>
''' Lets the user pick one of two meter kinds and a part number before a meter window opens. Each
''' radio button enables only its own list. OK stores the chosen list index in iM200PartNumberIndex
''' or iM300PartNumberIndex, shows the M200 or C300 form, then closes this form, while any other
''' close ends the application.
''' </summary>
Public Class SelectMeter
    ''' <summary>
    ''' Stays 0 until OK succeeds; FormClosing reads it to decide whether closing ends the
    ''' application.
    ''' </summary>
    Dim butOKClicked As Byte


    Private Sub SelectMeter_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'close the application if courtesy form is closed; Application.Exit closes this form again,
        'so it is called only once
        If butOKClicked = 0 And e.CloseReason <> CloseReason.ApplicationExitCall Then
            Application.Exit()
        End If
    End Sub

    Private Sub SelectMeter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ButtonOK.Focus()
        butOKClicked = 0
        M300Button.Checked = True
        M300Button.Enabled = True
        ComboM200.Enabled = False
        ' Preselects the eighth M300 entry and the first M200 entry, so OK works without any
        ' choice.
        ComboM300.SelectedIndex = 7
        ComboM200.SelectedIndex = 0
    End Sub

    Private Sub INGButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles M200Button.CheckedChanged
        If (M200Button.Checked = True) Then
            ComboM200.Enabled = True
        Else
            ComboM200.Enabled = False
        End If

    End Sub

    Private Sub THOButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles M300Button.CheckedChanged
        If (M300Button.Checked = True) Then
            ComboM300.Enabled = True
        Else
            ComboM300.Enabled = False
        End If

    End Sub

    Private Sub ButtonOK_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ButtonOK.KeyPress
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' Ignores OK when the list for the checked button has no selection; with M200 unchecked,
        ' the M300 list is checked.
        If (M200Button.Checked = True AndAlso ComboM200.SelectedIndex < 0) OrElse (M200Button.Checked = False AndAlso ComboM300.SelectedIndex < 0) Then
            Exit Sub
        End If
        ' Set before Me.Close below, otherwise the closing handler would exit the application just
        ' after the new form is shown.
        butOKClicked = 1
        If (M200Button.Checked = True) Then
            iM200PartNumberIndex = CByte(ComboM200.SelectedIndex)
            Dim f1 As New M200
            f1.Show()
            Me.Close()
        Else
            iM300PartNumberIndex = CByte(ComboM300.SelectedIndex)
            Dim f1 As New C300
            f1.Show()
            Me.Close()
        End If

    End Sub
End Class
