' Partial form code that turns measurement-mode choices into range lists and byte range codes, and
' switches dependent controls on or off as combo box selections change. It also starts background
' sends and reads of PID setup, and writes the whole device configuration to a binary file. The
' PID buttons share the bLoadingAndSending flag, and they hand BWID to the BWSendMode worker to
' pick the job it runs. SaveDatFile calls each Check…SetupData routine just before writing that
' group. Its record count depends on b2ChannelM200 and on the sensor types, so any reader must
' follow the same order and the same conditions.
Option Strict Off
Option Explicit On
Imports BitmapButton
Imports System.IO
Imports System.Drawing
Imports System.Security.Cryptography
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Runtime.Serialization

Partial Public Class M200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With Option Strict Off, fmode and frange are late-bound, so any objects exposing
    ''' SelectedIndex and Items work. Modes 1, 3, 5 and 6 get four range choices; every other mode
    ''' from 0 to 9 gets exactly one.
    ''' </summary>
    Private Sub LoadRangeOptions(ByVal fmode As Object, ByVal frange As Object)

        ' With no mode selected, the range list keeps whatever items it already had.
        If fmode.SelectedIndex = -1 Then
            Exit Sub
        End If
        ' Clearing first stops repeated mode changes from piling up duplicate entries.
        frange.Items.Clear()
        Select Case fmode.SelectedIndex
            Case 0
                frange.Items.AddRange(New Object() {"units"}) 'R mode
            Case 1
                frange.Items.AddRange(New Object() {"auto", "mega", "kilo", "units"}) 'G Mode
            Case 2
                frange.Items.AddRange(New Object() {"units"}) 'T mode
            Case 3
                frange.Items.AddRange(New Object() {"auto", "mega", "kilo", "units"}) 'D mode
            Case 4
                frange.Items.AddRange(New Object() {"units"}) 'DO % sat
            Case 5
                frange.Items.AddRange(New Object() {"auto", "mega", "kilo", "units"}) 'DO ppm
            Case 6
                frange.Items.AddRange(New Object() {"auto", "mega", "kilo", "units"}) 'ORP
            Case 7
                frange.Items.AddRange(New Object() {"units"}) 'SALINITY
            Case 8
                frange.Items.AddRange(New Object() {"units"}) 'HUMIDITY
            Case 9
                ' pH still gets one placeholder entry, so setting index 0 below is valid for this
                ' mode too.
                frange.Items.AddRange(New Object() {" "}) 'PH
        End Select
        ' Each case from 0 to 9 adds at least one item, so index 0 exists whenever one of them
        ' matched.
        frange.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Returns a boxed Byte. Single-range modes give 0, and modes 1, 3, 5 and 6 look up the range
    ''' index through bFlowRange. For example, mode 3 with range 2 returns bFlowRange(2). A mode
    ''' outside 0–9 matches no case and returns the Byte default 0.
    ''' </summary>
    Private Function FindRangeFromMode(ByVal fmode As Object, ByVal frange As Object) As Object
        Dim range As Byte
        Select Case fmode
            Case 0
                range = 0
            Case 1
                ' CInt converts the late-bound range index before the lookup, so a numeric string
                ' also works.
                range = bFlowRange(CInt(frange))
            Case 2
                range = 0
            Case 3
                range = bFlowRange(CInt(frange))
            Case 4
                range = 0
            Case 5
                range = bFlowRange(CInt(frange))
            Case 6
                range = bFlowRange(CInt(frange))
            Case 7
                range = 0
            Case 8
                range = 0
            Case 9
                range = 0
        End Select
        FindRangeFromMode = range
    End Function

    ''' <summary>
    ''' Uses the same bFlowRange lookup as FindRangeFromMode for modes 1, 3, 5 and 6, but returns
    ''' fixed code 3 for the single-range modes instead of 0. A mode outside 0–9 still returns 0.
    ''' </summary>
    Private Function FindRangeForMeter(ByVal fmode As Object, ByVal frange As Object) As Object
        Dim range As Byte
        Select Case fmode
            Case 0
                range = 3
            Case 1
                range = bFlowRange(CInt(frange))
            Case 2
                range = 3
            Case 3
                range = bFlowRange(CInt(frange))
            Case 4
                range = 3
            Case 5
                range = bFlowRange(CInt(frange))
            Case 6
                range = bFlowRange(CInt(frange))
            Case 7
                range = 3
            Case 8
                range = 3
            Case 9
                ' Mode 9 is the only mode that yields 4.
                range = 4
        End Select
        FindRangeForMeter = range
    End Function

    ''' <summary>
    ''' chapht is enabled only when index 1 is chosen and chaphmt itself is enabled. The check runs
    ''' only when the selection changes, not when chaphmt's Enabled state changes.
    ''' </summary>
    Private Sub chaphmt_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chaphmt.SelectedIndexChanged
        If chaphmt.SelectedIndex = 1 AndAlso chaphmt.Enabled = True Then
            chapht.Enabled = True
        Else
            chapht.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the chb pair: chbpht is enabled only for index 1 on an enabled chbphmt.
    ''' </summary>
    Private Sub chbphmt_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbphmt.SelectedIndexChanged
        If chbphmt.SelectedIndex = 1 AndAlso chbphmt.Enabled = True Then
            chbpht.Enabled = True
        Else
            chbpht.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Exits when no device is detected or a transfer is already running. Otherwise it sets the
    ''' busy flag and starts the worker with job 24. The flag is not cleared in this method.
    ''' </summary>
    Private Sub pidsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pidsend.Click
        If (MyDeviceDetected = False) Then Exit Sub
        If (bLoadingAndSending = True) Then Exit Sub 'avoid double events
        bLoadingAndSending = True
        pidsend.BackColor = Color.FromArgb(192, 255, 192)
        ' Forces a repaint so the green button colour shows before the worker starts.
        Update()
        ' Runs on the UI thread before RunWorkerAsync, so the form values are handled before the
        ' background job begins.
        Call CheckPIDSetupData()
        NewProgressBar.Visible = True
        NewProgressBar.Maximum = 21
        NewProgressBar.Value = 0
        ' BWID must be set before RunWorkerAsync so that the worker picks the send job.
        BWID = 24
        ' RunWorkerAsync throws InvalidOperationException while the worker is busy; the flag check
        ' above keeps that from happening on a second click.
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send PID Setup"
    End Sub

    ''' <summary>
    ''' Mirrors pidsend_Click but selects job 25 and clears the PID controls first. Unlike the send
    ''' path, it does not call Update before starting.
    ''' </summary>
    Private Sub pidget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pidget.Click
        If (MyDeviceDetected = False) Then Exit Sub
        If (bLoadingAndSending = True) Then Exit Sub 'avoid double events
        pidget.BackColor = Color.FromArgb(192, 255, 192)
        bLoadingAndSending = True
        Call ClearPIDControl()
        NewProgressBar.Visible = True
        NewProgressBar.Maximum = 21
        NewProgressBar.Value = 0
        BWID = 25
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Get PID Setup"
    End Sub

    ''' <summary>
    ''' Index 0 or 3 disables the mid value, and only index 3 enables the decade field. For example,
    ''' index 3 gives mid off and decade on, while index 1 gives mid on and decade off. The a2 to a4
    ''' handlers apply the same rules to their own controls.
    ''' </summary>
    Private Sub a1type_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles a1type.SelectedIndexChanged
        If a1type.SelectedIndex = 0 OrElse a1type.SelectedIndex = 3 Then
            a1mid.Enabled = False
        Else
            a1mid.Enabled = True
        End If
        If a1type.SelectedIndex = 3 Then
            a1decade.Enabled = True
        Else
            a1decade.Enabled = False
        End If
    End Sub

    Private Sub a2type_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles a2type.SelectedIndexChanged
        If a2type.SelectedIndex = 0 OrElse a2type.SelectedIndex = 3 Then
            a2mid.Enabled = False
        Else
            a2mid.Enabled = True
        End If
        If a2type.SelectedIndex = 3 Then
            a2decade.Enabled = True
        Else
            a2decade.Enabled = False
        End If
    End Sub

    Private Sub a3type_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles a3type.SelectedIndexChanged
        If a3type.SelectedIndex = 0 OrElse a3type.SelectedIndex = 3 Then
            a3mid.Enabled = False
        Else
            a3mid.Enabled = True
        End If
        If a3type.SelectedIndex = 3 Then
            a3decade.Enabled = True
        Else
            a3decade.Enabled = False
        End If
    End Sub

    Private Sub a4type_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles a4type.SelectedIndexChanged
        If a4type.SelectedIndex = 0 OrElse a4type.SelectedIndex = 3 Then
            a4mid.Enabled = False
        Else
            a4mid.Enabled = True
        End If
        If a4type.SelectedIndex = 3 Then
            a4decade.Enabled = True
        Else
            a4decade.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Index 0 disables the fixed hold value and any other index enables it. The a2 to a4 handlers
    ''' behave the same way.
    ''' </summary>
    Private Sub a1hold_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles a1hold.SelectedIndexChanged
        If a1hold.SelectedIndex = 0 Then
            a1fixedvalue.Enabled = False
        Else
            a1fixedvalue.Enabled = True
        End If
    End Sub

    Private Sub a2hold_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles a2hold.SelectedIndexChanged
        If a2hold.SelectedIndex = 0 Then
            a2fixedvalue.Enabled = False
        Else
            a2fixedvalue.Enabled = True
        End If
    End Sub

    Private Sub a3hold_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles a3hold.SelectedIndexChanged
        If a3hold.SelectedIndex = 0 Then
            a3fixedvalue.Enabled = False
        Else
            a3fixedvalue.Enabled = True
        End If
    End Sub

    Private Sub a4hold_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles a4hold.SelectedIndexChanged
        If a4hold.SelectedIndex = 0 Then
            a4fixedvalue.Enabled = False
        Else
            a4fixedvalue.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The second setpoint value is enabled only for type index 3 or 4. sp2 through sp8 follow the
    ''' same rule.
    ''' </summary>
    Private Sub sp1tp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sp1tp.SelectedIndexChanged
        If sp1tp.SelectedIndex = 3 OrElse sp1tp.SelectedIndex = 4 Then
            sp1v2.Enabled = True
        Else
            sp1v2.Enabled = False
        End If
    End Sub

    Private Sub sp2tp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sp2tp.SelectedIndexChanged
        If sp2tp.SelectedIndex = 3 OrElse sp2tp.SelectedIndex = 4 Then
            sp2v2.Enabled = True
        Else
            sp2v2.Enabled = False
        End If
    End Sub

    Private Sub sp3tp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sp3tp.SelectedIndexChanged
        If sp3tp.SelectedIndex = 3 OrElse sp3tp.SelectedIndex = 4 Then
            sp3v2.Enabled = True
        Else
            sp3v2.Enabled = False
        End If
    End Sub

    Private Sub sp4tp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sp4tp.SelectedIndexChanged
        If sp4tp.SelectedIndex = 3 OrElse sp4tp.SelectedIndex = 4 Then
            sp4v2.Enabled = True
        Else
            sp4v2.Enabled = False
        End If
    End Sub
    Private Sub sp5tp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sp5tp.SelectedIndexChanged
        If sp5tp.SelectedIndex = 3 OrElse sp5tp.SelectedIndex = 4 Then
            sp5v2.Enabled = True
        Else
            sp5v2.Enabled = False
        End If
    End Sub
    Private Sub sp6tp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sp6tp.SelectedIndexChanged
        If sp6tp.SelectedIndex = 3 OrElse sp6tp.SelectedIndex = 4 Then
            sp6v2.Enabled = True
        Else
            sp6v2.Enabled = False
        End If
    End Sub
    Private Sub sp7tp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sp7tp.SelectedIndexChanged
        If sp7tp.SelectedIndex = 3 OrElse sp7tp.SelectedIndex = 4 Then
            sp7v2.Enabled = True
        Else
            sp7v2.Enabled = False
        End If
    End Sub
    Private Sub sp8tp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sp8tp.SelectedIndexChanged
        If sp8tp.SelectedIndex = 3 OrElse sp8tp.SelectedIndex = 4 Then
            sp8v2.Enabled = True
        Else
            sp8v2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Exactly one of the relay and analog panels is enabled. Index 0 picks relay, and any other
    ''' index, including -1, picks analog.
    ''' </summary>
    Private Sub pidmode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pidmode.SelectedIndexChanged
        If (pidmode.SelectedIndex = 0) Then
            pidmoderelay.Enabled = True
            pidmodeanalog.Enabled = False
        Else
            pidmoderelay.Enabled = False
            pidmodeanalog.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Writes consecutive BinaryFormatter records with no header or counts. A reader has to
    ''' deserialize them in this order and re-derive each loop bound and each conditional block from
    ''' values it has already read.
    ''' </summary>
    Private Sub SaveDatFile(ByVal fileName As String)

        ' rt counts through each group, and maxm is reused as the inclusive upper bound of the
        ' current group.
        Dim rt As Short
        Dim maxm As Byte

        Dim writer As System.IO.FileStream
        Dim formatter As New BinaryFormatter

        ' Create replaces an existing file, so the saved data starts from an empty file.
        writer = New System.IO.FileStream(fileName, FileMode.Create, FileAccess.Write)

        CheckChannelSetupData()
        ' Two channels give maxm 1 (indices 0 and 1); one channel gives maxm 0. iMeterModelNumber
        ' is set to match and written first so that a reader can recover the channel count.
        If (b2ChannelM200 = True) Then
            maxm = 1
            iMeterModelNumber = 1
        Else
            maxm = 0
            iMeterModelNumber = 0
        End If
        formatter.Serialize(writer, iMeterModelNumber)
        ' Seven records per channel: 14 records for a two-channel meter and 7 for a single-channel
        ' one.
        For rt = 0 To maxm
            formatter.Serialize(writer, iSensorType(rt))
            formatter.Serialize(writer, dCellMultiplier(rt))
            formatter.Serialize(writer, dCellTempMultipliter(rt))
            formatter.Serialize(writer, dCellAdder(rt))
            formatter.Serialize(writer, dCellTempAdder(rt))
            formatter.Serialize(writer, bManTempState(rt))
            formatter.Serialize(writer, dManTemp(rt))
        Next rt

        CheckpHSetupData()
        ' The pH block is written only for a channel whose sensor type is 0. iSensorType(1) is
        ' tested even for a single-channel meter, whose channel 1 type was not written above.
        If iSensorType(0) = 0 Then
            formatter.Serialize(writer, dIP(0))
            formatter.Serialize(writer, dSTC(0))
            formatter.Serialize(writer, iPHBuffer(0))
            formatter.Serialize(writer, iPHDrift(0))
            formatter.Serialize(writer, iPHManualTState(0))
            formatter.Serialize(writer, dIPManualTemp(0))
        End If
        If iSensorType(1) = 0 Then
            formatter.Serialize(writer, dIP(1))
            formatter.Serialize(writer, dSTC(1))
            formatter.Serialize(writer, iPHBuffer(1))
            formatter.Serialize(writer, iPHDrift(1))
            formatter.Serialize(writer, iPHManualTState(1))
            formatter.Serialize(writer, dIPManualTemp(1))
        End If

        CheckDOSetupData()
        ' The dissolved-oxygen block is written only for a channel whose sensor type is 3, with
        ' six records per matching channel.
        If iSensorType(0) = 3 Then
            formatter.Serialize(writer, dSalinity(0))
            formatter.Serialize(writer, dHumidity(0))
            formatter.Serialize(writer, dAtmPressure(0))
            formatter.Serialize(writer, dProPressure(0))
            formatter.Serialize(writer, iAtmUnit(0))
            formatter.Serialize(writer, iProUnit(0))
        End If
        If iSensorType(1) = 3 Then
            formatter.Serialize(writer, dSalinity(1))
            formatter.Serialize(writer, dHumidity(1))
            formatter.Serialize(writer, dAtmPressure(1))
            formatter.Serialize(writer, dProPressure(1))
            formatter.Serialize(writer, iAtmUnit(1))
            formatter.Serialize(writer, iProUnit(1))
        End If

        CheckMeasurementSetupData()
        ' The measurement group always has four entries whatever the channel count, so it writes 4
        ' × 7 = 28 records.
        maxm = 3
        For rt = 0 To maxm
            formatter.Serialize(writer, iMeasurementOnChannel(rt))
            formatter.Serialize(writer, iModes(rt))
            formatter.Serialize(writer, iRanges(rt))
            formatter.Serialize(writer, iCompMode(rt))
            formatter.Serialize(writer, dCompLinearValue(rt))
            formatter.Serialize(writer, iAvgMode(rt))
            formatter.Serialize(writer, iDisplayResolution(rt))
        Next rt

        CheckAlarmCleanSetupData()
        formatter.Serialize(writer, iAlarmRelay)
        formatter.Serialize(writer, iPowerFailure)
        formatter.Serialize(writer, iSoftwareFailure)
        formatter.Serialize(writer, iCleanRelay)
        formatter.Serialize(writer, dCleanInterval)
        formatter.Serialize(writer, dCleanTime)
        ' The two diagnostic failure records are present only when either channel's sensor type is
        ' 0, the same condition used for the pH blocks.
        If (iSensorType(0) = 0 OrElse iSensorType(1) = 0) Then
            formatter.Serialize(writer, iRgDiagFailure)
            formatter.Serialize(writer, iRrDiagFailure)
        End If

        CheckDisplaySetupData()
        ' The four display slots are written one by one, followed by both name strings.
        formatter.Serialize(writer, iDisplayOnMeasurement(0))
        formatter.Serialize(writer, iDisplayOnMeasurement(1))
        formatter.Serialize(writer, iDisplayOnMeasurement(2))
        formatter.Serialize(writer, iDisplayOnMeasurement(3))
        formatter.Serialize(writer, sName)
        formatter.Serialize(writer, sName_1)
        formatter.Serialize(writer, iBackLihgt)
        formatter.Serialize(writer, iErrorDisplay)

        CheckHoldSetupData()
        ' Hold group: five single values, always written.
        formatter.Serialize(writer, iCalHold)
        formatter.Serialize(writer, iUSB)
        formatter.Serialize(writer, iHold)
        formatter.Serialize(writer, iDigitalLine1)
        formatter.Serialize(writer, iDigitalLine2)

        CheckSystemSetupData()
        ' System group: eleven single values, always written, including both password fields and
        ' the menu flags.
        formatter.Serialize(writer, iLanguage)
        formatter.Serialize(writer, iCalMenuOffOn)
        formatter.Serialize(writer, iLockoutStates)
        formatter.Serialize(writer, iPassword)
        formatter.Serialize(writer, iPassword_1)
        formatter.Serialize(writer, bCalKey)
        formatter.Serialize(writer, bQuickSetup)
        formatter.Serialize(writer, bConfigMenu)
        formatter.Serialize(writer, bSystemMenu)
        formatter.Serialize(writer, bPIDMenu)
        formatter.Serialize(writer, bServiceMenu)

        ' A two-channel meter has four analog outputs (0–3) and a single-channel meter has two. At
        ' 11 records each, that gives 44 or 22 records.
        If (b2ChannelM200 = True) Then
            maxm = 3
        Else
            maxm = 1
        End If
        CheckAnalogSetupData()
        For rt = 0 To maxm
            formatter.Serialize(writer, iAoutSignal(rt))
            formatter.Serialize(writer, bAoutErr(rt))
            formatter.Serialize(writer, bAoutType(rt))
            formatter.Serialize(writer, bAoutRange(rt))
            formatter.Serialize(writer, iAoutUnit(rt))
            formatter.Serialize(writer, dAoutMin(rt))
            formatter.Serialize(writer, dAoutMid(rt))
            formatter.Serialize(writer, dAoutMax(rt))
            formatter.Serialize(writer, bAoutDecade(rt))
            formatter.Serialize(writer, bAoutHoldType(rt))
            formatter.Serialize(writer, dAoutHoldOnFixedValue(rt))
        Next rt

        CheckSetpointSetupData()
        If (b2ChannelM200 = True) Then
            ' A two-channel meter has six setpoints and a single-channel meter has four. At 7
            ' records each, that gives 42 or 28 records.
            maxm = 5
        Else
            maxm = 3
        End If
        For rt = 0 To maxm
            formatter.Serialize(writer, iSpSignal(rt))
            formatter.Serialize(writer, iSpType(rt))
            formatter.Serialize(writer, iSpRelay(rt))
            formatter.Serialize(writer, bSpIgnorOver(rt))
            formatter.Serialize(writer, iSpUnit(rt))
            formatter.Serialize(writer, dSpValue(rt))
            formatter.Serialize(writer, dSpValue_2(rt))
        Next rt

        ' The relay group always has two entries of four records each, whatever the channel count.
        maxm = 1
        CheckRelaySetupData()
        For rt = 0 To maxm
            formatter.Serialize(writer, iRDelay(rt))
            formatter.Serialize(writer, iRHyster(rt))
            formatter.Serialize(writer, iRelayHold(rt))
            formatter.Serialize(writer, iRNormal(rt))
        Next rt

        ' The two cell failure values are the final records in the file.
        formatter.Serialize(writer, iCellOpenFailure)
        formatter.Serialize(writer, iCellShortFailure)

        ' Close flushes the buffered records and releases the file.
        writer.Close()

    End Sub


End Class
