' Builds the plain-text calibration report and handles the form's toolbar and tab buttons: reading
' and writing .dat files, printing, reset commands, and the get/send buttons for groups of
' settings. Single-command buttons set CommandText and CorrectString and then call
' SendParameterNew on the UI thread. Longer transfers set bLoadingAndSending, choose a job number
' in BWID and start BWSendMode, whose DoWork handler maps that number to a load or send routine.
' Every handler tests bLoadingAndSending, and most also test BWSendMode.IsBusy or MyDeviceDetected
' first, so a click during a transfer does nothing.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Partial Public Class C300
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills sMeterCal with a tab-aligned report whose sections depend on iMeterModelNumber;
    ''' sMeterCal_page1 and sMeterCal_Page2 are only cleared here. saveFile_Click writes the result
    ''' to the *MeterCal.txt file.
    ''' </summary>
    Private Sub CreateMeterCalString()
        ' All three strings are reset first, so a model number with no matching case below still
        ' gives a report that starts from empty.
        sMeterCal_page1 = ""
        sMeterCal_Page2 = ""
        sMeterCal = ""

        ' Models 14 and 15 get their own shorter layout, which has only transmitter and sensor
        ' identity plus analog output data, and the method returns at the end of this block.
        If iMeterModelNumber = 14 Or iMeterModelNumber = 15 Then
            sMeterCal = "M300ISM Transmitter Analog Output Calibration and Sensor Information "
            sMeterCal = sMeterCal & vbTab & Now.ToString & vbNewLine

            sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbNewLine
            sMeterCal = sMeterCal & "Transmitter Part Number" & vbTab & vbTab & partnumber.Text & vbNewLine
            sMeterCal = sMeterCal & "Transmitter Serial Number" & vbTab & serialnumber.Text & vbNewLine
            sMeterCal = sMeterCal & "Transmitter Firmware Version" & vbTab & version.Text & vbNewLine
            sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbNewLine & vbNewLine
            sMeterCal = sMeterCal & "Channel A Sensor Information" & vbNewLine
            sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbNewLine
            sMeterCal = sMeterCal & "Channel A Sensor Type" & vbTab & vbTab & vbTab & aSensorType.Text & vbNewLine
            sMeterCal = sMeterCal & "Channel A Sensor Part Number" & vbTab & vbTab & aPartNumber.Text & vbNewLine
            sMeterCal = sMeterCal & "Channel A Sensor Serial Number" & vbTab & vbTab & aSerialNumber.Text & vbNewLine
            sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbNewLine & vbNewLine
            ' Only model 15 has a second sensor channel in this layout; model 14 reports channel A
            ' alone.
            If iMeterModelNumber = 15 Then
                sMeterCal = sMeterCal & "Channel B Sensor Information" & vbNewLine
                sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbNewLine
                sMeterCal = sMeterCal & "Channel B Sensor Type" & vbTab & vbTab & vbTab & bSensorType.Text & vbNewLine
                sMeterCal = sMeterCal & "Channel B Sensor Part Number" & vbTab & vbTab & bPartNumber.Text & vbNewLine
                sMeterCal = sMeterCal & "Channel B Sensor Serial Number" & vbTab & vbTab & bSerialNumber.Text & vbNewLine
                sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbNewLine & vbNewLine
            End If
            sMeterCal = sMeterCal & "Analog Output Calibration Data" & vbNewLine
            sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbNewLine
            sMeterCal = sMeterCal & vbTab & vbTab & vbTab & "Slope" & vbTab & vbTab & vbTab & "Adder" & vbNewLine
            sMeterCal = sMeterCal & "Analog Output 1" & vbTab & vbTab & sA1Slope & vbTab & vbTab & sA1Offset & vbNewLine
            sMeterCal = sMeterCal & "Analog Output 2" & vbTab & vbTab & sA2Slope & vbTab & vbTab & sA2Offset & vbNewLine
            ' Model 15 also reports analog outputs 3 and 4, so it lists four slope/adder rows and
            ' model 14 lists two.
            If iMeterModelNumber = 15 Then
                sMeterCal = sMeterCal & "Analog Output 3" & vbTab & vbTab & sA3Slope & vbTab & vbTab & sA3Offset & vbNewLine
                sMeterCal = sMeterCal & "Analog Output 4" & vbTab & vbTab & sA4Slope & vbTab & vbTab & sA4Offset & vbNewLine
            End If
            sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbNewLine
            ' Returning here keeps the ISM layout from falling through into the generic sections
            ' below.
            Exit Sub
        End If

        ' Each title is shared by a pair of model numbers (0/6, 1/7, 2/8, 3/9). Model 12 has its
        ' own title. Any other number leaves the title empty, and the line then starts with the
        ' tab and timestamp.
        Select Case iMeterModelNumber
            Case 0, 6
                sMeterCal = "M300 Model1 Conductivity Transmitter Calibration  "
            Case 1, 7
                sMeterCal = "M300 Model2 Conductivity Transmitter Calibration  "
            Case 2, 8
                sMeterCal = "M300 Model3  Transmitter Calibration "
            Case 3, 9
                sMeterCal = "M300 Model1 pH Transmitter Calibration "
            Case 12
                sMeterCal = "M300 Model1 DO Transmitter Calibration "
        End Select
        ' Now.ToString uses the current culture's date and time format, so the stamp's layout
        ' follows the PC's regional settings.
        sMeterCal = sMeterCal & vbTab & Now.ToString & vbNewLine

        sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbCrLf
        sMeterCal = sMeterCal & "Part Number" & vbTab & vbTab & partnumber.Text & vbCrLf
        sMeterCal = sMeterCal & "Serial Number" & vbTab & vbTab & serialnumber.Text & vbCrLf
        sMeterCal = sMeterCal & "Firmware Version" & vbTab & version.Text & vbCrLf
        sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbCrLf & vbCrLf

        ' The five resistance-range tables are left out for models 3, 9 and 12. For example, model
        ' 3 goes straight from the header to the temperature table.
        If iMeterModelNumber <> 3 And iMeterModelNumber <> 9 And iMeterModelNumber <> 12 Then
            sMeterCal = sMeterCal & "Meter Resistance Range 1 and Range 2 Calibration Data" & vbCrLf
            sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbCrLf
            sMeterCal = sMeterCal & vbTab & vbTab & "R1M" & vbTab & vbTab & "R1A" & vbTab & vbTab & "R2M" & vbTab & vbTab & "R2A" & vbCrLf
            sMeterCal = sMeterCal & "Channel A" & vbTab & sChAR1m & vbTab & sChAR1a & vbTab & sChAR2m & vbTab & sChAR2a & vbCrLf
            ' Models 0 and 6 have a single channel, so the channel B row is skipped in each
            ' resistance table; every other model that reaches this block prints both rows.
            If iMeterModelNumber <> 0 And iMeterModelNumber <> 6 Then
                sMeterCal = sMeterCal & "Channel B" & vbTab & sChBR1m & vbTab & sChBR1a & vbTab & sChBR2m & vbTab & sChBR2a & vbCrLf
            End If
            sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbCrLf & vbCrLf
            sMeterCal = sMeterCal & "Meter Resistance Range 3 and Range 4 Calibration Data" & vbCrLf
            sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbCrLf
            sMeterCal = sMeterCal & vbTab & vbTab & "R3M" & vbTab & vbTab & "R3A" & vbTab & vbTab & "R4M" & vbTab & vbTab & "R4A" & vbCrLf
            sMeterCal = sMeterCal & "Channel A" & vbTab & sChAR3m & vbTab & sChAR3a & vbTab & sChAR4m & vbTab & sChAR4a & vbCrLf
            If iMeterModelNumber <> 0 And iMeterModelNumber <> 6 Then
                sMeterCal = sMeterCal & "Channel B" & vbTab & sChBR3m & vbTab & sChBR3a & vbTab & sChBR4m & vbTab & sChBR4a & vbCrLf
            End If
            sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbCrLf & vbCrLf
            sMeterCal = sMeterCal & "Meter Resistance Range 5 Calibration Data" & vbCrLf
            sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbCrLf
            sMeterCal = sMeterCal & vbTab & vbTab & "R5M" & vbTab & vbTab & vbTab & "R5A" & vbCrLf
            sMeterCal = sMeterCal & "Channel A" & vbTab & sChAR5m & vbTab & vbTab & sChAR5a & vbCrLf
            ' This is the same single-channel test as in the two tables above, applied to the
            ' range 5 table.
            If iMeterModelNumber <> 0 And iMeterModelNumber <> 6 Then
                sMeterCal = sMeterCal & "Channel B" & vbTab & sChBR5m & vbTab & vbTab & sChBR5a & vbCrLf
            End If
            sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbCrLf & vbCrLf
        End If

        ' The temperature table is printed for every non-ISM model. Only models 1, 7, 2 and 8 add
        ' a channel B row, so models 0, 3, 6, 9 and 12 show channel A only.
        sMeterCal = sMeterCal & "Meter Temperature Calibration Data" & vbCrLf
        sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbCrLf
        sMeterCal = sMeterCal & vbTab & vbTab & "RTD A" & vbTab & vbTab & vbTab & "RTD B" & vbTab & vbTab & vbTab & "RTD C" & vbCrLf
        sMeterCal = sMeterCal & "Channel A" & vbTab & sChATa & vbTab & vbTab & sChATb & vbTab & vbTab & sChATc & vbCrLf
        If iMeterModelNumber = 1 Or iMeterModelNumber = 7 Or iMeterModelNumber = 2 Or iMeterModelNumber = 8 Then
            sMeterCal = sMeterCal & "Channel B" & vbTab & sChBTa & vbTab & vbTab & sChBTb & vbTab & vbTab & sChBTc & vbCrLf
        End If
        sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbCrLf & vbCrLf
        ' Voltage/current calibration is left out for models 0, 6, 1 and 7. Models 2 and 8 print
        ' both channels, and 3, 9 and 12 print channel A only.
        If iMeterModelNumber <> 0 And iMeterModelNumber <> 6 And iMeterModelNumber <> 1 And iMeterModelNumber <> 7 Then
            sMeterCal = sMeterCal & "Meter Voltage / Current Calibration Data" & vbCrLf
            sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbCrLf
            sMeterCal = sMeterCal & vbTab & vbTab & "V Slope" & vbTab & vbTab & "V Adder" & vbTab & vbTab & "I Slope" & vbTab & vbTab & "I Adder" & vbCrLf
            sMeterCal = sMeterCal & "Channel A" & vbTab & sChAVs & vbTab & sChAVa & vbTab & sChAIs & vbTab & sChAIa & vbCrLf
            If iMeterModelNumber = 2 Or iMeterModelNumber = 8 Then
                sMeterCal = sMeterCal & "Channel B" & vbTab & sChBVs & vbTab & sChBVa & vbTab & sChBIs & vbTab & sChBIa & vbCrLf
            End If
            sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbCrLf & vbCrLf
        End If

        ' RG/RRC data follows the voltage/current rule but also excludes model 12. For example,
        ' model 12 prints a V/I table but no RG/RRC table, while model 3 prints both with channel
        ' A only.
        If iMeterModelNumber <> 0 And iMeterModelNumber <> 6 And _
            iMeterModelNumber <> 1 And iMeterModelNumber <> 7 And _
            iMeterModelNumber <> 12 Then
            sMeterCal = sMeterCal & "Meter RG / RRC Calibration Data" & vbCrLf
            sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbCrLf
            sMeterCal = sMeterCal & vbTab & vbTab & "RG Slope" & vbTab & "RG Adder" & vbTab & "RRC Slope" & vbTab & "RRC Adder" & vbCrLf
            sMeterCal = sMeterCal & "Channel A" & vbTab & sChARgs & vbTab & sChARga & vbTab & sChARRCs & vbTab & sChARRCa & vbCrLf
            If iMeterModelNumber = 2 Or iMeterModelNumber = 8 Then
                sMeterCal = sMeterCal & "Channel B" & vbTab & sChBRgs & vbTab & sChBRga & vbTab & sChBRRCs & vbTab & sChBRRCa & vbCrLf
            End If
            sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbCrLf & vbCrLf
        End If

        ' Every non-ISM model lists analog outputs 1 and 2. Models 1, 7, 2 and 8 add outputs 3 and
        ' 4, so a model 7 report has four rows here and a model 12 report has two.
        sMeterCal = sMeterCal & "Analog Output Calibration Data" & vbCrLf
        sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbCrLf
        sMeterCal = sMeterCal & vbTab & vbTab & vbTab & "Slope" & vbTab & vbTab & vbTab & "Adder" & vbCrLf
        sMeterCal = sMeterCal & "Analog Output 1" & vbTab & vbTab & sA1Slope & vbTab & vbTab & sA1Offset & vbCrLf
        sMeterCal = sMeterCal & "Analog Output 2" & vbTab & vbTab & sA2Slope & vbTab & vbTab & sA2Offset & vbCrLf
        If iMeterModelNumber = 1 Or iMeterModelNumber = 7 Or iMeterModelNumber = 2 Or iMeterModelNumber = 8 Then
            sMeterCal = sMeterCal & "Analog Output 3" & vbTab & vbTab & sA3Slope & vbTab & vbTab & sA3Offset & vbCrLf
            sMeterCal = sMeterCal & "Analog Output 4" & vbTab & vbTab & sA4Slope & vbTab & vbTab & sA4Offset & vbCrLf
        End If
        sMeterCal = sMeterCal & "---------------------------------------------------------------------------------------------------------------------------" & vbCrLf
    End Sub
    ''' <summary>
    ''' Writes the part number in the textbox to the device as "Y04=" followed by the text, with no
    ''' check on its content or length.
    ''' </summary>
    Private Sub sendpartnumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sendpartnumber.Click
        Dim BufferReady As Byte

        If Not MyDeviceDetected Then Exit Sub
        If bLoadingAndSending Then Exit Sub

        ' SendParameterNew takes no arguments, so CommandText and CorrectString are set first.
        CommandText = "Y04=" & partnumber.Text
        CorrectString = "OK"
        BufferReady = SendParameterNew()

    End Sub

    ''' <summary>
    ''' Same pattern as sendpartnumber_Click, with the "Y02=" prefix and the serial number textbox.
    ''' </summary>
    Private Sub sendserialnumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sendserialnumber.Click
        Dim BufferReady As Byte

        If Not MyDeviceDetected Then Exit Sub
        If bLoadingAndSending Then Exit Sub

        CommandText = "Y02=" & serialnumber.Text
        CorrectString = "OK"
        BufferReady = SendParameterNew()

    End Sub

    ''' <summary>
    ''' Opens M300_Help.htm from the application's startup folder with frmMy as the parent. A
    ''' missing file or any other ShowHelp failure is reported in a message box rather than raised.
    ''' </summary>
    Private Sub helpbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bLoadingAndSending Then Exit Sub

        ' Connect a Help file to a project and start it with the appropriate
        ' context.
        Try
            Help.ShowHelp(frmMy, Application.StartupPath & "\M300_Help.htm")
        Catch ex As Exception
            MsgBox("Help file is missing!" & vbCr & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Does the same work as helpbutton_Click with the same help file.
    ''' </summary>
    Private Sub fhelpbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bLoadingAndSending Then Exit Sub

        ' Connect a Help file to a project and start it with the appropriate
        ' context.
        Try
            Help.ShowHelp(frmMy, Application.StartupPath & "\M300_Help.htm")
        Catch ex As Exception
            MsgBox("Help file is missing!" & vbCr & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' If a background transfer is running, cancellation is requested before the form closes.
    ''' CancelAsync only sets CancellationPending, which DoWork tests after its routine returns.
    ''' </summary>
    Private Sub exitbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitbutton.Click
        If BWSendMode.IsBusy Then BWSendMode.CancelAsync() : Close() : Exit Sub

        Close()
    End Sub

    ''' <summary>
    ''' Asks for confirmation and then sends "R*C" on the UI thread. It refuses to run while the
    ''' worker is busy, no device is detected, or a load or send is in progress.
    ''' </summary>
    Private Sub metercalreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles metercalreset.Click
        Dim BufferReady As Byte

        If BWSendMode.IsBusy Then Exit Sub
        If Not MyDeviceDetected Then Exit Sub
        If bLoadingAndSending Then Exit Sub

        If MessageBox.Show("Do you want to reset the transmitter calibration?", "Reset Meter Calibration", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
            CommandText = "R*C"
            CorrectString = "OK"
            BufferReady = SendParameterNew()
        End If
    End Sub

    ''' <summary>
    ''' Same guards and confirmation as metercalreset_Click, sending "R*A" instead.
    ''' </summary>
    Private Sub aoutcalreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aoutcalreset.Click
        Dim BufferReady As Byte

        If BWSendMode.IsBusy Then Exit Sub
        If Not MyDeviceDetected Then Exit Sub
        If bLoadingAndSending Then Exit Sub

        If MessageBox.Show("Do you want to reset the analog calibration?", "Reset Analog Calibration", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
            CommandText = "R*A"
            CorrectString = "OK"

            BufferReady = SendParameterNew()
        End If
    End Sub

    ''' <summary>
    ''' Shows the about form modally, so the main form stays blocked until it is closed; it is
    ''' skipped during a transfer.
    ''' </summary>
    Private Sub about_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles about.Click
        If BWSendMode.IsBusy Then Exit Sub
        If bLoadingAndSending Then Exit Sub

        Dim aboutForm As New about
        aboutForm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Unlike most handlers, a click during a transfer shows a message instead of being ignored
    ''' silently.
    ''' </summary>
    Private Sub butPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrint.Click
        If BWSendMode.IsBusy Then Exit Sub

        If bLoadingAndSending Then
            MsgBox("Upload in progress. Please wait.")
            Exit Sub
        End If

        ' The setup text is rebuilt just before the preview opens, so the preview reflects the
        ' current control values. An exception from building or previewing is reported rather than
        ' raised.
        Try
            CreateSetupString()
            PPreviewDialog1.Document = PrintDocument1
            PPreviewDialog1.ShowDialog()
        Catch ex As Exception
            MsgBox("The printing operation failed" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts the "get everything" sequence by calling the first channel-get handler directly,
    ''' after clearing the controls and stopping SystemTimer.
    ''' </summary>
    Private Sub getall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles getall.Click
        If BWSendMode.IsBusy Then Exit Sub
        If Not MyDeviceDetected Then Exit Sub
        If bLoadingAndSending Then Exit Sub

        ClearControl()

        SystemTimer.Enabled = False
        ' getOrsendALL is set before the first get handler runs, so that handler starts with the
        ' flag already set.
        getOrsendALL = True
        ' Models 4 and 5 use tab index 6 and the fchannelget handler; every other model uses tab 0
        ' and channel_get.
        If iMeterModelNumber = 5 Or iMeterModelNumber = 4 Then
            TabC300.SelectedIndex = 6
            fchannelget_Click(fchannelget, New System.EventArgs)
        Else

            TabC300.SelectedIndex = 0
            channel_get_Click(channel_get, New System.EventArgs)
        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then starts the "send everything" sequence from the channel-send
    ''' handler that matches the model.
    ''' </summary>
    Private Sub sendall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sendall.Click
        If BWSendMode.IsBusy Then Exit Sub
        If Not MyDeviceDetected Then Exit Sub
        If bLoadingAndSending Then Exit Sub

        If MessageBox.Show("Do you want to send all parameters to the meter?", "Send All Parameters", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
            'send all data to meter
            SystemTimer.Enabled = False
            ' This uses the same model split as getall_Click: models 4 and 5 go to tab 6 and
            ' fchannelsend_Click, and others go to tab 0 and channel_send_Click.
            If iMeterModelNumber = 5 Or iMeterModelNumber = 4 Then
                TabC300.SelectedIndex = 6
                fchannelsend_Click(channel_send, New System.EventArgs)
            Else
                TabC300.SelectedIndex = 0
                channel_send_Click(channel_send, New System.EventArgs)
            End If
            ' Here the flag is set after the first send handler returns, whereas getall_Click sets
            ' it before calling its handler.
            getOrsendALL = True

        End If
    End Sub

    ''' <summary>
    ''' Saves three files from one dialog choice: the .dat file written by SaveDatFile, a text copy
    ''' of the setup report and a text calibration report.
    ''' </summary>
    Private Sub saveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveFile.Click
        If BWSendMode.IsBusy Then Exit Sub

        Dim strFileName As String
        'Open the save as Dialog Window and saves the parameter settings in dat file format
        Dim SaveFileDialog As New SaveFileDialog()
        Dim Menuresult As DialogResult
        ' CheckFileExists is False so the user can name a file that does not exist yet.
        SaveFileDialog.Filter = "data files (*.dat)|*.dat"
        SaveFileDialog.FilterIndex = 1
        SaveFileDialog.RestoreDirectory = True
        SaveFileDialog.CheckFileExists = False      ' E.G. set to FALSE so that you can save files

        Menuresult = SaveFileDialog.ShowDialog()
        If Menuresult = DialogResult.Cancel Then
            Exit Sub
        End If


        Dim mystreamSetUp As FileStream
        Dim myStreamCal As FileStream
        Dim fullName As String
        Dim setupfileName As String
        Dim calfileName As String
        Dim n As Integer

        'Trying to get the true file name
        fullName = SaveFileDialog.FileName
        n = fullName.LastIndexOf(".")
        setupfileName = fullName.Substring(0, n) + ".txt"
        calfileName = fullName.Substring(0, n) + "MeterCal.txt"

        'Trying to get the true file name
        strFileName = SaveFileDialog.FileName
        ' Only the .dat save and the two text files are inside the Try; the name handling above
        ' runs before it.
        If strFileName Is Nothing Then
            MsgBox("Invalid filename", MsgBoxStyle.OkOnly)
        Else
            Try
                SaveDatFile(strFileName)
                fName.Text = "File Saved"
                ' The label shows the text after the last backslash, for example "unit.dat". If
                ' there is no backslash, LastIndexOf returns -1, so Substring(0) shows the whole
                ' name.
                n = strFileName.LastIndexOf("\")
                fileNameLabel.Text = strFileName.Substring(n + 1)
                ToolTip1.SetToolTip(fileNameLabel, strFileName)

                'Save the setup file in Text format
                '***************************************
                mystreamSetUp = New FileStream(setupfileName, FileMode.Create)
                Dim StreamWriterSetup As New StreamWriter(mystreamSetUp)
                ' CreateSetupString must run before the concatenation, because it fills
                ' sMeterSetup and sMeterSetup_Page2; both pages go into one text file.
                CreateSetupString()
                Dim strSetup As String = sMeterSetup & sMeterSetup_Page2
                StreamWriterSetup.Write(strSetup)

                myStreamCal = New FileStream(calfileName, FileMode.Create)
                Dim MyStreamWriterCal As New StreamWriter(myStreamCal)
                ' The calibration report is rebuilt from the current values at save time, not
                ' taken from any earlier preview.
                Call CreateMeterCalString()
                MyStreamWriterCal.Write(sMeterCal)

                ' Each writer is closed before its stream, so the writer's buffered text is
                ' flushed to the file first.
                StreamWriterSetup.Close()
                mystreamSetUp.Close()
                MyStreamWriterCal.Close()
                myStreamCal.Close()
            Catch ex As Exception
                ' Any failure in SaveDatFile or in either text file gives the same message, and
                ' the exception text is not shown.
                MsgBox("Error writing to file")
            Finally
                ' The streams are also closed here in case an exception skipped the closes above.
                ' The Nothing checks cover a failure before a stream was created, and closing an
                ' already closed FileStream has no effect.
                If mystreamSetUp IsNot Nothing Then mystreamSetUp.Close()
                If myStreamCal IsNot Nothing Then myStreamCal.Close()
            End Try


        End If
    End Sub

    ''' <summary>
    ''' Loads a .dat file into the controls, keeping the part number, serial number and firmware
    ''' version shown before the load.
    ''' </summary>
    Private Sub readFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles readFile.Click
        If BWSendMode.IsBusy Then Exit Sub

        Dim myStream As FileStream
        Dim OpenFileDialog As New OpenFileDialog()
        Dim remainder As Integer

        ' These three values are copied before ClearControl and ReadDatFile run and are written
        ' back at the end, so the identity fields always keep the connected device's values,
        ' whether or not the file loaded.
        Dim partnumbertmp As String = partnumber.Text
        Dim serialnumbertmp As String = serialnumber.Text
        Dim versiontmp As String = version.Text

        OpenFileDialog.Filter = "data files (*.dat)|*.dat|All files (*.*)|*.*"
        OpenFileDialog.RestoreDirectory = True

        If OpenFileDialog.ShowDialog() = DialogResult.OK Then
            myStream = OpenFileDialog.OpenFile
            If myStream Is Nothing Then
                MsgBox("Invalid filename", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            Try
                ClearControl()

                ' ReadDatFile takes the open stream from the dialog. An exception is shown as a
                ' message, and the code then carries on to the bReadFileError test below.
                ReadDatFile(myStream)
            Catch ex As Exception
                MsgBox("Error reading file. " & ex.Message)
            End Try

            ' The flag is tested after the read whether or not it threw. The file name is shown in
            ' the label and tooltip only when the flag is clear.
            If bReadFileError Then
                MsgBox("The file is not for the selected transmitter", MsgBoxStyle.OkOnly)
            Else
                fName.Text = "File Read"
                Dim s As String = OpenFileDialog.FileName
                remainder = s.LastIndexOf("\")
                fileNameLabel.Text = s.Substring(remainder + 1)
                ToolTip1.SetToolTip(fileNameLabel, s)
            End If

            partnumber.Text = partnumbertmp
            serialnumber.Text = serialnumbertmp
            version.Text = versiontmp
        End If
    End Sub

    ''' <summary>
    ''' Checks the alarm and clean setup values and then sends them on the background worker as job
    ''' 10.
    ''' </summary>
    Private Sub alarmsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles alarmsend.Click
        'Code for sending Alarm and Clean Setup data, goes here

        If Not MyDeviceDetected Then Exit Sub
        If bLoadingAndSending Then Exit Sub

        ' The flag is raised before the worker starts. RunWorkerAsync throws
        ' InvalidOperationException if BWSendMode is already running, and this flag is what blocks
        ' a second click here.
        bLoadingAndSending = True

        ' The button turns light green (RGB C0,FF,C0), and Me.Update repaints it at once, before
        ' the checking step runs on the UI thread.
        alarmsend.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HC0)
        Me.Update()
        CheckAlarmCleanSetupData()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        ' The maximum is 10 steps, and BWID 10 selects BWSendAlarmCleanSetupData in
        ' BWSendMode_DoWork.
        NewProgressBar.Maximum = 10
        BWID = 10
        BWSendMode.RunWorkerAsync()

        StatusBarPanel1.Text = "Send Alarm/Clean Setup"
    End Sub

    ' *********************************************************
    ' Get alarm clean parameters from the meter
    Private Sub alarmget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles alarmget.Click

        ' Same structure as alarmsend_Click, but it clears the alarm, clean and hold controls and
        ' starts load job 11 instead of a send.
        If Not MyDeviceDetected Then Exit Sub
        If bLoadingAndSending Then Exit Sub

        alarmget.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HC0)

        '=================================
        bLoadingAndSending = True
        ClearAlarmCleanHoldControl()

        NewProgressBar.Visible = True

        NewProgressBar.Value = 0
        NewProgressBar.Maximum = 10
        ' BWID must be set before RunWorkerAsync, because DoWork reads it on the worker thread to
        ' pick the routine; 11 selects BWLoadAlarmCleanSetup.
        BWID = 11
        BWSendMode.RunWorkerAsync()

        StatusBarPanel1.Text = "Get Alarm/Clean Setup"
    End Sub

    Private Sub syssend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles syssend.Click
        'CAL_SYSTEM_SETUP

        If Not MyDeviceDetected Then Exit Sub
        ' Only the device and bLoadingAndSending checks guard the worker start here;
        ' BWSendMode.IsBusy is not tested.
        If bLoadingAndSending Then Exit Sub

        'One flag to control getting data from the meter and sending data to the meter
        bLoadingAndSending = True

        syssend.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HC0)


        ' The system setup values are checked on the UI thread before the worker starts; the
        ' progress bar then gets a maximum of 6 steps.
        CheckSystemSetupData()

        NewProgressBar.Visible = True
        NewProgressBar.Maximum = 6
        NewProgressBar.Value = 0
        ' Job 20 maps to BWSendSystemSetupData.
        BWID = 20

        BWSendMode.RunWorkerAsync()

        StatusBarPanel1.Text = "Send System Setup"

    End Sub

    Private Sub sysget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sysget.Click
        'GET_SYSTEM_SETUP

        If Not MyDeviceDetected Then Exit Sub
        If bLoadingAndSending Then Exit Sub

        sysget.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HC0)

        'One flag to control getting data from the meter and sending data to the meter
        bLoadingAndSending = True
        ' The system controls are cleared before the load starts, so they stay empty until the
        ' loaded values arrive.
        ClearSystemControl()

        NewProgressBar.Visible = True
        NewProgressBar.Maximum = 6
        NewProgressBar.Value = 0


        ' Job 21 maps to BWLoadSystemSetup, with the same 6-step progress range as the system
        ' send.
        BWID = 21
        BWSendMode.RunWorkerAsync()

        StatusBarPanel1.Text = "Get System Setup"
    End Sub

    ''' <summary>
    ''' After confirmation, sends "R*S", clears the controls and then reloads everything from the
    ''' device.
    ''' </summary>
    Private Sub ButSysReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSysReset.Click
        'Reset the meter to its factory default settings.
        Dim BufferReady As Byte

        If BWSendMode.IsBusy Then Exit Sub
        If Not MyDeviceDetected Then Exit Sub
        If bLoadingAndSending Then Exit Sub

        If MessageBox.Show("Do you want to reset the transmitter?", "Reset System", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
            CommandText = "R*S"
            CorrectString = "OK"
            BufferReady = SendParameterNew()
            ClearControl()
            Me.Update()
            ' The UI thread sleeps for 3 seconds between the reset command and the reload, so the
            ' form does not respond for that time.
            System.Threading.Thread.Sleep(3000)
            ' The reload goes through getall_Click, so its guards apply. It does nothing if the
            ' worker is busy or no device is detected.
            getall_Click(getall, New System.EventArgs)
        End If
    End Sub
    ''' <summary>
    ''' Runs on a BackgroundWorker thread and calls one load or send routine, chosen by BWID; each
    ''' caller sets BWID before RunWorkerAsync. BWID values with no case, such as 2 or 3, end the
    ''' job without any work.
    ''' </summary>
    Private Sub BWSendMode_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWSendMode.DoWork
        Select Case BWID
            Case 0
                BWSendMeasurementSetup()
            Case 1
                BWLoadMeasurementSetup()
            Case 4
                BWSendChannelSetupData()
            Case 5
                BWLoadChannelSetup()
            ' Job numbers come in pairs, even for send and odd for load, from 0 up to 25. The flow
            ' jobs from 29 on use a different order.
            Case 6
                BWSendpHSetupData()
            Case 7
                BWLoadpHSetupData()
            Case 8
                BWSendDOSetupData()
            Case 9
                BWLoadDOSetup()
            Case 10
                BWSendAlarmCleanSetupData()
            Case 11
                BWLoadAlarmCleanSetup()
            Case 12
                BWSendDisplaySetupData()
            Case 13
                BWLoadDisplaySetup()
            Case 14
                BWSendAnalogSetupData()
            Case 15
                BWLoadAnalogSetup()
            Case 16
                BWSendRelaySetupData()
            Case 17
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
            Case 23
                BWLoadHoldSetup()
            Case 24
                BWSendPIDSetupData()
            Case 25
                BWLoadPIDSetup()
                'Meter Calibration on Sensor menu
            Case 26
                ' Meter calibration loading depends on the model: the ISM models 14 and 15 use
                ' their own loader, and every other model uses BWLoadMeterCalibrationData.
                If iMeterModelNumber = 14 Or iMeterModelNumber = 15 Then
                    BWLoadISMMeterCalibrationData()

                Else
                    BWLoadMeterCalibrationData()
                End If

            Case 27
                BWGetMeterStatus()
            Case 28
                BWGETDATA()


            ' Jobs 29 to 33 load flow settings and 34 to 37 send them.
            Case 29 'Flow Channel Setup menu
                BWLoadFlowChannelSetup()
            Case 30
                LoadFlowKandFSetup()
            Case 31
                LoadFlowMeasurementSetup()
            Case 32
                LoadFlowDisplaySetup()
            Case 33
                BWLoadFlowAlarmSetup()
            Case 34
                SendFlowChannelSetupData()

            Case 35
                SendFlowKF()
            Case 36
                SendFlowMeasurementSetupData()
            Case 37
                SendFlowDisplaySetupData()
            ' Job 38 runs the same routine as job 10.
            Case 38
                BWSendAlarmCleanSetupData()
        End Select

        ' Cancellation is checked only after the chosen routine has returned. A CancelAsync from
        ' exitbutton_Click therefore marks the job as cancelled but does not stop it midway.
        If BWSendMode.CancellationPending = True Then e.Cancel = True
    End Sub
End Class
