' Sets up and starts the M200 configuration window and keeps a few input boxes in step with their
' combo boxes. The constructor sizes every settings array before Load runs, because Load and the
' handlers index them. Load runs Startup, which opens the HID link and probes the meter. If the
' probe finds an M200, Load runs the same full read as the Get All button. While a meter is
' connected, the timer starts a status poll on the background worker whenever the Measurements tab
' is shown and the worker is idle.
Imports System.Threading

Partial Public Class M200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the controls, gives the data arrays their storage (upper bounds from the MAX_*
    ''' constants) and fills the conversion and unit tables.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' ReDim takes an upper bound, so each array holds MAX_CHANNELS + 1 elements. For example,
        ' a bound of 2 gives indexes 0, 1 and 2.
        ReDim iSensorConnected(MAX_CHANNELS), iSensorType(MAX_CHANNELS), dManTemp(MAX_CHANNELS), bManTempState(MAX_CHANNELS)
        ReDim dCellMultiplier(MAX_CHANNELS), dCellAdder(MAX_CHANNELS), dCellTempMultipliter(MAX_CHANNELS), dCellTempAdder(MAX_CHANNELS)
        ReDim dIP(MAX_CHANNELS), dSTC(MAX_CHANNELS), iPHBuffer(MAX_CHANNELS), iPHDrift(MAX_CHANNELS), iPHManualTState(MAX_CHANNELS), dIPManualTemp(MAX_CHANNELS)
        ReDim dSalinity(MAX_CHANNELS), dHumidity(MAX_CHANNELS), dAtmPressure(MAX_CHANNELS), dProPressure(MAX_CHANNELS), iAtmUnit(MAX_CHANNELS), iProUnit(MAX_CHANNELS)
        ReDim dPipeID(MAX_CHANNELS), dPipeIDUnit(MAX_CHANNELS), bExtReset(MAX_CHANNELS), bExtResetType(MAX_CHANNELS), dFlowType2M(MAX_CHANNELS)
        ReDim dFlowK1(MAX_CHANNELS), dFlowF1(MAX_CHANNELS), dFlowK2(MAX_CHANNELS), dFlowF2(MAX_CHANNELS), dFlowK3(MAX_CHANNELS), dFlowF3(MAX_CHANNELS)
        ReDim dFlowK4(MAX_CHANNELS), dFlowF4(MAX_CHANNELS), dFlowK5(MAX_CHANNELS), dFlowF5(MAX_CHANNELS), dFlowK6(MAX_CHANNELS), dFlowF6(MAX_CHANNELS)
        ' These arrays are indexed by measurement rather than by channel; iMeasurementOnChannel
        ' links the two.
        ReDim iModes(MAX_MEASUREMENT), iRanges(MAX_MEASUREMENT), iAvgMode(MAX_MEASUREMENT), iCompMode(MAX_MEASUREMENT), dCompLinearValue(MAX_MEASUREMENT)
        ReDim iMeasurementOnChannel(MAX_MEASUREMENT), iDisplayOnMeasurement(MAX_MEASUREMENT), iDisplayResolution(MAX_MEASUREMENT), errorFlag(MAX_MEASUREMENT), newMeasurement(MAX_MEASUREMENT)
        ' The setpoint arrays share one index, so entry n of each describes the same setpoint.
        ReDim iSpSignal(MAX_SETPOINTS), iSpType(MAX_SETPOINTS), dSpValue(MAX_SETPOINTS), dSpValue_2(MAX_SETPOINTS), iSpUnit(MAX_SETPOINTS), bSpIgnorOver(MAX_SETPOINTS), iSpRelay(MAX_SETPOINTS)
        ReDim measurementSPError(MAX_SETPOINTS), spErrorFlag(MAX_SETPOINTS)
        ' The relay arrays share one index in the same way, as do the analog output arrays below.
        ReDim iRDelay(MAX_RELAYS), iRHyster(MAX_RELAYS), iRelayHold(MAX_RELAYS), iRNormal(MAX_RELAYS), bRelayStatus(MAX_RELAYS)
        ReDim iAoutSignal(MAX_ANALOG_OUTS), dAoutMin(MAX_ANALOG_OUTS), dAoutMax(MAX_ANALOG_OUTS), dAoutMid(MAX_ANALOG_OUTS), dAoutHoldOnFixedValue(MAX_ANALOG_OUTS), iAoutUnit(MAX_ANALOG_OUTS)
        ReDim dAoutMin_1(MAX_ANALOG_OUTS), dAoutMax_1(MAX_ANALOG_OUTS), bAoutErr(MAX_ANALOG_OUTS), bAoutType(MAX_ANALOG_OUTS), bAoutRange(MAX_ANALOG_OUTS), bAoutDecade(MAX_ANALOG_OUTS)
        ReDim bAoutHoldType(MAX_ANALOG_OUTS), dAoutCalOffset(MAX_ANALOG_OUTS), dAoutCalSlope(MAX_ANALOG_OUTS)
        ReDim dCellConstants(MAX_CELL_CONST), dMeterCal(MAX_CELL_CONST), dMeterCalLowRange(MAX_CELL_CONST)

        FillConversionTables()
    End Sub

    ''' <summary>
    ''' The lock check runs outside the Try, as in C300. A full read from the device is attempted
    ''' only when Startup found an M200.
    ''' </summary>
    Private Sub M200_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The read-only button on the password window leaves LockStatus at 1, so the controls are
        ' locked before any data is loaded.
        If LockStatus = 1 Then
            DisableReadOnlyControls()
        End If

        Try
            frmMy = Me

            ClearControl()
            getOrsendALL = False

            Startup()

            If MyDeviceDetected = True Then
                ' The handler is called directly, so the full read follows the same path as a Get
                ' All button click.
                getall_Click(getall, New System.EventArgs)
            End If

        Catch except As Exception
            HandleException(Me.Name, except)
        End Try
        ' The flag is reset whether or not Startup or the read threw.
        bReadFileError = False

        ' Records which tab is shown when loading ends.
        bCurrentTab = TabC300.SelectedIndex
        sTextFromKeyBoard = ""
        fileNameLabel.Text = ""

    End Sub

    ''' <summary>
    ''' Finds and identifies the meter. With no meter the part chosen in SelectMeter
    ''' (iM200PartNumberIndex) is used: indexes 1 and 3 are two-channel.
    ''' </summary>
    Private Sub Startup()

        Try
            MyHID = New Hid
            MyDeviceManagement = New DeviceManagement

            FindTheHid()
            IsWindowsXP = MyHID.IsWindowsXpOrLater()

            If MyDeviceDetected = True Then
                CommandText = "A"
                Dim i As Byte
                ' i is a Byte starting at 0, so "A" is sent at most three times, with a 50 ms
                ' pause after each miss. A reply starting with "M-T" sets i to 3, which ends the
                ' loop at once.
                While i <= 2

                    StatusBarPanel1.Text = "Send: " + CommandText
                    SendandReadNew()
                    If Mid(sLastString, 1, 3) = "M-T" Then
                        i = 3
                    Else
                        i = i + 1
                        Thread.Sleep(50)
                    End If
                End While
                StatusBarPanel1.Text = ""
                ' This runs even when no try matched. bIsM200, tested next, decides whether the
                ' meter is accepted.
                CheckPartNumber()

                If bIsM200 Then
                    label_hello.Text = sLastString
                    partnumber.Text = PARTNUMBERTEXTM200(iM300PartNumberIndex)
                    ' The reply is read at fixed places: version from characters 14 to 21 and
                    ' serial number from 26 to 37. Mid returns less, or nothing, when the reply is
                    ' shorter.
                    version.Text = Mid(sLastString, 14, 8)
                    serialnumber.Text = Mid(sLastString, 26, 12)

                    LoadFormControls()
                Else
                    ' Clearing the flag stops Load from reading the device, and it makes the timer
                    ' ticks return at once.
                    MyDeviceDetected = False
                    StatusBarPanel3.Text = "M200 Disconnected."
                End If

            Else
                'no device detected
                iM300PartNumberIndex = iM200PartNumberIndex
                ' Example: index 1 or 3 sets b2ChannelM200 and model number 1. Index 2 gives False
                ' and model number 0.
                b2ChannelM200 = (iM300PartNumberIndex = 1 Or iM300PartNumberIndex = 3)
                iMeterModelNumber = IIf(b2ChannelM200, 1, 0)
                partnumber.Text = PARTNUMBERTEXTM200(iM300PartNumberIndex)
            End If

        Catch except As Exception
            HandleException(Me.Name, except)
        End Try

    End Sub

    ''' <summary>
    ''' Timer tick: starts one status poll (job 27) while the Measurements tab (index 3) is shown.
    ''' DisplayMeterStatus enables the timer again after the poll.
    ''' </summary>
    Private Sub SystemTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles SystemTimer.Elapsed
        ' With no meter the timer stays enabled and keeps ticking without doing anything.
        If MyDeviceDetected = False Then
            Exit Sub
        End If
        ' The timer stays enabled, so while the worker is busy the tick is simply retried about a
        ' second later.
        If BWSendMode.IsBusy = True Then
            SystemTimer.Interval = 1000
            Exit Sub
        End If
        ' The timer is disabled before the poll starts, so ticks cannot pile up while it runs. On
        ' any tab other than 3 it stays disabled here.
        SystemTimer.Enabled = False

        If TabC300.SelectedIndex = 3 Then
            bLoadingAndSending = True
            StatusBarPanel1.Text = "Get Transmitter Status"
            NewProgressBar.Visible = True
            SystemTimer.Interval = 1000
            ' BWGetMeterStatus reports one step.
            NewProgressBar.Maximum = 1
            NewProgressBar.Value = 0
            ' BWID tells the BWSendMode worker which job to run.
            BWID = 27
            BWSendMode.RunWorkerAsync()
            StatusBarPanel2.Text = " "
        End If
    End Sub

    Private Sub atempsource_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles atempsource.SelectedIndexChanged
        ' Only source index 5 allows a typed temperature. Any other index disables the atemp box.
        ' The b handler below does the same for btemp.
        If atempsource.SelectedIndex = 5 Then
            atemp.Enabled = True
        Else
            atemp.Enabled = False
        End If
    End Sub
    Private Sub btempsource_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btempsource.SelectedIndexChanged
        If btempsource.SelectedIndex = 5 Then
            btemp.Enabled = True
        Else
            btemp.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The linear box is enabled only for compensation index 4 or 11 and only while acomp itself is
    ''' enabled. The b, c and d handlers follow the same rule.
    ''' </summary>
    Private Sub acomp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles acomp.SelectedIndexChanged
        ' Or tests both indexes, and AndAlso then checks that acomp is enabled. Index 4 on a
        ' disabled acomp keeps alinear disabled.
        If (acomp.SelectedIndex = 4 Or acomp.SelectedIndex = 11) AndAlso acomp.Enabled = True Then
            alinear.Enabled = True
        Else
            alinear.Enabled = False
        End If
    End Sub
    Private Sub bcomp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bcomp.SelectedIndexChanged
        If (bcomp.SelectedIndex = 4 Or bcomp.SelectedIndex = 11) AndAlso bcomp.Enabled = True Then
            blinear.Enabled = True
        Else
            blinear.Enabled = False
        End If
    End Sub
    Private Sub ccomp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccomp.SelectedIndexChanged
        If (ccomp.SelectedIndex = 4 Or ccomp.SelectedIndex = 11) AndAlso ccomp.Enabled = True Then
            clinear.Enabled = True
        Else
            clinear.Enabled = False
        End If
    End Sub
    Private Sub dcomp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dcomp.SelectedIndexChanged
        If (dcomp.SelectedIndex = 4 Or dcomp.SelectedIndex = 11) AndAlso dcomp.Enabled = True Then
            dlinear.Enabled = True
        Else
            dlinear.Enabled = False
        End If
    End Sub
End Class
