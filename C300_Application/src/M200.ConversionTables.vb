Partial Public Class M200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives the conversion and unit tables their data (ConversionTables.vb), in the item order of
    ''' M200's mode lists (M200.MeasurementModeLists.vb) and range lists, and the per-output tables their slots: mode
    ''' tables take a meter mode code 0 to 75, range tables a meter range code 0 to 11.
    ''' </summary>
    Private Sub FillConversionTables()
        ' Each mode list is paired with MEASUREMODE.Length and each range list with
        ' MEASURERANGE.Length, matching the code range that each table is indexed by.
        SetTables(PHMODES, bPCPHToMeterMode, bPHModeConverttable, MEASUREMODE.Length)
        SetTables(CONDMODES, bPCCONDToMeterMode, bCONDModeConverttable, MEASUREMODE.Length)
        ' This call and the next fill two different table pairs from the same CONDMODES_MODEL1
        ' list, so reordering that list changes both pairs.
        SetTables(CONDMODES_MODEL1, bPCCONDToMeterMode_Model1, bCONDModeConverttable_Model1, MEASUREMODE.Length)
        SetTables(CONDMODES_MODEL1, bModel1ModePCtoMeterTable, bModel1ModeConverttable, MEASUREMODE.Length)
        SetTables(O2IMODES_VALRAFEN, bPCO2IToMeterMode_Valrafen, bO2IModeConverttable, MEASUREMODE.Length)
        SetTables(M200ORPMODES, bPCORPToMeterMode, bORPModeConverttable, MEASUREMODE.Length)
        SetTables(M200AUTOMODES, bPCAutoToMeterMode, bNoSensorModeConverttable, MEASUREMODE.Length)
        SetTables(MIXMODES, bPCCONDacToMeterMode, bAandCModeConverttable, MEASUREMODE.Length)
        SetTables(RESRANGES, bPCResRangeToMeter, bResRangeConverttable, MEASURERANGE.Length)
        SetTables(CONDRANGES, bPCCondRangeToMeter, bCondRangeConvertTable, MEASURERANGE.Length)
        SetTables(TDSRANGES, bPCTDSRangeToMeter, bTDSRangeConvertTable, MEASURERANGE.Length)
        ' VOLTRANGES likewise feeds both the pH voltage tables and the ORP range tables below.
        SetTables(VOLTRANGES, bPCPHVoltToMeter, bVoltPHConvertTable, MEASURERANGE.Length)
        SetTables(VOLTRANGES, bPCORPRangToMeter, bORPRangeConvertTable, MEASURERANGE.Length)
        SetTables(GLO2RANGES, bPCglO2RangeToMeter, bglO2RangeConvertTable, MEASURERANGE.Length)
        SetTables(O2RANGES, bPCO2RangeToMeter, bO2RangeConverTtable, MEASURERANGE.Length)
        SetTables(O3RANGES, bPCO3RangToMeter, bO3RangeConvertTable, MEASURERANGE.Length)
        ' ReDim without Preserve discards any earlier contents, so calling this again resets all
        ' four per-output tables to default element values. An upper bound of Length - 1 gives one
        ' slot for each code from 0 to Length - 1.
        ReDim bModeConverttable_a(MEASUREMODE.Length - 1), bModeConverttable_b(MEASUREMODE.Length - 1), bModeConverttable_c(MEASUREMODE.Length - 1), bModeConverttable_d(MEASUREMODE.Length - 1)
        ReDim bRangeConverttable_a(MEASURERANGE.Length - 1), bRangeConverttable_b(MEASURERANGE.Length - 1), bRangeConverttable_c(MEASURERANGE.Length - 1), bRangeConverttable_d(MEASURERANGE.Length - 1)
        unit = UNITTEXT
        unitValue = UNITFACTOR
    End Sub

End Class
