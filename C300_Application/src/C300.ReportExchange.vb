Imports System.Text
Imports System.IO


Partial Public Class C300
    Inherits System.Windows.Forms.Form

    ' Declare arrays for the internal, data and system buffers, temperature sensor coefficients, 
    'and manual temperature values.  

    ' API declarations.
    'for datalog saving option var to save dialog box results

    'Form1 global vars

    ''' <summary>
    ''' Reads each pH setup value from the meter in a fixed order and carries on past failures. A
    ''' non-zero return code, an unparsable reply or an out-of-range digit leaves 0 in that slot.
    ''' Progress is reported as a running count of queries, 6 for one channel and 12 for models 2, 8
    ''' and 15, not as a percentage.
    ''' </summary>
    Private Sub BWLoadpHSetupData()
        ' Load the model specific pH parameters.

        Dim iRetCode As Byte    ' Returned values
        Dim iProgress As Byte   ' background w ProgressPercentage

        ' Initialize variables
        iProgress = 0

        'pH1
        ' IP (Interference Potential) used to correct for pH Interference.
        ' pH Interference Potential (Used on Lithium and other high sodium ion concentrations.)
        CommandText = "G0F00"
        iRetCode = GetParameterNew()
        iProgress += 1
        BWSendMode.ReportProgress(iProgress)
        If iRetCode = 0 Then
            'No errors, set value
            Try
                dIP(0) = ConvertStringToDouble(sLastString)
            Catch ex As Exception
                dIP(0) = 0 'create a default
            End Try
        Else
            dIP(0) = 0 'create a default
        End If
        ' STC (Slope Temperature Compensation) used to correct the pH Slope for temperature.
        ' pH electrodes Temperature Slope (Used to correct for a pH electrods slop variation with temperature.)
        CommandText = "G1000"
        iRetCode = GetParameterNew()
        iProgress += 1
        BWSendMode.ReportProgress(iProgress)
        If iRetCode = 0 Then
            Try
                dSTC(0) = ConvertStringToDouble(sLastString)
            Catch ex As Exception
                dSTC(0) = 0 'create a default
            End Try
        Else
            dSTC(0) = 0 'create a default
        End If
        ' pH1 Averaging
        CommandText = "G4200"
        iRetCode = GetParameterNew()
        iProgress += 1
        BWSendMode.ReportProgress(iProgress)
        If iRetCode = 0 Then
            Try
                ' The setting is the single character at position 7 of the reply (Mid is 1-based).
                ' An empty or non-digit character makes Convert.ToByte throw, and the slot falls
                ' back to 0. Averaging accepts 0 to 8.
                iPHBuffer(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If (iPHBuffer(0) < 0) Or (iPHBuffer(0) > 8) Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iPHBuffer(0) = 0
            End Try
        Else
            iPHBuffer(0) = 0
        End If

        ' pH drift 
        CommandText = "G7100"
        iRetCode = GetParameterNew()
        iProgress += 1
        BWSendMode.ReportProgress(iProgress)
        If iRetCode = 0 Then
            Try
                ' Drift accepts only 0 or 1, read from the same position; anything else falls back
                ' to 0.
                iPHDrift(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If (iPHDrift(0) < 0) Or (iPHDrift(0) > 1) Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iPHDrift(0) = 0
            End Try
        Else
            iPHDrift(0) = 0
        End If

        'pH manual temperature state (on or off)
        CommandText = "G4300"
        iRetCode = GetParameterNew()
        iProgress += 1
        BWSendMode.ReportProgress(iProgress)
        If iRetCode = 0 Then
            Try
                ' Manual temperature state is also 0 or 1 at position 7, with 0 as the fallback.
                iPHManualTState(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If (iPHManualTState(0) < 0) Or (iPHManualTState(0) > 1) Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iPHManualTState(0) = 0
            End Try
        Else
            iPHManualTState(0) = 0
        End If
        'pH manual temperature value
        CommandText = "G4400"
        iRetCode = GetParameterNew()
        iProgress += 1
        BWSendMode.ReportProgress(iProgress)
        If iRetCode = 0 Then
            Try
                dIPManualTemp(0) = ConvertStringToDouble(sLastString)
            Catch ex As Exception
                dIPManualTemp(0) = 0 'create a default
            End Try
        Else
            dIPManualTemp(0) = 0 'create a default
        End If

        'pH2
        If ((iMeterModelNumber = 2) OrElse (iMeterModelNumber = 8) OrElse (iMeterModelNumber = 15)) Then

            ' IP (Interference Potential) used to correct for pH Interference.
            CommandText = "G0F01"
            iRetCode = GetParameterNew()
            iProgress += 1
            BWSendMode.ReportProgress(iProgress)
            If iRetCode = 0 Then
                Try
                    dIP(1) = ConvertStringToDouble(sLastString)
                Catch ex As Exception
                    dIP(1) = 0 'create a default
                End Try
            Else
                dIP(1) = 0 'create a default
            End If
            ' STC (Slope Temperature Compensation) used to correct the pH Slope for temperature.
            CommandText = "G1001"
            iRetCode = GetParameterNew()
            iProgress += 1
            BWSendMode.ReportProgress(iProgress)
            If iRetCode = 0 Then
                Try
                    dSTC(1) = ConvertStringToDouble(sLastString)
                Catch ex As Exception
                    dSTC(1) = 0 'create a default
                End Try
            Else
                dSTC(1) = 0 'create a default
            End If
            ' pH2 Averaging
            CommandText = "G4201"
            iRetCode = GetParameterNew()
            iProgress += 1
            BWSendMode.ReportProgress(iProgress)
            If iRetCode = 0 Then
                Try
                    iPHBuffer(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If (iPHBuffer(1) < 0) Or (iPHBuffer(1) > 8) Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iPHBuffer(1) = 0
                End Try
            Else
                iPHBuffer(1) = 0
            End If

            'pH2 drift
            CommandText = "G7101"
            iRetCode = GetParameterNew()
            iProgress += 1
            BWSendMode.ReportProgress(iProgress)
            If iRetCode = 0 Then
                Try
                    iPHDrift(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If (iPHDrift(1) < 0) Or (iPHDrift(1) > 1) Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iPHDrift(1) = 0
                End Try
            Else
                iPHDrift(1) = 0
            End If
            'pH2 manual temperature state (on or off)

            CommandText = "G4301"
            iRetCode = GetParameterNew()
            iProgress += 1
            BWSendMode.ReportProgress(iProgress)
            If iRetCode = 0 Then
                Try
                    iPHManualTState(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If (iPHManualTState(1) < 0) Or (iPHManualTState(1) > 1) Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iPHManualTState(1) = 0
                End Try
            Else
                iPHManualTState(1) = 0
            End If
            'pH2 manual temperature value
            CommandText = "G4401"
            iRetCode = GetParameterNew()
            iProgress += 1
            BWSendMode.ReportProgress(iProgress)
            If iRetCode = 0 Then
                Try
                    dIPManualTemp(1) = ConvertStringToDouble(sLastString)
                Catch ex As Exception
                    dIPManualTemp(1) = 0 'create a default
                End Try
            Else
                dIPManualTemp(1) = 0 'create a default
            End If

        End If ' end if pH2

    End Sub

    Private Sub InitializeDisplay()
        ' Determine whether the operating system is Windows XP or later.

        Try
            ' If this check throws, IsWindowsXP keeps its previous value, which is False unless it
            ' was set before. The flag chooses between the control-transfer and the standard
            ' report calls.
            If (MyHID.IsWindowsXpOrLater()) Then
                IsWindowsXP = True

                ' IsWindowsXpOrLater
            Else
                IsWindowsXP = False

            End If 'Windows XP or later

        Catch except As Exception
            ' Do nothing.
        End Try

    End Sub

    Private Sub SetInputReportBufferSize()
        ' Set the number of input report buffers
        Dim NumberOfBuffers As Integer

        Try
            ' Call the method to set the buffer
            MyHID.SetNumberOfInputBuffers(HIDHandle, NumberOfBuffers)

            ' Read the report buffer Size
            GetInputReportBufferSize()

        Catch except As Exception
            HandleException(Me.Name, except)

        End Try

    End Sub

    Private Sub GetInputReportData(ByVal ar As IAsyncResult)
        ' Retrieve the results of the asynchronous call,
        ' and handle any exceptions.

        Dim i As Integer
        Dim InputReport() As Byte
        Dim MsgStr As String
        Dim Ret As Boolean

        ' Create an instance of the delegate.
        Dim ReadDelegate As ReadInputReportDelegate

        Try
            ' Retrieve the delegate.
            ReadDelegate = DirectCast(ar.AsyncState, ReadInputReportDelegate)

            ' Call EndInvoke to retrieve the results.
            ReadDelegate.EndInvoke(MyDeviceDetected, InputReport, Ret, ar)

            ' Both completion and the read result must be true. Element 0 of the report is the
            ' report ID, so the formatting below starts at 1.
            If ar.IsCompleted = True And Ret = True Then

                'The InputReport buffer contains
                '(InputReport buffer length-1) elements that vary depending
                'upon the capabilities of the device.

                'Format each element.
                For i = 1 To UBound(InputReport)

                    'Format the values as 2-digit hex numbers.
                    If Len(Hex(InputReport(i))) < 2 Then
                        ' Hex gives no leading zero, so 10 becomes "A" and is padded to "0A".
                        MsgStr = "0" & Hex(InputReport(i))
                    Else
                        MsgStr = Hex(InputReport(i))
                    End If

                Next i

            End If

        Catch except As Exception
            HandleException(Me.Name, except)
        End Try

    End Sub

    Private Sub ReadAndWriteToDevice()
        ' Read from or write to the device.

        Try
            ' Find the device only once

            If MyDeviceDetected = False Then
                ' Detection is cached: once MyDeviceDetected is True, the search is not repeated
                ' here.
                MyDeviceDetected = FindTheHid()
            End If

            If MyDeviceDetected = True Then
                ExchangeInputAndOutputReports()

            End If ' MyDeviceDetected=true 

        Catch except As Exception
            HandleException(Me.Name, except)

        End Try

    End Sub


    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Filter for USB device changes (WM_DEVICECHANGE)

        Try
            ' Every message, handled or not, is passed on to the base form below so normal window
            ' behaviour continues.
            If m.Msg = WM_DEVICECHANGE Then
                ' WParam contains the device event type
                ' LParam contains the device attributes
                OnDeviceChange(m)

            End If

            'Let the base form process the message.
            MyBase.WndProc(m)

        Catch except As Exception
            HandleException(Me.Name, except)

        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendButton.Click
        ' send button 

        If (MyDeviceDetected = False) Then
            Exit Sub
        End If

        ' Only commands beginning with A, D, F, G, O, R, S or Y are sent. An empty box is ignored,
        ' and a rejected command is cleared from the box.
        If (command.Text = "") Then ' empty command  
            ' do nothing

        ElseIf (command.Text(0) <> "A" AndAlso command.Text(0) <> "D" AndAlso command.Text(0) <> "F" AndAlso command.Text(0) <> "G" AndAlso _
            command.Text(0) <> "O" AndAlso _
            command.Text(0) <> "R" AndAlso command.Text(0) <> "S" AndAlso command.Text(0) <> "Y") Then ' invalid command

            TextBox1.Text = TextBox1.Text & "Invalid Command" & vbNewLine
            command.Text = ""

        Else

            Try

                ' The Send button stays disabled until the reply has been appended, so a second
                ' send cannot start during the exchange.
                SendButton.Enabled = False 'temporarily disable while sending
                Dim tempstring As String = TextBox1.Text


                TextBox1.AppendText(vbNewLine & command.Text & vbNewLine)
                TextBox1.ScrollToCaret() ' move caret to last line
                ' The status bar holds the window's previous text while the command runs and is
                ' cleared once the reply is shown.
                StatusBarPanel1.Text = tempstring ' save previous contents for debug
                command.Select()


                ' ************
                ' send command
                ' ************
                CommandText = command.Text
                SendandReadNew()


                ' *********************************
                ' handle the return string from C300
                ' *********************************
                TextBox1.AppendText(sLastString)
                TextBox1.ScrollToCaret() ' move caret to last line
                command.Text = ""
                StatusBarPanel1.Text = "" ' erase StatusBarPanel1 after processing sent string

                SendButton.Enabled = True ' end temporarily disable while sending

            Catch except As Exception

                HandleException(Me.Name, except)
                SendButton.Enabled = True

            End Try


        End If


    End Sub

    Private Sub ReadAndWriteToDevice_1()
        ' Read from or write to the device.

        Try
            ' Find the device only once

            If MyDeviceDetected = False Then
                MyDeviceDetected = FindTheHid()
            End If

            If MyDeviceDetected = True Then
                ExchangeInputAndOutputReports_1()

            End If ' MyDeviceDetected=true 

        Catch except As Exception
            HandleException(Me.Name, except)

        End Try

    End Sub

   
    Private Sub ExchangeInputAndOutputReports_1()
        ' Exchange Input and Output Reports with a device.

        Dim Count As Integer

        Dim DataRead() As Byte
        Dim DataWrite() As Byte

        Dim ReadingSuccess As Boolean
        Dim WritingSuccess As Boolean
        Dim NewString As String
        Dim OldDisplayString As String
        Dim iCharNum As Integer
        Dim iCharPos As Integer
        Dim bByteDataArray() As Byte
        Dim iShiftCounter As Integer

        Try
            ReadingSuccess = False

            WritingSuccess = False


            If (ReadHandle <> -1) And (WriteHandle <> -1) Then

                ' Don't attempt to send an Output report if the HID has no Output report.
                If MyHID.Capabilities.OutputReportByteLength > 0 Then

                    ' The buffer length comes from the device's capabilities, so the report always
                    ' has the size the device declares.
                    ReDim DataWrite(MyHID.Capabilities.OutputReportByteLength - 1)

                    'First byte is always zero.
                    DataWrite(0) = 0
                    DataWrite(1) = 2 'write
                    ' Data string contains (DataWrite buffer length-1) elements.
                    ' Assign a value in the DataString field to each element of DataWrite.
                    '2 byte for report id and length
                    If UBound(DataWrite) > 1 Then


                        DataWrite(2) = command.Text.Length

                        ' convert the command and remove the zero bytes
                        bByteDataArray = ConvertStringToByteArray(command.Text)
                        ' UnicodeEncoding gives two bytes per character, low byte first, so an
                        ' ASCII command comes back with a zero after every character. This pass
                        ' drops those zeros to leave one byte per character. For "G4200", the
                        ' bytes 47 00 34 00 32 00 30 00 30 00 become 47 34 32 30 30 in the first
                        ' five slots. Each character must lie in U+0001 to U+00FF; outside that
                        ' range a character does not reduce to exactly one byte, and the copy
                        ' below no longer matches the text. The For limit is fixed when the loop
                        ' starts, so lowering iCharNum only shortens the inner shift.
                        iCharNum = bByteDataArray.Length - 1
                        For iCharPos = 0 To iCharNum
                            If (bByteDataArray(iCharPos) = 0) Then
                                For iShiftCounter = iCharPos To iCharNum - 1
                                    bByteDataArray(iShiftCounter) = bByteDataArray(iShiftCounter + 1)
                                Next
                                iCharNum -= 1
                            End If
                        Next
                        ' Report layout: byte 0 is report ID 0, byte 1 is the value 2, byte 2 is
                        ' the character count, and the command bytes start at byte 3. The command
                        ' length plus 3 must fit in OutputReportByteLength; otherwise the index
                        ' error goes to the Catch and nothing is sent.
                        For Count = 1 To command.Text.Length
                            DataWrite(Count + 2) = bByteDataArray(Count - 1)
                        Next

                    End If

                    ' DataWrite(0) is the report ID (zero if the device doesn't use report IDs).
                    ' Send the Output report with a control transfer.
                    Dim MyOutputReport2 As New Hid.OutputReportViaControlTransfer
                    WritingSuccess = MyOutputReport2.Write(DataWrite, WriteHandle)

                End If

                ReadingSuccess = False

                If (MyHID.Capabilities.InputReportByteLength > 0) Then


                    ReDim DataRead(MyHID.Capabilities.InputReportByteLength - 1)

                    ' Read the Input report with a control transfer.
                    Dim MyInputReport2 As New Hid.InputReportViaControlTransfer
                    MyInputReport2.Read(ReadHandle, HIDHandle, WriteHandle, MyDeviceDetected, DataRead, ReadingSuccess)

                    If ReadingSuccess Then
                        ' The window is cleared once counter passes 30. Starting from 0, it is
                        ' emptied on the 32nd read and then every 31 reads.
                        If (counter > 30) Then
                            counter = 0
                            TextBox1.Text = ""
                        End If
                        counter = counter + 1

                        ' Bytes 1 to 59 are decoded and byte 0, the report ID, is skipped.
                        ' InputReportByteLength must be at least 60, and any byte above 127
                        ' decodes as "?".
                        NewString = System.Text.Encoding.ASCII.GetString(DataRead, 1, 59)

                        ' The first reply after getmetermodel is set is used by the model query
                        ' and not displayed. The decrement cancels the count just made for it.
                        If (getmetermodel = True) Then 'this is needed to launch modelquery during startup
                            getmetermodel = False
                            counter = counter - 1
                            Exit Sub
                        End If

                        OldDisplayString = TextBox1.Text
                        OldDisplayString = OldDisplayString + NewString
                        TextBox1.Text = OldDisplayString
                    End If
                    SendButton.Enabled = True ' try enable here

                End If  ' InputReportByteLength > 0

            End If 'ReadHandle <> INVALID_HANDLE_VALUE

            SendButton.Enabled = True  ' tried move here

        Catch ex As Exception

            HandleException(Me.Name, ex)
            SendButton.Enabled = True

        End Try

    End Sub


    Public Shared Function ConvertStringToByteArray(ByVal stringToConvert As String) _
          As Byte()
        ' UTF-16 little-endian without a byte order mark, two bytes per character: "AB" gives 41
        ' 00 42 00.
        Return (New UnicodeEncoding).GetBytes(stringToConvert)
    End Function


    ''' <summary>
    ''' Returns 0 when the report was written, and 1 on a failed write, when the device has no
    ''' output report, or after an exception.
    ''' </summary>
    Private Function WritingOutputReports()
        ' Write an Output report to the device.

        Dim Count As Integer

        Dim DataWrite() As Byte

        Dim WritingSuccess As Boolean
        Dim bByteDataArray() As Byte
        Dim iCharNum As Integer
        Dim iCharPos As Integer
        Dim iShiftCounter As Integer

        Try

            WritingSuccess = False

            If (ReadHandle <> -1) And (WriteHandle <> -1) Then
                ' Don't attempt to send an Output report if the HID has no Output report.
                If MyHID.Capabilities.OutputReportByteLength > 0 Then

                    ReDim DataWrite(MyHID.Capabilities.OutputReportByteLength - 1)

                    'First byte is always zero.
                    DataWrite(0) = 0
                    DataWrite(1) = 2
                    ' Data string contains (DataWrite buffer length-1) elements.
                    ' Assign a value in the DataString field to each element of DataWrite.
                    '2 byte for report id and length
                    If UBound(DataWrite) > 1 Then


                        DataWrite(2) = command.Text.Length

                        ' convert the command and remove the zero bytes
                        bByteDataArray = ConvertStringToByteArray(command.Text)
                        ' Same zero-byte removal as in ExchangeInputAndOutputReports_1. Only
                        ' characters in U+0001 to U+00FF map to exactly one byte, and the report
                        ' must hold the command length plus 3 bytes.
                        iCharNum = bByteDataArray.Length - 1
                        For iCharPos = 0 To iCharNum
                            If (bByteDataArray(iCharPos) = 0) Then
                                For iShiftCounter = iCharPos To iCharNum - 1
                                    bByteDataArray(iShiftCounter) = bByteDataArray(iShiftCounter + 1)
                                Next
                                iCharNum = iCharNum - 1
                            End If
                        Next
                        For Count = 1 To command.Text.Length
                            DataWrite(Count + 2) = bByteDataArray(Count - 1)
                        Next


                    End If

                    ' DataWrite(0) is the report ID (zero if the device doesn't use report IDs).

                    ' Windows XP or later: send the report with a control transfer,
                    ' otherwise use the standard output report.
                    If IsWindowsXP Then
                        Dim MyOutputReport2 As New Hid.OutputReportViaControlTransfer
                        WritingSuccess = MyOutputReport2.Write(DataWrite, WriteHandle)
                    Else
                        Dim MyOutputReport As New Hid.OutputReport
                        WritingSuccess = MyOutputReport.Write(DataWrite, WriteHandle)
                    End If

                    If WritingSuccess Then
                        Return 0

                    Else
                        Return 1

                    End If


                Else
                    Return 1

                End If  ' if outputbytelength>0

            End If 'ReadHandle <> INVALID_HANDLE_VALUE
            Return 1

        Catch ex As Exception

            HandleException(Me.Name, ex)
            Return 1

        End Try

    End Function


    Private Function ReadingInputReports(ByVal type As Integer)
        ' Read an Input report from the device and check the response.
        ' type = 0 --> ready
        ' type = 1 --> 1st response
        ' type = 2 --> 2nd response
        ' type = 3 --> AP cmd request

        Dim ReadingSuccess As Boolean

        Dim DataRead() As Byte
        Dim NewString As String
        Dim iRetCode As Integer

        Try

            ReadingSuccess = False
            iRetCode = 1

            If (ReadHandle <> -1) And (WriteHandle <> -1) Then

                ReadingSuccess = False

                If MyHID.Capabilities.InputReportByteLength > 0 Then

                    ReDim DataRead(MyHID.Capabilities.InputReportByteLength - 1)

                    ' Windows XP or later: read the report with a control transfer,
                    ' otherwise use the standard input report.

                    If IsWindowsXP Then
                        Dim MyInputReport2 As New Hid.InputReportViaControlTransfer
                        MyInputReport2.Read(ReadHandle, HIDHandle, WriteHandle, MyDeviceDetected, DataRead, ReadingSuccess)
                        If ReadingSuccess Then
                            NewString = System.Text.Encoding.ASCII.GetString(DataRead, 1, 59) 'sending whole string 60 chars
                            StatusBarPanel1.Text = NewString
                            ' A reply counts as success only when it begins with the expected
                            ' token (IndexOf = 0). The same token found later in the reply is a
                            ' failure. Type 3 accepts any reply.
                            Select Case type
                                Case 0 'ready
                                    'look for error
                                    If (NewString.IndexOf("Ready", 0) = 0) Then
                                        iRetCode = 0
                                    Else
                                        iRetCode = 1
                                    End If
                                Case 1 'U1 response
                                    If (NewString.IndexOf("U1OK", 0) = 0) Then
                                        iRetCode = 0
                                    Else
                                        iRetCode = 1
                                    End If
                                Case 2 'U2 response
                                    If (NewString.IndexOf("U2OK", 0) = 0) Then
                                        iRetCode = 0
                                    Else
                                        iRetCode = 1
                                    End If
                                Case 3 'AP cmd request
                                    iRetCode = 0

                                Case Else
                                    iRetCode = 1

                            End Select

                        Else
                            iRetCode = 1

                        End If

                    Else
                        Dim MyInputReport2 As New Hid.InputReport
                        MyInputReport2.Read(ReadHandle, HIDHandle, WriteHandle, MyDeviceDetected, DataRead, ReadingSuccess)
                        If ReadingSuccess Then
                            NewString = System.Text.Encoding.ASCII.GetString(DataRead, 1, 59) 'sending whole string 60 chars
                            StatusBarPanel1.Text = NewString
                            ' This standard-report path has no case for type 3, so a type 3 read
                            ' here returns 1.
                            Select Case type
                                Case 0 'ready
                                    'look for error
                                    If (NewString.IndexOf("Ready", 0) = 0) Then
                                        iRetCode = 0
                                    Else
                                        iRetCode = 1
                                    End If
                                Case 1 'U1 response
                                    If (NewString.IndexOf("U1OK", 0) = 0) Then
                                        iRetCode = 0
                                    Else
                                        iRetCode = 1
                                    End If
                                Case 2 'U2 response
                                    If (NewString.IndexOf("U2OK", 0) = 0) Then
                                        iRetCode = 0
                                    Else
                                        iRetCode = 1
                                    End If

                                Case Else
                                    iRetCode = 1

                            End Select

                        End If

                    End If ' for device other than 95

                End If  ' if InputReportByteLength>0

            End If 'ReadHandle <> INVALID_HANDLE_VALUE

            Return iRetCode

        Catch ex As Exception

            HandleException(Me.Name, ex)
            Return 1

        End Try

    End Function


    Private Sub ReadingInput()
        ' Read an Input report from the device and display it.

        Dim ReadingSuccess As Boolean

        Dim DataRead() As Byte
        Dim DataStore() As Byte
        Dim Index As Byte
        Dim NewString As String
        Dim OldDisplayString As String

        Try

            ReadingSuccess = False

            If (ReadHandle <> -1) And (WriteHandle <> -1) Then

                ReadingSuccess = False

                If MyHID.Capabilities.InputReportByteLength > 0 Then

                    ReDim DataRead(MyHID.Capabilities.InputReportByteLength - 1)
                    ReDim DataStore(MyHID.Capabilities.InputReportByteLength - 1)

                    ' Windows XP or later: read the report with a control transfer,
                    ' otherwise use the standard input report.

                    If IsWindowsXP Then
                        Dim MyInputReport2 As New Hid.InputReportViaControlTransfer
                        MyInputReport2.Read(ReadHandle, HIDHandle, WriteHandle, MyDeviceDetected, DataRead, ReadingSuccess)
                        If ReadingSuccess Then
                            ' Copying stops at the first byte 0 or byte 20 (decimal, not a space).
                            ' Index 0 is the report ID and is skipped.
                            For Index = 1 To DataRead.Length - 1 ' can't just send all 64 chars  because includes ilegal chars
                                If (DataRead(Index) = 0) OrElse (DataRead(Index) = 20) Then 'O, or 20 char indicates end of string
                                    Exit For
                                End If
                                DataStore(Index) = DataRead(Index)
                            Next
                            NewString = System.Text.Encoding.ASCII.GetString(DataRead, 1, Index - 1)
                            ' In datalog or single-measurement mode the reply is stored only in
                            ' sLastString and the window is left alone. This is the only place in
                            ' this method that sets sLastString.
                            If (cbDatalogFlag = True) Or (DisMeasurementFlag = True) Then 'datalog or single command
                                sLastString = NewString
                                Exit Sub
                            End If
                            If (counter > 30) Then
                                counter = 0
                                TextBox1.Text = ""
                            End If
                            counter = counter + 1
                            TextBox1.Text = TextBox1.Text + NewString ' add to display window without the overhead of copying to StatusBarPanel1.
                        End If
                        SendButton.Enabled = True ' try enable here
                    Else
                        Dim MyInputReport2 As New Hid.InputReport
                        MyInputReport2.Read(ReadHandle, HIDHandle, WriteHandle, MyDeviceDetected, DataRead, ReadingSuccess)
                        If ReadingSuccess Then
                            If (counter > 30) Then
                                counter = 0
                                TextBox1.Text = ""
                            End If
                            counter = counter + 1

                            NewString = System.Text.Encoding.ASCII.GetString(DataRead, 1, 59)

                            ' Same handling as the control-transfer path: the model query reply is
                            ' not shown or counted.
                            If (getmetermodel = True) Then 'this is needed to launch modelquery during startup
                                getmetermodel = False
                                counter = counter - 1
                                Exit Sub
                            End If

                            OldDisplayString = TextBox1.Text
                            OldDisplayString = OldDisplayString + NewString
                            TextBox1.Text = OldDisplayString
                        End If
                        SendButton.Enabled = True
                    End If

                End If

            End If 'ReadHandle <> INVALID_HANDLE_VALUE

        Catch ex As Exception

            HandleException(Me.Name, ex)

        End Try

    End Sub
    Private Sub datalogbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles datalogbutton.Click
        ' turn on, turn off datalogging
        If (MyDeviceDetected = False) Then
            Exit Sub
        End If
        If (cbDatalogFlag = False) Then ' datalog starts

            ' A fileName of Nothing also equals "" in VB, so an unset name opens the file dialog
            ' first. A result of Cancel means no file was chosen, and logging does not start.
            If (fileName = "") Then    ' datalog vars are global
                cbSaveComments_Click(cbSaveComments, New System.EventArgs) ' if no filename then get open dialog box
                If (result = DialogResult.Cancel) Then
                    MsgBox("Datalog cannot start without a file for saving data")
                    Exit Sub
                End If
            End If

            datalogbutton.Text = "Datalog On"
            datalogbutton.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
            cbDatalogFlag = True
            ' The saved-row count restarts at 0 for each logging run.
            iDataSaved = 0
            TextBox1.Text = ""
            If (interval.Text <> "") Then
                Dim iIntervalSeconds As Integer
                Try
                    ' The interval box is in seconds, so "5" gives a 5000 ms tick. The Interval
                    ' error message appears for text that cannot convert to Integer, a product too
                    ' large for Integer, or a value of 0 or less, which the timer rejects.
                    iIntervalSeconds = (CType(interval.Text, Integer))
                    datalogtimer.Interval = iIntervalSeconds * 1000

                Catch e1 As Exception ' datalog exception for data
                    datalogbutton.Text = "Datalog"
                    cbDatalogFlag = False
                    datalogbutton.BackColor = SystemColors.ActiveBorder
                    MsgBox("Interval error")
                    Exit Sub
                End Try
            Else
                ' An empty box defaults to 2 s, and "2" is written back so the box shows the
                ' interval in use.
                datalogtimer.Interval = 2000

                interval.Text = "2"
            End If
            If (MyDeviceDetected = True) Then
                datalogtimer.Enabled = True ' start timer data collection
            End If
        Else ' datalog stops
            datalogbutton.Text = "Datalog"
            cbDatalogFlag = False
            datalogbutton.BackColor = SystemColors.ActiveBorder
            datasaved.BackColor = Color.White
            datalogtimer.Enabled = False

            ' SelectedIndex -1 (nothing selected) is stored as 0.
            If flowdatalogtype.SelectedIndex < 0 Then
                flowdatalogtypeSelectedIndex = 0
            Else
                flowdatalogtypeSelectedIndex = (flowdatalogtype.SelectedIndex)
            End If

        End If
        Exit Sub ' datalog button

    End Sub
    Private Sub savecomments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savecomments.Click
        ' saving comments for datalog

        If (fileName = "") Then    ' datalog vars are global
            cbSaveComments_Click(cbSaveComments, New System.EventArgs) ' if no filename then get open dialog box
            If (result = DialogResult.Cancel) Then
                MsgBox("Datalog cannot start without a file for saving data")
                Exit Sub
            End If
        End If

        Dim SaveByte As Byte
        Dim newWriter As BinaryWriter
        Dim ct As Char
        Dim i As Integer
        Dim ictemp As Integer
        Dim newFile As FileStream
        Dim NewString As String

        ' The first save for a file creates or truncates it and writes the header. AppendFlag then
        ' makes every later save append.
        Try
            If (AppendFlag = True) Then                             ' appendflag previously set so that once open stream stays open
                Try
                    newFile = New FileStream(fileName, FileMode.Append)
                    newWriter = New BinaryWriter(newFile)
                Catch ex As Exception
                    ' If the file cannot be opened for appending, logging is switched off and the
                    ' string buffers are cleared before returning.
                    cbDatalogFlag = False
                    UseString = ""
                    WriteString = ""
                    InBuff = ""
                    MsgBox("File output error.  Is file open in another program?")
                    Exit Sub
                End Try

            Else
            
                Try
                    newFile = New FileStream(fileName, FileMode.Create)
                    newWriter = New BinaryWriter(newFile)
                Catch ex As Exception
                    MsgBox("File output error.  Is file open in another program?")
                    Exit Sub
                End Try
                NewString = "Quadalor 200CR Data Collection" & vbNewLine

                ' Each character is written as one byte. Code points 0 to 255 keep their value and
                ' anything higher becomes "?" (63). For example, "é" is written as E9 and "€" as 3F,
                ' and vbNewLine gives 0D 0A.
                For i = 1 To Len(NewString)
                    ct = Mid(NewString, i, 1)
                    ictemp = Convert.ToInt32(ct)

                    If ictemp >= 0 And ictemp <= 255 Then

                        SaveByte = CByte(ictemp)

                    Else
                        SaveByte = 63 ' write a ?

                    End If
                    newWriter.Write(SaveByte)

                Next
                NewString = "Date, Time, AP Value, AP Units,"
                NewString = NewString + "As Value, AsUnits, BP Value, BP Units,"
                NewString = NewString + "Bs Value, BS Units" & vbNewLine

                For i = 1 To Len(NewString)
                    ct = Mid(NewString, i, 1)
                    ictemp = Convert.ToInt32(ct)

                    If ictemp >= 0 And ictemp <= 255 Then

                        SaveByte = CByte(ictemp)

                    Else
                        SaveByte = 63 ' write a ?

                    End If
                    newWriter.Write(SaveByte)

                Next

                AppendFlag = True ' next time append instead of overwriteing file
            End If ' ELSE appendflag=TRUE

            ' The comment is framed by line breaks so it sits on its own line in the file.
            NewString = vbNewLine & comments.Text & vbNewLine
            For i = 1 To Len(NewString)
                ct = Mid(NewString, i, 1)
                ictemp = Convert.ToInt32(ct)

                If ictemp >= 0 And ictemp <= 255 Then

                    SaveByte = CByte(ictemp)

                Else
                    SaveByte = 63 ' write a ?

                End If
                newWriter.Write(SaveByte)

            Next
            ' The comments box is emptied only after its text has been written.
            comments.Text = ""
            ' The writer is closed before its stream, and the file is closed after every save. Only
            ' fileName and AppendFlag carry over to the next save.
            newWriter.Close() 'Close the BinaryWriter

            newFile.Close() 'Close the FileStream
        Finally
            If newWriter IsNot Nothing Then newWriter.Close()
            If newFile IsNot Nothing Then newFile.Close()
        End Try

        Exit Sub

    End Sub

#Region " Windows Form Designer generated code "

#End Region

End Class
