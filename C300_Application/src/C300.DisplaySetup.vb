' These routines copy the meter configuration held in the form's fields into the controls of each
' setup page: alarm and clean, display, hold, system, flow measurement, flow display and analog
' outputs. The fields include the model number, selection indices, per-channel arrays, names and
' passwords. iMeterModelNumber decides which controls are filled, enabled or disabled, and model 5
' gets paired upper and lower case channel entries on the flow and analog pages. Some routines
' rebuild combo-box item lists before setting SelectedIndex, so the index always refers to the
' list just built. DisplayAlarmCleanSetup reads the current channel sensor-type selections, so
' those boxes should be set before it runs.
Option Strict Off
Option Explicit On
Partial Public Class C300
    Inherits System.Windows.Forms.Form
#Region "Display"
    ''' <summary>
    ''' Models 4 and 5 fill only the three f-prefixed alarm boxes. Every other model fills the full
    ''' alarm and clean set, including the clean interval and clean time text.
    ''' </summary>
    Private Sub DisplayAlarmCleanSetup()
        If (iMeterModelNumber = 5) Or (iMeterModelNumber = 4) Then
            falarmrelay.SelectedIndex = iAlarmRelay
            fpowerf.SelectedIndex = iPowerFailure
            fsoftwaref.SelectedIndex = iSoftwareFailure
        Else
            alarmrelay.SelectedIndex = iAlarmRelay
            powerf.SelectedIndex = iPowerFailure
            Softwaref.SelectedIndex = iSoftwareFailure
            cleanrelay.SelectedIndex = iCleanRelay
            ' The interval is shown with two decimals and the time with none, so 1.5 becomes
            ' "1.50" and 30.4 becomes "30".
            cleanint.Text = dCleanInterval.ToString("f2")
            cleantime.Text = dCleanTime.ToString("f0")
            cellof.SelectedIndex = iCellOpenFailure
            cellsf.SelectedIndex = iCellShortFailure
            ' Only models 14 and 15 relabel the cell alarm captions as channel disconnection.
            ' Other models keep whatever caption the labels already hold.
            If (iMeterModelNumber = 14) Or (iMeterModelNumber = 15) Then
                alarmCell1.Text = "ChA disconnected"
                alarmCell2.Text = "ChB disconnected"
            End If
            ' The rg and rr diagnostic failure boxes are enabled and filled only for models 2, 3,
            ' 8, 9, 14 and 15. For any other model they are disabled and their selections are left
            ' untouched.
            If (iMeterModelNumber = 2) Or (iMeterModelNumber = 8) Or (iMeterModelNumber = 3) Or (iMeterModelNumber = 9) Or (iMeterModelNumber = 14) Or (iMeterModelNumber = 15) Then
                rgalarmf.Enabled = True
                rralarmf.Enabled = True
                rgalarmf.SelectedIndex = iRgDiagFailure
                rralarmf.SelectedIndex = iRrDiagFailure
            Else
                rgalarmf.Enabled = False
                rralarmf.Enabled = False
            End If
            ' For models 14 and 15 the diagnostic boxes are disabled again only when both channels
            ' have a sensor type outside indices 0, 6 and 7. For example, channel A at 2 and
            ' channel B at 6 leaves them enabled, while 2 and 3 disables them. The result depends
            ' on the sensor-type boxes being set before this call.
            If (iMeterModelNumber = 14) Or (iMeterModelNumber = 15) Then
                If (chasensortype.SelectedIndex <> 0) And (chasensortype.SelectedIndex <> 6) And (chasensortype.SelectedIndex <> 7) And _
                   (chbsensortype.SelectedIndex <> 0) And (chbsensortype.SelectedIndex <> 6) And (chbsensortype.SelectedIndex <> 7) Then
                    rgalarmf.Enabled = False
                    rralarmf.Enabled = False
                End If
            End If
        End If
    End Sub

    Private Sub DisplayDisplaySetup()
        ' The four display lines take entries 0 to 3 of iDisplayOnMeasurement in order.
        line1sig.SelectedIndex = iDisplayOnMeasurement(0)
        line2sig.SelectedIndex = iDisplayOnMeasurement(1)
        line3sig.SelectedIndex = iDisplayOnMeasurement(2)
        line4sig.SelectedIndex = iDisplayOnMeasurement(3)
        name1.Text = sName
        ' A stored name of nine spaces is shown as an empty box rather than as blanks. Any other
        ' padding is shown as stored.
        If (name1.Text = "         ") Then name1.Text = ""
        name2.Text = sName_1
        If (name2.Text = "         ") Then name2.Text = ""
        backlight.SelectedIndex = iBackLihgt
        errordisplay.SelectedIndex = iErrorDisplay
    End Sub

    Private Sub DisplayHoldSetup()
        ' usb is also set from iUSB in DisplaySystemSetup, so both pages show the same value
        ' whichever runs last.
        calhold.SelectedIndex = iCalHold
        usb.SelectedIndex = iUSB
        digitline1.SelectedIndex = iDigitalLine1
        digitline2.SelectedIndex = iDigitalLine2
    End Sub

    Private Sub DisplaySystemSetup()
        language.SelectedIndex = iLanguage
        caloffon.SelectedIndex = iCalMenuOffOn
        lockout.SelectedIndex = iLockoutStates
        usb.SelectedIndex = iUSB
        ' Both passwords are shown as five-digit zero-padded text, so 42 becomes "00042". A value
        ' above 99999 shows all of its digits.
        masterpass.Text = iPassword.ToString("D5")
        userpass.Text = iPassword_1.ToString("D5")
        calkey.Checked = bCalKey
        quicksetup.Checked = bQuickSetup
        configmenu.Checked = bConfigMenu
        systemmenu.Checked = bSystemMenu
        pidmenu.Checked = bPIDMenu
        servicemenu.Checked = bServiceMenu
    End Sub

    ''' <summary>
    ''' The array layout gives each channel A to D a pair of entries: even indices 0, 2, 4, 6 for
    ''' the primary (p) controls and odd indices 1, 3, 5, 7 for the secondary (s) controls. The
    ''' primary controls are disabled first and re-enabled only for model 5.
    ''' </summary>
    Private Sub DisplayFlowMeasurementSetup()
        fapmode.Enabled = False
        faprange.Enabled = False
        fbpmode.Enabled = False
        fbprange.Enabled = False
        fcpmode.Enabled = False
        fcprange.Enabled = False
        fdpmode.Enabled = False
        fdprange.Enabled = False
        fapaverage.Enabled = False
        fbpaverage.Enabled = False
        fcpaverage.Enabled = False
        fdpaverage.Enabled = False
        fapresolution.Enabled = False
        fbpresolution.Enabled = False
        fcpresolution.Enabled = False
        fdpresolution.Enabled = False
        If (iMeterModelNumber = 5) Then
            fapmode.Enabled = True
            faprange.Enabled = True
            fbpmode.Enabled = True
            fbprange.Enabled = True
            fcpmode.Enabled = True
            fcprange.Enabled = True
            fdpmode.Enabled = True
            fdprange.Enabled = True
            fapaverage.Enabled = True
            fbpaverage.Enabled = True
            fcpaverage.Enabled = True
            fdpaverage.Enabled = True
            fapresolution.Enabled = True
            fbpresolution.Enabled = True
            fcpresolution.Enabled = True
            fdpresolution.Enabled = True
        End If
        ' Each range box's index comes from FindRangeFromMode, given the mode and the stored
        ' range. The secondary mode box is assigned first because its SelectedIndex is what gets
        ' passed.
        fasmode.SelectedIndex = iModes(1)
        fasrange.SelectedIndex = FindRangeFromMode(fasmode.SelectedIndex, iRanges(1))
        fbsmode.SelectedIndex = iModes(3)
        fbsrange.SelectedIndex = FindRangeFromMode(fbsmode.SelectedIndex, iRanges(3))
        fcsmode.SelectedIndex = iModes(5)
        fcsrange.SelectedIndex = FindRangeFromMode(fcsmode.SelectedIndex, iRanges(5))
        fdsmode.SelectedIndex = iModes(7)
        fdsrange.SelectedIndex = FindRangeFromMode(fdsmode.SelectedIndex, iRanges(7))
        fasaverage.SelectedIndex = iAvgMode(1)
        fbsaverage.SelectedIndex = iAvgMode(3)
        fcsaverage.SelectedIndex = iAvgMode(5)
        fdsaverage.SelectedIndex = iAvgMode(7)
        fasresolution.SelectedIndex = iDisplayResolution(1)
        fbsresolution.SelectedIndex = iDisplayResolution(3)
        fcsresolution.SelectedIndex = iDisplayResolution(5)
        fdsresolution.SelectedIndex = iDisplayResolution(7)
        ' For model 5 the primary settings are filled from the even array indices, and the mode is
        ' passed from iModes directly instead of read back from the box.
        If (iMeterModelNumber = 5) Then
            fapmode.SelectedIndex = iModes(0)
            faprange.SelectedIndex = FindRangeFromMode(iModes(0), iRanges(0))
            fbpmode.SelectedIndex = iModes(2)
            fbprange.SelectedIndex = FindRangeFromMode(iModes(2), iRanges(2))
            fcpmode.SelectedIndex = iModes(4)
            fcprange.SelectedIndex = FindRangeFromMode(iModes(4), iRanges(4))
            fdpmode.SelectedIndex = iModes(6)
            fdprange.SelectedIndex = FindRangeFromMode(iModes(6), iRanges(6))
            fapaverage.SelectedIndex = iAvgMode(0)
            fbpaverage.SelectedIndex = iAvgMode(2)
            fcpaverage.SelectedIndex = iAvgMode(4)
            fdpaverage.SelectedIndex = iAvgMode(6)
            fapresolution.SelectedIndex = iDisplayResolution(0)
            fbpresolution.SelectedIndex = iDisplayResolution(2)
            fcpresolution.SelectedIndex = iDisplayResolution(4)
            fdpresolution.SelectedIndex = iDisplayResolution(6)
        End If
    End Sub

    ''' <summary>
    ''' Model 5 uses eight entries of iDisplayOnMeasurement: 0 to 3 select the primary line boxes
    ''' and 4 to 7 the secondary ones. Other models use only entries 0 to 3, and those go to the
    ''' secondary boxes.
    ''' </summary>
    Private Sub DisplayFlowDisplaySetup()
        If (iMeterModelNumber = 5) Then
            ' The lists are cleared before AddRange so repeated calls do not pile up duplicate
            ' items. The SelectedIndex assignments below depend on the rebuilt list.
            fline1s.Items.Clear()
            fline2s.Items.Clear()
            fline3s.Items.Clear()
            fline4s.Items.Clear()
            ' For model 5 each channel has an uppercase and a lowercase entry, so channel B's
            ' lowercase entry sits at index 3.
            fline1s.Items.AddRange(New Object() {"A", "a", "B", "b", "C", "c", "D", "d"})
            fline2s.Items.AddRange(New Object() {"A", "a", "B", "b", "C", "c", "D", "d"})
            fline3s.Items.AddRange(New Object() {"A", "a", "B", "b", "C", "c", "D", "d"})
            fline4s.Items.AddRange(New Object() {"A", "a", "B", "b", "C", "c", "D", "d"})
            fline1p.Enabled = True
            fline2p.Enabled = True
            fline3p.Enabled = True
            fline4p.Enabled = True
            fline1p.SelectedIndex = iDisplayOnMeasurement(0)
            fline2p.SelectedIndex = iDisplayOnMeasurement(1)
            fline3p.SelectedIndex = iDisplayOnMeasurement(2)
            fline4p.SelectedIndex = iDisplayOnMeasurement(3)
            fline1s.SelectedIndex = iDisplayOnMeasurement(4)
            fline2s.SelectedIndex = iDisplayOnMeasurement(5)
            fline3s.SelectedIndex = iDisplayOnMeasurement(6)
            fline4s.SelectedIndex = iDisplayOnMeasurement(7)
            ' Names are limited to four characters here, and a stored four-space name is shown as
            ' an empty box.
            fname1.MaxLength = 4
            fname2.MaxLength = 4
            fname3.MaxLength = 4
            fname4.MaxLength = 4
            fname3.Enabled = True
            fname4.Enabled = True
            fname1.Text = sName
            fname2.Text = sName_1
            fname3.Text = sName_2
            fname4.Text = sName_3
            If (fname1.Text = "    ") Then fname1.Text = ""
            If (fname2.Text = "    ") Then fname2.Text = ""
            If (fname3.Text = "    ") Then fname3.Text = ""
            If (fname4.Text = "    ") Then fname4.Text = ""
        Else
            ' Other models list only the four lowercase channels and show two names. fname3 and
            ' fname4 are disabled with their text left as it was.
            fline1s.Items.Clear()
            fline2s.Items.Clear()
            fline3s.Items.Clear()
            fline4s.Items.Clear()
            fline1s.Items.AddRange(New Object() {"a", "b", "c", "d"})
            fline2s.Items.AddRange(New Object() {"a", "b", "c", "d"})
            fline3s.Items.AddRange(New Object() {"a", "b", "c", "d"})
            fline4s.Items.AddRange(New Object() {"a", "b", "c", "d"})
            fline1p.Enabled = False
            fline2p.Enabled = False
            fline3p.Enabled = False
            fline4p.Enabled = False
            fline1s.SelectedIndex = iDisplayOnMeasurement(0)
            fline2s.SelectedIndex = iDisplayOnMeasurement(1)
            fline3s.SelectedIndex = iDisplayOnMeasurement(2)
            fline4s.SelectedIndex = iDisplayOnMeasurement(3)
            fname3.Enabled = False
            fname4.Enabled = False
            fname1.Text = sName
            fname2.Text = sName_1
            If (fname1.Text = "    ") Then fname1.Text = ""
            If (fname2.Text = "    ") Then fname2.Text = ""
        End If
        fbacklight.SelectedIndex = iBackLihgt
        ferrordisplay.SelectedIndex = iErrorDisplay
    End Sub

    ''' <summary>
    ''' Every signal list starts with a blank entry at index 0, so a stored signal code maps to
    ''' index code + 1 unless it is the code reserved for the blank entry.
    ''' </summary>
    Private Sub DisplayAnalogSetup()
        a1sig.Items.Clear()
        a2sig.Items.Clear()
        a3sig.Items.Clear()
        a4sig.Items.Clear()
        If (iMeterModelNumber = 5) Then
            a1sig.Items.AddRange(New Object() {"", "A", "a", "B", "b", "C", "c", "D", "d"})
            a2sig.Items.AddRange(New Object() {"", "A", "a", "B", "b", "C", "c", "D", "d"})
            a3sig.Items.AddRange(New Object() {"", "A", "a", "B", "b", "C", "c", "D", "d"})
            a4sig.Items.AddRange(New Object() {"", "A", "a", "B", "b", "C", "c", "D", "d"})
        Else
            a1sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
            a2sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
            a3sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
            a4sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
        End If
        ' Outputs 3 and 4 are enabled only for models 1, 2, 5, 7, 8 and 15. The disable branch
        ' also covers the decade, fixed-value and mid controls, which the enable branch does not
        ' touch.
        If (iMeterModelNumber = 5) Or (iMeterModelNumber = 1) Or (iMeterModelNumber = 2) Or _
           (iMeterModelNumber = 7) Or (iMeterModelNumber = 8) Or (iMeterModelNumber = 15) Then
            a3sig.Enabled = True
            a4sig.Enabled = True
            a3err.Enabled = True
            a4err.Enabled = True
            a3type.Enabled = True
            a4type.Enabled = True
            a3range.Enabled = True
            a4range.Enabled = True
            a3hold.Enabled = True
            a4hold.Enabled = True
            a3_unit.Enabled = True
            a4_unit.Enabled = True
            a3min.Enabled = True
            a3max.Enabled = True
            a4min.Enabled = True
            a4max.Enabled = True
        Else
            a3sig.Enabled = False
            a4sig.Enabled = False
            a3err.Enabled = False
            a4err.Enabled = False
            a3type.Enabled = False
            a4type.Enabled = False
            a3range.Enabled = False
            a4range.Enabled = False
            a3decade.Enabled = False
            a4decade.Enabled = False
            a3hold.Enabled = False
            a4hold.Enabled = False
            a3_unit.Enabled = False
            a4_unit.Enabled = False
            a3fixedvalue.Enabled = False
            a4fixedvalue.Enabled = False
            a3min.Enabled = False
            a3max.Enabled = False
            a4min.Enabled = False
            a4max.Enabled = False
            a3mid.Enabled = False
            a4mid.Enabled = False
        End If
        ' Model 5 stores code 8 and other models store code 4 for the blank entry, which is one
        ' past the last channel item in each list. For example, model 5 with code 3 selects index
        ' 4 ("b"), while model 1 with code 4 selects index 0.
        If (iMeterModelNumber = 5) And (iAoutSignal(0) = 8) Then
            a1sig.SelectedIndex = 0
        Else
            If (iMeterModelNumber <> 5) And (iAoutSignal(0) = 4) Then
                a1sig.SelectedIndex = 0
            Else
                a1sig.SelectedIndex = iAoutSignal(0) + 1
            End If
        End If

        If (iMeterModelNumber = 5) And (iAoutSignal(1) = 8) Then
            a2sig.SelectedIndex = 0
        Else
            If (iMeterModelNumber <> 5) And (iAoutSignal(1) = 4) Then
                a2sig.SelectedIndex = 0
            Else
                a2sig.SelectedIndex = iAoutSignal(1) + 1
            End If
        End If
        ' Outputs 1 and 2 use array entries 0 and 1 and are filled for every model.
        a1err.SelectedIndex = bAoutErr(0)
        a2err.SelectedIndex = bAoutErr(1)
        a1type.SelectedIndex = bAoutType(0)
        a2type.SelectedIndex = bAoutType(1)
        a1range.SelectedIndex = bAoutRange(0)
        a2range.SelectedIndex = bAoutRange(1)
        a1_unit.SelectedIndex = iAoutUnit(0)
        a2_unit.SelectedIndex = iAoutUnit(1)
        ' Min, mid and max are shown with four decimals, so 4 becomes "4.0000". The fixed hold
        ' value below uses two decimals.
        a1min.Text = dAoutMin(0).ToString("f4")
        a2min.Text = dAoutMin(1).ToString("f4")
        a1mid.Text = dAoutMid(0).ToString("f4")
        a2mid.Text = dAoutMid(1).ToString("f4")
        a1max.Text = dAoutMax(0).ToString("f4")
        a2max.Text = dAoutMax(1).ToString("f4")
        a1decade.SelectedIndex = bAoutDecade(0)
        a2decade.SelectedIndex = bAoutDecade(1)
        a1hold.SelectedIndex = bAoutHoldType(0)
        a2hold.SelectedIndex = bAoutHoldType(1)
        a1fixedvalue.Text = dAoutHoldOnFixedValue(0).ToString("f2")
        a2fixedvalue.Text = dAoutHoldOnFixedValue(1).ToString("f2")
        ' Outputs 3 and 4 are filled only for the same model list that enabled them. For other
        ' models these controls keep whatever they held before.
        If (iMeterModelNumber = 5) Or (iMeterModelNumber = 1) Or (iMeterModelNumber = 7) Or (iMeterModelNumber = 2) Or _
           (iMeterModelNumber = 8) Or (iMeterModelNumber = 15) Then
            ' This uses the same blank-entry mapping as outputs 1 and 2, applied to array entries
            ' 2 and 3.
            If (iMeterModelNumber = 5) And (iAoutSignal(2) = 8) Then
                a3sig.SelectedIndex = 0
            Else
                If (iMeterModelNumber <> 5) And (iAoutSignal(2) = 4) Then
                    a3sig.SelectedIndex = 0
                Else
                    a3sig.SelectedIndex = iAoutSignal(2) + 1
                End If
            End If
            If (iMeterModelNumber = 5) And (iAoutSignal(3) = 8) Then
                a4sig.SelectedIndex = 0
            Else
                If (iMeterModelNumber <> 5) And (iAoutSignal(3) = 4) Then
                    a4sig.SelectedIndex = 0
                Else
                    a4sig.SelectedIndex = iAoutSignal(3) + 1
                End If
            End If
            a3err.SelectedIndex = bAoutErr(2)
            a4err.SelectedIndex = bAoutErr(3)
            a3type.SelectedIndex = bAoutType(2)
            a4type.SelectedIndex = bAoutType(3)
            a3range.SelectedIndex = bAoutRange(2)
            a4range.SelectedIndex = bAoutRange(3)
            a3_unit.SelectedIndex = iAoutUnit(2)
            a4_unit.SelectedIndex = iAoutUnit(3)
            a3min.Text = dAoutMin(2).ToString("f4")
            a4min.Text = dAoutMin(3).ToString("f4")
            a3mid.Text = dAoutMid(2).ToString("f4")
            a4mid.Text = dAoutMid(3).ToString("f4")
            a3max.Text = dAoutMax(2).ToString("f4")
            a4max.Text = dAoutMax(3).ToString("f4")
            a3decade.SelectedIndex = bAoutDecade(2)
            a4decade.SelectedIndex = bAoutDecade(3)
            a3hold.SelectedIndex = bAoutHoldType(2)
            a4hold.SelectedIndex = bAoutHoldType(3)
            a3fixedvalue.Text = dAoutHoldOnFixedValue(2).ToString("f2")
            a4fixedvalue.Text = dAoutHoldOnFixedValue(3).ToString("f2")
        End If
    End Sub
#End Region
End Class
