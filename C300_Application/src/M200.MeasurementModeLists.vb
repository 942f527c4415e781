' Fills the mode and range dropdowns of the M200 form's four measurement channels from the chosen
' sensor type and channel selection. When channel D's channel selector changes, the handler reads
' the sensor type of the first or second sensor input and passes it to LoadMeasurementdMode. Each
' of the four LoadMeasurement?Mode routines clears its channel's mode and range lists, adds the
' mode names for that sensor type, and copies a matching lookup table into the channel's own
' bModeConverttable array; B and D switch to combination modes instead when their channel selector
' is at index 2. Changing channel A's mode turns the sensor type and list position into a mode
' code in iModes(0) through ConvertMeasurementaMode. That code then selects the range names and
' the table copied into bRangeConverttable_a.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class M200
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Chooses which sensor input's type drives channel D's mode list, then rebuilds that list
	''' through LoadMeasurementdMode.
	''' </summary>
	Private Sub dchannel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dchannel.SelectedIndexChanged
		'****************************************************************************************
		'Decription: function called when selection of D channel dropdown box is changed
		'
		'Parameters: 
		'
		'   inputs  - None
		'   outputs - None  
		'
		'Modification history:
		'
		' Date      Reason
		' 04/13/09  Disable event handler
		' 08/05/09  Based on user input populate the "Mode" dropdown box list.
		'****************************************************************************************
		Dim SensorType As Byte
        ' SelectedIndex is -1 when nothing is selected, so there is no channel to load modes for.
        If dchannel.SelectedIndex = -1 Then Exit Sub 'Added 12-8-05

		' Index 0 takes the sensor type from the first sensor input. If that input has no type
		' selected, the mode list is left untouched.
		If dchannel.SelectedIndex = 0 Then 'You changed the sensor in channel A
			If chasensortype.SelectedIndex = -1 Then 'Added 12-8-05
				Exit Sub
			Else
				' SensorType is a Byte taking an Integer index; Option Strict Off allows the
				' narrowing, and the value cannot be negative because -1 was handled just above.
				SensorType = chasensortype.SelectedIndex
			End If

		ElseIf dchannel.SelectedIndex = 1 Then 'You changed the sensor in channel B
			If chbsensortype.SelectedIndex = -1 Then 'Added 12-8-05
				Exit Sub
			Else
				SensorType = chbsensortype.SelectedIndex
			End If
		Else
			' Every other index, including 2, reads the second sensor input's type. At index 2,
			' LoadMeasurementdMode ignores the type for list contents and shows the combination
			' modes instead.
			If chbsensortype.SelectedIndex = -1 Then Exit Sub
			SensorType = chbsensortype.SelectedIndex
		End If

		' Example: dchannel at 1 and chbsensortype at 3 pass 3, so dmode gets the oxygen list and
		' bModeConverttable_d is filled from bO2IModeConverttable.
		LoadMeasurementdMode(SensorType)

	End Sub

	'The below uses case statements rather than calling
	'individual routines.  This saves code space and makes it easier
	'for future modification.

    Private Sub LoadMeasurementaMode(ByVal SensorType As Byte)
        '****************************************************************************************
        'Decription: Populate the Modetype array for Channel A based on the sensor connected
        '            user wants Auto Operation, display only a fixed set of user friendly modes else
        '            display all the modes supported by firmware.
        'Parameters:
        '
        '   inputs  - SensorType
        '   outputs - None
        '
        'Modification history:
        '
        ' Date      Reason
        ' 08/06/09	Created
        '****************************************************************************************

        Dim i As Integer

        If SensorType = -1 Then Exit Sub 'Exit if we insure a channel is measuring properly

        ' Both lists are cleared first, so modes from a previous sensor type never remain. The
        ' range list stays empty until a mode change refills it.
        amode.Items.Clear()
        arange.Items.Clear()
        ' Sensor type 0 gives the pH list, 1 and 2 the conductivity list, 3 oxygen, 4 ORP and 5
        ' the combined list. Any other value matches no case, which leaves amode empty and
        ' bModeConverttable_a holding its previous contents.
        Select Case SensorType
            Case 0
                amode.Items.AddRange(New Object() {" °C", " °F", " pH ", "Volts", "None"})
                ' The copy runs over the destination's length, so the source table must have at
                ' least that many entries. Both the list text and the table are replaced in one
                ' call, so they describe the same sensor type.
                For i = 0 To (bModeConverttable_a.Length - 1)
                    bModeConverttable_a(i) = bPHModeConverttable(i)
                Next i
            Case 1, 2
                ' With b2ChannelM200 set, the list has 16 entries, including %Rej, pH CAL and CO2
                ' CAL, and is paired with bCONDModeConverttable. Otherwise a 13-entry list is used
                ' with bCONDModeConverttable_Model1.
                If (b2ChannelM200) Then
                    amode.Items.AddRange(New Object() {"Ω-cm", "S/cm", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%Rej", "%HCl", "%NaOH", "%H2SO4", "pH CAL", "CO2 CAL  ", " °C", " °F", "%H3PO4", "%HNO3", "None"})
                    For i = 0 To (bModeConverttable_a.Length - 1)
                        bModeConverttable_a(i) = bCONDModeConverttable(i)
                    Next i
                Else
                    ' Without those three entries, positions after TDS(CaCO3) shift. For example,
                    ' %HCl is at position 5 here but 6 in the longer list, and this layout gets
                    ' its own table.
                    amode.Items.AddRange(New Object() {"Ω-cm", "S/cm", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%HCl", "%NaOH", "%H2SO4", " °C", " °F", "%H3PO4", "%HNO3", "None"})
                    For i = 0 To (bModeConverttable_a.Length - 1)
                        bModeConverttable_a(i) = bCONDModeConverttable_Model1(i)
                    Next i
                End If
            Case 3
                ' The oxygen list carries temperature, current, concentration and saturation
                ' modes, ending in "None" like every other list here.
                amode.Items.AddRange(New Object() {" °C", " °F", "Amps O2", "g/L O2", " O2", "%sat", "%O2", "None"})
                For i = 0 To (bModeConverttable_a.Length - 1)
                    bModeConverttable_a(i) = bO2IModeConverttable(i)
                Next i
            Case 4
                ' The ORP list has only two entries, so valid mode positions are 0 and 1.
                amode.Items.AddRange(New Object() {"ORP", "None"})
                For i = 0 To (bModeConverttable_a.Length - 1)
                    bModeConverttable_a(i) = bORPModeConverttable(i)
                Next i
            Case 5
                ' Type 5 offers the 24 modes of all other sensor families together, and its table
                ' comes from bNoSensorModeConverttable.
                amode.Items.AddRange(New Object() {"Ω-cm", "S/cm", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%Rej", "%HCl", "%NaOH", "%H2SO4", "pH CAL", "CO2 CAL  ", " °C", " °F", "pH", "Volts pH", "Amps O2", "g/L O2", "O2(i)", "%sat(i)", "%H3PO4", "%HNO3", "%O2", "ORP", "None"})
                For i = 0 To (bModeConverttable_a.Length - 1)
                    bModeConverttable_a(i) = bNoSensorModeConverttable(i)
                Next i
        End Select
        ' Compensation is enabled only for conductivity types 1 and 2. alinear is switched on only
        ' when acomp is at index 4 or 11; at any other index its current Enabled state is kept.
        ' For all other types both controls are disabled.
        If SensorType = 1 OrElse SensorType = 2 Then
            acomp.Enabled = True
            If acomp.SelectedIndex = 4 OrElse acomp.SelectedIndex = 11 Then
                alinear.Enabled = True
            End If
        Else
            acomp.Enabled = False
            alinear.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same steps as channel A, applied to bmode, brange and bModeConverttable_b, plus a
    ''' combination branch driven by bchannel.
    ''' </summary>
    Private Sub LoadMeasurementbMode(ByVal SensorType As Byte)
        '****************************************************************************************
        'Decription: Populate the Modetype array for Channel B based on the sensor connected
        '            user wants Auto Operation, display only a fixed set of user friendly modes else
        '            display all the modes supported by firmware.
        'Parameters:
        '
        '   inputs  - SensorType
        '   outputs - None
        '
        'Modification history:
        '
        ' Date      Reason
        ' 08/06/09	Created
        '****************************************************************************************
        Dim i As Integer
        If SensorType = -1 Then Exit Sub 'Exit if we insure a channel is measuring properly

        bmode.Items.Clear()
        brange.Items.Clear()
        ' At bchannel index 2, the sensor type only has to pass the -1 check, and the list is
        ' always the four combination entries. The compensation block sits in the Else, so bcomp
        ' and blinear keep their state in this branch.
        If bchannel.SelectedIndex = 2 Then
            bmode.Items.AddRange(New Object() {"a/c", "a-c", "a+c", "None"})
            For i = 0 To (bModeConverttable_b.Length - 1)
                bModeConverttable_b(i) = bAandCModeConverttable(i)
            Next i
        Else
            ' These cases mirror channel A, with the same lists and source tables, written into
            ' bmode and bModeConverttable_b.
            Select Case SensorType
                Case 0
                    bmode.Items.AddRange(New Object() {" °C", " °F", " pH ", "Volts", "None"})
                    For i = 0 To (bModeConverttable_b.Length - 1)
                        bModeConverttable_b(i) = bPHModeConverttable(i)
                    Next i
                Case 1, 2                
                    If (b2ChannelM200) Then
                        bmode.Items.AddRange(New Object() {"Ω-cm", "S/cm", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%Rej", "%HCl", "%NaOH", "%H2SO4", "pH CAL", "CO2 CAL  ", " °C", " °F", "%H3PO4", "%HNO3", "None"})
                        For i = 0 To (bModeConverttable_a.Length - 1)
                            bModeConverttable_b(i) = bCONDModeConverttable(i)
                        Next i
                    Else
                        bmode.Items.AddRange(New Object() {"Ω-cm", "S/cm", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%HCl", "%NaOH", "%H2SO4", " °C", " °F", "%H3PO4", "%HNO3", "None"})
                        For i = 0 To (bModeConverttable_a.Length - 1)
                            bModeConverttable_b(i) = bCONDModeConverttable_Model1(i)
                        Next i
                    End If
                Case 3
                    bmode.Items.AddRange(New Object() {" °C", " °F", "Amps O2", "g/L O2", " O2", "%sat", "%O2", "None"})
                    For i = 0 To (bModeConverttable_b.Length - 1)
                        bModeConverttable_b(i) = bO2IModeConverttable(i)
                    Next i
                Case 4
                    bmode.Items.AddRange(New Object() {"ORP", "None"})
                    For i = 0 To (bModeConverttable_b.Length - 1)
                        bModeConverttable_b(i) = bORPModeConverttable(i)
                    Next i
                Case 5
                    bmode.Items.AddRange(New Object() {"Ω-cm", "S/cm", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%Rej", "%HCl", "%NaOH", "%H2SO4", "pH CAL", "CO2 CAL  ", " °C", " °F", "pH", "Volts pH", "Amps O2", "g/L O2", "O2(i)", "%sat(i)", "%H3PO4", "%HNO3", "%O2", "ORP", "None"})
                    For i = 0 To (bModeConverttable_b.Length - 1)
                        bModeConverttable_b(i) = bNoSensorModeConverttable(i)
                    Next i
            End Select
            ' Same compensation rule as channel A: types 1 and 2 enable bcomp, and blinear needs
            ' bcomp at index 4 or 11.
            If SensorType = 1 OrElse SensorType = 2 Then
                bcomp.Enabled = True
                If bcomp.SelectedIndex = 4 OrElse bcomp.SelectedIndex = 11 Then
                    blinear.Enabled = True
                End If
            Else
                bcomp.Enabled = False
                blinear.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirrors channel A exactly for cmode, crange, ccomp, clinear and bModeConverttable_c. Channel
    ''' C has no combination branch.
    ''' </summary>
    Private Sub LoadMeasurementcMode(ByVal SensorType As Byte)
        '****************************************************************************************
        'Decription: Populate the Modetype array for Channel C based on the sensor connected
        '            user wants Auto Operation, display only a fixed set of user friendly modes else
        '            display all the modes supported by firmware.
        'Parameters:
        '
        '   inputs  - SensorType
        '   outputs - None
        '
        'Modification history:
        '
        ' Date      Reason
        ' 08/06/09	Created
        '****************************************************************************************
        Dim i As Integer

        If SensorType = -1 Then Exit Sub 'Exit if we insure a channel is measuring properly

        cmode.Items.Clear()
        crange.Items.Clear()
        ' A type outside 0 to 5 leaves cmode empty and bModeConverttable_c unchanged.
        Select Case SensorType
            Case 0
                cmode.Items.AddRange(New Object() {" °C", " °F", " pH ", "Volts", "None"})
                For i = 0 To (bModeConverttable_c.Length - 1)
                    bModeConverttable_c(i) = bPHModeConverttable(i)
                Next i
            Case 1, 2
                If (b2ChannelM200) Then
                    cmode.Items.AddRange(New Object() {"Ω-cm", "S/cm", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%Rej", "%HCl", "%NaOH", "%H2SO4", "pH CAL", "CO2 CAL  ", " °C", " °F", "%H3PO4", "%HNO3", "None"})
                    For i = 0 To (bModeConverttable_a.Length - 1)
                        bModeConverttable_c(i) = bCONDModeConverttable(i)
                    Next i
                Else
                    cmode.Items.AddRange(New Object() {"Ω-cm", "S/cm", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%HCl", "%NaOH", "%H2SO4", " °C", " °F", "%H3PO4", "%HNO3", "None"})
                    For i = 0 To (bModeConverttable_a.Length - 1)
                        bModeConverttable_c(i) = bCONDModeConverttable_Model1(i)
                    Next i
                End If
            Case 3
                cmode.Items.AddRange(New Object() {" °C", " °F", "Amps O2", "g/L O2", " O2", "%sat", "%O2", "None"})
                For i = 0 To (bModeConverttable_c.Length - 1)
                    bModeConverttable_c(i) = bO2IModeConverttable(i)
                Next i
            Case 4
                cmode.Items.AddRange(New Object() {"ORP", "None"})
                For i = 0 To (bModeConverttable_c.Length - 1)
                    bModeConverttable_c(i) = bORPModeConverttable(i)
                Next i
            Case 5
                cmode.Items.AddRange(New Object() {"Ω-cm", "S/cm", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%Rej", "%HCl", "%NaOH", "%H2SO4", "pH CAL", "CO2 CAL  ", " °C", " °F", "pH", "Volts pH", "Amps O2", "g/L O2", "O2(i)", "%sat(i)", "%H3PO4", "%HNO3", "%O2", "ORP", "None"})
                For i = 0 To (bModeConverttable_c.Length - 1)
                    bModeConverttable_c(i) = bNoSensorModeConverttable(i)
                Next i
        End Select
        ' Types 1 and 2 enable ccomp, and clinear is enabled only when ccomp is at 4 or 11. Other
        ' types disable both.
        If SensorType = 1 OrElse SensorType = 2 Then
            ccomp.Enabled = True
            If ccomp.SelectedIndex = 4 OrElse ccomp.SelectedIndex = 11 Then
                clinear.Enabled = True
            End If
        Else
            ccomp.Enabled = False
            clinear.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors channel B for dmode, drange, dcomp, dlinear and bModeConverttable_d, with the
    ''' combination branch keyed on dchannel.
    ''' </summary>
    Private Sub LoadMeasurementdMode(ByVal SensorType As Byte)
        '****************************************************************************************
        'Decription: Populate the Modetype array for Channel D based on the sensor connected
        '            user wants Auto Operation, display only a fixed set of user friendly modes else
        '            display all the modes supported by firmware.
        'Parameters:
        '
        '   inputs  - SensorType
        '   outputs - None
        '
        'Modification history:
        '
        ' Date      Reason
        ' 08/06/09	Created
        '****************************************************************************************
        Dim i As Integer
        If SensorType = -1 Then Exit Sub 'Exit if we insure a channel is measuring properly

        dmode.Items.Clear()
        drange.Items.Clear()
        ' Example: with dchannel at 2 and chbsensortype at 3, the handler passes 3, but this
        ' branch still lists a/c, a-c, a+c and None and copies bAandCModeConverttable.
        If dchannel.SelectedIndex = 2 Then
            dmode.Items.AddRange(New Object() {"a/c", "a-c", "a+c", "None"})
            For i = 0 To (bModeConverttable_d.Length - 1)
                bModeConverttable_d(i) = bAandCModeConverttable(i)
            Next i

        Else
            ' Same sensor-type cases as channel A; an unmatched type leaves dmode empty.
            Select Case SensorType

                Case 0
                    dmode.Items.AddRange(New Object() {" °C", " °F", " pH ", "Volts", "None"})
                    For i = 0 To (bModeConverttable_d.Length - 1)
                        bModeConverttable_d(i) = bPHModeConverttable(i)
                    Next i
                Case 1, 2
                    If (b2ChannelM200) Then
                        dmode.Items.AddRange(New Object() {"Ω-cm", "S/cm", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%Rej", "%HCl", "%NaOH", "%H2SO4", "pH CAL", "CO2 CAL  ", " °C", " °F", "%H3PO4", "%HNO3", "None"})
                        For i = 0 To (bModeConverttable_a.Length - 1)
                            bModeConverttable_d(i) = bCONDModeConverttable(i)
                        Next i
                    Else
                        dmode.Items.AddRange(New Object() {"Ω-cm", "S/cm", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%HCl", "%NaOH", "%H2SO4", " °C", " °F", "%H3PO4", "%HNO3", "None"})
                        For i = 0 To (bModeConverttable_a.Length - 1)
                            bModeConverttable_d(i) = bCONDModeConverttable_Model1(i)
                        Next i
                    End If
                Case 3
                    dmode.Items.AddRange(New Object() {" °C", " °F", "Amps O2", "g/L O2", " O2", "%sat", "%O2", "None"})
                    For i = 0 To (bModeConverttable_d.Length - 1)
                        bModeConverttable_d(i) = bO2IModeConverttable(i)
                    Next i
                Case 4
                    dmode.Items.AddRange(New Object() {"ORP", "None"})
                    For i = 0 To (bModeConverttable_d.Length - 1)
                        bModeConverttable_d(i) = bORPModeConverttable(i)
                    Next i
                Case 5
                    dmode.Items.AddRange(New Object() {"Ω-cm", "S/cm", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%Rej", "%HCl", "%NaOH", "%H2SO4", "pH CAL", "CO2 CAL  ", " °C", " °F", "pH", "Volts pH", "Amps O2", "g/L O2", "O2(i)", "%sat(i)", "%H3PO4", "%HNO3", "%O2", "ORP", "None"})
                    For i = 0 To (bModeConverttable_d.Length - 1)
                        bModeConverttable_d(i) = bNoSensorModeConverttable(i)
                    Next i
            End Select

            ' dcomp and dlinear follow the same compensation rule as the other channels but are
            ' not touched in the combination branch.
            If SensorType = 1 OrElse SensorType = 2 Then
                dcomp.Enabled = True
                If dcomp.SelectedIndex = 4 OrElse dcomp.SelectedIndex = 11 Then
                    dlinear.Enabled = True
                End If
            Else
                dcomp.Enabled = False
                dlinear.Enabled = False
            End If
        End If
    End Sub
	''' <summary>
	''' Rebuilds channel A's range list for the chosen mode. The sensor type and amode position
	''' become a mode code stored in iModes(0), and that code picks both the range names and the
	''' table copied into bRangeConverttable_a.
	''' </summary>
	Private Sub amode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles amode.SelectedIndexChanged
		'****************************************************************************************
		'Decription: function called when selection of A mode dropdown box is changed
		'
		'Parameters: 
		'
		'   inputs  - None
		'   outputs - None  
		'
		'Modification history:
		'
		' Date      Reason
		' 08/26/09  Disable code not used
		'****************************************************************************************
        If achannel.SelectedIndex = -1 Then Exit Sub
        ' Cleared before any early exit, so a missing sensor type leaves no ranges from the
        ' previous mode.
        arange.Items.Clear()
        ' achannel index 0 reads the first sensor input's type; every other index reads the
        ' second.
        If achannel.SelectedIndex = 0 Then
            If chasensortype.SelectedIndex = -1 Then 'Added 12-8-05
                ' Jumping to the label skips both the range fill and the selection at the end, so
                ' arange stays empty.
                GoTo EndOfAmodechange
            Else

                ' ConvertMeasurementaMode receives the sensor type and amode's list position, and
                ' its result is kept in iModes(0) for the Select below.
                iModes(0) = ConvertMeasurementaMode(chasensortype.SelectedIndex, amode.SelectedIndex)

            End If
        Else
            If chbsensortype.SelectedIndex = -1 Then 'Added 12-8-05
                GoTo EndOfAmodechange
            Else
                iModes(0) = ConvertMeasurementaMode(chbsensortype.SelectedIndex, amode.SelectedIndex)
            End If
        End If

		Dim i As Integer
        ' Cases group mode codes by range family. A code not listed leaves arange empty and
        ' bRangeConverttable_a unchanged.
        Select Case iModes(0) 'Added 10-30-08 to change the ranges based on mode selection.
            Case 0
                ' Example: mode code 0 gives four entries from "auto" to "units", with slots
                ' copied from bResRangeConverttable.
                arange.Items.AddRange(New Object() {"auto", "mega", "kilo", "units"})
                For i = 0 To (bRangeConverttable_a.Length - 1)
                    bRangeConverttable_a(i) = bResRangeConverttable(i)
                Next i
            ' Codes 1 to 3 share the five-entry scale list and bCondRangeConvertTable.
            Case 1, 2, 3
                arange.Items.AddRange(New Object() {"auto", "nano", "micro", "milli", "units"})
                For i = 0 To (bRangeConverttable_a.Length - 1)
                    bRangeConverttable_a(i) = bCondRangeConvertTable(i)
                Next i
            Case 4, 5
                arange.Items.AddRange(New Object() {"auto", "ppk", "ppm", "ppb"})
                For i = 0 To (bRangeConverttable_a.Length - 1)
                    bRangeConverttable_a(i) = bTDSRangeConvertTable(i)
                Next i
            ' These codes have no selectable range. A single blank entry keeps arange non-empty,
            ' and zeroing every slot removes table values left by the previous mode.
            Case 6, 7, 8, 9, 10, 12, 13, 14, 24, 25, 26, 33, 35, 37, 44, 45
                arange.Items.AddRange(New Object() {""})
                For i = 0 To (bRangeConverttable_a.Length - 1)
                    bRangeConverttable_a(i) = 0
                Next i
            ' Codes 29 to 31 show only "Auto", with the table zeroed.
            Case 29, 30, 31
                arange.Items.AddRange(New Object() {"Auto"})
                For i = 0 To (bRangeConverttable_a.Length - 1)
                    bRangeConverttable_a(i) = 0
                Next i
            Case 11 '"PPM CO2"
                ' Code 11 shows a fixed "ppm" range, and its table is zeroed like the other
                ' single-entry cases.
                arange.Items.AddRange(New Object() {"ppm"})
                For i = 0 To (bRangeConverttable_a.Length - 1)
                    bRangeConverttable_a(i) = 0
                Next i
            Case 15 ' pH
                ' Code 15 offers two ranges, and its table comes from bVoltPHConvertTable, not
                ' from zeros.
                arange.Items.AddRange(New Object() {"milli", "units"})
                For i = 0 To (bRangeConverttable_a.Length - 1)
                    bRangeConverttable_a(i) = bVoltPHConvertTable(i)
                Next i
            Case 16 'uV pH
                ' Codes 16, 17 and 18 each show one fixed scale, and their tables are zeroed.
                arange.Items.AddRange(New Object() {"micro"})
                For i = 0 To (bRangeConverttable_a.Length - 1)
                    bRangeConverttable_a(i) = 0
                Next i
            Case 17, 18
                arange.Items.AddRange(New Object() {"nano"})
                For i = 0 To (bRangeConverttable_a.Length - 1)
                    bRangeConverttable_a(i) = 0
                Next i
            Case 19, 20, 28
                ' Codes 19, 20 and 28 share a three-entry list and bglO2RangeConvertTable.
                arange.Items.AddRange(New Object() {"auto", "micro", "milli"})
                For i = 0 To (bRangeConverttable_a.Length - 1)
                    bRangeConverttable_a(i) = bglO2RangeConvertTable(i)
                Next i
            Case 21, 22, 23 'PPB O2 STP,PPM O2 STP, PPT O2 STP
                ' Codes 21 to 23 use the four-entry concentration list with bO2RangeConverTtable.
                arange.Items.AddRange(New Object() {"auto", "ppm", "ppb", "ppt"})
                For i = 0 To (bRangeConverttable_a.Length - 1)
                    bRangeConverttable_a(i) = bO2RangeConverTtable(i)
                Next i
            Case 27
                ' Code 27 has three entries and copies bO3RangeConvertTable.
                arange.Items.AddRange(New Object() {"auto", "ppm", "ppb"})
                For i = 0 To (bRangeConverttable_a.Length - 1)
                    bRangeConverttable_a(i) = bO3RangeConvertTable(i)
                Next i
            Case 34 'ORP
                ' ORP code 34 uses a two-entry list and bORPRangeConvertTable.
                arange.Items.AddRange(New Object() {"milli", "units"})
                For i = 0 To (bRangeConverttable_a.Length - 1)
                    bRangeConverttable_a(i) = bORPRangeConvertTable(i)
                Next i
        End Select


        ' Selects the first range entry. Example: after code 1 this is "auto", and after a zeroed
        ' case it is the single entry.
        arange.SelectedIndex = 0 ' Added 10-30-08

' Target of the early exits above, skipping the range fill and the selection.
EndOfAmodechange:
    End Sub
End Class
