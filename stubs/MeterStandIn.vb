' Stand-in: the meter (transmitter) device at the far end of the USB HID layer (HidApi.vb).
' It keeps a memory of parameters keyed by the 4 characters xxyy and answers each command:
'   Sxxyy=v   stores v (everything from position 7) and answers OK
'   Gxxyy     answers Gxxyy=<stored value>, a never-set key answers 0000
'   A         answers M-T <part> <version> <serial>: part at 5-12, version at 14-21, serial at 26-37
'   D         answers D and four 14-character records r = 0..3 (" " & value(7) & " " & unit(5)),
'             value from key MV0r (never set: +0.0000), unit from key MU0r (never set: blank)
'   Fn        answers Fn=<message>, message from key FM0n (never set: No problems reported)
'   others    answer OK
' Settings: METER_PART, the 8-digit part number of the attached meter (unset or empty: no meter);
' METER_PRESET, an optional file of xxyy=value lines loaded into the memory at start.

Public NotInheritable Class MeterStandIn

    Friend Shared ReadOnly Sync As New Object
    Private Shared ReadOnly Memory As New System.Collections.Generic.Dictionary(Of String, String)
    Private Shared ReadOnly Log As New System.Collections.Generic.List(Of String)
    Private Shared ReadOnly Replies As New System.Collections.Generic.Queue(Of String)
    Private Shared Part As String
    Private Shared Attached As Boolean
    Private Shared AttachCount As Integer

    Shared Sub New()
        LoadPreset()
        If Environment.GetEnvironmentVariable("METER_PART") <> "" Then Attach(Environment.GetEnvironmentVariable("METER_PART"))
    End Sub

    ' Test hooks
    Public Shared Sub Attach(ByVal partNumber As String)
        SyncLock Sync
            Part = partNumber
            Attached = True
            AttachCount += 1
            Replies.Clear()
        End SyncLock
    End Sub

    Public Shared Sub Detach()
        SyncLock Sync
            Attached = False
            AttachCount += 1
            Replies.Clear()
        End SyncLock
    End Sub

    Public Shared ReadOnly Property IsAttached() As Boolean
        Get
            SyncLock Sync
                Return Attached
            End SyncLock
        End Get
    End Property

    Public Shared Sub SetValue(ByVal key As String, ByVal value As String)
        SyncLock Sync
            Memory(key.ToUpperInvariant()) = value
        End SyncLock
    End Sub

    ' The stored value, or Nothing for a never-set key.
    Public Shared Function GetValue(ByVal key As String) As String
        SyncLock Sync
            Dim value As String = Nothing
            Memory.TryGetValue(key.ToUpperInvariant(), value)
            Return value
        End SyncLock
    End Function

    ' The commands received since the start or the last Reset.
    Public Shared Function Commands() As String()
        SyncLock Sync
            Return Log.ToArray()
        End SyncLock
    End Function

    ' Back to the memory of a fresh start (empty, then METER_PRESET).
    Public Shared Sub Reset()
        SyncLock Sync
            Memory.Clear()
            Log.Clear()
            Replies.Clear()
            LoadPreset()
        End SyncLock
    End Sub

    ' Device side, called by the HID layer
    Friend Shared ReadOnly Property Generation() As Integer
        Get
            Return AttachCount
        End Get
    End Property

    Friend Shared Sub Receive(ByVal command As String)
        SyncLock Sync
            Log.Add(command)
            Dim reply As String = Answer(command)
            If reply.Length > 63 Then reply = reply.Substring(0, 63)
            Replies.Enqueue(reply)
        End SyncLock
    End Sub

    ' The pending reply, or Nothing.
    Friend Shared Function TakeReply() As String
        SyncLock Sync
            If Replies.Count = 0 Then Return Nothing
            Return Replies.Dequeue()
        End SyncLock
    End Function

    Private Shared Function Answer(ByVal command As String) As String
        Dim key As String = Mid(command, 2, 4).ToUpperInvariant()
        Select Case Left(command, 1)
            Case "S"
                If Mid(command, 6, 1) = "=" Then Memory(key) = Mid(command, 7)
            Case "G"
                Return "G" & key & "=" & Stored(key, "0000")
            Case "A"
                If command = "A" Then Return "M-T " & Fixed(Part, 8) & " " & "V1.00.00" & "    " & "000000000001"
            Case "D"
                If command = "D" Then
                    Dim data As String = "D"
                    For r As Integer = 0 To 3
                        data &= " " & Fixed(Stored("MV0" & r, "+0.0000"), 7) & " " & Fixed(Stored("MU0" & r, ""), 5)
                    Next
                    Return data
                End If
            Case "F"
                If Len(command) = 2 AndAlso Char.IsDigit(command(1)) Then Return command & "=" & Stored("FM0" & command(1), "No problems reported")
        End Select
        Return "OK"
    End Function

    Private Shared Function Stored(ByVal key As String, ByVal never As String) As String
        If Memory.ContainsKey(key) Then Return Memory(key)
        Return never
    End Function

    Private Shared Function Fixed(ByVal text As String, ByVal width As Integer) As String
        Return Left((text & "").PadRight(width), width)
    End Function

    Private Shared Sub LoadPreset()
        Dim file As String = Environment.GetEnvironmentVariable("METER_PRESET")
        If file = "" OrElse Not IO.File.Exists(file) Then Exit Sub
        For Each line As String In IO.File.ReadAllLines(file)
            If Mid(line, 5, 1) = "=" Then Memory(Left(line, 4).ToUpperInvariant()) = Mid(line, 6)
        Next
    End Sub

End Class
