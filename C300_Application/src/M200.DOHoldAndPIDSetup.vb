' Moves PID, hold and DO settings between the form's controls and the connected instrument as text
' commands. Each Check...Data routine runs on the UI thread and copies the controls into form
' fields, replacing blank or unparsable input with defaults. The matching BW routine then runs on
' the BWSendMode background worker and either sends those fields one S command at a time or issues
' G commands and parses sLastString back into fields. The click handlers check MyDeviceDetected
' and bLoadingAndSending, size NewProgressBar to the number of steps the worker will report, set
' BWID and start the worker.
Imports System.Windows.Forms
Imports System.Globalization
Imports System.Drawing
Partial Public Class M200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must run before BWSendPIDSetupData, because that routine reads only the fields filled here.
    ''' Each text box is parsed with the current culture and falls back to 0.0 when blank or
    ''' unparsable. It is then rewritten with four decimals, so typing "1.5" leaves "1.5000" on
    ''' screen and 1.5 in the field.
    ''' </summary>
    Private Sub CheckPIDSetupData()
        '/////////////////////////////Save All PID Data from Control to Variable/////////////////////////////
        If autoormanual.SelectedIndex < 0 Then autoormanual.SelectedIndex = 0 '/////////////////////////////Save PID Auto or Manual Data from Control to Variable/////////////////////////////
        ' A list with nothing selected is forced to its first entry before it is read, so the
        ' stored index and the visible selection match; the same pattern repeats for most lists
        ' below.
        iPIDAutoOrManual = autoormanual.SelectedIndex

        If piddisplay.SelectedIndex < 0 Then piddisplay.SelectedIndex = 0 '/////////////////////////////Save PID Display On Screen or Not Data from Control to Variable/////////////////////////////
        iPIDDisplay = piddisplay.SelectedIndex

        If pidsig.SelectedIndex < 0 Then pidsig.SelectedIndex = 0 '/////////////////////////////Save Which Channel Go into PID Data from Control to Variable/////////////////////////////
        ' The first list entry is stored as channel 4 and every later entry shifts down by one.
        ' For example, index 1 becomes 0 and index 3 becomes 2.
        If pidsig.SelectedIndex = 0 Then
            iPIDSig = 4
        Else
            iPIDSig = pidsig.SelectedIndex - 1
        End If

        '/////////////////////////////Save PID Parameters Data from Control to Variable/////////////////////////////
        If pidgain.Text = "" Then pidgain.Text = "0.0"
        ' Any conversion exception, such as a FormatException for "abc", leaves the gain at 0.0
        ' instead of stopping the save; each numeric box below has its own Try, so one bad entry
        ' does not affect the others.
        Try
            dPIDGain = Convert.ToDouble(pidgain.Text)
        Catch ex As Exception
            dPIDGain = 0.0
        End Try
        ' Writing the parsed value back makes the box show what will be sent, e.g. "abc" becomes
        ' "0.0000".
        pidgain.Text = dPIDGain.ToString("f4")

        If pidtr.Text = "" Then pidtr.Text = "0.0"
        Try
            dPIDTr = Convert.ToDouble(pidtr.Text)
        Catch ex As Exception
            dPIDTr = 0.0
        End Try
        pidtr.Text = dPIDTr.ToString("f4")

        If pidtd.Text = "" Then pidtd.Text = "0.0"
        Try
            dPIDTd = Convert.ToDouble(pidtd.Text)
        Catch ex As Exception
            dPIDTd = 0.0
        End Try
        pidtd.Text = dPIDTd.ToString("f4")

        '/////////////////////////////Set Unit of SP (absolute value or %)/////////////////////////////
        If pidspunit.SelectedIndex < 0 Then
            ' Unlike the other lists, an empty unit selection defaults to index 2.
            ' BWSendPIDSetupData later uses this index to look up the unit array.
            pidspunit.SelectedIndex = 2
        End If
        iPIDUnit = pidspunit.SelectedIndex

        '/////////////////////////////Set SP Value/////////////////////////////
        If pidspvalue.Text = "" Then pidspvalue.Text = "0.0"
        Try
            ' The set point is stored without its unit; the unit index stays in iPIDUnit and the
            ' two are joined only when the S5800 command is built.
            dPIDSPValue = Convert.ToDouble(pidspvalue.Text)
        Catch ex As Exception
            dPIDSPValue = 0.0
        End Try
        pidspvalue.Text = dPIDSPValue.ToString("f4")

        '/////////////////////////////Set Dead Band/////////////////////////////
        If piddeadband.Text = "" Then piddeadband.Text = "0.0"
        Try
            dPIDDeadBand = Convert.ToDouble(piddeadband.Text)
        Catch ex As Exception
            dPIDDeadBand = 0.0
        End Try
        piddeadband.Text = dPIDDeadBand.ToString("f4")

        '/////////////////////////////Set Proportional Band Low/////////////////////////////
        If pidproplow.Text = "" Then pidproplow.Text = "0.0"
        Try
            dPIDPorgLow = Convert.ToDouble(pidproplow.Text)
        Catch ex As Exception
            dPIDPorgLow = 0.0
        End Try
        pidproplow.Text = dPIDPorgLow.ToString("f4")

        '/////////////////////////////Set Proportional Band High/////////////////////////////
        If pidprophigh.Text = "" Then pidprophigh.Text = "0.0"
        Try
            dPIDPorgHigh = Convert.ToDouble(pidprophigh.Text)
        Catch ex As Exception
            dPIDPorgHigh = 0.0
        End Try
        pidprophigh.Text = dPIDPorgHigh.ToString("f4")

        '/////////////////////////////Set Corner Value/////////////////////////////
        If pidconerlowx.Text = "" Then pidconerlowx.Text = "0.0"
        Try
            dPIDCornerLowx = Convert.ToDouble(pidconerlowx.Text)
        Catch ex As Exception
            dPIDCornerLowx = 0.0
        End Try
        pidconerlowx.Text = dPIDCornerLowx.ToString("f4")

        '/////////////////////////////Set Corner Value/////////////////////////////
        If pidconerlowy.Text = "" Then pidconerlowy.Text = "0.0"
        Try
            dPIDCornerLowy = Convert.ToDouble(pidconerlowy.Text)
        Catch ex As Exception
            dPIDCornerLowy = 0.0
        End Try
        pidconerlowy.Text = dPIDCornerLowy.ToString("f4")

        '/////////////////////////////Set Corner Value/////////////////////////////
        If pidconerhighx.Text = "" Then pidconerhighx.Text = "0.0"
        Try
            dPIDCornerHighx = Convert.ToDouble(pidconerhighx.Text)
        Catch ex As Exception
            dPIDCornerHighx = 0.0
        End Try
        pidconerhighx.Text = dPIDCornerHighx.ToString("f4")

        '/////////////////////////////Set Corner Value/////////////////////////////
        If pidconerhighy.Text = "" Then pidconerhighy.Text = "0.0"
        Try
            dPIDCornerHighy = Convert.ToDouble(pidconerhighy.Text)
        Catch ex As Exception
            dPIDCornerHighy = 0.0
        End Try
        pidconerhighy.Text = dPIDCornerHighy.ToString("f4")

        '/////////////////////////////Get PID Mode/////////////////////////////
        If pidmode.SelectedIndex < 0 Then pidmode.SelectedIndex = 0 '/////////////////////////////Get PID Mode Data from Control to Variable/////////////////////////////
        ' iPIDMode decides both the relay index mapping below and which pair of values the S6000
        ' command carries.
        iPIDMode = pidmode.SelectedIndex
        '/////////////////////////////Get Relay Mode/////////////////////////////
        If relaymode.SelectedIndex < 0 Then relaymode.SelectedIndex = 0 '/////////////////////////////Get Relay Mode Data from Control to Variable/////////////////////////////
        iPIDRelayMode = relaymode.SelectedIndex

        '/////////////////////////////set first relay and second relay according to control selection/////////////////////////////
        If Me.iPIDMode = 0 AndAlso Me.iPIDRelayMode = 1 Then
            ' An index outside the listed cases, including -1 for no selection, matches no Case.
            ' It leaves iPIDFirstRelay at whatever value it held before; the second relay behaves
            ' the same way.
            Select Case firstrelay.SelectedIndex
                Case 0
                    iPIDFirstRelay = 0
                Case 1
                    iPIDFirstRelay = 3
            End Select

            Select Case secondrelay.SelectedIndex
                Case 0
                    iPIDSecondRelay = 0
                Case 1
                    iPIDSecondRelay = 4
            End Select
        Else
            Select Case firstrelay.SelectedIndex
                Case 0
                    iPIDFirstRelay = 0
                Case 1
                    iPIDFirstRelay = 1
                Case 2
                    iPIDFirstRelay = 3
            End Select
            Select Case secondrelay.SelectedIndex
                Case 0
                    iPIDSecondRelay = 0
                Case 1
                    iPIDSecondRelay = 2
                Case 2
                    iPIDSecondRelay = 4
            End Select
        End If


        '/////////////////////////////set first aout and second aout////////////////////////////
        If firstaout.SelectedIndex < 0 Then firstaout.SelectedIndex = 0 '/////////////////////////////Get First Aout Data from Control to Variable/////////////////////////////
        ' Analog output indices are stored unchanged, unlike the relay indices above, which are
        ' translated to codes.
        iPIDFirstAout = firstaout.SelectedIndex

        If secondaout.SelectedIndex < 0 Then secondaout.SelectedIndex = 0 '/////////////////////////////Get Second Aout Data from Control to Variable/////////////////////////////
        iPIDSecondAout = secondaout.SelectedIndex

        '/////////////////////////////Save PID RelayMode Data from Control to Variable/////////////////////////////
        If relaymode.SelectedIndex < 0 Then relaymode.SelectedIndex = 0
        ' No statement between the earlier read and here changes relaymode, so this read yields
        ' the same index as before.
        iPIDRelayMode = relaymode.SelectedIndex

        '/////////////////////////////Save PID Pulse Length Data from Control to Variable/////////////////////////////
        If pulselength.Text = "" Then pulselength.Text = "0"
        Try
            ' Convert.ToInt16 accepts only whole numbers from -32768 to 32767, so "1.5" or "40000"
            ' throws and the length becomes 0. The box is rewritten without padding, while the
            ' send pads the value to three digits.
            iPIDPulseLength = Convert.ToInt16(pulselength.Text)
        Catch ex As Exception
            iPIDPulseLength = 0
        End Try
        pulselength.Text = iPIDPulseLength.ToString
        '/////////////////////////////Save PID Pulse frequency Data from Control to Variable/////////////////////////////
        If pulsefrequency.Text = "" Then pulsefrequency.Text = "0"
        Try
            ' The frequency follows the same rule as the pulse length: "12" stays 12 here and is
            ' sent later as "012".
            iPIDPulseFrequency = Convert.ToInt16(pulsefrequency.Text)
        Catch ex As Exception
            iPIDPulseFrequency = 0
        End Try
        pulsefrequency.Text = iPIDPulseFrequency.ToString

        '/////////////////////////////Save PID Hold States/////////////////////////////
        If pidrelayHold.SelectedIndex < 0 Then pidrelayHold.SelectedIndex = 0
        ' The two hold lists are saved as raw indices and sent unchanged as S8300 and S8400.
        iPIDRelayHold = pidrelayHold.SelectedIndex
        If pidaHold.SelectedIndex < 0 Then pidaHold.SelectedIndex = 0
        iPIDAoutHold = pidaHold.SelectedIndex
    End Sub

    ''' <summary>
    ''' Runs on the BWSendMode worker after CheckPIDSetupData has filled the fields and reports one
    ''' progress step per command: twenty in total, with one S6000 from either branch. Each step
    ''' loads CommandText, the matching G query in GetCommandString and its reply prefix in
    ''' CorrectString, then calls SendParameterNew. SendParameterNew takes no arguments, so all
    ''' three fields must be set before each call. The return code is stored but does not stop later
    ''' commands.
    ''' </summary>
    Private Sub BWSendPIDSetupData()
        '////////////////////////////////////////////Send S7400 - PID Auto or Manual//////////////////////////////////
        Dim byteProgress As Byte = 0, iReturnCode As Byte
        CommandText = "S7400=" & Me.iPIDAutoOrManual.ToString
        GetCommandString = "G7400"
        CorrectString = "G7400="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        ' ReportProgress receives the running step count, not a percentage, so the progress bar
        ' maximum set by the caller has to equal the number of steps.
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send S7500 - PID Value Display On Screen Or Not///////////////////////
        CommandText = "S7500=" & Me.iPIDDisplay.ToString
        GetCommandString = "G7500"
        CorrectString = "G7500="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send S5400 - PID Input Channel///////////////////////////////////////////////
        CommandText = "S5400=" & Me.iPIDSig.ToString
        GetCommandString = "G5400"
        CorrectString = "G5400="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send S5500 - PID Gain Value///////////////////////////////////////////////
        CommandText = "S5500=" & Me.dPIDGain.ToString((New System.Globalization.CultureInfo("en-US", False)))
        GetCommandString = "G5500"
        CorrectString = "G5500="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send S5600 - PID RR///////////////////////////////////////////////
        CommandText = "S5600=" & Me.dPIDTr.ToString((New System.Globalization.CultureInfo("en-US", False)))
        GetCommandString = "G5600"
        CorrectString = "G5600="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send S5700 - PID DD///////////////////////////////////////////////
        CommandText = "S5700=" & Me.dPIDTd.ToString((New System.Globalization.CultureInfo("en-US", False)))
        GetCommandString = "G5700"
        CorrectString = "G5700="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send S5800 - PID SP Value and Unit///////////////////////////////////////////////
        CommandText = "S5800=" & Me.dPIDSPValue.ToString((New System.Globalization.CultureInfo("en-US", False))) & Me.unit(Me.iPIDUnit)
        GetCommandString = "G5800"
        CorrectString = "G5800="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send S5900 - PID Dead Band Value///////////////////////////////////////////////
        CommandText = "S5900=" & Me.dPIDDeadBand.ToString((New System.Globalization.CultureInfo("en-US", False)))
        GetCommandString = "G5900"
        CorrectString = "G5900="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send S5A00 - PID ProportionLow Band Value///////////////////////////////////////////////
        CommandText = "S5A00=" & Me.dPIDPorgLow.ToString((New System.Globalization.CultureInfo("en-US", False)))
        GetCommandString = "G5A00"
        CorrectString = "G5A00="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send S5B00 - PID ProportionHigh Band Value///////////////////////////////////////////////
        CommandText = "S5B00=" & Me.dPIDPorgHigh.ToString((New System.Globalization.CultureInfo("en-US", False)))
        GetCommandString = "G5B00"
        CorrectString = "G5B00="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send S5C00 - PID Corner LowX Value///////////////////////////////////////////////
        CommandText = "S5C00=" & Me.dPIDCornerLowx.ToString((New System.Globalization.CultureInfo("en-US", False)))
        GetCommandString = "G5C00"
        CorrectString = "G5C00="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send S5D00 - PID Corner LowY Value///////////////////////////////////////////////
        CommandText = "S5D00=" & Me.dPIDCornerLowy.ToString((New System.Globalization.CultureInfo("en-US", False)))
        GetCommandString = "G5D00"
        CorrectString = "G5D00="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send S5E00 - PID Corner highX Value///////////////////////////////////////////////
        CommandText = "S5E00=" & Me.dPIDCornerHighx.ToString((New System.Globalization.CultureInfo("en-US", False)))
        GetCommandString = "G5E00"
        CorrectString = "G5E00="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send S5F00 - PID Corner HighY Value///////////////////////////////////////////////
        CommandText = "S5F00=" & Me.dPIDCornerHighy.ToString((New System.Globalization.CultureInfo("en-US", False)))
        GetCommandString = "G5F00"
        CorrectString = "G5F00="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send PID Mode, Relay, AOUT First and Second///////////////////////////////////////////////
        If Me.iPIDMode = 0 Then
            CommandText = "S6000=" & Me.iPIDMode.ToString & Me.iPIDFirstRelay.ToString & Me.iPIDSecondRelay.ToString
            GetCommandString = "G6000"
            CorrectString = "G6000="
            iReturnCode = SendParameterNew()
            '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
            byteProgress += 1
            BWSendMode.ReportProgress(byteProgress)
        Else
            CommandText = "S6000=" & Me.iPIDMode.ToString & Me.iPIDFirstAout.ToString & Me.iPIDSecondAout.ToString
            GetCommandString = "G6000"
            CorrectString = "G6000="
            iReturnCode = SendParameterNew()
            '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
            byteProgress += 1
            BWSendMode.ReportProgress(byteProgress)
        End If
        '////////////////////////////////////////////Send S6100 - PID Relay mode///////////////////////////////////////////////
        CommandText = "S6100=" & Me.iPIDRelayMode.ToString
        GetCommandString = "G6100"
        CorrectString = "G6100="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send S6200 - PID Pulse Length///////////////////////////////////////////////
        CommandText = "S6200=" & Me.iPIDPulseLength.ToString("d3")
        GetCommandString = "G6200"
        CorrectString = "G6200="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send S6300 - PID Pulse Frequency///////////////////////////////////////////////
        CommandText = "S6300=" & Me.iPIDPulseFrequency.ToString("d3")
        GetCommandString = "G6300"
        CorrectString = "G6300="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send S8300 - PID Relay Hold///////////////////////////////////////////////
        CommandText = "S8300=" & Me.iPIDRelayHold.ToString
        GetCommandString = "G8300"
        CorrectString = "G8300="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send S8400 - PID Aout Hold///////////////////////////////////////////////
        CommandText = "S8400=" & Me.iPIDAoutHold.ToString
        GetCommandString = "G8400"
        CorrectString = "G8400="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)

    End Sub


    ''' <summary>
    ''' Runs on the worker to read the hold settings; each GetParameterNew call uses CommandText,
    ''' and the reply is taken from sLastString right after it. Only the seventh character of the
    ''' reply is parsed, so a reply "G4500=2" gives 2. A nonzero return code, an unparsable
    ''' character or an out-of-range value sets the field to 0. Three steps are reported, or four
    ''' when b2ChannelM200 is set and the second line is read.
    ''' </summary>
    Private Sub BWLoadHoldSetup()
        Dim byteProgress As Byte = 0, iReturnCode As Byte
        '////////////////////////////////////////////Read G4500///////////////////////////////////////////////
        CommandText = "G4500"
        iReturnCode = GetParameterNew()
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        ' The reply is parsed only when the return code is 0; any other code goes straight to the
        ' default.
        If iReturnCode = 0 Then
            Try
                ' Mid returns an empty string when the reply is shorter than seven characters, and
                ' Convert.ToByte then throws, so a short reply also ends as 0.
                iDigitalLine1 = Convert.ToByte(Mid(sLastString, 7, 1))
                ' Throwing here routes an out-of-range digit such as 3 through the same Catch as a
                ' parse failure, so both end as 0.
                If iDigitalLine1 < 0 Or iDigitalLine1 > 2 Then Throw New Exception
            Catch ex As Exception
                iDigitalLine1 = 0
            End Try
        Else
            iDigitalLine1 = 0
        End If
        '////////////////////////////////////////////Read G4501///////////////////////////////////////////////
        If b2ChannelM200 Then
            CommandText = "G4501"
            iReturnCode = GetParameterNew()
            byteProgress += 1
            BWSendMode.ReportProgress(byteProgress)
            If iReturnCode = 0 Then
                Try
                    iDigitalLine2 = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iDigitalLine2 < 0 Or iDigitalLine2 > 2 Then Throw New Exception
                Catch ex As Exception
                    iDigitalLine2 = 0
                End Try
            Else
                iDigitalLine2 = 0
            End If
        End If
        '////////////////////////////////////////////Read G7300///////////////////////////////////////////////
        CommandText = "G7300"
        iReturnCode = GetParameterNew()
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        If iReturnCode = 0 Then
            Try
                iUSB = Convert.ToByte(Mid(sLastString, 7, 1))
                ' USB and cal hold accept only 0 or 1, while the digital lines accept 0 to 2.
                If iUSB < 0 Or iUSB > 1 Then Throw New Exception
            Catch ex As Exception
                iUSB = 0
            End Try
        Else
            iUSB = 0
        End If
        '/////////////////////////////////////////////////////////Read G7000/////////////////////////////////////////////////////////////////////////////
        CommandText = "G7000"
        iReturnCode = GetParameterNew()
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        If iReturnCode = 0 Then
            Try
                iCalHold = Convert.ToByte(Mid(sLastString, 7, 1))
                If iCalHold < 0 Or iCalHold > 1 Then Throw New Exception
            Catch ex As Exception
                iCalHold = 0
            End Try
        Else
            iCalHold = 0
        End If
    End Sub

    ''' <summary>
    ''' Ignores the click when no device is detected or another transfer is running.
    ''' bLoadingAndSending is set before the worker starts, so a second click is turned away by the
    ''' same check. Controls are copied into fields here on the UI thread because the worker reads
    ''' only those fields.
    ''' </summary>
    Private Sub holdsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles holdsend.Click
        If Not MyDeviceDetected OrElse bLoadingAndSending Then Exit Sub
        bLoadingAndSending = True
        holdsend.BackColor = Color.FromArgb(192, 255, 192)
        CheckHoldSetupData()
        NewProgressBar.Visible = True
        ' A maximum of 4 matches the four commands that BWSendHoldSetupData sends and reports.
        NewProgressBar.Maximum = 4
        NewProgressBar.Value = 0
        ' BWID must be set before RunWorkerAsync. This handler uses 22, the hold load handler uses
        ' 23, and the DO send and load handlers use 8 and 9.
        BWID = 22
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send Hold Setup"
    End Sub

    ''' <summary>
    ''' Mirrors holdsend_Click but loads instead of sending. The maximum of 4 fits BWLoadHoldSetup
    ''' on a two-channel unit; otherwise that routine reports three steps.
    ''' </summary>
    Private Sub holdget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles holdget.Click
        If Not MyDeviceDetected OrElse bLoadingAndSending Then Exit Sub
        holdget.BackColor = Color.FromArgb(192, 255, 192)
        bLoadingAndSending = True
        ClearHoldControl()
        NewProgressBar.Visible = True
        NewProgressBar.Maximum = 4
        NewProgressBar.Value = 0
        BWID = 23
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Get Hold Setup"
    End Sub


    ''' <summary>
    ''' Empty selections get different defaults per list: index 1 for cal hold, 0 for USB and 2 for
    ''' both digital lines. A failed load in BWLoadHoldSetup, by contrast, sets all of them to 0.
    ''' </summary>
    Private Sub CheckHoldSetupData()
        '/////////////////////////////Get Hold Setup Data from Control to Variable/////////////////////////////
        If calhold.SelectedIndex < 0 Then calhold.SelectedIndex = 1
        iCalHold = calhold.SelectedIndex

        If usb.SelectedIndex < 0 Then usb.SelectedIndex = 0
        iUSB = usb.SelectedIndex

        If digitline1.SelectedIndex < 0 Then digitline1.SelectedIndex = 2
        iDigitalLine1 = digitline1.SelectedIndex

        If digitline2.SelectedIndex < 0 Then digitline2.SelectedIndex = 2
        iDigitalLine2 = digitline2.SelectedIndex
    End Sub

    ''' <summary>
    ''' Sends the four hold fields in a fixed order, reporting one step each. S4501 is sent whether
    ''' or not b2ChannelM200 is set, whereas the load routine reads G4501 only on a two-channel
    ''' unit.
    ''' </summary>
    Private Sub BWSendHoldSetupData()
        Dim byteProgress As Byte = 0, iReturnCode As Byte
        '////////////////////////////////////////////Send S7000///////////////////////////////////////////////
        CommandText = "S7000=" & Me.iCalHold.ToString
        GetCommandString = "G7000"
        CorrectString = "G7000="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send S7300///////////////////////////////////////////////
        CommandText = "S7300=" & Me.iUSB.ToString
        GetCommandString = "G7300"
        ' Here the reply prefix includes the value itself, e.g. "G7300=1" for iUSB 1, whereas the
        ' other commands use only the "Gxxxx=" prefix.
        CorrectString = "G7300=" & Me.iUSB.ToString
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send S4500///////////////////////////////////////////////
        CommandText = "S4500=" & Me.iDigitalLine1.ToString
        GetCommandString = "G4500"
        CorrectString = "G4500="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
        '////////////////////////////////////////////Send S4501///////////////////////////////////////////////
        CommandText = "S4501=" & Me.iDigitalLine2.ToString
        GetCommandString = "G4501"
        CorrectString = "G4501="
        iReturnCode = SendParameterNew()
        '////////////////////////////////////////////Progress Bar Step///////////////////////////////////////////////
        byteProgress += 1
        BWSendMode.ReportProgress(byteProgress)
    End Sub

    ''' <summary>
    ''' Reads DO parameters for each channel whose sensor selection is 3. The first channel uses
    ''' array index 0 and the 00 command suffix; the second uses index 1 and 01. Each channel adds
    ''' four progress steps, so the total is 0, 4 or 8. A nonzero return code or parse failure
    ''' zeroes the value and, for the pressures, the unit too.
    ''' </summary>
    Private Sub BWLoadDOSetup()
        Dim byteProgress As Byte = 0, iReturnCode As Byte
        If iChaSensorSelected = 3 Then
            '////////////////////////////////////////////Read G4000 - Line 2 - DO Salinity///////////////////////////////////////////////
            CommandText = "G4000"
            iReturnCode = GetParameterNew()
            byteProgress += 1
            BWSendMode.ReportProgress(byteProgress)
            If iReturnCode = 0 Then
                Try
                    dSalinity(0) = ConvertStringToDouble(sLastString)
                Catch ex As Exception
                    dSalinity(0) = 0
                End Try
            Else
                dSalinity(0) = 0
            End If
            '////////////////////////////////////////////Read G4100 - Line 3 - DO Humidity///////////////////////////////////////////////
            CommandText = "G4100"
            iReturnCode = GetParameterNew()
            byteProgress += 1
            BWSendMode.ReportProgress(byteProgress)
            If iReturnCode = 0 Then
                Try
                    dHumidity(0) = ConvertStringToDouble(sLastString)
                Catch ex As Exception
                    dHumidity(0) = 0
                End Try
            Else
                dHumidity(0) = 0
            End If
            '////////////////////////////////////////////Read G3E00 - Line 4 - DO ATM Pressure///////////////////////////////////////////////
            CommandText = "G3E00"
            iReturnCode = GetParameterNew()
            byteProgress += 1
            BWSendMode.ReportProgress(byteProgress)
            If iReturnCode = 0 Then
                Try
                    dAtmPressure(0) = ConvertStringToDouble(sLastString)
                    ' The pressure unit is the single 17th character of the same reply. If that
                    ' character is missing or not a digit, the Catch zeroes both the pressure and
                    ' the unit, even when the pressure itself parsed.
                    iAtmUnit(0) = Convert.ToByte(Mid(sLastString, 17, 1))
                Catch ex As Exception
                    dAtmPressure(0) = 0
                    iAtmUnit(0) = 0
                End Try
            Else
                dAtmPressure(0) = 0
                iAtmUnit(0) = 0
            End If
            '////////////////////////////////////////////Read G3F00 - Line 5 - DO Process Pressure///////////////////////////////////////////////
            CommandText = "G3F00"
            iReturnCode = GetParameterNew()
            byteProgress += 1
            BWSendMode.ReportProgress(byteProgress)
            If iReturnCode = 0 Then
                Try
                    dProPressure(0) = ConvertStringToDouble(sLastString)
                    iProUnit(0) = Convert.ToByte(Mid(sLastString, 17, 1))
                Catch ex As Exception
                    dProPressure(0) = 0
                    iProUnit(0) = 0
                End Try
            Else
                dProPressure(0) = 0
                iProUnit(0) = 0
            End If
        End If
        ' Tested independently of the first channel, so a unit with only the second channel set to
        ' 3 reads just these four commands, using array index 1.
        If iChbSensorSelected = 3 Then
            '////////////////////////////////////////////Read G4001 - Line 2 - DO Salinity///////////////////////////////////////////////
            CommandText = "G4001"
            iReturnCode = GetParameterNew()
            byteProgress += 1
            BWSendMode.ReportProgress(byteProgress)
            If iReturnCode = 0 Then
                Try
                    dSalinity(1) = ConvertStringToDouble(sLastString)
                Catch ex As Exception
                    dSalinity(1) = 0
                End Try
            Else
                dSalinity(1) = 0
            End If
            '////////////////////////////////////////////Read G4101 - Line 3 - DO Humidity///////////////////////////////////////////////
            CommandText = "G4101"
            iReturnCode = GetParameterNew()
            byteProgress += 1
            BWSendMode.ReportProgress(byteProgress)
            If iReturnCode = 0 Then
                Try
                    dHumidity(1) = ConvertStringToDouble(sLastString)
                Catch ex As Exception
                    dHumidity(1) = 0
                End Try
            Else
                dHumidity(1) = 0
            End If
            '////////////////////////////////////////////Read G3E01 - Line 4 - DO ATM Pressure///////////////////////////////////////////////
            CommandText = "G3E01"
            iReturnCode = GetParameterNew()
            byteProgress += 1
            BWSendMode.ReportProgress(byteProgress)
            If iReturnCode = 0 Then
                Try
                    dAtmPressure(1) = ConvertStringToDouble(sLastString)
                    iAtmUnit(1) = Convert.ToByte(Mid(sLastString, 17, 1))
                Catch ex As Exception
                    dAtmPressure(1) = 0
                    iAtmUnit(1) = 0
                End Try
            Else
                dAtmPressure(1) = 0
                iAtmUnit(1) = 0
            End If
            '////////////////////////////////////////////Read G3F01 - Line 5 - DO Process Pressure///////////////////////////////////////////////
            CommandText = "G3F01"
            iReturnCode = GetParameterNew()
            byteProgress += 1
            BWSendMode.ReportProgress(byteProgress)
            If iReturnCode = 0 Then
                Try
                    dProPressure(1) = ConvertStringToDouble(sLastString)
                    iProUnit(1) = Convert.ToByte(Mid(sLastString, 17, 1))
                Catch ex As Exception
                    dProPressure(1) = 0
                    iProUnit(1) = 0
                End Try
            Else
                dProPressure(1) = 0
                iProUnit(1) = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing, not even a status message, unless at least one channel's sensor type list is
    ''' at index 3. CheckDOSetupData runs on the UI thread before the worker starts with BWID 8.
    ''' </summary>
    Private Sub dosend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dosend.Click
        If Not MyDeviceDetected OrElse bLoadingAndSending Then Exit Sub
        If chasensortype.SelectedIndex = 3 OrElse chbsensortype.SelectedIndex = 3 Then
            bLoadingAndSending = True
            dosend.BackColor = Color.FromArgb(192, 255, 192)
            CheckDOSetupData()
            NewProgressBar.Visible = True
            NewProgressBar.Value = 0
            ' Eight steps when both channels are at index 3, four when only one is.
            If chasensortype.SelectedIndex = 3 AndAlso chbsensortype.SelectedIndex = 3 Then
                NewProgressBar.Maximum = 8
            Else
                NewProgressBar.Maximum = 4
            End If
            BWID = 8
            BWSendMode.RunWorkerAsync()
            StatusBarPanel1.Text = "Send DO Setup"
        End If
    End Sub
    ''' <summary>
    ''' Mirrors dosend_Click for loading, with BWID 9; ClearDOControl runs before the worker starts.
    ''' </summary>
    Private Sub doget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles doget.Click
        If Not MyDeviceDetected OrElse bLoadingAndSending Then Exit Sub
        If chasensortype.SelectedIndex = 3 OrElse chbsensortype.SelectedIndex = 3 Then
            doget.BackColor = Color.FromArgb(192, 255, 192)
            bLoadingAndSending = True
            ClearDOControl()
            NewProgressBar.Visible = True
            NewProgressBar.Value = 0
            ' BWLoadDOSetup decides per channel from iChaSensorSelected and iChbSensorSelected,
            ' not from these lists. This maximum matches its step count only while those fields
            ' agree with the two list selections.
            If chasensortype.SelectedIndex = 3 AndAlso chbsensortype.SelectedIndex = 3 Then
                NewProgressBar.Maximum = 8
            Else
                NewProgressBar.Maximum = 4
            End If
            BWID = 9
            BWSendMode.RunWorkerAsync()
            StatusBarPanel1.Text = "Get DO Setup"
        End If
    End Sub

End Class
