Option Strict Off
Option Explicit On

Partial Public Class C300
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives the conversion and unit tables their data (ConversionTables.vb) and the per-output
    ''' tables their slots: mode tables take a meter mode code 0 to 75, range tables a meter range
    ''' code 0 to 11.
    ''' </summary>
    Private Sub FillConversionTables()
        Dim i As Integer
        SetTables(PHMODES, bPCPHToMeterMode, bPHModeConverttable, MEASUREMODE.Length)
        SetTables(PHMODES, bPCPHToMeterModeISM, bPHModeConverttableISM, MEASUREMODE.Length)
        SetTables(CONDMODES, bPCCONDToMeterMode, bCONDModeConverttable, MEASUREMODE.Length)
        SetTables(CONDMODES, bPCCONDToMeterMode_Valrafen, bCONDModeConverttable_Valrafen, MEASUREMODE.Length)
        SetTables(CONDMODES_MODEL1, bPCCONDToMeterMode_Model1, bCONDModeConverttable_Model1, MEASUREMODE.Length)
        SetTables(CONDMODES_MODEL1, bModel1ModePCtoMeterTable, bModel1ModeConverttable, MEASUREMODE.Length)
        SetTables(CONDMODESISM, bPCCONDToMeterModeISM, bCONDModeConverttableISM, MEASUREMODE.Length)
        SetTables(CONDMODESISM_MODEL1, bPCCONDToMeterMode_Model1ISM, bCONDModeConverttableISMModel1, MEASUREMODE.Length)
        SetTables(O2IMODES, bPCO2IToMeterMode, bO2IModeConverttable, MEASUREMODE.Length)
        SetTables(O2IMODES_VALRAFEN, bPCO2IToMeterMode_Valrafen, bO2IModeConverttableValrafenISM, MEASUREMODE.Length)
        SetTables(O2VMODES, bPCO2VToMeterMode, bO2VModeConverttable, MEASUREMODE.Length)
        bO2VModeConverttableISM = bO2VModeConverttable
        SetTables(O3MODES, bPCO3ToMeterMode, bO3ModeConverttable, MEASUREMODE.Length)
        bO3ModeConverttableISM = bO3ModeConverttable
        SetTables(AUTOMODES, bPCAutoToMeterMode, bNoSensorModeConverttable, MEASUREMODE.Length)
        ' ConvertMeasurementaModeISM sends 18, 20, 23 and 26 as 17, 19, 22 and 25 when
        ' ISMForQuadalor = 1; those codes read back as the same items.
        For Each i In New Integer() {17, 19, 22, 25}
            bNoSensorModeConverttable(i) = bNoSensorModeConverttable(i + 1)
        Next
        SetTables(MIXMODES, bPCCONDacToMeterMode, bAandCModeConverttable, MEASUREMODE.Length)
        SetTables(RESRANGES, bPCResRangeToMeter, bResRangeConverttable, MEASURERANGE.Length)
        SetTables(CONDRANGES, bPCCondRangeToMeter, bCondRangeConvertTable, MEASURERANGE.Length)
        SetTables(TDSRANGES, bPCTDSRangeToMeter, bTDSRangeConvertTable, MEASURERANGE.Length)
        SetTables(VOLTRANGES, bPCPHVoltToMeter, bVoltPHConvertTable, MEASURERANGE.Length)
        SetTables(GLO2RANGES, bPCglO2RangeToMeter, bglO2RangeConvertTable, MEASURERANGE.Length)
        SetTables(O2RANGES, bPCO2RangeToMeter, bO2RangeConverTtable, MEASURERANGE.Length)
        SetTables(O3RANGES, bPCO3RangToMeter, bO3RangeConvertTable, MEASURERANGE.Length)
        ReDim bModeConverttable_a(MEASUREMODE.Length - 1), bModeConverttable_b(MEASUREMODE.Length - 1), bModeConverttable_c(MEASUREMODE.Length - 1), bModeConverttable_d(MEASUREMODE.Length - 1)
        ReDim bModeConverttable_aISM(MEASUREMODE.Length - 1), bModeConverttable_bISM(MEASUREMODE.Length - 1), bModeConverttable_cISM(MEASUREMODE.Length - 1), bModeConverttable_dISM(MEASUREMODE.Length - 1)
        ReDim bRangeConverttable_a(MEASURERANGE.Length - 1), bRangeConverttable_b(MEASURERANGE.Length - 1), bRangeConverttable_c(MEASURERANGE.Length - 1), bRangeConverttable_d(MEASURERANGE.Length - 1)
        unit = UNITTEXT
        unitValue = UNITFACTOR
    End Sub

    ''' <summary>
    ''' Fills the channel A mode list for the sensor type, clears its range list and loads the
    ''' matching meter->PC table, as ConvertMeasurementaMode(ISM) chooses the PC->meter one.
    ''' </summary>
    Private Sub LoadMeasurementaMode(ByVal SensorType As Byte)
        LoadMeasurementMode(amode, arange, acomp, alinear, SensorType, False, bModeConverttable_a, bModeConverttable_aISM)
    End Sub

    ''' <summary>
    ''' Same as channel A. A bchannel index of 2 offers the a/c combination modes.
    ''' </summary>
    Private Sub LoadMeasurementbMode(ByVal SensorType As Byte)
        LoadMeasurementMode(bmode, brange, bcomp, blinear, SensorType, bchannel.SelectedIndex = 2, bModeConverttable_b, bModeConverttable_bISM)
    End Sub

    Private Sub LoadMeasurementcMode(ByVal SensorType As Byte)
        LoadMeasurementMode(cmode, crange, ccomp, clinear, SensorType, False, bModeConverttable_c, bModeConverttable_cISM)
    End Sub

    ''' <summary>
    ''' Same as channel B: a dchannel index of 2 offers the a/c combination modes.
    ''' </summary>
    Private Sub LoadMeasurementdMode(ByVal SensorType As Byte)
        LoadMeasurementMode(dmode, drange, dcomp, dlinear, SensorType, dchannel.SelectedIndex = 2, bModeConverttable_d, bModeConverttable_dISM)
    End Sub

    ''' <summary>
    ''' The mode items are the MEASUREMODE texts of the PC->meter table's codes, in table order.
    ''' The meter->PC table goes into the ISM copy on models 14 and 15, else into the plain one.
    ''' An unknown sensor type leaves both lists empty. Compensation is offered for conductivity
    ''' (1, 2) only; in the a/c branch it is left as it is.
    ''' </summary>
    Private Sub LoadMeasurementMode(ByVal xmode As ComboBox, ByVal xrange As ComboBox, ByVal xcomp As ComboBox, ByVal xlinear As TextBox, _
            ByVal SensorType As Byte, ByVal bMix As Boolean, ByVal bTable() As Byte, ByVal bTableISM() As Byte)
        Dim bPC() As Byte = Nothing
        Dim bMeter() As Byte = Nothing
        Dim bISM As Boolean = (iMeterModelNumber = 14 OrElse iMeterModelNumber = 15)
        Dim i As Integer

        xmode.Items.Clear()
        xrange.Items.Clear()
        If bMix Then
            bPC = bPCCONDacToMeterMode : bMeter = bAandCModeConverttable
        ElseIf bISM Then
            Select Case SensorType
                Case 0, 13
                    bPC = bPCPHToMeterModeISM : bMeter = bPHModeConverttableISM
                Case 1, 2
                    If iMeterModelNumber = 15 AndAlso ISMForQuadalor = 1 Then
                        bPC = bPCCONDToMeterModeISM : bMeter = bCONDModeConverttableISM
                    Else
                        bPC = bPCCONDToMeterMode_Model1ISM : bMeter = bCONDModeConverttableISMModel1
                    End If
                Case 3
                    bPC = bPCO2IToMeterMode_Valrafen : bMeter = bO2IModeConverttableValrafenISM
                Case 4
                    bPC = bPCO2VToMeterMode : bMeter = bO2VModeConverttableISM
                Case 5, 11
                    bPC = bPCO3ToMeterMode : bMeter = bO3ModeConverttableISM
                Case 6
                    bPC = bPCAutoToMeterMode : bMeter = bNoSensorModeConverttable
            End Select
        Else
            Select Case SensorType
                Case 0
                    bPC = bPCPHToMeterMode : bMeter = bPHModeConverttable
                Case 1, 2
                    If iMeterModelNumber = 0 OrElse iMeterModelNumber = 6 Then
                        bPC = bPCCONDToMeterMode_Model1 : bMeter = bCONDModeConverttable_Model1
                    ElseIf iMeterModelNumber = 8 OrElse iMeterModelNumber = 7 Then
                        bPC = bPCCONDToMeterMode_Valrafen : bMeter = bCONDModeConverttable_Valrafen
                    Else
                        bPC = bPCCONDToMeterMode : bMeter = bCONDModeConverttable
                    End If
                Case 3
                    If iMeterModelNumber = 8 OrElse iMeterModelNumber = 12 Then
                        bPC = bPCO2IToMeterMode_Valrafen : bMeter = bO2IModeConverttableValrafenISM
                    Else
                        bPC = bPCO2IToMeterMode : bMeter = bO2IModeConverttable
                    End If
                Case 4
                    bPC = bPCO2VToMeterMode : bMeter = bO2VModeConverttable
                Case 5
                    bPC = bPCO3ToMeterMode : bMeter = bO3ModeConverttable
                Case 6
                    bPC = bPCAutoToMeterMode : bMeter = bNoSensorModeConverttable
            End Select
        End If
        If bPC Is Nothing Then Exit Sub

        For i = 0 To bPC.Length - 1
            xmode.Items.Add(MEASUREMODE(bPC(i)))
        Next i
        If bISM Then bMeter.CopyTo(bTableISM, 0) Else bMeter.CopyTo(bTable, 0)

        If Not bMix Then
            If SensorType = 1 OrElse SensorType = 2 Then
                xcomp.Enabled = True
                If xcomp.SelectedIndex = 4 OrElse xcomp.SelectedIndex = 11 Then xlinear.Enabled = True
            Else
                xcomp.Enabled = False
                xlinear.Enabled = False
            End If
        End If
    End Sub

End Class
