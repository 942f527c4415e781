' Flow-channel setup and measurement-mode handling for the meter form. When the channel or mode
' selection changes, the form works out a meter mode code from the sensor type and model, fills
' the range list with matching choices, and loads a per-mode range table. ConvertRangeForMeter
' later turns the chosen range index back into a meter code. The send and get buttons start a
' background job selected by BWID. Before sending, CheckFlowChannelSetupData copies normalized
' values from the text boxes and combos into the shared per-channel arrays.
Option Strict Off
Option Explicit On
Imports System.Double
Imports System.Math
Imports System.ComponentModel


Partial Public Class C300
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the range list whenever the mode changes, storing the resolved meter mode in
    ''' iModes(3), which ConvertRangeForMeter later takes as its mode argument.
    ''' </summary>
    Private Sub dmode_SelectedIndexChanged(ByVal sender As System.Object, _
ByVal e As System.EventArgs) Handles dmode.SelectedIndexChanged
        Dim i As Integer

        ' With no channel chosen the existing range list is left untouched, because the exit comes
        ' before it is cleared.
        If dchannel.SelectedIndex = -1 Then
            '__________________________________ nothing to do here
            Exit Sub
        End If

        ' The list is cleared before the sensor-type checks below, so an early exit on an
        ' unselected sensor type leaves the range list empty.
        drange.Items.Clear()

        ' Meter models 14 and 15 use the ISM mapping; all other models use
        ' ConvertMeasurementaMode.
        If iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then


            If dchannel.SelectedIndex = 0 Then
                If chasensortype.SelectedIndex = -1 Then Exit Sub
                ' Channel index 0 maps through channel A's sensor type and index 1 through channel
                ' B's.
                iModes(3) = ConvertMeasurementaModeISM(channelASensorType, dmode.SelectedIndex)
            ElseIf dchannel.SelectedIndex = 1 Then 'ChannelB
                If chbsensortype.SelectedIndex = -1 Then Exit Sub
                iModes(3) = ConvertMeasurementaModeISM(channelBSensorType, dmode.SelectedIndex)
            Else
                ' Any channel beyond A and B skips the tables, and the mode index is offset by 29.
                ' For example, channel index 2 with mode index 1 gives 30, which falls into the
                ' "Auto" sensor-mode range list.
                iModes(3) = 29 + dmode.SelectedIndex

            End If
        Else
            If dchannel.SelectedIndex = 0 Then
                If chasensortype.SelectedIndex = -1 Then Exit Sub
                iModes(3) = ConvertMeasurementaMode(channelASensorType, dmode.SelectedIndex)
            ElseIf dchannel.SelectedIndex = 1 Then 'ChannelB
                If chbsensortype.SelectedIndex = -1 Then Exit Sub
                iModes(3) = ConvertMeasurementaMode(channelBSensorType, dmode.SelectedIndex)
            Else
                iModes(3) = 29 + dmode.SelectedIndex

            End If
        End If

        ' Each case fills the visible range names and copies the matching table into
        ' bRangeConverttable_d. Every copy loop is sized by bRangeConverttable_a, so the source
        ' table and bRangeConverttable_d must hold at least that many entries. Modes with fixed or
        ' no range fill the table with zeros.
        Select Case iModes(3)
            Case 0          'resistivity
                drange.Items.AddRange(New Object() {"auto", "mega", "kilo", "units"})

                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = bResRangeConverttable(i)
                Next i
            Case 1, 2, 3    'conductivity
                drange.Items.AddRange(New Object() {"auto", "nano", "micro", "milli", _
                    "units"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = bCondRangeConvertTable(i)
                Next i

            Case 4, 5       'TDS
                drange.Items.AddRange(New Object() {"auto", "ppk", "ppm", "ppb"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = bTDSRangeConvertTable(i)
                Next i
            ' Mode 37 gets a blank range here, and ConvertRangeForMeter sends the no-range code
            ' for it.
            Case 6 To 10, 12 To 14, 24 To 26, 33 To 35, 37, 44, 45, 56, 66, 75    'salinity, temperature, ph glass
                'and general sensors - no range should be shown
                drange.Items.AddRange(New Object() {""})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = 0
                Next i
            ' The range list here covers modes 29 to 32, but ConvertRangeForMeter lists only 29 to
            ' 31. Mode 32 reaches 0 there through the unlisted default.
            Case 29 To 32   'sensor modes
                drange.Items.AddRange(New Object() {"Auto"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = 0
                Next i

            Case 11         'Ammonia
                drange.Items.AddRange(New Object() {"ppm"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = 0
                Next i
            Case 15         'ph volt
                drange.Items.AddRange(New Object() {"milli", "units"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = bVoltPHConvertTable(i)
                Next i
            Case 16         'PSI
                drange.Items.AddRange(New Object() {"micro"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = 0
                Next i
            Case 17, 18, 69 'chlorine
                drange.Items.AddRange(New Object() {"nano"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = 0
                Next i
            Case 19, 20, 28 'gl02
                drange.Items.AddRange(New Object() {"auto", "micro", "milli"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = bglO2RangeConvertTable(i)
                Next i
            Case 21, 22, 23     'Dissolved O2
                drange.Items.AddRange(New Object() {"auto", "ppm", "ppb", "ppt"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = bO2RangeConverTtable(i)
                Next i
            Case 27     'Ozone
                drange.Items.AddRange(New Object() {"auto", "ppm", "ppb"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = bO3RangeConvertTable(i)
                Next i

        End Select
        ' On models 14 and 15, mode 34 first gets the blank entry from the case above and is then
        ' replaced with the pH-volt list and table. This matches the early return for mode 34 in
        ' ConvertRangeForMeter.
        If iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then
            If iModes(3) = 34 Then
                drange.Items.Clear()
                drange.Items.AddRange(New Object() {"milli", "units"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = bVoltPHConvertTable(i)
                Next i
            End If
        End If
        ' Selects the first entry of the list just built. For most ranged modes that is "auto",
        ' and for the pH-volt list it is "milli".
        drange.SelectedIndex = 0 'resistivity auto range
    End Sub
    ''' <summary>
    ''' Maps a PC-side mode index to a meter mode by indexing one lookup table chosen by sensor type
    ''' and, for conductivity and O2 current, by meter model. A sensor type outside 0 to 6 matches
    ''' no case, so iMode keeps its default of 0, which the range code treats as resistivity.
    ''' </summary>
    Private Function ConvertMeasurementaMode(ByVal SensorType As Byte, ByVal bMode As Byte) As Byte
        Dim iMode As Integer


        Select Case SensorType
            Case 0 ' pH
                iMode = bPCPHToMeterMode(bMode)
            Case 1, 2 ' Conductivity
                ' Models 0 and 6 use the Model1 conductivity table, models 7 and 8 use the
                ' Valrafen table, and every other model uses the general table.
                If iMeterModelNumber = 0 OrElse iMeterModelNumber = 6 Then
                    '_________________________ for cond yes341 and Model1
                    iMode = bPCCONDToMeterMode_Model1(bMode)
                ElseIf iMeterModelNumber = 8 OrElse iMeterModelNumber = 7 Then
                    iMode = bPCCONDToMeterMode_Valrafen(bMode)
                Else
                    iMode = bPCCONDToMeterMode(bMode)
                End If

            Case 3
                ' O2 current on models 8 and 12 uses the Valrafen table; other models use the
                ' general O2 current table.
                If iMeterModelNumber = 8 OrElse iMeterModelNumber = 12 Then
                    '____________________________ Dissolved O2 Current Valrafen
                    iMode = bPCO2IToMeterMode_Valrafen(bMode)
                Else
                    iMode = bPCO2IToMeterMode(bMode)
                End If
            Case 4
                iMode = bPCO2VToMeterMode(bMode)
            Case 5
                iMode = bPCO3ToMeterMode(bMode)
            Case 6
                iMode = bPCAutoToMeterMode(bMode)
        End Select
        ' CByte raises an overflow exception if the table value is outside 0 to 255.
        Return CByte(iMode)
    End Function
    ''' <summary>
    ''' The ISM counterpart of ConvertMeasurementaMode, used only for models 14 and 15. It also
    ''' accepts sensor types 13 (with pH) and 11 (with the ozone table). Its final result depends on
    ''' ISMForQuadalor.
    ''' </summary>
    Private Function ConvertMeasurementaModeISM(ByVal SensorType As Byte, ByVal bMode As Byte) As Byte
        Dim iMode As Integer

        Select Case SensorType
            Case 0, 13 ' pH
                iMode = bPCPHToMeterModeISM(bMode)
            Case 1, 2 ' Conductivity
                ' The ISM conductivity table is used only when model 15 is combined with
                ' ISMForQuadalor = 1; every other combination uses the Model1 ISM table.
                If iMeterModelNumber = 15 AndAlso ISMForQuadalor = 1 Then
                    iMode = bPCCONDToMeterModeISM(bMode)
                Else
                    iMode = bPCCONDToMeterMode_Model1ISM(bMode)
                End If

            Case 3
                iMode = bPCO2IToMeterMode_Valrafen(bMode)
            Case 4
                iMode = bPCO2VToMeterMode(bMode)
            Case 5, 11
                iMode = bPCO3ToMeterMode(bMode)
            Case 6 'auto mode
                iMode = bPCAutoToMeterMode(bMode)
                ' With ISMForQuadalor = 1, the auto-mode codes 18, 20, 23 and 26 fold down to 17,
                ' 19, 22 and 25.
                If ISMForQuadalor = 1 Then
                    ' For example, if the auto table returns 20 while ISMForQuadalor is 1, the
                    ' result becomes 19.
                    If iMode = 18 Then iMode = 17
                    If iMode = 20 Then iMode = 19
                    If iMode = 23 Then iMode = 22
                    If iMode = 26 Then iMode = 25
                End If

        End Select
        ' This remap runs after the Select, so mode 75 from any sensor-type table becomes 66 when
        ' ISMForQuadalor is 0.
        If iMode = 75 AndAlso ISMForQuadalor = 0 Then iMode = 66
        Return CByte(iMode)
    End Function
    ''' <summary>
    ''' Turns the range selection into the byte sent to the meter. sender must expose SelectedIndex;
    ''' it is read late-bound because Option Strict is off. Ranged modes index a table with that
    ''' selection, while fixed-range modes return a constant.
    ''' </summary>
    Private Function ConvertRangeForMeter(ByVal bMode As Byte, ByVal sender As Object) As Byte
        Dim iMode As Integer
        ' On models 14 and 15, mode 34 returns the pH-volt code straight away. This pairs with the
        ' milli/units list that dmode_SelectedIndexChanged shows for that mode.
        If iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then
            If bMode = 34 Then
                iMode = bPCPHVoltToMeter(sender.SelectedIndex)
                Return CByte(iMode)
            Else
                '__________________ go to the next if
            End If
        End If
        Select Case bMode

            Case 0          'resistivity
                ' For example, with mode 0 and "kilo" selected (index 2), the result is
                ' bPCResRangeToMeter(2).
                iMode = bPCResRangeToMeter(sender.SelectedIndex)

            Case 1, 2, 3    'conductivity
                iMode = bPCCondRangeToMeter(sender.SelectedIndex)
            Case 4, 5       'TDS
                iMode = bPCTDSRangeToMeter(sender.SelectedIndex)
            ' Modes with a fixed range send a constant code and ignore the selected index. Any
            ' mode not listed returns 0.
            Case 6 To 10, 12 To 14, 24 To 26, 33 To 35, 37, 44, 45, 56, 66, 75    'salinity, temperature, ph glass
                'and general sensors - no range should be shown
                iMode = 10
            Case 11         'Ammonia
                iMode = 7
            Case 15         'ph volt
                iMode = bPCPHVoltToMeter(sender.SelectedIndex)
            Case 16         'PSI
                iMode = 2
            Case 17, 18, 69 'chlorine
                iMode = 1
            Case 19, 20, 28 'gl02
                iMode = bPCglO2RangeToMeter(sender.SelectedIndex)
            Case 21, 22, 23 'dso2
                iMode = bPCO2RangeToMeter(sender.SelectedIndex)
            Case 27         'dso3
                iMode = bPCO3RangToMeter(sender.SelectedIndex)
            Case 29 To 31    'sensor modes
                iMode = 0
        End Select
        Return CByte(iMode)
    End Function

    ''' <summary>
    ''' Does nothing when no device is detected or another load or send is in progress. Otherwise it
    ''' sets bLoadingAndSending, which makes the guard ignore further clicks until something clears
    ''' the flag.
    ''' </summary>
    Private Sub fchannelsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fchannelsend.Click
        If MyDeviceDetected = False OrElse bLoadingAndSending = True Then Exit Sub
        bLoadingAndSending = True
        fchannelsend.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        ' Forces a repaint so the button colour change shows before the synchronous validation and
        ' the worker start.
        Me.Update()
        ' Runs before the worker starts, so the shared per-channel arrays are filled and the
        ' controls rewritten before background job &H22 begins.
        CheckFlowChannelSetupData()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        ' Model 4 gets a five-step progress bar; every other model gets twenty steps.
        If iMeterModelNumber = 4 Then NewProgressBar.Maximum = 5 _
        Else : NewProgressBar.Maximum = 20
        ' BWID tells the shared BWSendMode worker which job to run, so it must be set before
        ' RunWorkerAsync.
        BWID = &H22
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send Flow Channel Setup"
    End Sub

    ''' <summary>
    ''' Same guard and busy flag as the send button, but this starts job &amp;H1D after clearing the
    ''' flow-channel controls, ready for fresh data.
    ''' </summary>
    Private Sub fchannelget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fchannelget.Click
        If MyDeviceDetected = False OrElse bLoadingAndSending = True Then Exit Sub
        fchannelget.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)

        bLoadingAndSending = True
        ClearFlowChannelControl()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0

        BWID = &H1D
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Get Channel Setup"
        ' The progress maximum is assigned after the worker has started: 5 for model 4 and 15
        ' otherwise.
        If iMeterModelNumber = 4 Then NewProgressBar.Maximum = 5 _
            Else : NewProgressBar.Maximum = 15
    End Sub
    ''' <summary>
    ''' Validates the channel controls and copies them into iSensorType, dCellMultiplier,
    ''' dCellAdder, bExtResetType, bExtReset, dPipeIDUnit and dPipeID. Index 0 is always filled;
    ''' indexes 1 to 3 are filled only for meter model 5. Unselected combos are forced to index 0.
    ''' Numeric boxes are parsed, defaulted, and written back with four decimals, so the screen
    ''' shows exactly what was stored.
    ''' </summary>
    Private Sub CheckFlowChannelSetupData()
        If fchatype.SelectedIndex < 0 Then
            fchatype.SelectedIndex = 0
        End If
        iSensorType(0) = fchatype.SelectedIndex

        ' An empty multiplier box becomes "1.0" before parsing, so the stored value is 1.
        If fam.Text = "" Then
            fam.Text = "1.0"
        End If
        Try
            dCellMultiplier(0) = Convert.ToDouble(fam.Text)
            ' Zero or negative values jump to the same fallback as unparsable text. For example,
            ' "-3" and "abc" both end up as 1.0 and are shown as "1.0000".
            If dCellMultiplier(0) <= 0 Then
                Throw New Exception
            End If
        Catch ex As Exception
            '_____________________________ not allow 0 as multiplier
            dCellMultiplier(0) = 1.0R
        End Try
        ' Rewrites the box with the stored value in fixed four-decimal form, so "2" is shown as
        ' "2.0000".
        fam.Text = dCellMultiplier(0).ToString("f4")
        If faa.Text = "" Then
            faa.Text = "0.0"
        End If
        Try
            ' Any parsable number is accepted as the adder, including negatives. Only a parse
            ' failure falls back to 0.
            dCellAdder(0) = Convert.ToDouble(faa.Text)
        Catch ex As Exception
            dCellAdder(0) = 0.0R
        End Try
        faa.Text = dCellAdder(0).ToString("f4")

        If faexreset.SelectedIndex < 0 Then
            faexreset.SelectedIndex = 0
        End If
        bExtResetType(0) = CByte(faexreset.SelectedIndex)
        If fareset.SelectedIndex < 0 Then
            fareset.SelectedIndex = 0
        End If
        bExtReset(0) = CByte(fareset.SelectedIndex)

        If apipeunit.SelectedIndex < 0 Then
            apipeunit.SelectedIndex = 0
        End If
        dPipeIDUnit(0) = CByte(apipeunit.SelectedIndex)
        If fapipe.Text = "" Then
            fapipe.Text = "0.0"
        End If
        Try
            ' The pipe size is parsed like the adder, so a negative or zero value is kept and only
            ' unparsable text becomes 0.
            dPipeID(0) = Convert.ToDouble(fapipe.Text)
        Catch ex As Exception
            dPipeID(0) = 0.0R
        End Try
        fapipe.Text = dPipeID(0).ToString("f4")
        ' Channels B to D repeat the channel A rules exactly: multiplier 1 when empty, bad or not
        ' positive; adder and pipe size 0 on bad input; and index 0 for each unselected combo.
        If iMeterModelNumber = 5 Then
            If fchbtype.SelectedIndex < 0 Then
                fchbtype.SelectedIndex = 0
            End If
            iSensorType(1) = fchbtype.SelectedIndex
            If fchctype.SelectedIndex < 0 Then
                fchctype.SelectedIndex = 0
            End If
            iSensorType(2) = fchctype.SelectedIndex
            If fchdtype.SelectedIndex < 0 Then
                fchdtype.SelectedIndex = 0
            End If
            iSensorType(3) = fchdtype.SelectedIndex

            If fbm.Text = "" Then
                fbm.Text = "1.0"
            End If
            Try
                dCellMultiplier(1) = Convert.ToDouble(fbm.Text)
                If dCellMultiplier(1) <= 0 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                '_____________________________ not allow 0 as multiplier
                dCellMultiplier(1) = 1.0R
            End Try
            fbm.Text = dCellMultiplier(1).ToString("f4")
            If fcm.Text = "" Then
                fcm.Text = "1.0"
            End If
            Try
                dCellMultiplier(2) = Convert.ToDouble(fcm.Text)
                If dCellMultiplier(2) <= 0 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                '_____________________________ not allow 0 as multiplier
                dCellMultiplier(2) = 1.0R
            End Try
            fcm.Text = dCellMultiplier(2).ToString("f4")
            If fdm.Text = "" Then
                fdm.Text = "1.0"
            End If
            Try
                dCellMultiplier(3) = Convert.ToDouble(fdm.Text)
                If dCellMultiplier(3) <= 0 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                '_____________________________ not allow 0 as multiplier
                dCellMultiplier(3) = 1.0R
            End Try
            fdm.Text = dCellMultiplier(3).ToString("f4")
            If fba.Text = "" Then
                fba.Text = "0.0"
            End If
            Try
                dCellAdder(1) = Convert.ToDouble(fba.Text)
            Catch ex As Exception
                dCellAdder(1) = 0.0R
            End Try
            fba.Text = dCellAdder(1).ToString("f4")
            If fca.Text = "" Then
                fca.Text = "0.0"
            End If
            Try
                dCellAdder(2) = Convert.ToDouble(fca.Text)
            Catch ex As Exception
                dCellAdder(2) = 0.0R
            End Try
            fca.Text = dCellAdder(2).ToString("f4")
            If fda.Text = "" Then
                fda.Text = "0.0"
            End If
            Try
                dCellAdder(3) = Convert.ToDouble(fda.Text)
            Catch ex As Exception
                dCellAdder(3) = 0.0R
            End Try
            fda.Text = dCellAdder(3).ToString("f4")

            If fbexreset.SelectedIndex < 0 Then
                fbexreset.SelectedIndex = 0
            End If
            bExtResetType(1) = CByte(fbexreset.SelectedIndex)
            If fbreset.SelectedIndex < 0 Then
                fbreset.SelectedIndex = 0
            End If
            bExtReset(1) = CByte(fbreset.SelectedIndex)

            If fcexreset.SelectedIndex < 0 Then
                fcexreset.SelectedIndex = 0
            End If
            bExtResetType(2) = CByte(fcexreset.SelectedIndex)
            If fcreset.SelectedIndex < 0 Then
                fcreset.SelectedIndex = 0
            End If
            bExtReset(2) = CByte(fcreset.SelectedIndex)

            If fdexreset.SelectedIndex < 0 Then
                fdexreset.SelectedIndex = 0
            End If
            bExtResetType(3) = CByte(fdexreset.SelectedIndex)
            If fdreset.SelectedIndex < 0 Then
                fdreset.SelectedIndex = 0
            End If
            bExtReset(3) = CByte(fdreset.SelectedIndex)


            If bpipeunit.SelectedIndex < 0 Then
                bpipeunit.SelectedIndex = 0
            End If
            dPipeIDUnit(1) = CByte(bpipeunit.SelectedIndex)
            If cpipeunit.SelectedIndex < 0 Then
                cpipeunit.SelectedIndex = 0
            End If
            dPipeIDUnit(2) = CByte(cpipeunit.SelectedIndex)
            If dpipeunit.SelectedIndex < 0 Then
                dpipeunit.SelectedIndex = 0
            End If
            dPipeIDUnit(3) = CByte(dpipeunit.SelectedIndex)
            If fbpipe.Text = "" Then
                fbpipe.Text = "0.0"
            End If
            Try
                dPipeID(1) = Convert.ToDouble(fbpipe.Text)
            Catch ex As Exception
                dPipeID(1) = 0.0R
            End Try
            fbpipe.Text = dPipeID(1).ToString("f4")


            If fcpipe.Text = "" Then
                fcpipe.Text = "0.0"
            End If
            Try
                dPipeID(2) = Convert.ToDouble(fcpipe.Text)
            Catch ex As Exception
                dPipeID(2) = 0.0R
            End Try
            fcpipe.Text = dPipeID(2).ToString("f4")

            If fdpipe.Text = "" Then
                fdpipe.Text = "0.0"
            End If
            Try
                dPipeID(3) = Convert.ToDouble(fdpipe.Text)
            Catch ex As Exception
                dPipeID(3) = 0.0R
            End Try
            fdpipe.Text = dPipeID(3).ToString("f4")
        End If

    End Sub

    ''' <summary>
    ''' Sensor type index 2 disables channel A's multiplier and adder boxes, and any other selection
    ''' enables them. CheckFlowChannelSetupData still reads and normalizes the disabled boxes.
    ''' </summary>
    Private Sub fchatype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fchatype.SelectedIndexChanged
        ' Index -1, seen for example while the list is cleared, leaves the boxes' enabled state as
        ' it was.
        If fchatype.SelectedIndex = -1 Then
            Exit Sub
        ElseIf fchatype.SelectedIndex = 2 Then
            fam.Enabled = False
            faa.Enabled = False
        Else
            fam.Enabled = True
            faa.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule for channel B: sensor type index 2 disables fbm and fba.
    ''' </summary>
    Private Sub fchbtype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fchbtype.SelectedIndexChanged
        If fchbtype.SelectedIndex = -1 Then
            Exit Sub
        ElseIf fchbtype.SelectedIndex = 2 Then
            fbm.Enabled = False
            fba.Enabled = False
        Else
            fbm.Enabled = True
            fba.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule for channel C: sensor type index 2 disables fcm and fca.
    ''' </summary>
    Private Sub fchctype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fchctype.SelectedIndexChanged
        If fchctype.SelectedIndex = -1 Then
            Exit Sub
        ElseIf fchctype.SelectedIndex = 2 Then
            fcm.Enabled = False
            fca.Enabled = False
        Else
            fcm.Enabled = True
            fca.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule for channel D: sensor type index 2 disables fdm and fda.
    ''' </summary>
    Private Sub fchdtype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fchdtype.SelectedIndexChanged
        If fchdtype.SelectedIndex = -1 Then
            Exit Sub
        ElseIf fchdtype.SelectedIndex = 2 Then
            fdm.Enabled = False
            fda.Enabled = False
        Else
            fdm.Enabled = True
            fda.Enabled = True
        End If
    End Sub
End Class
