Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading

Public Class SplashScreen

    '/////////global variables

    Private DeviceNotificationHandle As IntPtr

    Private ExclusiveAccess As Boolean
    Private HIDHandle As Int32
    Private HIDUsage As String
    Private MyDeviceDetected As Boolean
    Private MyDevicePathName As String
    Private MyHID As New Hid
    Private ReadHandle As Int32
    Private WriteHandle As Int32
    Private MeterFound As Boolean
    Private iMeterModelNumber As Integer
    Private sLastString As String
    Private outputString As String
    Private IsWindowsXP As Boolean
    Dim MyDebugging As New Debugging
    Dim MyDeviceManagement As New DeviceManagement


    Private Sub SplashScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The timer interval is set in the designer to 3000 ms, so meter detection starts three
        ' seconds after the splash appears.
        SplashTimer.Enabled = True
        ' These are reset before detection so that a failed read leaves 0 rather than a
        ' value from earlier.
        LockStatus = 0
        iPasswordValue = 0
    End Sub

    Private Sub SplashTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplashTimer.Tick
        ' The timer is disabled first so detection runs only once, even though the tick handler
        ' blocks on retries and sleeps.
        SplashTimer.Enabled = False

        '///find meter
        FindMeter()
        If Not MeterFound Then
            Dim SelectWnd As New SelectMeter
            SelectWnd.Show()
            ' Skips all parameter reads, because there is no meter to talk to, and goes straight
            ' to closing the splash.
            GoTo ExitMoule
        End If

        ' Must run before any GetParameter call, because it parses sLastString, which at this
        ' point still holds the identify reply to "A" from FindMeter.
        CheckPartNumber()
        If (iMeterModelNumber = 13) Then
            Dim SelectWndM As New SelectMeter
            SelectWndM.Show()
            ' Model 13 means the part number was not recognised, so the meter is treated as not
            ' found.
            MeterFound = False
            Me.Close()
            Exit Sub
        End If

        '//get password level
        Dim bReturn As Byte
        outputString = "G0100"
        bReturn = GetParameter()
        If bReturn = 0 Then
            Try
                '//save off current password value
                iPasswordValue = Convert.ToInt32(Mid(sLastString, 7, 5))

                '//check value is within range
                If iPasswordValue < 0 Or iPasswordValue > 99999 Then
                    Throw New Exception
                End If

            Catch ex As Exception
                iPasswordValue = 0
            End Try
        End If

        '//get lock status
        outputString = "G2800"
        bReturn = GetParameter()
        If bReturn = 0 Then
            Try
                ' Only the single character after "G2800=" is used. Anything other than 0 or 1
                ' falls back to 0, which means unlocked.
                LockStatus = Convert.ToByte(Mid(sLastString, 7, 1))
                If LockStatus < 0 Or LockStatus > 1 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                LockStatus = 0
            End Try
        End If

        ' A locked meter always goes to the master password prompt first. Otherwise bM200orM300,
        ' set by CheckPartNumber, picks the configuration window.
        If LockStatus = 1 Then
            Dim EPCMMWnd As New MasterPassword
            EPCMMWnd.Show()
        Else
            If Not bM200orM300 Then
                Dim C300Wnd As New C300
                C300Wnd.Show()
            Else
                Dim M200Wnd As New M200
                M200Wnd.Show()
            End If
        End If

ExitMoule:
        Me.Close() 'close Welcome screen
    End Sub

    Private Function GetParameter() As Byte
        Dim iCount As Byte
        Dim bReturn As Byte = 0
        Dim sTemp2 As String

        '// prepare output string to send
        sTemp2 = outputString & "="

        ' Up to four attempts (iCount 0 to 3), 100 ms apart. A reply counts only if its first six
        ' characters echo the command plus "=", e.g. "G0100" expects "G0100=". Returns 0 on a
        ' match and 1 after four misses.
        Do While iCount <= 3
            SendandRead()
            ' sLastString is left unchanged when a read fails, so this compares against the last
            ' reply that was read.
            If Mid(sLastString, 1, 6) = sTemp2 Then
                iCount = 4
            Else
                iCount += 1
                System.Threading.Thread.Sleep(100)
                If iCount = 4 Then
                    bReturn = 1
                End If
            End If
        Loop
        Return bReturn
    End Function

    Private Sub FindMeter()
        Dim bCount As Byte
        bCount = 0
        MeterFound = False
        Try
            MyDeviceDetected = FindTheHid()
            ' Must run before the first SendandRead, because IsWindowsXP chooses the report
            ' transfer path and whether a pause is added.
            CheckOpereatingSystemVersion()
            If MyDeviceDetected = True Then
                outputString = "A"
                ' Up to six "A" requests (bCount 0 to 5), 100 ms apart. The meter counts as found
                ' only if a reply starts with "M-T".
                Do Until bCount > 5
                    SendandRead()
                    If Mid(sLastString, 1, 3) = "M-T" Then
                        MeterFound = True
                        Exit Do
                    Else
                        bCount += 1
                        System.Threading.Thread.Sleep(100)
                    End If
                Loop
            End If
        Catch ex As Exception
            HandleException(Name, ex)
        End Try
    End Sub

    Private Sub CheckOpereatingSystemVersion()

        Try
            If MyHID.IsWindowsXpOrLater() = True Then
                IsWindowsXP = True
            Else
                IsWindowsXP = False
            End If
            
        Catch ex As Exception
            HandleException(Name, ex)
        End Try
    End Sub

    Private Function FindTheHid() As Boolean

        ' 128 path slots (indexes 0 to 127). The search loop stops after index 127 or at the first
        ' match.
        Dim DevicePathName(127) As String
        Dim Devices As Boolean
        Dim DevicesGuidString As String
        Dim myFIoApiDeclarations As FileIOApiDeclarations.SECURITY_ATTRIBUTES
        Dim HidGuid As Guid
        Dim Result As Boolean
        Dim RetVal As Integer
        Dim MyProductID As Short
        Dim MyVendorID As Short
        Dim Success As Boolean

        Try
            HidGuid = Guid.Empty
            Result = False
            MyDeviceDetected = False
            myFIoApiDeclarations.lpSecurityDescriptor = 0
            myFIoApiDeclarations.bInheritHandle = True
            ' nLength must hold the structure size before the structure is passed to CreateFile.
            myFIoApiDeclarations.nLength = Len(myFIoApiDeclarations)

            ' The meter is identified only by vendor ID 0x1730 and product ID 0xC300, as reported
            ' by HidD_GetAttributes.
            MyVendorID = Val("&h1730")
            MyProductID = Val("&hC300")

            '***
            'API function: 'HidD_GetHidGuid

            'Purpose: Retrieves the interface class GUID for the HID class.

            'Parameters: (Out) System-defined GUID that identifies the interface class
            '    defined by HIDClass VSB
            '***

            HidApiDeclarations.HidD_GetHidGuid(HidGuid)

            DevicesGuidString = HidGuid.ToString()

            '//look for device connected
            Devices = MyDeviceManagement.FindDeviceFromGuid(HidGuid, DevicePathName)

            If Devices = True Then

                RetVal = 0

                ' Each path is opened with access 0, which is enough to query attributes without
                ' read or write rights. The matching handle stays open in HIDHandle for later
                ' capability queries, and non-matching handles are closed.
                Do

                    ' ***
                    ' API function: CreateFile

                    ' Purpose: Retrieves a handle to a device.

                    ' Accepts:
                    '       A device path or file name retrieved by SetupDiGetDeviceInterfaceDetail.
                    '       the requested access to the device.
                    '       the requested sharing mode.
                    '       An optional SECURITY_ATTRIBUTES structure.
                    '       the action to take on existing files.
                    '       file attributes and flags.
                    '       handle to a template file.

                    ' Returns: a handle that enables reading and writing to the device.
                    ' ***

                    HIDHandle = FileIOApiDeclarations.CreateFile(DevicePathName(RetVal), 0, FileIOApiDeclarations.FILE_SHARE_READ Or FileIOApiDeclarations.FILE_SHARE_WRITE, myFIoApiDeclarations, FileIOApiDeclarations.OPEN_EXISTING, 0, 0)

                    ' ***
                    ' API function: HidD_GetAttributes

                    ' Purpose: Retrieves a HIDD_ATTRIBUTES structure containing the Vendor ID,
                    '   Product ID, and Product Version Number for a device.

                    ' Accepts: a handle to the device.
                    '               a pointer to a HIDD_ATTRIBUTES structure.

                    ' Returns: True on success, False on failure.
                    ' ***

                    If (HIDHandle <> FileIOApiDeclarations.INVALID_HANDLE_VALUE) Then

                        MyHID.DeviceAttributes.Size = Marshal.SizeOf(MyHID.DeviceAttributes)

                        Result = HidApiDeclarations.HidD_GetAttributes(HIDHandle, MyHID.DeviceAttributes)

                        If (Result) Then

                            If (MyHID.DeviceAttributes.VendorID = MyVendorID) And (MyHID.DeviceAttributes.ProductID = MyProductID) Then
                                MyDeviceDetected = True
                                MyDevicePathName = DevicePathName(RetVal)
                            Else

                                MyDeviceDetected = False

                                'Close and open next device
                                Success = FileIOApiDeclarations.CloseHandle(HIDHandle)
                            End If
                        Else
                            MyDeviceDetected = False

                            'Close and open next device
                            Success = FileIOApiDeclarations.CloseHandle(HIDHandle)
                        End If
                    End If

                    RetVal = RetVal + 1


                Loop Until (MyDeviceDetected = True Or RetVal = UBound(DevicePathName) + 1)

            End If

            If (MyDeviceDetected) Then

                Dim MyResult As Boolean

                MyResult = MyDeviceManagement.RegisterForDeviceNotifications(MyDevicePathName, Me.Handle, HidGuid, DeviceNotificationHandle)

                ' Capabilities are read even if notification registration failed. Later report
                ' buffer sizes depend on them.
                MyHID.Capabilities = MyHID.GetDeviceCapabilities(HIDHandle)

                If (MyResult) Then

                    HIDUsage = MyHID.GetHIDUsage(MyHID.Capabilities)

                    'Get the Input Report buffer size.
                    GetInputReportBufferSize()

                    'Get a handle to the device for the overlapped ReadFile() operation.

                    ReadHandle = CInt(FileIOApiDeclarations.CreateFile(MyDevicePathName, FileIOApiDeclarations.GENERIC_READ, FileIOApiDeclarations.FILE_SHARE_READ Or FileIOApiDeclarations.FILE_SHARE_WRITE, myFIoApiDeclarations, FileIOApiDeclarations.OPEN_EXISTING, FileIOApiDeclarations.FILE_FLAG_OVERLAPPED, 0))

                    ' If no read handle can be opened, no write handle is created either.
                    ' WritingOutput and ReadingInput then do nothing, because both check these
                    ' handles.
                    If (ReadHandle = FileIOApiDeclarations.INVALID_HANDLE_VALUE) Then
                        ExclusiveAccess = True
                    Else
                        '//get a handle to the device for the non-overlapped write ops
                        WriteHandle = FileIOApiDeclarations.CreateFile(MyDevicePathName, FileIOApiDeclarations.GENERIC_WRITE, FileIOApiDeclarations.FILE_SHARE_READ Or FileIOApiDeclarations.FILE_SHARE_WRITE, myFIoApiDeclarations, FileIOApiDeclarations.OPEN_EXISTING, 0, 0)

                        'Flush any waiting reports in the input buffer.
                        MyHID.FlushQueue(ReadHandle)

                    End If
                End If
            End If

            FindTheHid = MyDeviceDetected
        Catch ex As Exception
            HandleException(Name, ex)
        End Try
    End Function
    ''' <summary>
    ''' Shows a modal message box and returns, so callers carry on with whatever state they had
    ''' reached.
    ''' </summary>
    Public Shared Sub HandleException(ByVal moduleName As String, ByVal e As Exception)
        Dim message As String = Nothing

        Try
            message = "Exception: " & e.Message & ControlChars.CrLf & "Module: " & moduleName & ControlChars.CrLf & "Method: " & e.TargetSite.Name
            Dim caption As String = "Unexpected Exception"
            MessageBox.Show(message, caption, MessageBoxButtons.OK)
        Finally
        End Try
    End Sub

    Private Sub GetInputReportBufferSize()

        Dim NumberOfInputBuffers As Integer

        Try
            MyHID.GetNumberOfInputBuffers(HIDHandle, NumberOfInputBuffers)

        Catch ex As Exception
            HandleException(Name, ex)
        End Try
    End Sub

    Private Sub SendandRead()
        ' /////write data
        WritingOutput()

        ' On the non-XP path the meter gets 50 ms to prepare its reply before the read.
        If IsWindowsXP = False Then
            Thread.Sleep(50)
        End If

        ' /////read returning data
        ReadingInput()
    End Sub

    Private Sub WritingOutput()
        Dim enc As ASCIIEncoding = New System.Text.ASCIIEncoding()
        Dim i As Integer
        Dim NextByte() As Byte

        Try
            Dim Success As Boolean
            Success = False
            If (ReadHandle <> FileIOApiDeclarations.INVALID_HANDLE_VALUE) And (WriteHandle <> FileIOApiDeclarations.INVALID_HANDLE_VALUE) Then
                If (MyHID.Capabilities.OutputReportByteLength > 0) Then
                    '***
                    'Set the size of the Output report buffer.
                    '***
                    Dim OutputReportBuffer(0 To MyHID.Capabilities.OutputReportByteLength - 1) As Byte

                    '***
                    ' Store the Report ID in the first byte of the buffer:
                    OutputReportBuffer(0) = 0
                    ' Report layout is byte 0 = report ID 0, byte 1 = 2, byte 2 = text length,
                    ' then the ASCII text. E.g. "G0100" gives 0, 2, 5, "G0100", and the remaining
                    ' bytes stay 0. The report must be at least text length + 3 bytes long.
                    OutputReportBuffer(1) = 2
                    If UBound(OutputReportBuffer) > 1 Then

                        '// set the last line character
                        OutputReportBuffer(2) = CByte(outputString.Length)
                        NextByte = enc.GetBytes(outputString)

                        For i = 1 To outputString.Length
                            OutputReportBuffer(i + 2) = NextByte(i - 1)
                        Next i

                    End If
                    ' ***
                    '  Write a report to the device.
                    ' ***
                    If (IsWindowsXP) Then
                        Dim Outputreport As New Hid.OutputReportViaControlTransfer
                        Success = Outputreport.Write(OutputReportBuffer, WriteHandle)

                    Else
                        Dim Outputreport As New Hid.OutputReport
                        Success = Outputreport.Write(OutputReportBuffer, WriteHandle)
                    End If
                End If
            End If

        Catch ex As Exception
            HandleException(Name, ex)
        End Try
    End Sub

    Private Sub ReadingInput()
        Dim enc As ASCIIEncoding = New System.Text.ASCIIEncoding()
        Try
            '***
            ' The Input report buffer contains the Report ID.  It may or may not include
            ' other data, depending on the report description.
            '***
            Dim InputReportBuffer() As Byte
            Dim Success As Boolean
            Success = False
            'Only attempt to read if there is a connection.  (Otherwise the
            'application will halt until a device is connected.)

            If (ReadHandle <> FileIOApiDeclarations.INVALID_HANDLE_VALUE) And (WriteHandle <> FileIOApiDeclarations.INVALID_HANDLE_VALUE) Then

                Success = False 'Ready to read

                If (MyHID.Capabilities.InputReportByteLength > 0) Then
                    '***
                    'Set the size of the Input report buffer.
                    '***
                    ReDim InputReportBuffer(0 To MyHID.Capabilities.InputReportByteLength - 1)

                    '***
                    ' Read a report from the device.
                    ' This application uses non-overlapped reads only.
                    ' (Overlapped reads might be necessary if the HID doesn't send Input reports
                    ' on a regular basis.)
                    '***

                    If IsWindowsXP Then
                        Dim Inputreport As New Hid.InputReportViaControlTransfer
                        Inputreport.Read(ReadHandle, HIDHandle, WriteHandle, MyDeviceDetected, InputReportBuffer, Success)
                        ' On a failed read sLastString keeps its previous reply.
                        If Success Then
                            ' The XP path drops the report ID byte, so character 1 of sLastString
                            ' is the first data byte.
                            sLastString = enc.GetString(InputReportBuffer, 1, MyHID.Capabilities.InputReportByteLength - 1)
                        End If
                    Else
                        Dim Inputreport As New Hid.InputReport
                        Inputreport.Read(ReadHandle, HIDHandle, WriteHandle, MyDeviceDetected, InputReportBuffer, Success)
                        If Success Then
                            ' This path decodes the whole buffer, including byte 0.
                            sLastString = enc.GetString(InputReportBuffer)
                        End If
                    End If

                End If
            End If

        Catch ex As Exception
            HandleException(Name, ex)
        End Try
    End Sub

    Private Sub CheckPartNumber()
        bM200orM300 = False

        ' Characters 9 to 12 of the identify reply hold the part number. Any code not listed falls
        ' through to model 13, which sends the user to meter selection.
        If Mid(sLastString, 9, 4) = "1306" Or Mid(sLastString, 9, 4) = "1316" Or Mid(sLastString, 9, 4) = "1293" Or Mid(sLastString, 9, 4) = "1292" Then '//modelNumber 2
            iMeterModelNumber = 2
        Else
            If Mid(sLastString, 9, 4) = "1305" Or Mid(sLastString, 9, 4) = "1315" Then '//modelNumber 5
                iMeterModelNumber = 5
            Else
                If Mid(sLastString, 9, 4) = "1304" Or Mid(sLastString, 9, 4) = "1314" Then '//modelNumber 1
                    iMeterModelNumber = 1
                Else
                    If Mid(sLastString, 9, 4) = "1303" Or Mid(sLastString, 9, 4) = "1313" Or Mid(sLastString, 9, 4) = "1289" Or Mid(sLastString, 9, 4) = "1286" Then '//modelNumber 3
                        iMeterModelNumber = 3
                    Else
                        If Mid(sLastString, 9, 4) = "4302" Or Mid(sLastString, 9, 4) = "4312" Then '//modelNumber 4
                            iMeterModelNumber = 4
                        Else
                            If Mid(sLastString, 9, 4) = "2301" Or Mid(sLastString, 9, 4) = "2311" Or Mid(sLastString, 9, 4) = "1291" Or Mid(sLastString, 9, 4) = "1288" Then '//modelNumber 0
                                iMeterModelNumber = 0
                            Else
                                If Mid(sLastString, 9, 4) = "1290" Or Mid(sLastString, 9, 4) = "1287" Then '//modelNumber 12
                                    iMeterModelNumber = 12
                                Else
                                    If Mid(sLastString, 9, 4) = "0301" Or Mid(sLastString, 9, 4) = "0311" Or Mid(sLastString, 9, 4) = "1354" Or Mid(sLastString, 9, 4) = "1355" Then
                                        iMeterModelNumber = 14
                                    Else
                                        If Mid(sLastString, 9, 4) = "0302" Or Mid(sLastString, 9, 4) = "0312" Or Mid(sLastString, 9, 4) = "1356" Or Mid(sLastString, 9, 4) = "1357" Then
                                            iMeterModelNumber = 15
                                        Else
                                            If Mid(sLastString, 9, 4) = "1554" Or Mid(sLastString, 9, 4) = "1555" Or Mid(sLastString, 9, 4) = "1556" Or Mid(sLastString, 9, 4) = "1557" Then
                                                ' M200/M300 codes leave iMeterModelNumber
                                                ' unassigned, so it keeps its default of 0 and the
                                                ' flow continues to the M200 window.
                                                bM200orM300 = True
                                                'M200/M300 codes
                                            Else
                                                iMeterModelNumber = 13
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Sub
End Class
