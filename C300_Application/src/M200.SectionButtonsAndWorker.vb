' Runs the M200 form's whole-device, file, alarm/clean and system buttons, and does their meter
' transfers on the BWSendMode background worker. The alarm/clean and system handlers check
' MyDeviceDetected and the shared bLoadingAndSending flag, set that flag, highlight the button,
' prepare NewProgressBar, store an operation code in BWID and start the worker. BWSendMode_DoWork
' then picks the transfer routine from that code. Get-all and send-all set getOrsendALL and start
' the channel get/send handlers, and save/read move settings between the form and files.
' BWLoadMeasurementSetup shows the read pattern: set CommandText, call GetParameterNew, parse
' sLastString, fall back to a default, report progress.
Imports Microsoft.VisualBasic.DateAndTime
Imports System.IO.Ports
Imports System.Threading
Imports System.Globalization.CultureInfo
Imports System.Timers

Partial Public Class M200
    Inherits System.Windows.Forms.Form

#Region "M300 Global variables"

#End Region

#Region "M300"

#End Region

#Region "M200 button"
    ''' <summary>
    ''' Reads every section from the meter. It does not read anything itself: it sets getOrsendALL
    ''' and calls the channel "get" handler, which continues the run from the first tab.
    ''' </summary>
    Private Sub getall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles getall.Click

        ' A transfer is already running on BWSendMode, so a second full read must not start on top
        ' of it.
        If BWSendMode.IsBusy Then
            Exit Sub
        End If

        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending Then Exit Sub
        ' Empties the displayed values before the read, so fields the meter never answers stay
        ' blank instead of showing old data.
        ClearControl()
        ' The timer is switched off for the whole transfer and is not switched back on in this
        ' handler.
        SystemTimer.Enabled = False
        TabC300.SelectedIndex = 0   'M300 should be the first tab
        ' Tells the channel handler that this is part of a full run rather than a single-section
        ' request.
        getOrsendALL = True
        channel_get_Click(channel_get, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Sends every section to the meter, mirroring getall_Click but starting from the channel
    ''' "send" handler, and only after the user confirms.
    ''' </summary>
    Private Sub sendall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sendall.Click

        If BWSendMode.IsBusy Then
            Exit Sub
        End If

        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending Then Exit Sub
        ' Cancel or closing the box leaves the meter and the timer untouched.
        If MessageBox.Show("Do you want to send all parameters to the meter?", "Send All Parameters", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
            SystemTimer.Enabled = False
            TabC300.SelectedIndex = 0
            getOrsendALL = True
            channel_send_Click(channel_send, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Saves the current settings as three files that share one base name: the chosen .dat file, a
    ''' .txt file with the setup text and a "MeterCal.txt" file with the calibration text.
    ''' </summary>
    Private Sub saveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveFile.Click

        If BWSendMode.IsBusy Then
            Exit Sub
        End If

        Dim saveFileDialog1 As New SaveFileDialog()
        Dim result As DialogResult
        Dim lPos As Integer
        Dim filename As String
        Dim filename1 As String
        Dim filename2 As String

        saveFileDialog1.Filter = "data files (*.dat)|*.dat"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = True
        ' CheckFileExists is off, so the user may type a name that does not exist yet;
        ' FileMode.Create below overwrites existing files.
        saveFileDialog1.CheckFileExists = False

        result = saveFileDialog1.ShowDialog()

        If result = Windows.Forms.DialogResult.Cancel Then Exit Sub

        filename = saveFileDialog1.FileName
        ' The companion names are built by cutting at the last dot, e.g. "C:\data\tank.dat" gives
        ' "C:\data\tank.txt" and "C:\data\tankMeterCal.txt".
        lPos = filename.LastIndexOf(".")

        filename1 = filename.Substring(0, lPos) + ".txt"
        filename2 = filename.Substring(0, lPos) + "MeterCal.txt"

        If filename IsNot Nothing Then
            Dim sRegisters As String
            Dim fs1 As System.IO.FileStream = Nothing
            Dim sWrite1 As System.IO.StreamWriter = Nothing
            Dim fs2 As System.IO.FileStream = Nothing
            Dim sWrite2 As System.IO.StreamWriter = Nothing
            Try

                ' The .dat file is written first; if a later step throws, it stays on disk and the
                ' label still reads "File Saved".
                SaveDatFile(filename)

                fName.Text = "File Saved"
                ' Only the part after the last backslash is shown, e.g. "tank.dat", and the full
                ' path goes into the tooltip.
                lPos = filename.LastIndexOf("\")
                fileNameLabel.Text = filename.Substring(lPos + 1)
                ToolTip1.SetToolTip(fileNameLabel, filename)

                fs1 = New System.IO.FileStream(filename1, IO.FileMode.Create)
                sWrite1 = New System.IO.StreamWriter(fs1)

                ' CreateSetupString fills sMeterSetup and sMeterSetup_Page2, so it must run before
                ' they are joined into the text file.
                CreateSetupString()
                sRegisters = sMeterSetup + sMeterSetup_Page2
                sWrite1.Write(sRegisters)

                fs2 = New System.IO.FileStream(filename2, IO.FileMode.Create)
                sWrite2 = New System.IO.StreamWriter(fs2)

                ' CreateMeterCalString fills sMeterCal just before it is written.
                CreateMeterCalString()
                sWrite2.Write(sMeterCal)

                ' Closing the writer flushes its buffer into the stream; the Finally block closes
                ' them again, which has no effect on streams that are already closed.
                sWrite1.Close()
                fs1.Close()

                sWrite2.Close()
                fs2.Close()

            Catch ex As Exception
                ' Any failure in the three writes gives the same general message, so the user is
                ' not told which file failed.
                MsgBox("Error writing to file")
            Finally
                ' Runs whether or not an exception was thrown, so an open stream does not keep the
                ' file locked after an error.
                If sWrite1 IsNot Nothing Then sWrite1.Close()
                If fs1 IsNot Nothing Then fs1.Close()
                If sWrite2 IsNot Nothing Then sWrite2.Close()
                If fs2 IsNot Nothing Then fs2.Close()
            End Try
        Else
            MsgBox("Invalid filename")
        End If
    End Sub

    ''' <summary>
    ''' Loads settings from a .dat file into the form through ReadDatFile while keeping the part
    ''' number, serial number and version boxes as they were.
    ''' </summary>
    Private Sub readFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles readFile.Click

        If BWSendMode.IsBusy Then
            Exit Sub
        End If

        Dim openFileDialog1 As New OpenFileDialog()
        Dim lPos As Integer
        Dim myStream As IO.FileStream
        Dim s As String
        Dim oldPartNumber As String
        Dim oldSerialNumber As String
        Dim VersionNumber As String

        ' These three boxes are saved before the load and written back at the end, so ClearControl
        ' and the file's contents cannot replace them.
        oldPartNumber = partnumber.Text
        oldSerialNumber = serialnumber.Text
        VersionNumber = version.Text

        openFileDialog1.Filter = "data files (*.dat)|*.dat|All files (*.*)|*.*"
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' OpenFileDialog.OpenFile opens the chosen file read-only; the stream is handed
            ' straight to ReadDatFile.
            myStream = CType(openFileDialog1.OpenFile(), IO.FileStream)
            If Not (myStream Is Nothing) Then
                Try
                    ' The form is cleared before parsing, so a partial read never mixes with older
                    ' values.
                    ClearControl()
                    ReadDatFile(myStream)

                Catch Ex As Exception
                    ' The exception text is shown, but the code goes on to check bReadFileError
                    ' and restore the saved boxes either way.
                    MsgBox("Error reading file. " + Ex.Message)
                End Try

                ' bReadFileError is checked after ReadDatFile returns; when it is set, the label
                ' and tooltip keep their previous file name.
                If bReadFileError Then
                    MsgBox("The file is not for the selected transmitter")
                Else
                    fName.Text = "File Read"
                    s = openFileDialog1.FileName
                    lPos = s.LastIndexOf("\")
                    fileNameLabel.Text = s.Substring(lPos + 1)
                    ToolTip1.SetToolTip(fileNameLabel, s)
                End If

            Else
                MsgBox("Invalid filename")
            End If

            ' Restored even when the read failed, so the three boxes always keep the values from
            ' before the load.
            partnumber.Text = oldPartNumber
            serialnumber.Text = oldSerialNumber
            version.Text = VersionNumber
        End If
    End Sub
#End Region

#Region "Alarm and clean"
    ''' <summary>
    ''' Sends the alarm/clean settings. The dialog values are checked on the UI thread and then sent
    ''' by BWSendAlarmCleanSetupData on the worker (code 10).
    ''' </summary>
    Private Sub alarmsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles alarmsend.Click

        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending Then Exit Sub
        ' Set before the worker starts; every handler in this part returns early while it is set,
        ' and that keeps a second transfer from starting. RunWorkerAsync throws if the worker is
        ' still busy.
        bLoadingAndSending = True
        ' The light-green back color marks which button started the running transfer.
        alarmsend.BackColor = Color.FromArgb(192, 255, 192)

        ' Repaints the form at once, so the color change shows before the checks and the worker
        ' run.
        Me.Update()

        ' Runs synchronously before the worker starts, so the checked data is ready when the
        ' worker reads it.
        CheckAlarmCleanSetupData()

        ' The bar is reset to 0 with a top of 10 for this operation; the worker's progress reports
        ' drive it from here.
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        NewProgressBar.Maximum = 10

        BWID = 10	'backgound worker ID for send and get
        ' The worker reads BWID in DoWork, so BWID has to be set before this call.
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send Alarm/Clean Setup"
    End Sub

    ''' <summary>
    ''' Reads the alarm/clean settings from the meter on the worker (code 11) after the related
    ''' fields on the form are cleared.
    ''' </summary>
    Private Sub alarmget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles alarmget.Click

        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending Then Exit Sub

        alarmget.BackColor = Color.FromArgb(192, 255, 192)

        bLoadingAndSending = True

        ' Only the alarm, clean and hold fields are cleared; the other tabs keep their values.
        ClearAlarmCleanHoldControl()

        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        NewProgressBar.Maximum = 10

        BWID = 11	'backgound worker ID for send and get
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Get Alarm/Clean Setup"
    End Sub
#End Region

#Region "System button"
    ''' <summary>
    ''' Sends the system settings with the same steps as alarmsend_Click, using code 20 and a
    ''' progress maximum of 6.
    ''' </summary>
    Private Sub syssend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles syssend.Click

        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending Then Exit Sub
        bLoadingAndSending = True
        syssend.BackColor = Color.FromArgb(192, 255, 192)
        ' Checks the system setup values on the UI thread before the worker runs
        ' BWSendSystemSetupData.
        CheckSystemSetupData()

        NewProgressBar.Visible = True
        ' Setting Maximum before Value is fine here, because a ProgressBar lowers Value to a
        ' Maximum set below it and Value is then set to 0.
        NewProgressBar.Maximum = 6
        NewProgressBar.Value = 0

        BWID = 20   '//backgound worker ID for send and get
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send System Setup"
    End Sub

    ''' <summary>
    ''' Reads the system settings (code 21) after clearing only the system fields.
    ''' </summary>
    Private Sub sysget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sysget.Click
        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending Then Exit Sub

        sysget.BackColor = Color.FromArgb(192, 255, 192)
        bLoadingAndSending = True

        ClearSystemControl()

        NewProgressBar.Visible = True
        NewProgressBar.Maximum = 6
        NewProgressBar.Value = 0

        BWID = 21	'// backgound worker ID for send and get
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Get System Setup"
    End Sub

    ''' <summary>
    ''' Resets the transmitter after confirmation, then reads every section back through
    ''' getall_Click.
    ''' </summary>
    Private Sub ButSysReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSysReset.Click

        If BWSendMode.IsBusy Then
            Exit Sub
        End If

        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending Then Exit Sub

        ' Uses the warning icon and needs OK, since the reset affects the device and not just the
        ' form.
        If MessageBox.Show("Do you want to reset the transmitter?", "Reset System", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
            Dim i As Byte

            ' The reset command goes out on the UI thread, not on the worker. CommandText and
            ' CorrectString are the shared inputs SendParameterNew uses, with "OK" as the reply it
            ' should look for.
            CommandText = "R*S"
            CorrectString = "OK"
            i = SendParameterNew()
            ' Clears the form so that values from before the reset are not left on screen while
            ' the device restarts.
            ClearControl()

            Me.Update()
            ' Update repaints the cleared form first, then the UI thread is blocked for 3 seconds
            ' before anything is read back.
            Thread.Sleep(3000)

            ' Calls the get-all handler directly, so its IsBusy, MyDeviceDetected and
            ' bLoadingAndSending checks still apply.
            getall_Click(getall, New System.EventArgs())
        End If
    End Sub
#End Region

#Region "Background worker"
    ' <summary>
    ' ' This event handler is where the time-consuming work is done.
    ' </summary>
    Private Sub BWSendMode_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWSendMode.DoWork
        ' Do some time-consuming work on this thread.

        Select Case BWID
            ' BWID chooses the routine. For codes 0-25, even codes send a section and the next odd
            ' code loads it (0/1 measurement, 10/11 alarm/clean, 20/21 system), while 26-28 are
            ' other reads. Codes with no Case, such as 2, 3 or anything above 28, finish with
            ' nothing done.
            Case 0
                BWSendMeasurementSetup()

            Case 1
                BWLoadMeasurementSetup()

            Case 4
                BWSendChannelSetupData()

            Case 5
                BWLoadChannelSetup()

            Case 6
                BWSendpHSetupData()

            Case 7
                BWLoadpHSetupData()

            Case 8
                BWSendDOSetupData()

            Case 9  '//LOADING PAGE besides send date and time
                BWLoadDOSetup()

            Case 10
                BWSendAlarmCleanSetupData()

            Case 11
                BWLoadAlarmCleanSetup()

            Case 12
                BWSendDisplaySetupData()

            Case 13    '//LOADING PAGE besides send date and time
                BWLoadDisplaySetup()

            Case 14
                BWSendAnalogSetupData()

            Case 15
                BWLoadAnalogSetup()

            Case 16
                BWSendRelaySetupData()

            Case 17    '//LOADING PAGE besides send date and time
                BWLoadRelaySetup()

            Case 18
                BWSendSetpointSetupData()

            Case 19
                BWLoadSetpointSetup()

            Case 20
                BWSendSystemSetupData()

            Case 21
                BWLoadSystemSetup()

            Case 22
                BWSendHoldSetupData()

            Case 23    '//LOADING PAGE besides send date and time
                BWLoadHoldSetup()

            Case 24
                BWSendPIDSetupData()

            Case 25
                BWLoadPIDSetup()

            Case 26
                BWLoadMeterCalibrationData()

            Case 27
                BWGetMeterStatus()

            Case 28
                BWGETDATA()

        End Select

        ' Cancellation is only checked after the routine has finished. Setting e.Cancel makes the
        ' completed event report the run as cancelled.
        If BWSendMode.CancellationPending Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the measurement setup from the meter one parameter at a time, each through the shared
    ''' CommandText/GetParameterNew/sLastString exchange. A reply is used only when GetParameterNew
    ''' returns 0 and its field parses within range; any other result stores a default, so the
    ''' arrays always end with usable values.
    ''' </summary>
    Private Sub BWLoadMeasurementSetup()
        Dim p1 As Byte
        Dim metermode As String

        DisMeasurementFlag = True

        ' p1 counts finished requests and is sent to ReportProgress after each one. With two
        ' channels and compensation it reaches 26: 1+1+4+4+8+4+4.
        p1 = 0 '// used to increment BW progress

        CommandText = "G0200"   'input type
        Dim sOr As Byte
        sOr = GetParameterNew()            '//input type
        p1 += 1
        BWSendMode.ReportProgress(p1)

        ' Any non-zero return from GetParameterNew is treated as failure, and the fallback 0 is
        ' stored without parsing sLastString.
        If sOr = 0 Then
            Try
                ' Mid$ is 1-based, so position 7 is the same single character as Substring(6, 1)
                ' used further down.
                iSensorType(0) = Convert.ToByte(Mid$(sLastString, 7, 1))
                ' Byte cannot be negative, so the range check only rejects values above 6. A
                ' non-digit throws in Convert.ToByte and lands in the same Catch, which stores 0.
                If iSensorType(0) < 0 Or iSensorType(0) > 6 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iSensorType(0) = 0
            End Try
        Else
            iSensorType(0) = 0
        End If

        ' The second input type is only requested on a two-channel meter, and p1 is not advanced
        ' when it is skipped.
        If b2ChannelM200 Then
            CommandText = "G0201"   'input type
            sOr = GetParameterNew()            '//input type
            p1 += 1
            BWSendMode.ReportProgress(p1)

            If sOr = 0 Then
                Try
                    iSensorType(1) = Convert.ToByte(Mid$(sLastString, 7, 1))
                    If iSensorType(1) < 0 Or iSensorType(1) > 6 Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iSensorType(1) = 0
                End Try
            Else
                iSensorType(1) = 0
            End If
        End If

        ' Four per-channel values, indices 0-3, are read with separate commands whose last two
        ' digits are the index. Each value must be 0-2.
        CommandText = "G0300"
        sOr = GetParameterNew()
        p1 += 1
        BWSendMode.ReportProgress(p1)

        If sOr = 0 Then
            Try
                iMeasurementOnChannel(0) = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iMeasurementOnChannel(0) < 0 Or iMeasurementOnChannel(0) > 2 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iMeasurementOnChannel(0) = 0
            End Try
        Else
            iMeasurementOnChannel(0) = 0
        End If

        CommandText = "G0301"
        sOr = GetParameterNew()
        p1 += 1
        BWSendMode.ReportProgress(p1)

        If sOr = 0 Then
            Try
                iMeasurementOnChannel(1) = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iMeasurementOnChannel(1) < 0 Or iMeasurementOnChannel(1) > 2 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iMeasurementOnChannel(1) = 0
            End Try
        Else
            iMeasurementOnChannel(1) = 0
        End If

        CommandText = "G0302"
        sOr = GetParameterNew()
        p1 += 1
        BWSendMode.ReportProgress(p1)

        If sOr = 0 Then
            Try
                iMeasurementOnChannel(2) = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iMeasurementOnChannel(2) < 0 Or iMeasurementOnChannel(2) > 2 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iMeasurementOnChannel(2) = 0
            End Try
        Else
            iMeasurementOnChannel(2) = 0
        End If

        CommandText = "G0303"
        sOr = GetParameterNew()
        p1 += 1
        BWSendMode.ReportProgress(p1)

        If sOr = 0 Then
            Try
                iMeasurementOnChannel(3) = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iMeasurementOnChannel(3) < 0 Or iMeasurementOnChannel(3) > 2 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iMeasurementOnChannel(3) = 0
            End Try
        Else
            iMeasurementOnChannel(3) = 0
        End If

        CommandText = "G0400"   'meter mode
        sOr = GetParameterNew()
        p1 += 1
        BWSendMode.ReportProgress(p1)

        If sOr = 0 Then
            ' Characters 7-8 of the reply are the mode and 9-10 the range. For example, a reply
            ' whose characters 7-10 are "1203" gives mode 12 and range 3, while "9903" gives mode
            ' 0 (99 > 45) and range 3.
            metermode = sLastString.Substring(6, 2)
            Try
                iModes(0) = Convert.ToByte(metermode)
                If iModes(0) < 0 Or iModes(0) > 45 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iModes(0) = 0
            End Try

            ' The range is parsed in its own Try, so a bad mode does not cost the range, and the
            ' reverse.
            metermode = sLastString.Substring(8, 2)
            Try
                iRanges(0) = Convert.ToByte(metermode)
                If iRanges(0) < 0 Or iRanges(0) > 11 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iRanges(0) = 0
            End Try

        Else
            iModes(0) = 0
            iRanges(0) = 0
        End If

        CommandText = "G0401"   'meter mode
        sOr = GetParameterNew()
        p1 += 1
        BWSendMode.ReportProgress(p1)

        If sOr = 0 Then
            metermode = sLastString.Substring(6, 2)
            Try
                iModes(1) = Convert.ToByte(metermode)
                If iModes(1) < 0 Or iModes(1) > 45 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iModes(1) = 0
            End Try

            metermode = sLastString.Substring(8, 2)
            Try
                iRanges(1) = Convert.ToByte(metermode)
                If iRanges(1) < 0 Or iRanges(1) > 11 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iRanges(1) = 0
            End Try

        Else
            iModes(1) = 0
            iRanges(1) = 0
        End If

        CommandText = "G0402"   'meter mode
        sOr = GetParameterNew()
        p1 += 1
        BWSendMode.ReportProgress(p1)

        If sOr = 0 Then
            metermode = sLastString.Substring(6, 2)
            Try
                iModes(2) = Convert.ToByte(metermode)
                If iModes(2) < 0 Or iModes(2) > 45 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iModes(2) = 0
            End Try

            metermode = sLastString.Substring(8, 2)
            Try
                iRanges(2) = Convert.ToByte(metermode)
                If iRanges(2) < 0 Or iRanges(2) > 11 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iRanges(2) = 0
            End Try
        Else
            iModes(2) = 0
            iRanges(2) = 0
        End If

        CommandText = "G0403"   'meter mode
        sOr = GetParameterNew()
        p1 += 1
        BWSendMode.ReportProgress(p1)

        If sOr = 0 Then
            metermode = sLastString.Substring(6, 2)
            Try
                iModes(3) = Convert.ToByte(metermode)
                If iModes(3) < 0 Or iModes(3) > 45 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iModes(3) = 0
            End Try

            metermode = sLastString.Substring(8, 2)
            Try
                iRanges(3) = Convert.ToByte(metermode)
                If iRanges(3) < 0 Or iRanges(3) > 11 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iRanges(3) = 0
            End Try

        Else
            iModes(3) = 0
            iRanges(3) = 0
        End If


        ' The eight compensation reads (G0A0n mode, G0B0n value for n = 0-3) happen only when
        ' either channel's selected sensor is 1 or 2.
        If iChaSensorSelected = 1 OrElse iChaSensorSelected = 2 OrElse iChbSensorSelected = 1 OrElse iChbSensorSelected = 2 Then
            CommandText = "G0A00"
            sOr = GetParameterNew()
            p1 += 1
            BWSendMode.ReportProgress(p1)

            If sOr = 0 Then
                metermode = sLastString.Substring(6, 2)
                Try
                    iCompMode(0) = Convert.ToByte(metermode)
                    If iCompMode(0) < 0 Or iCompMode(0) > 11 Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iCompMode(0) = 0
                End Try

            Else
                iCompMode(0) = 0
            End If

            CommandText = "G0B00"
            sOr = GetParameterNew()
            p1 += 1
            BWSendMode.ReportProgress(p1)

            If sOr = 0 Then
                ' The whole reply is passed to ConvertStringToDouble, unlike the mode fields,
                ' which are sliced first.
                dCompLinearValue(0) = ConvertStringToDouble(sLastString)
            Else
                ' A failed read stores 2 here, not the 0 the other fields fall back to.
                dCompLinearValue(0) = 2
            End If

            CommandText = "G0A01"
            sOr = GetParameterNew()
            p1 += 1
            BWSendMode.ReportProgress(p1)

            If sOr = 0 Then
                metermode = sLastString.Substring(6, 2)
                Try
                    iCompMode(1) = Convert.ToByte(metermode)
                    If iCompMode(1) < 0 Or iCompMode(1) > 11 Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iCompMode(1) = 0
                End Try

            Else
                iCompMode(1) = 0
            End If

            CommandText = "G0B01"
            sOr = GetParameterNew()
            p1 += 1
            BWSendMode.ReportProgress(p1)

            If sOr = 0 Then
                dCompLinearValue(1) = ConvertStringToDouble(sLastString)
            Else
                dCompLinearValue(1) = 2
            End If

            CommandText = "G0A02"
            sOr = GetParameterNew()
            p1 += 1
            BWSendMode.ReportProgress(p1)

            If sOr = 0 Then
                metermode = sLastString.Substring(6, 2)
                Try
                    iCompMode(2) = Convert.ToByte(metermode)
                    If iCompMode(2) < 0 Or iCompMode(2) > 11 Then Throw New Exception
                Catch ex As Exception
                    iCompMode(2) = 0
                End Try

            Else
                iCompMode(2) = 0
            End If

            CommandText = "G0B02"
            sOr = GetParameterNew()
            p1 += 1
            BWSendMode.ReportProgress(p1)

            If sOr = 0 Then
                dCompLinearValue(2) = ConvertStringToDouble(sLastString)
            Else
                dCompLinearValue(2) = 2
            End If

            CommandText = "G0A03"
            sOr = GetParameterNew()
            p1 += 1
            BWSendMode.ReportProgress(p1)

            If sOr = 0 Then
                metermode = sLastString.Substring(6, 2)
                Try
                    iCompMode(3) = Convert.ToByte(metermode)
                    If iCompMode(3) < 0 Or iCompMode(3) > 11 Then Throw New Exception
                Catch ex As Exception
                    iCompMode(3) = 0
                End Try

            Else
                iCompMode(3) = 0
            End If

            CommandText = "G0B03"
            sOr = GetParameterNew()
            p1 += 1
            BWSendMode.ReportProgress(p1)

            If sOr = 0 Then
                dCompLinearValue(3) = ConvertStringToDouble(sLastString)
            Else
                dCompLinearValue(3) = 2
            End If
        Else
            ' Keeps the count in step with the skipped compensation reads. On a one-channel meter
            ' p1 is 9 at this point, becomes 17, and the next report is 18.
            p1 += 8
        End If

        ' Averaging mode is one character at position 7 and must be 0-4.
        CommandText = "G0500"   'average response
        sOr = GetParameterNew()
        p1 += 1
        BWSendMode.ReportProgress(p1)

        If sOr = 0 Then
            metermode = sLastString.Substring(6, 1)
            Try
                iAvgMode(0) = Convert.ToByte(metermode)
                If iAvgMode(0) < 0 Or iAvgMode(0) > 4 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iAvgMode(0) = 0
            End Try

        Else
            iAvgMode(0) = 0
        End If

        CommandText = "G0501"   'average response
        sOr = GetParameterNew()
        p1 += 1
        BWSendMode.ReportProgress(p1)

        If sOr = 0 Then
            metermode = sLastString.Substring(6, 1)
            Try
                iAvgMode(1) = Convert.ToByte(metermode)
                If iAvgMode(1) < 0 Or iAvgMode(1) > 4 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iAvgMode(1) = 0
            End Try
        Else
            iAvgMode(1) = 0
        End If

        CommandText = "G0502"   'average response
        sOr = GetParameterNew()
        p1 += 1
        BWSendMode.ReportProgress(p1)

        If sOr = 0 Then
            metermode = sLastString.Substring(6, 1)
            Try
                iAvgMode(2) = Convert.ToByte(metermode)
                If iAvgMode(2) < 0 Or iAvgMode(2) > 4 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iAvgMode(2) = 0
            End Try

        Else
            iAvgMode(2) = 0
        End If

        CommandText = "G0503"   'average response
        sOr = GetParameterNew()
        p1 += 1
        BWSendMode.ReportProgress(p1)

        If sOr = 0 Then
            metermode = sLastString.Substring(6, 1)
            Try
                iAvgMode(3) = Convert.ToByte(metermode)
                If iAvgMode(3) < 0 Or iAvgMode(3) > 4 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iAvgMode(3) = 0
            End Try

        Else
            iAvgMode(3) = 0
        End If

        ' The display resolution reads end the method and use the same one-character parse as the
        ' input type, within 0-4.
        CommandText = "G0E00"   'DISPLAY RESOLUTION
        sOr = GetParameterNew()
        p1 += 1
        BWSendMode.ReportProgress(p1)

        If sOr = 0 Then
            Try
                iDisplayResolution(0) = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iDisplayResolution(0) < 0 Or iDisplayResolution(0) > 4 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iDisplayResolution(0) = 0
            End Try
        Else
            iDisplayResolution(0) = 0
        End If

        CommandText = "G0E01"   'DISPLAY RESOLUTION
        sOr = GetParameterNew()
        p1 += 1
        BWSendMode.ReportProgress(p1)

        If sOr = 0 Then
            Try
                iDisplayResolution(1) = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iDisplayResolution(1) < 0 Or iDisplayResolution(1) > 4 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iDisplayResolution(1) = 0
            End Try
        Else
            iDisplayResolution(1) = 0
        End If

        CommandText = "G0E02"   'DISPLAY RESOLUTION
        sOr = GetParameterNew()
        p1 += 1
        BWSendMode.ReportProgress(p1)

        If sOr = 0 Then
            Try
                iDisplayResolution(2) = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iDisplayResolution(2) < 0 Or iDisplayResolution(2) > 4 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iDisplayResolution(2) = 0
            End Try
        Else
            iDisplayResolution(2) = 0
        End If

        ' Last request of the routine; with two channels and compensation this report sends p1 =
        ' 26.
        CommandText = "G0E03"   'DISPLAY RESOLUTION
        sOr = GetParameterNew()
        p1 += 1
        BWSendMode.ReportProgress(p1)

        If sOr = 0 Then
            Try
                iDisplayResolution(3) = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iDisplayResolution(3) < 0 Or iDisplayResolution(3) > 4 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iDisplayResolution(3) = 0
            End Try
        Else
            ' After this fallback every array entry the routine touches holds either a
            ' range-checked value or its default.
            iDisplayResolution(3) = 0
        End If

    End Sub

#End Region
End Class
