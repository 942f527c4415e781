' Translates unit letters in setpoint strings into unit codes, starts the background send and get
' jobs for the setpoint and pH setups, and works out the meter model from a part-number string.
' All four button handlers share one guard, bLoadingAndSending, which stops a new job while one is
' running. They also share one BackgroundWorker, BWSendMode, and BWID must be set before it starts
' so the worker knows which job to run. CheckPartNumber sets constants.iMeterModelNumber. The
' handlers then use that model number to decide whether a pH job runs and how large the progress
' bar's range is.
Imports System
Imports System.Math
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports System.ComponentModel

Partial Public Class C300
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Checks the string for unit letters in a fixed order, K, M, u, m, n, k, Z, z, t, and returns
    ''' the code of the first letter found, so the order decides ties; a string holding both "M" and
    ''' "m" returns 4, not 1. An empty string, or one with none of the letters, falls through to 2.
    ''' </summary>
    Private Function BWCheckUnitForSPValue(ByVal tempstring As String) As Integer
        Dim intValue As Integer
        ' InStr returns the 1-based position of the letter, or 0 when it is absent, and the If
        ' treats any nonzero position as True.
        intValue = InStr(tempstring, "K")
        If (intValue) Then
            BWCheckUnitForSPValue = 3
            Exit Function
        End If
        intValue = InStr(tempstring, "M")
        If (intValue) Then
            BWCheckUnitForSPValue = 4
            Exit Function
        End If
        intValue = InStr(tempstring, "u")
        If (intValue) Then
            BWCheckUnitForSPValue = 0
            Exit Function
        End If
        intValue = InStr(tempstring, "m")
        If (intValue) Then
            BWCheckUnitForSPValue = 1
            Exit Function
        End If
        intValue = InStr(tempstring, "n")
        If (intValue) Then
            BWCheckUnitForSPValue = 5
            Exit Function
        End If
        intValue = InStr(tempstring, "k")
        If (intValue) Then
            BWCheckUnitForSPValue = 6
            Exit Function
        End If
        intValue = InStr(tempstring, "Z")
        If (intValue) Then
            BWCheckUnitForSPValue = 7
            Exit Function
        End If
        intValue = InStr(tempstring, "z")
        If (intValue) Then
            BWCheckUnitForSPValue = 8
            Exit Function
        End If
        intValue = InStr(tempstring, "t")
        If (intValue) Then
            BWCheckUnitForSPValue = 9
            Exit Function
        End If
        BWCheckUnitForSPValue = 2  ' PPM

    End Function


    ''' <summary>
    ''' Uses the same letter order and codes as BWCheckUnitForSPValue, and also writes the number
    ''' into sender.text: the characters from position 7 up to just before the unit letter. For
    ''' "ABCDEF25.0u" the "u" is at 11, so the text becomes Mid(s, 7, 4) = "25.0" and the result is
    ''' 0. The unit letter is expected after the six-character prefix; a letter at position 7 gives
    ''' empty text. sender is late bound and must have a Text property.
    ''' </summary>
    Private Function CheckUnitForSPValue(ByVal sender As Object, ByVal tempstring As String) As Integer
        Dim intValue As Integer            ' Looking for PPB  or ppb, I don't remember which I saw.
        intValue = InStr(tempstring, "K")
        If (intValue) Then
            sender.text = Mid(tempstring, 7, intValue - 7)
            CheckUnitForSPValue = 3
            Exit Function
        End If
        intValue = InStr(tempstring, "M")
        If (intValue) Then
            sender.text = Mid(tempstring, 7, intValue - 7)
            CheckUnitForSPValue = 4
            Exit Function
        End If
        intValue = InStr(tempstring, "u")
        If (intValue) Then
            sender.text = Mid(tempstring, 7, intValue - 7)
            CheckUnitForSPValue = 0
            Exit Function
        End If
        intValue = InStr(tempstring, "m")
        If (intValue) Then
            sender.text = Mid(tempstring, 7, intValue - 7)
            CheckUnitForSPValue = 1
            Exit Function
        End If
        intValue = InStr(tempstring, "n")
        If (intValue) Then
            sender.text = Mid(tempstring, 7, intValue - 7)
            CheckUnitForSPValue = 5
            Exit Function
        End If
        intValue = InStr(tempstring, "k")
        If (intValue) Then
            sender.text = Mid(tempstring, 7, intValue - 7)
            CheckUnitForSPValue = 6
            Exit Function
        End If
        intValue = InStr(tempstring, "Z")
        If (intValue) Then
            sender.text = Mid(tempstring, 7, intValue - 7)
            CheckUnitForSPValue = 7
            Exit Function
        End If
        intValue = InStr(tempstring, "z")
        If (intValue) Then
            sender.text = Mid(tempstring, 7, intValue - 7)
            CheckUnitForSPValue = 8
            Exit Function
        End If
        intValue = InStr(tempstring, "t")
        If (intValue) Then
            sender.text = Mid(tempstring, 7, intValue - 7)
            CheckUnitForSPValue = 9
            Exit Function
        End If
        ' With no unit letter, the text is taken as a fixed eight characters starting at position
        ' 7.
        sender.text = Mid(tempstring, 7, 8)
        CheckUnitForSPValue = 2  ' PPM
    End Function
    ''' <summary>
    ''' Returns at once when no device is detected or a job is already running. Otherwise it sets
    ''' the busy flag before any work, so a second click cannot start another job. This handler
    ''' never clears the flag.
    ''' </summary>
    Private Sub SPSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SPSend.Click
        If Not MyDeviceDetected Then Exit Sub
        If bLoadingAndSending Then Exit Sub

        bLoadingAndSending = True

        ' The light green tint marks this button as the one whose job is running.
        SPSend.BackColor = Color.FromArgb(192, 255, 192)
        ' Repaints the form now, so the tint shows before the checks in CheckSetpointSetupData run
        ' on this thread.
        Me.Update()

        CheckSetpointSetupData()

        NewProgressBar.Visible = True
        ' The progress range depends on the model: 48 for model 5, 36 for models 1, 2, 7, 8 and
        ' 15, and 24 for every other model.
        If constants.iMeterModelNumber = 5 Then
            NewProgressBar.Maximum = 48
        ElseIf (constants.iMeterModelNumber = 1 OrElse constants.iMeterModelNumber = 2 OrElse constants.iMeterModelNumber = 7 OrElse constants.iMeterModelNumber = 8 OrElse constants.iMeterModelNumber = 15) Then
            NewProgressBar.Maximum = 36
        Else
            NewProgressBar.Maximum = 24
        End If

        NewProgressBar.Value = 0
        ' The worker reads BWID to choose its job (18 means send setpoint setup), so it must be
        ' set before RunWorkerAsync. RunWorkerAsync raises InvalidOperationException if the worker
        ' is already busy, and the flag check above keeps a second click from reaching it.
        BWID = 18
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send Setpoint Setup"

    End Sub


    ''' <summary>
    ''' Works like SPSend_Click but runs job 19 to read the setup back. It clears the setpoint
    ''' controls first, so a failed read does not leave old values that look current.
    ''' </summary>
    Private Sub SPGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SPGet.Click

        If Not MyDeviceDetected Then Exit Sub
        If bLoadingAndSending Then Exit Sub
        SPGet.BackColor = Color.FromArgb(192, 255, 192)

        bLoadingAndSending = True

        ClearSetpointControl()

        NewProgressBar.Visible = True
        ' Uses the same model-based progress range as the send handler: 48, 36 or 24.
        If constants.iMeterModelNumber = 5 Then
            NewProgressBar.Maximum = 48
        ElseIf (constants.iMeterModelNumber = 1 OrElse constants.iMeterModelNumber = 2 OrElse constants.iMeterModelNumber = 7 OrElse constants.iMeterModelNumber = 8 OrElse constants.iMeterModelNumber = 15) Then
            NewProgressBar.Maximum = 36
        Else
            NewProgressBar.Maximum = 24
        End If
        NewProgressBar.Value = 0
        BWID = 19
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Get Setpoint Setup"
    End Sub


    ''' <summary>
    ''' Only models 2, 3, 8, 9, 14 and 15 have a pH setup. For any other model the click does
    ''' nothing: no flag, no tint, no progress bar.
    ''' </summary>
    Private Sub phsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles phsend.Click

        If Not MyDeviceDetected Then Exit Sub
        If bLoadingAndSending Then Exit Sub
        If constants.iMeterModelNumber = 2 OrElse constants.iMeterModelNumber = 8 OrElse constants.iMeterModelNumber = 3 _
        OrElse constants.iMeterModelNumber = 9 OrElse constants.iMeterModelNumber = 14 OrElse constants.iMeterModelNumber = 15 Then
            bLoadingAndSending = True
            phsend.BackColor = Color.FromArgb(192, 255, 192)
            CheckpHSetupData()
            NewProgressBar.Visible = True
            NewProgressBar.Value = 0
            ' Models 2, 8 and 15 get twice the progress range of models 3, 9 and 14 (12 against
            ' 6).
            If (constants.iMeterModelNumber = 2 OrElse constants.iMeterModelNumber = 8 OrElse constants.iMeterModelNumber = 15) Then
                NewProgressBar.Maximum = 12
            Else
                NewProgressBar.Maximum = 6
            End If
            ' Job 6 sends the pH setup. CheckpHSetupData runs first on this thread, before the
            ' worker starts.
            BWID = 6
            BWSendMode.RunWorkerAsync()
            StatusBarPanel1.Text = "Send pH Setup"
        End If
    End Sub
    ''' <summary>
    ''' Mirrors phsend_Click but runs job 7 to read the pH setup, after clearing the pH controls.
    ''' </summary>
    Private Sub phget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles phget.Click

        If Not MyDeviceDetected Then Exit Sub
        If bLoadingAndSending Then Exit Sub

        If constants.iMeterModelNumber = 2 OrElse constants.iMeterModelNumber = 8 OrElse constants.iMeterModelNumber = 3 _
            OrElse constants.iMeterModelNumber = 9 OrElse constants.iMeterModelNumber = 14 OrElse constants.iMeterModelNumber = 15 Then

            phget.BackColor = Color.FromArgb(192, 255, 192)
            bLoadingAndSending = True
            ClearpHControl()
            bLoadingAndSending = True
            NewProgressBar.Visible = True
            NewProgressBar.Value = 0

            If (constants.iMeterModelNumber = 2 OrElse constants.iMeterModelNumber = 8 OrElse constants.iMeterModelNumber = 15) Then
                NewProgressBar.Maximum = 12
            Else
                NewProgressBar.Maximum = 6
            End If

            BWID = 7
            BWSendMode.RunWorkerAsync()
            StatusBarPanel1.Text = "Get pH Setup"
        Else
            bLoadingAndSending = False
            NewProgressBar.Value = 0
            NewProgressBar.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' Sets the model number and part-number index from the part number in sLastString. It first
    ''' assumes an M300 with ISMForQuadalor 1. Only a string matching no branch clears bIsM300, and
    ''' then both constants keep their earlier values.
    ''' </summary>
    Private Sub CheckPartNumber()
        bIsM300 = True
        ISMForQuadalor = 1
        ' Characters 9 to 12 of sLastString are matched against each known number. In each branch
        ' the first number is the current one and the second is the older one, and they get
        ' different part-number indexes. For example, "1305" gives model 5 and index 17, while
        ' "1315" gives model 5 and index 19.
        If Mid(sLastString, 9, 4) = "1306" OrElse Mid(sLastString, 9, 4) = "1316" Then
            constants.iMeterModelNumber = 2
            If Mid(sLastString, 9, 4) = "1306" Then
                constants.iM300PartNumberIndex = 3 ' Represents  0301306
            Else
                constants.iM300PartNumberIndex = 7 ' OLD, represents  0301316
            End If
        ElseIf Mid(sLastString, 9, 4) = "1293" OrElse Mid(sLastString, 9, 4) = "1292" Then
            constants.iMeterModelNumber = 8
            If Mid(sLastString, 9, 4) = "1293" Then
                constants.iM300PartNumberIndex = 15 ' Represents  1301293
            Else
                constants.iM300PartNumberIndex = 11 ' OLD, represents  1301292
            End If
        ElseIf Mid(sLastString, 9, 4) = "1305" OrElse Mid(sLastString, 9, 4) = "1315" Then
            constants.iMeterModelNumber = 5
            If Mid(sLastString, 9, 4) = "1305" Then
                constants.iM300PartNumberIndex = 17 ' Represents  0301305
            Else
                constants.iM300PartNumberIndex = 19 ' OLD, represents  0301315
            End If
            ' Models 5 and 4 also switch the form to tab 6 and turn on the flow data-log type,
            ' starting at its first entry. No other branch changes the UI.
            TabC300.SelectedIndex = 6  ' Select the dataflog Page.
            flowdatalogtype.Enabled = True
            flowdatalogtype.SelectedIndex = 0
        ElseIf Mid(sLastString, 9, 4) = "1304" OrElse Mid(sLastString, 9, 4) = "1314" Then
            constants.iMeterModelNumber = 1
            If Mid(sLastString, 9, 4) = "1304" Then
                constants.iM300PartNumberIndex = 2  ' Represents  0301304
            Else
                constants.iM300PartNumberIndex = 6  ' OLD, represents  0301314
            End If

        ElseIf Mid(sLastString, 9, 4) = "1303" OrElse Mid(sLastString, 9, 4) = "1313" Then
            constants.iMeterModelNumber = 3
            If Mid(sLastString, 9, 4) = "1303" Then
                constants.iM300PartNumberIndex = 1 ' Represents  0301303
            Else
                constants.iM300PartNumberIndex = 5 ' OLD, represents  0301313
            End If

        ElseIf Mid(sLastString, 9, 4) = "1289" OrElse Mid(sLastString, 9, 4) = "1286" Then
            constants.iMeterModelNumber = 9
            If Mid(sLastString, 9, 4) = "1289" Then
                constants.iM300PartNumberIndex = 12  ' Represents  4301289
            Else
                constants.iM300PartNumberIndex = 8 ' OLD, represents  4301286
            End If

        ElseIf Mid(sLastString, 9, 4) = "4302" OrElse Mid(sLastString, 9, 4) = "4312" Then
            constants.iMeterModelNumber = 4
            If Mid(sLastString, 9, 4) = "4302" Then
                constants.iM300PartNumberIndex = 16    ' Represents  3304302
            Else
                constants.iM300PartNumberIndex = 18    ' OLD, represents  3304312
            End If
            ' Same tab switch and data-log setup as the model 5 branch.
            TabC300.SelectedIndex = 6
            flowdatalogtype.Enabled = True
            flowdatalogtype.SelectedIndex = 0
        ElseIf Mid(sLastString, 9, 4) = "2301" OrElse Mid(sLastString, 9, 4) = "2311" Then
            constants.iMeterModelNumber = 0
            If Mid(sLastString, 9, 4) = "2301" Then
                constants.iM300PartNumberIndex = 0  ' Represents  0302301
            Else
                constants.iM300PartNumberIndex = 4  ' OLD, represents  0302311
            End If

        ElseIf Mid(sLastString, 9, 4) = "1291" OrElse Mid(sLastString, 9, 4) = "1288" Then
            constants.iMeterModelNumber = 6
            If Mid(sLastString, 9, 4) = "1291" Then
                constants.iM300PartNumberIndex = 14  ' Represents  1301291
            Else
                constants.iM300PartNumberIndex = 10 ' OLD, represents  1301288
            End If

        ElseIf Mid(sLastString, 9, 4) = "1290" OrElse Mid(sLastString, 9, 4) = "1287" Then
            constants.iMeterModelNumber = 12
            If Mid(sLastString, 9, 4) = "1290" Then
                constants.iM300PartNumberIndex = 13  ' Represents  0301290
            Else
                constants.iM300PartNumberIndex = 9 ' OLD, represents  0301287
            End If

        ElseIf Mid(sLastString, 9, 4) = "0301" OrElse Mid(sLastString, 9, 4) = "0311" Then
            ' These codes share model 14 with the "52121354" branch below, but they keep
            ' ISMForQuadalor at 1, while that branch sets it to 0.
            constants.iMeterModelNumber = 14
            If Mid(sLastString, 9, 4) = "0301" Then
                constants.iM300PartNumberIndex = 20  ' Represents  5212135401
            Else
                constants.iM300PartNumberIndex = 22  ' OLD, represents  5212135501
            End If

        ElseIf Mid(sLastString, 9, 4) = "0302" OrElse Mid(sLastString, 9, 4) = "0312" Then
            constants.iMeterModelNumber = 15
            If Mid(sLastString, 9, 4) = "0302" Then
                constants.iM300PartNumberIndex = 21  ' Represents  5212135601
            Else
                constants.iM300PartNumberIndex = 23  ' OLD, represents  5212135701
            End If

        ElseIf Mid(sLastString, 5, 8) = "52121354" OrElse Mid(sLastString, 5, 8) = "52121355" Then
            ' These branches compare the eight characters from position 5 and set ISMForQuadalor to
            ' 0. Their characters 9 to 12, 1354 to 1357, match no earlier branch.
            constants.iMeterModelNumber = 14
            ISMForQuadalor = 0
            ' Characters 9 to 12 decide the index. "1354" gives 24, and anything else that reached
            ' this branch, which can only be "1355", gives 26.
            If Mid(sLastString, 9, 4) = "1354" Then
                constants.iM300PartNumberIndex = 24 ' Represents  52121354
            Else
                constants.iM300PartNumberIndex = 26 ' OLD, represents  52121355
            End If

        ElseIf Mid(sLastString, 5, 8) = "52121356" OrElse Mid(sLastString, 5, 8) = "52121357" Then
            constants.iMeterModelNumber = 15
            ISMForQuadalor = 0
            ' Same split as the branch above: "1356" gives 25, and "1357" falls to 27.
            If Mid(sLastString, 9, 4) = "1356" Then
                constants.iM300PartNumberIndex = 25 ' Represents  52121356
            Else
                constants.iM300PartNumberIndex = 27 ' OLD, represents  52121357
            End If

        Else
            bIsM300 = False
        End If

    End Sub
End Class
