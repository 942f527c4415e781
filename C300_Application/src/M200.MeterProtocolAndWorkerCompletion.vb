' Drives a transmitter over USB HID from a Windows form. Background jobs send or read settings as
' short ASCII commands: each command goes out as an output report, and the reply arrives as an
' input report whose text lands in sLastString. A set command is repeated until the reply starts
' with "OK" and is then read back with its get command. CommandText, GetCommandString,
' CorrectString and sLastString are shared between these methods, so only one exchange may run at
' a time. When the background worker finishes, the BWID job number decides which panel is
' refreshed and, during a full send or get, which section's handler runs next, so the sections go
' out in a fixed chain. The form also sends raw typed commands, prints the calibration text,
' confirms closing and fills the relay choice lists.
Partial Public Class M200
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Its parameters match the argument list that ReadingInputNew passes to the Read methods of
    ''' both input report classes, with the buffer and the two flags passed by reference so the
    ''' callee can fill them.
    ''' </summary>
    Private Delegate Sub ReadInputReportDelegate(ByVal readHandle As Integer, ByVal hidHandle As Integer, ByVal writeHandle As Integer, ByRef myDeviceDetected As Boolean, ByRef readBuffer() As Byte, ByRef success As Boolean)

#End Region

    ''' <summary>
    ''' Runs on the BWSendMode worker and pushes the measurement settings one parameter at a time.
    ''' Each step loads the shared command strings and then calls SendParameterNew, which reads
    ''' them. Progress is a plain step count, not a percentage: 21 steps on a single-channel unit,
    ''' and 26 when b2ChannelM200 adds one sensor-type step and four channel-assignment steps.
    ''' </summary>
    Private Sub BWSendMeasurementSetup()
        Dim iProgress As Byte
        Dim iResult As Byte

        ' Set before the first command goes out and not cleared by this method.
        DisMeasurementFlag = True
        iProgress = 0

        ' The command text is the key, "=" and the value, so sensor type 2 gives "S0200=2". G0200
        ' is what CheckParameterNew sends once the set is acknowledged. SendParameterNew only
        ' tests whether CorrectString equals "OK", so the value after "=" here is not compared.
        CommandText = "S0200=" & iSensorType(0).ToString()
        GetCommandString = "G0200"
        CorrectString = "G0200=" & (iSensorType(0) + 1).ToString()
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        ' The step number goes straight into NewProgressBar.Value, so the bar's Maximum must be at
        ' least the last step number, which is 26 for a two-channel unit.
        BWSendMode.ReportProgress(iProgress)

        ' The second sensor type is sent only on two-channel units.
        If b2ChannelM200 Then
            CommandText = "S0201=" & iSensorType(1).ToString()
            GetCommandString = "G0201"
            CorrectString = "G0201=" & (iSensorType(1) + 1).ToString()
            iResult = SendParameterNew()
            iProgress = iProgress + 1
            BWSendMode.ReportProgress(iProgress)
        End If

        ' Assigns a measurement to each of the four channels, sent only on two-channel units.
        If b2ChannelM200 Then
            CommandText = "S0300=" & iMeasurementOnChannel(0).ToString()
            GetCommandString = "G0300"
            CorrectString = "G0300=" & iMeasurementOnChannel(0).ToString()
            iResult = SendParameterNew()
            iProgress = iProgress + 1
            BWSendMode.ReportProgress(iProgress)

            CommandText = "S0301=" & iMeasurementOnChannel(1).ToString()
            GetCommandString = "G0301"
            CorrectString = "G0301=" & iMeasurementOnChannel(1).ToString()
            iResult = SendParameterNew()
            iProgress = iProgress + 1
            BWSendMode.ReportProgress(iProgress)

            CommandText = "S0302=" & iMeasurementOnChannel(2).ToString()
            GetCommandString = "G0302"
            CorrectString = "G0302=" & iMeasurementOnChannel(2).ToString()
            iResult = SendParameterNew()
            iProgress = iProgress + 1
            BWSendMode.ReportProgress(iProgress)

            CommandText = "S0303=" & iMeasurementOnChannel(3).ToString()
            GetCommandString = "G0303"
            CorrectString = "G0303=" & iMeasurementOnChannel(3).ToString()
            iResult = SendParameterNew()
            iProgress = iProgress + 1
            BWSendMode.ReportProgress(iProgress)
        End If

        ' Mode and range are each padded to two digits, so mode 3 with range 12 gives "S0400=0312"
        ' and the device always gets a four-digit value.
        CommandText = "S0400=" & aModeB.ToString("d2") & aRangeB.ToString("d2")
        GetCommandString = "G0400"
        CorrectString = "G0400="
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        BWSendMode.ReportProgress(iProgress)

        CommandText = "S0401=" & bModeB.ToString("d2") & bRangeB.ToString("d2")
        GetCommandString = "G0401"
        CorrectString = "G0401="
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        BWSendMode.ReportProgress(iProgress)

        CommandText = "S0402=" & cModeB.ToString("d2") & cRangeB.ToString("d2")
        GetCommandString = "G0402"
        CorrectString = "G0402="
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        BWSendMode.ReportProgress(iProgress)

        CommandText = "S0403=" & dModeb.ToString("d2") & dRangeB.ToString("d2")
        GetCommandString = "G0403"
        CorrectString = "G0403="
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        BWSendMode.ReportProgress(iProgress)

        ' The blocks that follow each send four values, indexes 0 to 3, with the same pattern:
        ' compensation mode, linear compensation value, averaging mode and display resolution.
        CommandText = "S0A00=" & iCompMode(0).ToString()
        GetCommandString = "G0A00"
        CorrectString = "G0A00="
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        BWSendMode.ReportProgress(iProgress)

        CommandText = "S0A01=" & iCompMode(1).ToString()
        GetCommandString = "G0A01"
        CorrectString = "G0A01="
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        BWSendMode.ReportProgress(iProgress)

        CommandText = "S0A02=" & iCompMode(2).ToString()
        GetCommandString = "G0A02"
        CorrectString = "G0A02="
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        BWSendMode.ReportProgress(iProgress)

        CommandText = "S0A03=" & iCompMode(3).ToString()
        GetCommandString = "G0A03"
        CorrectString = "G0A03="
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        BWSendMode.ReportProgress(iProgress)

        ' The fixed en-US culture with "f2" gives a period decimal and two places whatever the
        ' PC's regional settings, so 1.5 becomes "1.50" rather than "1,50".
        CommandText = "S0B00=" & dCompLinearValue(0).ToString("f2", New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G0B00"
        CorrectString = "G0B00="
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        BWSendMode.ReportProgress(iProgress)

        CommandText = "S0B01=" & dCompLinearValue(1).ToString("f2", New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G0B01"
        CorrectString = "G0B01="
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        BWSendMode.ReportProgress(iProgress)

        CommandText = "S0B02=" & dCompLinearValue(2).ToString("f2", New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G0B02"
        CorrectString = "G0B02="
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        BWSendMode.ReportProgress(iProgress)

        CommandText = "S0B03=" & dCompLinearValue(3).ToString("f2", New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G0B03"
        CorrectString = "G0B03="
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        BWSendMode.ReportProgress(iProgress)

        CommandText = "S0500=" & iAvgMode(0).ToString()
        GetCommandString = "G0500"
        CorrectString = "G0500="
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        BWSendMode.ReportProgress(iProgress)

        CommandText = "S0501=" & iAvgMode(1).ToString()
        GetCommandString = "G0501"
        CorrectString = "G0501="
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        BWSendMode.ReportProgress(iProgress)

        CommandText = "S0502=" & iAvgMode(2).ToString()
        GetCommandString = "G0502"
        CorrectString = "G0502="
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        BWSendMode.ReportProgress(iProgress)

        CommandText = "S0503=" & iAvgMode(3).ToString()
        GetCommandString = "G0503"
        CorrectString = "G0503="
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        BWSendMode.ReportProgress(iProgress)

        CommandText = "S0E00=" & iDisplayResolution(0).ToString()
        GetCommandString = "G0E00"
        CorrectString = "G0E00="
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        BWSendMode.ReportProgress(iProgress)

        CommandText = "S0E01=" & iDisplayResolution(1).ToString()
        GetCommandString = "G0E01"
        CorrectString = "G0E01="
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        BWSendMode.ReportProgress(iProgress)

        CommandText = "S0E02=" & iDisplayResolution(2).ToString()
        GetCommandString = "G0E02"
        CorrectString = "G0E02="
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        BWSendMode.ReportProgress(iProgress)

        CommandText = "S0E03=" & iDisplayResolution(3).ToString()
        GetCommandString = "G0E03"
        CorrectString = "G0E03="
        iResult = SendParameterNew()
        iProgress = iProgress + 1
        BWSendMode.ReportProgress(iProgress)
    End Sub

    ''' <summary>
    ''' The worker reports a step count, which is used here directly as the bar value, so it must
    ''' not exceed NewProgressBar.Maximum or the assignment throws.
    ''' </summary>
    Private Sub BWSendMode_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BWSendMode.ProgressChanged
        NewProgressBar.Value = e.ProgressPercentage
    End Sub

#Region "C300_Form_control"

    ''' <summary>
    ''' Only M200 sessions ask for confirmation. OK also asks a running worker to cancel; Cancel
    ''' keeps the form open.
    ''' </summary>
    Private Sub C300_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If bIsM200 = True Then
            Dim result As Integer = MessageBox.Show("DO NOT FORGET TO SAVE THE CONFIGURATION!" & Chr(13) & "Are you sure you want to exit?", "SAVE TRANSMITTER CONFIGURATION", _
                 MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If result = DialogResult.OK Then	  '用户点击了“确定”按钮
                If BWSendMode.IsBusy Then
                    BWSendMode.CancelAsync()
                End If
            Else
                e.Cancel = True	 '用户点击了“取消”按钮
            End If
        End If

    End Sub

    ''' <summary>
    ''' Closing this form ends the whole application, not just this window.
    ''' </summary>
    Private Sub C300_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        System.Windows.Forms.Application.Exit()
    End Sub

#End Region

    ''' <summary>
    ''' Sends CommandText up to five times until a reply starts with "OK". Unless CorrectString is
    ''' just "OK", it then reads the value back through CheckParameterNew. Returns 0, or 1 after
    ''' five replies that do not start with "OK", each followed by a 200 ms pause, or after five
    ''' read-backs that fail.
    ''' </summary>
    Private Function SendParameterNew() As Byte
        Dim i As Byte
        Dim iResult As Byte
        iResult = 0
        i = 0
        ' i counts failed attempts. Setting it to 5 ends the loop after a verified read-back while
        ' iResult stays 0.
        Do While (i <= 4)
            SendandReadNew()
            ' Only the first two characters of the reply are tested, so "OK" followed by anything
            ' counts as an acknowledgement.
            If Mid(sLastString, 1, 2) = "OK" Then
                If CorrectString = "OK" Then
                    iResult = 0
                    SendParameterNew = iResult
                    Exit Function
                Else

                    Dim ii As Byte
                    ' CheckParameterNew replaces CommandText with GetCommandString, so callers
                    ' must set CommandText again before the next parameter, as
                    ' BWSendMeasurementSetup does.
                    ii = CheckParameterNew()
                    If ii = 1 Then
                        i = i + 1
                        If i = 5 Then
                            iResult = 1
                        End If
                    Else
                        i = 5
                    End If
                End If
            Else
                i = i + 1
                ' A reply that is not an acknowledgement waits 200 ms before the next attempt. A
                ' failed read-back gets no pause here, though CheckParameterNew pauses between its
                ' own attempts.
                System.Threading.Thread.Sleep(200)
                If i = 5 Then
                    iResult = 1
                End If
            End If

        Loop
        SendParameterNew = iResult
    End Function

    ''' <summary>
    ''' Builds one output report from CommandText and writes it to the device. Byte 0 is report ID
    ''' 0, byte 1 is 2, byte 2 holds the command length, and the ASCII text starts at byte 3;
    ''' "G0200" gives 0, 2, 5 and then five characters in bytes 3 to 7. The command plus three
    ''' header bytes must fit in OutputReportByteLength. Exceptions go to HandleException and
    ''' Success is not returned, so callers judge the outcome only from the reply.
    ''' </summary>
    Private Sub WritingOutputNew()

        Dim MyASCIIEncoding As New System.Text.ASCIIEncoding()

        Dim i As Integer
        Dim OutputReportBuffer() As Byte
        Dim Success As Boolean
        Dim StringBytes() As Byte
        Dim Report As Hid.OutputReportViaControlTransfer
        Dim HIDReport As Hid.OutputReport

        Try
            Success = False


            ' A handle of -1 means the device is not open. Nothing is written then, and
            ' sLastString keeps its previous value.
            If ((ReadHandle <> -1) And (WriteHandle <> -1)) Then
                If (MyHID.Capabilities.OutputReportByteLength > 0) Then
                    ReDim OutputReportBuffer(MyHID.Capabilities.OutputReportByteLength - 1)

                    OutputReportBuffer(0) = &H0
                    OutputReportBuffer(1) = &H2

                    ' The length and text are added only when the report has room past the two
                    ' header bytes.
                    If (UBound(OutputReportBuffer) > 1) Then


                        OutputReportBuffer(2) = CByte(CommandText.Length)

                        StringBytes = MyASCIIEncoding.GetBytes(CommandText)
                        For i = 1 To CommandText.Length
                            OutputReportBuffer(i + 2) = StringBytes(i - 1)
                        Next i
                    End If

                    ' On Windows XP the write goes through the control-transfer report class;
                    ' other systems use the plain output report class.
                    If IsWindowsXP Then
                        Report = New Hid.OutputReportViaControlTransfer
                        Success = Report.Write(OutputReportBuffer, WriteHandle)
                    Else
                        HIDReport = New Hid.OutputReport
                        Success = HIDReport.Write(OutputReportBuffer, WriteHandle)
                    End If


                End If

            End If
        Catch ex As Exception
            HandleException(Me.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' One request-and-reply exchange, with the reply ending up in sLastString. On the non-XP path,
    ''' a 50 ms pause gives the device time to answer before the input report is read.
    ''' </summary>
    Private Sub SendandReadNew()
        WritingOutputNew()
        If Not IsWindowsXP Then
            System.Threading.Thread.Sleep(50)
        End If
        ReadingInputNew()
    End Sub


    ''' <summary>
    ''' Reads one input report and turns the text it carries into sLastString. The text starts at
    ''' byte 1 and runs until the first zero or 0x14 byte, and the index where the scan stopped is
    ''' passed as the byte count. For example, with "O" and "K" in bytes 1 and 2 and a zero in byte
    ''' 3, the scan stops at 3 and three bytes from index 1 are decoded. Callers compare only a
    ''' prefix with Mid, so the trailing byte does not change their checks. If the read fails,
    ''' sLastString is left as it was, so an earlier reply can be tested again.
    ''' </summary>
    Private Sub ReadingInputNew()

        Dim InputReportBuffer() As Byte
        Dim ReadBuffer() As Byte
        Dim Success As Boolean
        Dim Report As Hid.InputReportViaControlTransfer
        Dim indexArrayReceived As Byte
        Dim sst As String
        Dim HIDReport As Hid.InputReport
        Dim indexArraySaved As Byte

        Try

            Success = False

            If ((ReadHandle <> -1) And (WriteHandle <> -1)) Then
                Success = False

                If (MyHID.Capabilities.InputReportByteLength > 0) Then
                    ReDim InputReportBuffer(MyHID.Capabilities.InputReportByteLength - 1)
                    ReDim ReadBuffer(MyHID.Capabilities.InputReportByteLength - 1)

                    ' The XP path reads through the control-transfer class; otherwise the plain
                    ' input report class is used, and both paths apply the same scan.
                    If IsWindowsXP Then
                        Report = New Hid.InputReportViaControlTransfer
                        Report.Read(ReadHandle, HIDHandle, WriteHandle, MyDeviceDetected, InputReportBuffer, Success)

                        If (Success = True) Then
                            For indexArrayReceived = 1 To CByte(InputReportBuffer.Length - 1)
                                If (InputReportBuffer(indexArrayReceived) <> &H0) AndAlso (InputReportBuffer(indexArrayReceived) <> &H14) Then
                                    ReadBuffer(indexArrayReceived) = InputReportBuffer(indexArrayReceived)
                                Else
                                    Exit For
                                End If
                            Next indexArrayReceived
                            sst = System.Text.Encoding.ASCII.GetString(InputReportBuffer, 1, indexArrayReceived)
                            sLastString = sst

                        End If
                    Else
                        HIDReport = New Hid.InputReport
                        HIDReport.Read(ReadHandle, HIDHandle, WriteHandle, MyDeviceDetected, InputReportBuffer, Success)
                        If (Success = True) Then
                            For indexArraySaved = 1 To CByte(InputReportBuffer.Length - 1)
                                If (InputReportBuffer(indexArraySaved) <> &H0) AndAlso (InputReportBuffer(indexArraySaved) <> &H14) Then
                                    ReadBuffer(indexArraySaved) = InputReportBuffer(indexArraySaved)
                                Else
                                    Exit For
                                End If
                            Next indexArraySaved
                            sst = System.Text.Encoding.ASCII.GetString(InputReportBuffer, 1, indexArraySaved)
                            sLastString = sst


                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(Me.Name, ex)
        End Try

    End Sub


    ''' <summary>
    ''' Sends CommandText as it stands up to four times, 150 ms apart, until the reply begins with
    ''' CommandText and "=". Returns 0 on a match and 1 after four misses. Only six characters are
    ''' compared, which fits five-character commands such as "G0200", whose echo starts "G0200=".
    ''' </summary>
    Private Function GetParameterNew() As Byte
        Dim i As Byte
        Dim iResult As Byte
        Dim CmdText As String
        iResult = 0
        i = 0
        CmdText = CommandText & "="
        Do While (i <= 3)
            SendandReadNew()
            If Mid(sLastString, 1, 6) = CmdText Then 'the first part of the echo response is equal 
                i = 4
            Else
                i = i + 1
                System.Threading.Thread.Sleep(150)
                If i = 4 Then
                    iResult = 1
                End If
            End If
        Loop
        GetParameterNew = iResult
    End Function

    ''' <summary>
    ''' Sends GetCommandString up to five times, 200 ms apart, and returns 0 once the reply starts
    ''' with that key and "=", otherwise 1. It leaves CommandText set to GetCommandString. Only the
    ''' six-character prefix is matched, so any value after "=" passes.
    ''' </summary>
    Private Function CheckParameterNew() As Byte
        Dim i As Byte
        Dim iResult As Byte
        Dim CmdText As String
        iResult = 0
        CommandText = GetCommandString
        i = 0
        CmdText = CommandText & "="

        Do While (i <= 4)
            SendandReadNew()
            If (Mid(sLastString, 1, 6) = CmdText) Then 'the first part of the echo response is equal with the correct string
                iResult = 0
                i = 5
            Else
                i = i + 1
                System.Threading.Thread.Sleep(200)
                If i = 5 Then
                    iResult = 1
                End If
            End If
        Loop
        CheckParameterNew = iResult
    End Function
	
    ''' <summary>
    ''' Handles the end of every background job, with BWID naming the job; send and get jobs pair up
    ''' as 4/5, 6/7, 8/9, 0/1 and so on to 24/25. Each case restores its button colour, and get jobs
    ''' also refresh their panel. When getOrsendALL is set, the next section's click handler is
    ''' called, giving the chain channel, pH, DO, measurement, alarm, display, analog output,
    ''' setpoint, relay, system, hold. The worker is no longer busy while this event runs, so it can
    ''' be started again here.
    ''' </summary>
    Private Sub BWSendMode_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BWSendMode.RunWorkerCompleted

        ' Cleared first; the cases that start another job set it again.
        bLoadingAndSending = False

        Select Case (BWID)

            Case 4
                channel_send.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    ' pH comes next when either sensor type list is at index 0, DO when either is
                    ' at index 3, otherwise measurement. pH is tested first, so a unit with pH on
                    ' one channel and DO on the other goes to pH, and case 6 then moves on to DO.
                    If chasensortype.SelectedIndex = 0 OrElse chbsensortype.SelectedIndex = 0 Then
                        phsend_Click(phsend, New System.EventArgs)
                    Else
                        If chasensortype.SelectedIndex = 3 OrElse chbsensortype.SelectedIndex = 3 Then
                            dosend_Click(dosend, New System.EventArgs)
                        Else
                            msend_Click(msend, New System.EventArgs)
                        End If

                    End If

                End If

            Case 5
                channel_get.BackColor = System.Drawing.SystemColors.Control
                DisplayChannelSetup()
                If (getOrsendALL = True) Then
                    If chasensortype.SelectedIndex = 0 OrElse chbsensortype.SelectedIndex = 0 Then
                        phget_Click(phget, New System.EventArgs)
                    Else

                        If chasensortype.SelectedIndex = 3 OrElse chbsensortype.SelectedIndex = 3 Then
                            doget_Click(doget, New System.EventArgs)
                            ' Right after the DO or measurement read is requested in a full read,
                            ' these controls are disabled; the measurement branch disables a
                            ' longer list.
                            chbip.Enabled = False
                            chbstc.Enabled = False
                            chbphbuffer.Enabled = False
                            chbdrift.Enabled = False
                            chbphmt.Enabled = False
                            chbpht.Enabled = False
                        Else
                            mget_Click(mget, New System.EventArgs)
                            chbip.Enabled = False
                            chbstc.Enabled = False
                            chbphbuffer.Enabled = False
                            chbdrift.Enabled = False
                            chbphmt.Enabled = False
                            chbpht.Enabled = False
                            chbsalinity.Enabled = False
                            chbhumidity.Enabled = False
                            btmpressure.Enabled = False
                            batmunit.Enabled = False
                            bpropressure.Enabled = False
                            bprounit.Enabled = False
                        End If
                    End If


                End If
            Case 6
                phsend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    ' Unlike cases 4, 5 and 7, this test reads iChaSensorSelected and
                    ' iChbSensorSelected instead of the sensor type lists.
                    If iChaSensorSelected = 3 OrElse iChbSensorSelected = 3 Then
                        dosend_Click(dosend, New System.EventArgs)
                    Else
                        msend_Click(msend, New System.EventArgs)
                    End If

                End If
            Case 7
                phget.BackColor = System.Drawing.SystemColors.Control
                DisplayPHSetup()
                If (getOrsendALL = True) Then
                    If chasensortype.SelectedIndex = 3 OrElse chbsensortype.SelectedIndex = 3 Then
                        doget_Click(doget, New System.EventArgs)
                    Else
                        mget_Click(mget, New System.EventArgs)
                        ' Same disabling as the measurement branch in case 5, limited to the
                        ' salinity, humidity and pressure controls.
                        chbsalinity.Enabled = False
                        chbhumidity.Enabled = False
                        btmpressure.Enabled = False
                        batmunit.Enabled = False
                        bpropressure.Enabled = False
                        bprounit.Enabled = False
                    End If
                End If

            Case 8
                dosend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    msend_Click(msend, New System.EventArgs)
                End If
            Case 9
                doget.BackColor = System.Drawing.SystemColors.Control
                DisplayDOSetup()
                If (getOrsendALL = True) Then
                    mget_Click(mget, New System.EventArgs)
                End If
            Case 0
                msend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    alarmsend_Click(alarmsend, New System.EventArgs)
                End If
            Case 1
                mget.BackColor = System.Drawing.SystemColors.Control
                DisplayMeasurementSetup()
                If (getOrsendALL = True) Then
                    alarmget_Click(alarmget, New System.EventArgs)
                End If
            Case 10
                alarmsend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    dispsend_Click(dispsend, New System.EventArgs)
                End If
            Case 11
                alarmget.BackColor = System.Drawing.SystemColors.Control
                DisplayAlarmCleanSetup()
                If (getOrsendALL = True) Then
                    dispget_Click(dispget, New System.EventArgs)
                End If
            Case 12
                dispsend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    aoutsend_Click(aoutsend, New System.EventArgs)
                End If
            Case 13
                dispget.BackColor = System.Drawing.SystemColors.Control
                DisplayDisplaySetup()
                If (getOrsendALL = True) Then
                    aoutget_Click(aoutget, New System.EventArgs)
                End If
            Case 14
                aoutsend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    SPSend_Click(SPSend, New System.EventArgs)
                End If
            Case 15
                aoutget.BackColor = System.Drawing.SystemColors.Control
                DisplayAnalogSetup()
                If (getOrsendALL = True) Then
                    SPGet_Click(SPGet, New System.EventArgs)
                End If
            Case 18
                SPSend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    relaysend_Click_1(relaysend, New System.EventArgs)
                End If
            Case 19
                SPGet.BackColor = System.Drawing.SystemColors.Control
                DisplaySetpointSetup()

                If (getOrsendALL = True) Then
                    relayget_Click1(relayget, New System.EventArgs)
                End If

            Case 16
                relaysend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    syssend_Click(syssend, New System.EventArgs)
                End If
            Case 17
                relayget.BackColor = System.Drawing.SystemColors.Control
                DisplayRelaySetup()
                If (getOrsendALL = True) Then
                    sysget_Click(sysget, New System.EventArgs)
                End If
            Case 20
                syssend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    holdsend_Click(holdsend, New System.EventArgs)
                End If
            Case 21
                sysget.BackColor = System.Drawing.SystemColors.Control
                DisplaySystemSetup()
                If (getOrsendALL = True) Then
                    holdget_Click(holdget, New System.EventArgs)
                End If
            Case 22

                ' Hold is the last send section. Clearing the chain flag lets the block after the
                ' Select reset the status text and hide the progress bar.
                holdsend.BackColor = System.Drawing.SystemColors.Control
                getOrsendALL = False
                NewProgressBar.Visible = False
            Case 23
                holdget.BackColor = System.Drawing.SystemColors.Control
                DisplayHoldSetup()
                ' After the hold read, the calibration data is read as job 26 with a 60-step bar.
                ' getOrsendALL stays set, so the reset block after the Select is skipped until job
                ' 26 completes.
                NewProgressBar.Maximum = 60
                NewProgressBar.Value = 0
                BWID = 26
                bLoadingAndSending = True
                BWSendMode.RunWorkerAsync()
                StatusBarPanel1.Text = "Get Calibration Setup"
            Case 24
                pidsend.BackColor = System.Drawing.SystemColors.Control
                getOrsendALL = False
                NewProgressBar.Visible = False
            Case 25
                pidget.BackColor = System.Drawing.SystemColors.Control
                DisplayPIDSetup()
                ' Same follow-up as case 23, started here after the PID read.
                NewProgressBar.Maximum = 60
                NewProgressBar.Value = 0
                BWID = 26
                bLoadingAndSending = True
                BWSendMode.RunWorkerAsync()
                StatusBarPanel1.Text = "Get Calibration Setup"

            Case 26
                ' Shows the calibration data and ends the chain by clearing the flag and hiding
                ' the bar.
                DisplayMeterCalibrationData()


                getOrsendALL = False
                NewProgressBar.Visible = False
            Case 27
                ' Jobs 27 and 28 do not chain; they only hand their results to the status display
                ' or the data-logging routine.
                DisplayMeterStatus()
            Case 28
                Dataloging()
        End Select


        ' Runs after every job outside a full chain, unless a further job was just started, and
        ' resets the busy flag, status text and progress bar.
        If getOrsendALL = False AndAlso Not BWSendMode.IsBusy Then
            bLoadingAndSending = False
            StatusBarPanel1.Text = ""
            System.Threading.Thread.Sleep(30)
            NewProgressBar.Value = 0
            NewProgressBar.Visible = False
        End If




    End Sub

#Region "Print"

    ''' <summary>
    ''' Does nothing while the worker runs or a transfer is flagged. Otherwise it prepares the
    ''' calibration text and opens the preview, whose rendering calls PrintDocument2_PrintPage.
    ''' </summary>
    Private Sub butPrintCal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butPrintCal.Click


        If BWSendMode.IsBusy Then Exit Sub
        If bLoadingAndSending Then
            MsgBox("Transmitter is busy. Please wait.")
            Exit Sub
        End If

        Try
            CreateMeterCalString()
            PPreviewDialog1.Document = PrintDocument2


            PPreviewDialog1.ShowDialog()
        Catch ex As Exception
            MsgBox("The printing operation failed" & Chr(13) & Chr(10) & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Draws all of sMeterCal in acellm's font on one page, starting at the top-left margin.
    ''' HasMorePages is False, so text longer than one page is cut off rather than continued.
    ''' </summary>
    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage

        Dim MyBottomMargin As Integer
        Dim MyLeftMargin As Integer
        Dim MyRightMargin As Integer
        Dim MyTopMargin As Integer
        Dim Printfont As System.Drawing.Font = acellm.Font
        Dim PrintableHeight As Integer
        Dim PrintableWidth As Integer

        Try

            With PrintDocument2.DefaultPageSettings.Margins
                MyLeftMargin = .Left
                MyRightMargin = .Right
                MyTopMargin = .Top
                MyBottomMargin = .Bottom
            End With

            With PrintDocument2.DefaultPageSettings
                PrintableHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
                PrintableWidth = .PaperSize.Width - .Margins.Left - .Margins.Right


            End With

            e.Graphics.DrawString(sMeterCal, Printfont, System.Drawing.Brushes.Black, MyLeftMargin, MyTopMargin)
            e.HasMorePages = False

        Catch ex As Exception
            MsgBox("The printing operation failed" & Chr(13) & Chr(10) & ex.Message)
        End Try
    End Sub
#End Region

#Region "Load"

    ''' <summary>
    ''' Ignored while the worker is busy; otherwise starts an external browser process with a fixed
    ''' page.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If BWSendMode.IsBusy Then Exit Sub
        System.Diagnostics.Process.Start("IExplore", "http://www.vendor.example/pro")

    End Sub

    ''' <summary>
    ''' Masks both password boxes and disables the file, print, reset, comment and every section
    ''' send and get button, so none of them can be used until they are enabled again.
    ''' </summary>
    Private Sub DisableReadOnlyControls()

        masterpass.PasswordChar = "*"c
        userpass.PasswordChar = "*"c
        saveFile.Enabled = False
        readFile.Enabled = False
        sendall.Enabled = False
        getall.Enabled = False
        butPrint.Enabled = False


        channel_send.Enabled = False
        channel_get.Enabled = False
        phsend.Enabled = False
        phget.Enabled = False
        dosend.Enabled = False

        doget.Enabled = False

        msend.Enabled = False
        mget.Enabled = False

        alarmsend.Enabled = False
        alarmget.Enabled = False


        syssend.Enabled = False
        sysget.Enabled = False

        dispsend.Enabled = False
        dispget.Enabled = False

        aoutsend.Enabled = False
        aoutget.Enabled = False

        SPSend.Enabled = False
        SPGet.Enabled = False

        relaysend.Enabled = False
        relayget.Enabled = False

        holdsend.Enabled = False
        holdget.Enabled = False

        pidsend.Enabled = False
        pidget.Enabled = False

        cbSaveComments.Enabled = False
        datalogbutton.Enabled = False

        SendButton.Enabled = False
        savecomments.Enabled = False
        ButSysReset.Enabled = False
        metercalreset.Enabled = False
        aoutcalreset.Enabled = False
        butPrintCal.Enabled = False
    End Sub

    ''' <summary>
    ''' Sends one typed command synchronously on the UI thread, so the form is unresponsive during
    ''' the write, the pause and the read. The text comes from sTextFromKeyBoard, built by
    ''' messages_KeyPress, not from the text box contents.
    ''' </summary>
    Private Sub ButSendCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSendCommand.Click
        Dim ex As Exception


        If BWSendMode.IsBusy Then Exit Sub
        If MyDeviceDetected = False Then Exit Sub
        If sTextFromKeyBoard = "" Then
            Exit Sub
        End If


        ' Only the first character is checked. It must be A, D, F, G, O, R, S or Y; anything else
        ' is reported in the message box and discarded.
        If (sTextFromKeyBoard(0) <> "A") AndAlso (sTextFromKeyBoard(0) <> "D") AndAlso (sTextFromKeyBoard(0) <> "F") AndAlso (sTextFromKeyBoard(0) <> "G") AndAlso _
        (sTextFromKeyBoard(0) <> "O") AndAlso (sTextFromKeyBoard(0) <> "R") AndAlso (sTextFromKeyBoard(0) <> "S") AndAlso (sTextFromKeyBoard(0) <> "Y") Then

            messages.Text = messages.Text & "Invalid Command" & Chr(13) & Chr(10)
            sTextFromKeyBoard = ""
            Exit Sub
        End If
        Try

            ButSendCommand.Enabled = False
            CommandText = sTextFromKeyBoard
            SendandReadNew()

            ' The reply is appended on a new line after whatever the user typed into the box.
            messages.AppendText(Chr(13) & Chr(10) & sLastString)
            messages.ScrollToCaret()
            sTextFromKeyBoard = ""
            ButSendCommand.Enabled = True

        Catch ex

            HandleException(Me.Name, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Collects typed characters into sTextFromKeyBoard, with Enter the one key not added. The
    ''' buffer is cleared only after a send or a rejected command.
    ''' </summary>
    Private Sub messages_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles messages.KeyPress
        If (e.KeyChar = Chr(13)) Then
        Else
            sTextFromKeyBoard = sTextFromKeyBoard & e.KeyChar

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds both relay choice lists for the selected mode. Mode 0 offers relays 1 or 3 and 2 or
    ''' 4; mode 1 offers only 3 and 4. The blank first entry allows no relay, and any other index
    ''' leaves both lists empty. Clearing first also drops the previous selections.
    ''' </summary>
    Private Sub relaymode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles relaymode.SelectedIndexChanged
        firstrelay.Items.Clear()
        secondrelay.Items.Clear()
        Select Case relaymode.SelectedIndex
            Case 0
                firstrelay.Items.AddRange(New Object() {" ", "1", "3"})
                secondrelay.Items.AddRange(New Object() {" ", "2", "4"})
            Case 1
                firstrelay.Items.AddRange(New Object() {" ", "3"})
                secondrelay.Items.AddRange(New Object() {" ", "4"})
        End Select

    End Sub
End Class
