' Stand-in: replacement of the Windows USB HID layer (FileIOApiDeclarations, HidApiDeclarations,
' WM_DEVICECHANGE, Hid, DeviceManagement), with the members the program calls only.
' No device is opened: the "device" is the meter stand-in (MeterStandIn.vb). Each output report is
' handed to it, and its reply is returned as the next input report.

Public Module FileIOApiDeclarations

    Public Const GENERIC_READ As Integer = &H80000000
    Public Const GENERIC_WRITE As Integer = &H40000000
    Public Const FILE_SHARE_READ As Integer = 1
    Public Const FILE_SHARE_WRITE As Integer = 2
    Public Const OPEN_EXISTING As Integer = 3
    Public Const FILE_FLAG_OVERLAPPED As Integer = &H40000000
    Public Const INVALID_HANDLE_VALUE As Integer = -1
    Public Const NULL_HANDLE As Integer = 0

    Public Structure SECURITY_ATTRIBUTES
        Public nLength As Integer
        Public lpSecurityDescriptor As Integer
        Public bInheritHandle As Integer
    End Structure

    ' Opens the stand-in meter's path while it is attached; any other path gives INVALID_HANDLE_VALUE.
    Public Function CreateFile(ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByRef lpSecurityAttributes As SECURITY_ATTRIBUTES, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As Integer
        ' Access, share mode, security attributes, creation disposition and flags are ignored
        ' here, unlike Win32 CreateFile, which applies them; the handle number comes from a
        ' counter, not from the system.
        Return HidStandInHandles.Open(lpFileName)
    End Function

    Public Function CloseHandle(ByVal hObject As Integer) As Boolean
        Return HidStandInHandles.Close(hObject)
    End Function

End Module

Public Module HidApiDeclarations

    Public Structure HIDD_ATTRIBUTES
        Public Size As Integer
        Public VendorID As Short
        Public ProductID As Short
        Public VersionNumber As Short
    End Structure

    Public Structure HIDP_CAPS
        Public Usage As Short
        Public UsagePage As Short
        Public InputReportByteLength As Short
        Public OutputReportByteLength As Short
        Public FeatureReportByteLength As Short
        Public NumberInputButtonCaps As Short
    End Structure

    Public Sub HidD_GetHidGuid(ByRef HidGuid As Guid)
        HidGuid = New Guid("4D1E55B2-F16F-11CF-88CB-001111000030")
    End Sub

    Public Function HidD_GetAttributes(ByVal HidDeviceObject As Integer, ByRef Attributes As HIDD_ATTRIBUTES) As Boolean
        ' The vendor, product and version are fixed, and Size is neither checked nor set, whereas
        ' HidD_GetAttributes reads them from the opened device.
        If Not HidStandInHandles.IsOpen(HidDeviceObject) Then Return False
        Attributes.VendorID = &H1730S
        Attributes.ProductID = &HC300S
        Attributes.VersionNumber = 1
        Return True
    End Function

End Module

Public Module DeviceManagementApiDeclarations

    Public Const WM_DEVICECHANGE As Integer = &H219

End Module

Public Class Hid

    Public Capabilities As HidApiDeclarations.HIDP_CAPS
    Public DeviceAttributes As HidApiDeclarations.HIDD_ATTRIBUTES

    Public Function IsWindowsXpOrLater() As Boolean
        Return True
    End Function

    Public Function GetDeviceCapabilities(ByVal hidHandle As Integer) As HidApiDeclarations.HIDP_CAPS
        Dim caps As HidApiDeclarations.HIDP_CAPS
        If HidStandInHandles.IsOpen(hidHandle) Then
            caps.InputReportByteLength = 65
            caps.OutputReportByteLength = 65
        End If
        Return caps
    End Function

    Public Function GetHIDUsage(ByVal caps As HidApiDeclarations.HIDP_CAPS) As String
        Return "Vendor-defined"
    End Function

    Public Function GetNumberOfInputBuffers(ByVal hidDeviceObject As Integer, ByRef numberOfInputBuffers As Integer) As Boolean
        ' Reports 32 whatever the device holds, and sets it even when the handle is not open,
        ' unlike HidD_GetNumInputBuffers, which reads the driver's count.
        numberOfInputBuffers = 32
        Return HidStandInHandles.IsOpen(hidDeviceObject)
    End Function

    Public Function SetNumberOfInputBuffers(ByVal hidDeviceObject As Integer, ByVal numberBuffers As Integer) As Boolean
        ' The requested count is ignored; HidD_SetNumInputBuffers would change the driver's buffer
        ' count.
        Return HidStandInHandles.IsOpen(hidDeviceObject)
    End Function

    ' Drops the replies the meter has pending.
    Public Function FlushQueue(ByVal hidHandle As Integer) As Boolean
        Do While MeterStandIn.TakeReply() IsNot Nothing
        Loop
        Return True
    End Function

    Public Class OutputReport
        ' Report layout: [0] report ID, [1] 2, [2] command length, [3..] ASCII command.
        Public Function Write(ByVal reportBuffer() As Byte, ByVal deviceHandle As Integer) As Boolean
            SyncLock MeterStandIn.Sync
                If Not HidStandInHandles.IsOpen(deviceHandle) OrElse reportBuffer Is Nothing OrElse reportBuffer.Length < 3 Then Return False
                Dim count As Integer = Math.Min(CInt(reportBuffer(2)), reportBuffer.Length - 3)
                MeterStandIn.Receive(System.Text.Encoding.ASCII.GetString(reportBuffer, 3, count))
                Return True
            End SyncLock
        End Function
    End Class

    Public Class OutputReportViaControlTransfer
        Inherits OutputReport
    End Class

    Public Class OutFeatureReport
        Inherits OutputReport
    End Class

    Public Class InputReport
        ' Fills the caller's buffer with the pending reply: [0] report ID, [1..] ASCII reply, 0-terminated.
        Public Sub Read(ByVal readHandle As Integer, ByVal hidHandle As Integer, ByVal writeHandle As Integer, ByRef myDeviceDetected As Boolean, ByRef readBuffer() As Byte, ByRef success As Boolean)
            SyncLock MeterStandIn.Sync
                success = False
                If Not HidStandInHandles.IsOpen(readHandle) OrElse readBuffer Is Nothing OrElse readBuffer.Length < 2 Then Exit Sub
                Dim reply As String = MeterStandIn.TakeReply()
                If reply Is Nothing Then Exit Sub
                Array.Clear(readBuffer, 0, readBuffer.Length)
                Dim text() As Byte = System.Text.Encoding.ASCII.GetBytes(reply)
                Array.Copy(text, 0, readBuffer, 1, Math.Min(text.Length, readBuffer.Length - 2))
                success = True
            End SyncLock
        End Sub
    End Class

    Public Class InputReportViaControlTransfer
        Inherits InputReport
    End Class

    Public Class InFeatureReport
        Inherits InputReport
    End Class

End Class

Public Class DeviceManagement

    ' Shared: the forms that only declare MyDeviceManagement call these through Nothing.
    Public Shared Function FindDeviceFromGuid(ByVal myGuid As Guid, ByRef devicePathName() As String) As Boolean
        If Not MeterStandIn.IsAttached Then Return False
        devicePathName(0) = HidStandInHandles.DevicePath
        Return True
    End Function

    Public Shared Function RegisterForDeviceNotifications(ByVal devicePathName As String, ByVal formHandle As IntPtr, ByVal classGuid As Guid, ByRef deviceNotificationHandle As IntPtr) As Boolean
        ' Registers nothing with Windows and leaves deviceNotificationHandle unchanged, while
        ' still reporting success.
        Return True
    End Function

    Public Shared Sub StopReceivingDeviceNotifications(ByVal deviceNotificationHandle As IntPtr)
    End Sub

End Class

' The open handles of the stand-in meter's path; a handle is good only while the meter stays attached.
Friend NotInheritable Class HidStandInHandles

    Friend Const DevicePath As String = "\\?\hid#vid_1730&pid_c300#meter-stand-in"
    Private Shared ReadOnly OpenHandles As New System.Collections.Generic.Dictionary(Of Integer, Integer)
    Private Shared LastHandle As Integer

    Friend Shared Function Open(ByVal path As String) As Integer
        SyncLock MeterStandIn.Sync
            If path <> DevicePath OrElse Not MeterStandIn.IsAttached Then Return INVALID_HANDLE_VALUE
            LastHandle += 1
            OpenHandles(LastHandle) = MeterStandIn.Generation
            Return LastHandle
        End SyncLock
    End Function

    Friend Shared Function Close(ByVal handle As Integer) As Boolean
        SyncLock MeterStandIn.Sync
            Return OpenHandles.Remove(handle)
        End SyncLock
    End Function

    Friend Shared Function IsOpen(ByVal handle As Integer) As Boolean
        SyncLock MeterStandIn.Sync
            Return MeterStandIn.IsAttached AndAlso OpenHandles.ContainsKey(handle) AndAlso OpenHandles(handle) = MeterStandIn.Generation
        End SyncLock
    End Function

End Class
