' Drives a text command exchange with the meter over USB HID and uses it to send and load the
' alarm and clean settings. WritingOutputNew packs CommandText into an output report,
' ReadingInputNew puts the reply text into sLastString, and SendandReadNew pairs the two.
' GetParameterNew, SendParameterNew and CheckParameterNew wrap that pair in retry loops that match
' reply prefixes. Callers reach these only through shared fields: CommandText, GetCommandString
' and CorrectString are set before each call and the reply is taken from sLastString, so two
' exchanges must not overlap. CheckAlarmCleanSetupData copies the controls into fields,
' BWSendAlarmCleanSetupData sends those fields from the worker, and the two load routines fill the
' same fields from the meter's replies, falling back to 0.
Option Strict Off
Option Explicit On
Imports System.Globalization

Partial Public Class C300
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its parameters follow, in order, the arguments that ReadingInputNew passes to the Hid report
    ''' Read calls.
    ''' </summary>
    Private Delegate Sub ReadInputReportDelegate(ByVal readHandle As Integer, ByVal hidHandle As Integer, ByVal writeHandle As Integer, ByRef myDeviceDetected As Boolean, ByRef readBuffer() As Byte, ByRef success As Boolean)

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
        ' Up to five passes. i counts failures, and a confirmed read-back sets i to 5, so the loop
        ' ends with iResult still 0.
        Do While (i <= 4)
            SendandReadNew()
            ' Only the first two characters are tested, so "OK" followed by the terminator
            ' character that ReadingInputNew keeps still matches.
            If Mid(sLastString, 1, 2) = "OK" Then
                ' The alarm setup sets CorrectString to the read command plus "=", e.g. "G4A00=",
                ' so there every accepted set command is read back.
                If CorrectString = "OK" Then
                    iResult = 0
                    SendParameterNew = iResult
                    Exit Function
                Else

                    Dim ii As Byte
                    ' CheckParameterNew copies GetCommandString into CommandText and makes up to
                    ' five exchanges itself, so after a failed read-back any later pass of this
                    ' loop sends the read command, not the set command.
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
                ' The 200 ms pause follows only a reply that does not start with "OK". A failed
                ' read-back is retried without a pause here, because CheckParameterNew pauses on
                ' its own.
                System.Threading.Thread.Sleep(200)
                If i = 5 Then
                    iResult = 1
                End If
            End If

        Loop
        SendParameterNew = iResult
    End Function

    ''' <summary>
    ''' Packs CommandText into one output report and writes it. Nothing is sent when either handle
    ''' is -1 or the device reports no output report length, and any exception goes to
    ''' HandleException instead of the caller.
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


            If ((ReadHandle <> -1) And (WriteHandle <> -1)) Then
                If (MyHID.Capabilities.OutputReportByteLength > 0) Then
                    ReDim OutputReportBuffer(MyHID.Capabilities.OutputReportByteLength - 1)

                    ' Layout: byte 0 is 0, byte 1 is &H2, byte 2 holds the character count, and
                    ' the ASCII text starts at byte 3. For example, "G4A00" gives 0, 2, 5, then
                    ' the five character codes, then zeros to the end of the report.
                    OutputReportBuffer(0) = &H0
                    OutputReportBuffer(1) = &H2

                    If (UBound(OutputReportBuffer) > 1) Then


                        ' CommandText must fit in the report. More than the report length minus 3
                        ' characters makes the copy below run past the buffer; the Catch then
                        ' handles the exception and nothing is written.
                        OutputReportBuffer(2) = CByte(CommandText.Length)

                        ' ASCIIEncoding gives one byte per character, turning non-ASCII characters
                        ' into "?", so StringBytes has exactly CommandText.Length entries.
                        StringBytes = MyASCIIEncoding.GetBytes(CommandText)
                        For i = 1 To CommandText.Length
                            OutputReportBuffer(i + 2) = StringBytes(i - 1)
                        Next i
                    End If

                    ' IsWindowsXP chooses the control-transfer writer. Other systems use the plain
                    ' output report writer with the same buffer.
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
    ''' Every exchange in this file goes through here: write CommandText, then read one reply into
    ''' sLastString, with a 50 ms gap except on XP. When no reply is read, sLastString keeps the
    ''' previous exchange's text, and the callers' prefix checks then see that text.
    ''' </summary>
    Private Sub SendandReadNew()
        WritingOutputNew()
        If Not IsWindowsXP Then
            System.Threading.Thread.Sleep(50)
        End If
        ReadingInputNew()
    End Sub


    ''' <summary>
    ''' Reads one input report and turns the bytes from index 1 up to the first terminator into
    ''' sLastString. A failed read or a handled exception leaves sLastString unchanged.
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

                    If IsWindowsXP Then
                        Report = New Hid.InputReportViaControlTransfer
                        Report.Read(ReadHandle, HIDHandle, WriteHandle, MyDeviceDetected, InputReportBuffer, Success)

                        If (Success = True) Then
                            ' A zero byte or &H14 ends the reply. The loop exits with the counter
                            ' on that byte's index, so GetString below takes bytes 1 through the
                            ' terminator itself. For example, 'O', 'K', 0 at indexes 1 to 3 gives
                            ' "OK" plus a NUL character. Callers compare only prefixes with Mid,
                            ' which this trailing character does not affect.
                            For indexArrayReceived = 1 To CByte(InputReportBuffer.Length - 1)
                                If (InputReportBuffer(indexArrayReceived) <> &H0) AndAlso (InputReportBuffer(indexArrayReceived) <> &H14) Then
                                    ReadBuffer(indexArrayReceived) = InputReportBuffer(indexArrayReceived)
                                Else
                                    Exit For
                                End If
                            Next indexArrayReceived
                            ' When no terminator appears, the counter ends equal to the buffer
                            ' length, one more byte than remains from index 1. GetString then
                            ' throws, the Catch handles it, and sLastString keeps its old value.
                            sst = System.Text.Encoding.ASCII.GetString(InputReportBuffer, 1, indexArrayReceived)
                            sLastString = sst

                        End If
                    Else
                        ' Same parsing as the XP branch, using the plain input report reader.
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
    ''' Sends a read command up to four times until the reply echoes CommandText plus "=", pausing
    ''' 150 ms after each mismatch. It returns 0 on a match and 1 after four mismatches, and the
    ''' value is left in sLastString from position 7.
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
            ' Comparing six characters fits a five-character command. For example, "G4A00" expects
            ' a reply starting "G4A00=", such as "G4A00=2".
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
    ''' Read-back for SendParameterNew. It replaces CommandText with GetCommandString and tries up
    ''' to five times, pausing 200 ms after each mismatch. It returns 0 on a match and 1 otherwise.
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
            ' Only the echoed name is compared, so a matching reply counts whatever value follows
            ' the "=".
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
    ''' Sends "D" once, with no retry, and keeps the reply in sCommandResponse. If nothing was read,
    ''' sCommandResponse gets the previous exchange's reply.
    ''' </summary>
    Private Sub BWGETDATA()
        CommandText = "D"
        SendandReadNew()
        sCommandResponse = sLastString
    End Sub

    ''' <summary>
    ''' Masks both password fields and turns off every button that transfers, saves, loads, prints
    ''' or resets, the flow tab's buttons included.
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

        fchannelsend.Enabled = False
        fchannelget.Enabled = False
        kfsend.Enabled = False
        kfget.Enabled = False
        fmoderangesend.Enabled = False
        fmoderangeget.Enabled = False
        fdisplaysend.Enabled = False
        fdisplayget.Enabled = False
        falarmsend.Enabled = False
        falarmget.Enabled = False

        cbSaveComments.Enabled = False
        datalogbutton.Enabled = False

        SendButton.Enabled = False
        ButSendCommand.Enabled = False
        savecomments.Enabled = False
        ButSysReset.Enabled = False
        metercalreset.Enabled = False
        aoutcalreset.Enabled = False
        butPrintCal.Enabled = False
        ButCh1FlowReset.Enabled = False
        ButCh2FlowReset.Enabled = False
        ButCh3FlowReset.Enabled = False
        ButCh4FlowReset.Enabled = False
    End Sub

#Region "Alarm/Clean"

    ''' <summary>
    ''' Copies the alarm and clean controls into their fields on the UI thread. Models 4 and 5 read
    ''' only the three flow alarm controls. A combo left with no selection is forced to its first
    ''' entry; the text boxes are rewritten with the value actually stored.
    ''' </summary>
    Private Sub CheckAlarmCleanSetupData()
        ' On these models the flow controls take the place of alarmrelay, powerf and Softwaref. No
        ' clean or cell failure setting is read, which matches the three steps
        ' BWSendAlarmCleanSetupData sends for them.
        If (iMeterModelNumber = 5) Or (iMeterModelNumber = 4) Then
            ' Setting SelectedIndex writes the default back into the control, so the screen then
            ' shows the value that will be sent.
            If falarmrelay.SelectedIndex < 0 Then falarmrelay.SelectedIndex = 0
            iAlarmRelay = CByte(falarmrelay.SelectedIndex)

            If fpowerf.SelectedIndex < 0 Then fpowerf.SelectedIndex = 0
            iPowerFailure = CByte(fpowerf.SelectedIndex)

            If fsoftwaref.SelectedIndex < 0 Then fsoftwaref.SelectedIndex = 0
            iSoftwareFailure = CByte(fsoftwaref.SelectedIndex)
            Exit Sub
        End If

        ' Check if parameters are in bounds.
        If alarmrelay.SelectedIndex < 0 Then alarmrelay.SelectedIndex = 0
        iAlarmRelay = CByte(alarmrelay.SelectedIndex)

        If powerf.SelectedIndex < 0 Then powerf.SelectedIndex = 0
        iPowerFailure = CByte(powerf.SelectedIndex)

        If Softwaref.SelectedIndex < 0 Then Softwaref.SelectedIndex = 0
        iSoftwareFailure = CByte(Softwaref.SelectedIndex)

        If cleanrelay.SelectedIndex < 0 Then cleanrelay.SelectedIndex = 0
        iCleanRelay = CByte(cleanrelay.SelectedIndex)

        If cleanint.Text = "" Then cleanint.Text = "0.0"
        Try
            dCleanInterval = Convert.ToDouble(cleanint.Text)
        Catch ex As Exception
            dCleanInterval = 0.0
        End Try
        ' "f2" rewrites the box, e.g. 2.5 becomes "2.50", using the current culture's decimal
        ' separator.
        cleanint.Text = dCleanInterval.ToString("f2")

        If cleantime.Text = "" Then cleantime.Text = "0.0"
        Try
            dCleanTime = Convert.ToDouble(cleantime.Text)
        Catch ex As Exception
            dCleanTime = 0.0
        End Try
        ' "f0" rounds only the shown text. For example, 12.6 appears as "13" while dCleanTime
        ' keeps 12.6, and S4700 later carries that unrounded value.
        cleantime.Text = dCleanTime.ToString("f0")

        If cellof.SelectedIndex < 0 Then cellof.SelectedIndex = 0
        iCellOpenFailure = CByte(cellof.SelectedIndex)

        If cellsf.SelectedIndex < 0 Then cellsf.SelectedIndex = 0
        iCellShortFailure = CByte(cellsf.SelectedIndex)

        ' Same model list as DisplayAlarmCleanSetup and BWSendAlarmCleanSetupData (G4902).
        If (iMeterModelNumber = 2) Or (iMeterModelNumber = 8) Or (iMeterModelNumber = 3) Or (iMeterModelNumber = 9) Or (iMeterModelNumber = 14) Or (iMeterModelNumber = 15) Then
            ' rgalarmf and rralarmf are read only for these models. On other models iRgDiagFailure
            ' and iRrDiagFailure keep whatever they held.
            If rgalarmf.SelectedIndex < 0 Then rgalarmf.SelectedIndex = 0
            iRgDiagFailure = CByte(rgalarmf.SelectedIndex)

            If rralarmf.SelectedIndex < 0 Then rralarmf.SelectedIndex = 0
            iRrDiagFailure = CByte(rralarmf.SelectedIndex)
        End If

    End Sub

    ''' <summary>
    ''' Runs on the worker thread for BWID 10 and 38. Models 4 and 5 send only the alarm relay,
    ''' power failure and software failure (3 steps); the others send 8 steps, or 9 with S4902 on
    ''' the pH models.
    ''' </summary>
    Private Sub BWSendAlarmCleanSetupData()
        Dim counter As Byte = 0
        Dim QuitCounter As Byte

        ' Each step sets CommandText, GetCommandString and CorrectString before SendParameterNew,
        ' which reads all three. For example, iAlarmRelay 2 sends "S4A00=2" and is read back with
        ' "G4A00".
        CommandText = "S4A00=" + iAlarmRelay.ToString
        GetCommandString = "G4A00"
        CorrectString = "G4A00="
        ' QuitCounter does not stop the sequence; every later step runs whatever this one
        ' returned.
        QuitCounter = SendParameterNew()
        counter = counter + CByte(1)
        ' The step count goes to ReportProgress as the progress value, so the handler sees 1, 2, 3
        ' and so on up to 8 or 9.
        BWSendMode.ReportProgress(counter)

        CommandText = "S4900=" + iPowerFailure.ToString
        GetCommandString = "G4900"
        CorrectString = "G4900="
        QuitCounter = SendParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)

        CommandText = "S4901=" + iSoftwareFailure.ToString
        GetCommandString = "G4901"
        CorrectString = "G4901="
        QuitCounter = SendParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)

        ' Models 4 and 5 stop after three steps, the same subset that CheckAlarmCleanSetupData
        ' fills from the flow controls.
        If (iMeterModelNumber = 5) Or (iMeterModelNumber = 4) Then Exit Sub

        If (iMeterModelNumber = 2) Or (iMeterModelNumber = 8) Or (iMeterModelNumber = 3) Or (iMeterModelNumber = 9) Or (iMeterModelNumber = 14) Or (iMeterModelNumber = 15) Then
            CommandText = "S4902=" + iRgDiagFailure.ToString
            GetCommandString = "G4902"
            CorrectString = "G4902="
            QuitCounter = SendParameterNew()
            counter = counter + CByte(1)
            BWSendMode.ReportProgress(counter)
        End If

        CommandText = "S4906=" + iCellOpenFailure.ToString
        GetCommandString = "G4906"
        CorrectString = "G4906="
        QuitCounter = SendParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)

        CommandText = "S4907=" + iCellShortFailure.ToString
        GetCommandString = "G4907"
        CorrectString = "G4907="
        QuitCounter = SendParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)

        CommandText = "S4800=" + iCleanRelay.ToString
        GetCommandString = "G4800"
        CorrectString = "G4800="
        QuitCounter = SendParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)

        ' en-US forces a decimal point whatever the Windows locale is.
        CommandText = "S4600=" + dCleanInterval.ToString(New CultureInfo("en-US", False))
        GetCommandString = "G4600"
        CorrectString = "G4600="
        QuitCounter = SendParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)

        ' dCleanTime goes out unrounded, e.g. "S4700=12.6", even when the box shows 13.
        CommandText = "S4700=" + dCleanTime.ToString(New CultureInfo("en-US", False))
        GetCommandString = "G4700"
        CorrectString = "G4700="
        QuitCounter = SendParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)

    End Sub

    ''' <summary>
    ''' Runs on the worker thread (BWID 11): 8 steps, or 9 with G4902 on the pH models. Results go
    ''' only into fields; DisplayAlarmCleanSetup shows them afterwards.
    ''' </summary>
    Private Sub BWLoadAlarmCleanSetup()
        ' PB counts finished exchanges for ReportProgress, whether or not each one succeeded.
        Dim PB As Byte = 0
        Dim iRTN As Byte

        '   Get Alarm Relay
        '==============================================================================================================
        CommandText = "G4A00"
        ' Replies look like "G4A00=3". The value is read as the single character at position 7, so
        ' that reply yields 3.
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                iAlarmRelay = Convert.ToByte(Mid$(sLastString, 7, 1))
                ' A Byte cannot be below zero, so only the upper bound has an effect. A non-digit
                ' makes Convert.ToByte throw. Both cases fall back to 0, as does a failed
                ' exchange.
                If iAlarmRelay < 0 Or iAlarmRelay > 4 Then
                    Throw New Exception
                End If
            Catch
                iAlarmRelay = 0
            End Try
        Else
            iAlarmRelay = 0
        End If

        '   Get Power Failure Alarm
        '==============================================================================================================
        CommandText = "G4900"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                iPowerFailure = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iPowerFailure < 0 Or iPowerFailure > 1 Then
                    Throw New Exception
                End If
            Catch
                iPowerFailure = 0
            End Try
        Else
            iPowerFailure = 0
        End If

        '   Get Sofware Failure Alarm
        '==============================================================================================================
        CommandText = "G4901"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                iSoftwareFailure = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iSoftwareFailure < 0 Or iSoftwareFailure > 1 Then
                    Throw New Exception
                End If
            Catch
                iSoftwareFailure = 0
            End Try
        Else
            iSoftwareFailure = 0
        End If

        '   Get RG Poentialiostat Enable (pH models only)
        '==============================================================================================================
        If (iMeterModelNumber = 2) Or (iMeterModelNumber = 8) Or (iMeterModelNumber = 3) Or (iMeterModelNumber = 9) Or (iMeterModelNumber = 14) Or (iMeterModelNumber = 15) Then

            CommandText = "G4902"
            iRTN = GetParameterNew()
            PB = PB + 1
            BWSendMode.ReportProgress(PB)
            If iRTN = 0 Then
                Try
                    iRgDiagFailure = Convert.ToByte(Mid$(sLastString, 7, 1))
                    If iRgDiagFailure < 0 Or iRgDiagFailure > 1 Then
                        Throw New Exception
                    End If
                Catch
                    iRgDiagFailure = 0
                End Try
            Else
                iRgDiagFailure = 0
            End If

        End If

        '   Get Cell Open Failure Alarm
        '==============================================================================================================
        CommandText = "G4906"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                iCellOpenFailure = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iCellOpenFailure < 0 Or iCellOpenFailure > 1 Then
                    Throw New Exception
                End If
            Catch
                iCellOpenFailure = 0
            End Try
        Else
            iCellOpenFailure = 0
        End If

        '   Get Cell Short Failure Alarm
        '==============================================================================================================
        CommandText = "G4907"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                iCellShortFailure = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iCellShortFailure < 0 Or iCellShortFailure > 1 Then
                    Throw New Exception
                End If
            Catch
                iCellShortFailure = 0
            End Try
        Else
            iCellShortFailure = 0
        End If

        '   Get Clean Relay
        '==============================================================================================================
        CommandText = "G4800"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                ' The clean relay value takes up to four characters from position 7, unlike the
                ' one-character alarm reads above.
                iCleanRelay = Convert.ToByte(Mid$(sLastString, 7, 4))
                If iCleanRelay < 0 Or iCleanRelay > 4 Then
                    Throw New Exception
                End If
            Catch
                iCleanRelay = 0
            End Try
        Else
            iCleanRelay = 0
        End If

        '   Get Clean Interval
        '==============================================================================================================
        CommandText = "G4600"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            ' The whole reply, "G4600=" prefix included, goes to ConvertStringToDouble. A failed
            ' exchange gives 0.
            dCleanInterval = ConvertStringToDouble(sLastString)
        Else
            dCleanInterval = 0
        End If

        '   Get Clean Time
        '==============================================================================================================
        CommandText = "G4700"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                ' Up to four characters are parsed with the current culture, so a longer value is
                ' cut: "12345" reads as 1234. A negative or unparsable value gives 0.
                dCleanTime = Convert.ToDouble(Mid$(sLastString, 7, 4))
                If dCleanTime < 0 Then
                    Throw New Exception
                End If
            Catch
                dCleanTime = 0
            End Try
        Else
            dCleanTime = 0
        End If

    End Sub

    ''' <summary>
    ''' Flow alarm read (BWID 33, models 4 and 5): alarm relay, power failure and software failure
    ''' only, 3 steps. The model 4/5 branch of DisplayAlarmCleanSetup shows the result.
    ''' </summary>
    Private Sub BWLoadFlowAlarmSetup()
        Dim i As Byte
        Dim ires As Byte
        i = 0
        ' DisMeasurementFlag is set before the first exchange and is not cleared in this method.
        DisMeasurementFlag = True

        ' These are the same reads, ranges and fallbacks to 0 as the first three steps of
        ' BWLoadAlarmCleanSetup, and they fill the same fields.
        CommandText = "G4A00"
        ires = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If ires = 0 Then
            Try
                iAlarmRelay = Convert.ToByte(Mid(sLastString, 7, 1))
                If iAlarmRelay < 0 Or iAlarmRelay > 4 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iAlarmRelay = 0
            End Try
        Else
            iAlarmRelay = 0
        End If

        CommandText = "G4900"
        ires = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If ires = 0 Then
            Try
                iPowerFailure = Convert.ToByte(Mid(sLastString, 7, 1))
                If iPowerFailure < 0 Or iPowerFailure > 1 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iPowerFailure = 0
            End Try
        Else
            iPowerFailure = 0
        End If

        CommandText = "G4901"
        ires = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If ires = 0 Then
            Try
                iSoftwareFailure = Convert.ToByte(Mid(sLastString, 7, 1))
                If iSoftwareFailure < 0 Or iSoftwareFailure > 1 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iSoftwareFailure = 0
            End Try
        Else
            iSoftwareFailure = 0
        End If
    End Sub

#End Region

End Class
