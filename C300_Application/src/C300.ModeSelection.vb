' Rebuilds the range choices of three measurement-mode slots (a, b and c) whenever a slot's mode
' dropdown changes. Each handler reads the slot's channel selection and that channel's sensor
' type, converts the chosen mode index into a mode code, and stores the code in iModes at the
' slot's position (0, 1 or 2). Meter models 14 and 15 use ConvertMeasurementaModeISM for that
' conversion, and every other model uses ConvertMeasurementaMode. The code then decides which
' range labels to list and which conversion table to copy into the slot's own array:
' bRangeConverttable_a, _b or _c. The three handlers share iMeterModelNumber, the channel
' sensor-type fields and the source tables, but each writes only its own slot's entries.
Imports BitmapButton
Imports System.Math
Imports System.Array
Imports System.Runtime.InteropServices


Partial Public Class C300
    Inherits System.Windows.Forms.Form

#Region "Variables"
    'type to the actual value sent to the meter.  This array stores these values;

    'a,b,or c dual port range box.

#End Region

#Region "Dropdown Boxes"
    'When ever the range mode is changed the ranges should be changed so only the range for the new sensor type
    'is displayed.
    Private Sub amode_SelectedIndexChanged(ByVal sender As Object, _
           ByVal e As System.EventArgs) Handles amode.SelectedIndexChanged
        ' Loop index reused by every table copy in this handler.
        Dim j As Integer


        ' With no channel chosen, no mode code can be worked out, so arange, iModes(0) and
        ' bRangeConverttable_a keep their current contents.
        If achannel.SelectedIndex = -1 Then

        Else
            ' The list is cleared before the sensor-type checks below. If either check exits
            ' early, the range box stays empty until a sensor type is chosen and the mode is
            ' picked again.
            arange.Items.Clear()
            ' Channel index 0 reads channel A's sensor type, and any other index reads channel
            ' B's.
            If iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then
                If achannel.SelectedIndex = 0 Then

                    ' Without a selected channel A sensor type, no code is computed and iModes(0)
                    ' keeps its previous value.
                    If chasensortype.SelectedIndex = -1 Then
                        Exit Sub
                    End If
                    ' The resulting code, not the raw dropdown index, is what iModes(0) keeps and
                    ' what the Select below switches on.
                    iModes(0) = ConvertMeasurementaModeISM(channelASensorType, amode.SelectedIndex)
                Else
                    If chbsensortype.SelectedIndex = -1 Then
                        Exit Sub
                    End If
                    iModes(0) = ConvertMeasurementaModeISM(channelBSensorType, amode.SelectedIndex)
                End If
            Else
                If achannel.SelectedIndex = 0 Then
                    If chasensortype.SelectedIndex = -1 Then
                        Exit Sub
                    End If
                    iModes(0) = ConvertMeasurementaMode(channelASensorType, amode.SelectedIndex)
                Else
                    If chbsensortype.SelectedIndex = -1 Then
                        Exit Sub
                    End If
                    iModes(0) = ConvertMeasurementaMode(channelBSensorType, amode.SelectedIndex)
                End If
            End If
            ' For models 14 and 15, code 34 is handled ahead of the Select. It gets the
            ' milli/units choices and the volt/pH table, then exits after choosing the first
            ' entry. On any other model, code 34 falls into the blank-range case instead: model 14
            ' with code 34 lists two entries, while other models list one empty entry and a zeroed
            ' table.
            If iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then
                If iModes(0) = 34 Then '3600ism
                    arange.Items.AddRange(New Object() {"milli", "units"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_a(j) = bVoltPHConvertTable(j)
                    Next
                    arange.SelectedIndex = 0
                    Exit Sub
                End If
            End If

            ' The mode code decides both the labels shown and the table copied. Each copy writes
            ' over the whole slot array, so no values from the previous mode remain. Cases with
            ' one fixed or blank range fill the array with zeros instead of copying a source
            ' table.
            Select Case iModes(0)
                Case 0
                    arange.Items.AddRange(New Object() {"auto", "mega", "kilo", "units"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_a(j) = bResRangeConverttable(j)
                    Next
                Case 1, 2, 3
                    arange.Items.AddRange(New Object() {"auto", "nano", "micro", "milli", "units"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_a(j) = bCondRangeConvertTable(j)
                    Next
                Case 4, 5
                    arange.Items.AddRange(New Object() {"auto", "ppk", "ppm", "ppb"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_a(j) = bTDSRangeConvertTable(j)
                    Next
                ' Codes in this list have no selectable range, so only a single empty entry is
                ' listed.
                Case 6, 7, 8, 9, 10, 12, 13, 14, 24, 25, 26, 33, 34, 35, 37, 44, 45, 56, 66, 75
                    arange.Items.AddRange(New Object() {""})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_a(j) = 0
                    Next
                ' Codes 29 to 31 list one "Auto" entry and also enable acomp. No path in this
                ' handler sets acomp.Enabled back to False when another code is chosen later.
                Case 29, 30, 31
                    arange.Items.AddRange(New Object() {"Auto"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_a(j) = 0
                    Next
                    acomp.Enabled = True
                Case 11
                    arange.Items.AddRange(New Object() {"ppm"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_a(j) = 0
                    Next
                Case 15
                    arange.Items.AddRange(New Object() {"milli", "units"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_a(j) = bVoltPHConvertTable(j)
                    Next
                Case 16
                    arange.Items.AddRange(New Object() {"micro"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_a(j) = 0
                    Next
                Case 17, 18, 69
                    arange.Items.AddRange(New Object() {"nano"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_a(j) = 0
                    Next
                Case 19, 20, 28 '3400 Disolved Oxygen
                    arange.Items.AddRange(New Object() {"auto", "micro", "milli"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_a(j) = bglO2RangeConvertTable(j)
                    Next
                Case 21, 22, 23
                    arange.Items.AddRange(New Object() {"auto", "ppm", "ppb", "ppt"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_a(j) = bO2RangeConverTtable(j)
                    Next
                Case 27
                    arange.Items.AddRange(New Object() {"auto", "ppm", "ppb"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_a(j) = bO3RangeConvertTable(j)
                    Next
            End Select
            ' Every path that reaches here selects the first listed range. For most multi-entry
            ' cases that is "auto"; for code 15 it is "milli".
            arange.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Follows the same flow as amode_SelectedIndexChanged, but for slot b (iModes(1), brange,
    ''' bRangeConverttable_b). There are two differences: a channel index beyond 1 skips the
    ''' sensor-type conversion, and code 32 joins the Auto group. Unlike slot a, the Auto group here
    ''' leaves acomp untouched.
    ''' </summary>
    Private Sub bmode_SelectedIndexChanged(ByVal sender As Object, _
           ByVal e As System.EventArgs) Handles bmode.SelectedIndexChanged
        Dim j As Integer

        ' An unselected channel leaves brange, iModes(1) and bRangeConverttable_b as they were.
        If bchannel.SelectedIndex = -1 Then

        Else
            ' Clearing happens before the sensor-type checks, so an early exit below leaves brange
            ' empty.
            brange.Items.Clear()
            If iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then
                If bchannel.SelectedIndex = 0 Then

                    If chasensortype.SelectedIndex = -1 Then
                        Exit Sub
                    End If
                    iModes(1) = ConvertMeasurementaModeISM(channelASensorType, bmode.SelectedIndex)
                ElseIf bchannel.SelectedIndex = 1 Then

                    If chbsensortype.SelectedIndex = -1 Then
                        Exit Sub
                    End If
                    iModes(1) = ConvertMeasurementaModeISM(channelBSensorType, bmode.SelectedIndex)
                Else
                    ' A third channel choice bypasses both sensor-type checks and both conversions
                    ' and simply offsets the mode index by 29. Index 0 gives code 29 and index 3
                    ' gives code 32, both in the Auto group below; index 4 would give 33, which
                    ' falls in the blank-range group.
                    iModes(1) = 29 + bmode.SelectedIndex
                End If
            Else
                If bchannel.SelectedIndex = 0 Then
                    If chasensortype.SelectedIndex = -1 Then
                        Exit Sub
                    End If
                    iModes(1) = ConvertMeasurementaMode(channelASensorType, bmode.SelectedIndex)
                ElseIf bchannel.SelectedIndex = 1 Then
                    If chbsensortype.SelectedIndex = -1 Then
                        Exit Sub
                    End If
                    iModes(1) = ConvertMeasurementaMode(channelBSensorType, bmode.SelectedIndex)
                Else
                    iModes(1) = 29 + bmode.SelectedIndex
                End If
            End If
            ' The model 14/15 shortcut for code 34 works as in slot a, copying the volt/pH table
            ' into bRangeConverttable_b and selecting "milli" before leaving.
            If iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then
                If iModes(1) = 34 Then '3600ism
                    brange.Items.AddRange(New Object() {"milli", "units"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_b(j) = bVoltPHConvertTable(j)
                    Next
                    brange.SelectedIndex = 0
                    Exit Sub
                End If
            End If

            ' Switches on the slot b code, whether it came from a sensor-type conversion or from
            ' the offset above.
            Select Case iModes(1)
                Case 0
                    brange.Items.AddRange(New Object() {"auto", "mega", "kilo", "units"})
                    For j = 0 To bRangeConverttable_b.Length - 1
                        bRangeConverttable_b(j) = bResRangeConverttable(j)
                    Next
                Case 1, 2, 3
                    brange.Items.AddRange(New Object() {"auto", "nano", "micro", "milli", "units"})
                    For j = 0 To bRangeConverttable_b.Length - 1
                        bRangeConverttable_b(j) = bCondRangeConvertTable(j)
                    Next
                Case 4, 5
                    brange.Items.AddRange(New Object() {"auto", "ppk", "ppm", "ppb"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_b(j) = bTDSRangeConvertTable(j)
                    Next
                Case 6, 7, 8, 9, 10, 12, 13, 14, 24, 25, 26, 33, 34, 35, 37, 44, 45, 56, 66, 75
                    brange.Items.AddRange(New Object() {""})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_b(j) = 0
                    Next
                ' Code 32 appears here only for slot b, where the third channel option produces it
                ' from mode index 3.
                Case 29, 30, 31, 32
                    brange.Items.AddRange(New Object() {"Auto"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_b(j) = 0
                    Next
                Case 11
                    brange.Items.AddRange(New Object() {"ppm"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_b(j) = 0
                    Next
                Case 15
                    brange.Items.AddRange(New Object() {"milli", "units"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_b(j) = bVoltPHConvertTable(j)
                    Next
                Case 16
                    brange.Items.AddRange(New Object() {"micro"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_b(j) = 0
                    Next
                Case 17, 18, 69
                    brange.Items.AddRange(New Object() {"nano"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_b(j) = 0
                    Next
                Case 19, 20, 28
                    brange.Items.AddRange(New Object() {"auto", "micro", "milli"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_b(j) = bglO2RangeConvertTable(j)
                    Next
                Case 21, 22, 23
                    brange.Items.AddRange(New Object() {"auto", "ppm", "ppb", "ppt"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_b(j) = bO2RangeConverTtable(j)
                    Next
                Case 27
                    brange.Items.AddRange(New Object() {"auto", "ppm", "ppb"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_b(j) = bO3RangeConvertTable(j)
                    Next
            End Select
            ' Picks the first entry so slot b always has a range selected after its list is
            ' rebuilt.
            brange.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Repeats slot a's logic for iModes(2), crange and bRangeConverttable_c. Like slot a, it has
    ''' two channel paths: index 0 reads channel A and any other index reads channel B.
    ''' </summary>
    Private Sub cmode_SelectedIndexChanged(ByVal sender As Object, _
           ByVal e As System.EventArgs) Handles cmode.SelectedIndexChanged
        Dim j As Integer
        ' With no channel chosen, slot c's range list, code and table are left unchanged.
        If cchannel.SelectedIndex = -1 Then

        Else
            ' Cleared ahead of the sensor-type checks, so an early exit leaves crange empty until
            ' a sensor type is selected.
            crange.Items.Clear()
            If iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then
                If cchannel.SelectedIndex = 0 Then
                    If chasensortype.SelectedIndex = -1 Then
                        Exit Sub
                    End If
                    iModes(2) = ConvertMeasurementaModeISM(channelASensorType, cmode.SelectedIndex)
                Else
                    If chbsensortype.SelectedIndex = -1 Then
                        Exit Sub
                    End If
                    iModes(2) = ConvertMeasurementaModeISM(channelBSensorType, cmode.SelectedIndex)
                End If
            Else
                If cchannel.SelectedIndex = 0 Then
                    If chasensortype.SelectedIndex = -1 Then
                        Exit Sub
                    End If
                    iModes(2) = ConvertMeasurementaMode(channelASensorType, cmode.SelectedIndex)
                Else
                    If chbsensortype.SelectedIndex = -1 Then
                        Exit Sub
                    End If
                    iModes(2) = ConvertMeasurementaMode(channelBSensorType, cmode.SelectedIndex)
                End If
            End If
            If iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then
                ' On models 14 and 15, code 34 takes the volt/pH path and exits here. On any other
                ' model it reaches the blank-range case in the Select.
                If iModes(2) = 34 Then '3600ism
                    crange.Items.AddRange(New Object() {"milli", "units"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_c(j) = bVoltPHConvertTable(j)
                    Next
                    crange.SelectedIndex = 0
                    Exit Sub
                End If
            End If

            ' Each case copies or zeroes the whole bRangeConverttable_c array, replacing whatever
            ' the previous mode left there.
            Select Case iModes(2)
                Case 0
                    crange.Items.AddRange(New Object() {"auto", "mega", "kilo", "units"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_c(j) = bResRangeConverttable(j)
                    Next
                Case 1, 2, 3
                    crange.Items.AddRange(New Object() {"auto", "nano", "micro", "milli", "units"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_c(j) = bCondRangeConvertTable(j)
                    Next
                Case 4, 5
                    crange.Items.AddRange(New Object() {"auto", "ppk", "ppm", "ppb"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_c(j) = bTDSRangeConvertTable(j)
                    Next
                Case 6, 7, 8, 9, 10, 12, 13, 14, 24, 25, 26, 33, 34, 35, 37, 44, 45, 56, 66, 75
                    crange.Items.AddRange(New Object() {""})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_c(j) = 0
                    Next
                ' Unlike slot b, code 32 is not in this group, and unlike slot a, choosing it
                ' enables no other control.
                Case 29, 30, 31
                    crange.Items.AddRange(New Object() {"Auto"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_c(j) = 0
                    Next
                Case 11
                    crange.Items.AddRange(New Object() {"ppm"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_c(j) = 0
                    Next
                Case 15
                    crange.Items.AddRange(New Object() {"milli", "units"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_c(j) = bVoltPHConvertTable(j)
                    Next
                Case 16
                    crange.Items.AddRange(New Object() {"micro"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_c(j) = 0
                    Next
                Case 17, 18, 69
                    crange.Items.AddRange(New Object() {"nano"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_c(j) = 0
                    Next
                Case 19, 20, 28
                    crange.Items.AddRange(New Object() {"auto", "micro", "milli"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_c(j) = bglO2RangeConvertTable(j)
                    Next
                Case 21, 22, 23
                    crange.Items.AddRange(New Object() {"auto", "ppm", "ppb", "ppt"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_c(j) = bO2RangeConverTtable(j)
                    Next
                Case 27
                    crange.Items.AddRange(New Object() {"auto", "ppm", "ppb"})
                    For j = 0 To bRangeConverttable_a.Length - 1
                        bRangeConverttable_c(j) = bO3RangeConvertTable(j)
                    Next
            End Select
            ' Selects the first listed range so slot c has a default after every rebuild, matching
            ' the other two slots.
            crange.SelectedIndex = 0
        End If
    End Sub
#End Region

End Class
