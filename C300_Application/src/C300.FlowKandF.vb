' Moves flow configuration between this form and a connected meter through shared command fields
' and the BWSendMode background worker. Sending fills CommandText with a set command,
' GetCommandString with the matching get command and CorrectString with the expected reply prefix,
' then calls SendParameterNew. Loading puts a get command in CommandText, calls GetParameterNew
' and parses sLastString into per-channel K and F arrays. Index 0 is channel A, and indexes 1 to 3
' are channels B to D, which are handled only when iMeterModelNumber is 5. The two button handlers
' refuse a second run through bLoadingAndSending, size the progress bar, set BWID and start the
' worker, and each routine's step counter becomes its progress value.
Imports VB = Microsoft.VisualBasic
Imports System.IO.Ports
Imports System.Timers

Partial Public Class C300
    Inherits System.Windows.Forms.Form

#Region "enums & structures & declarations"
#Region "M200 paramters"

#End Region
#End Region

#Region "Flow Channel Setup M300"

    ''' <summary>
    ''' Writes sensor type, cell multiplier, cell adder, external reset and pipe ID for channel A,
    ''' then the same five settings for channels B, C and D when the model number is 5, giving
    ''' either 5 or 20 steps. Each step fills the three shared command fields and then calls
    ''' SendParameterNew, which takes no arguments. The last two digits of each parameter number are
    ''' the channel index, so 6500 belongs to channel A and 6503 to channel D.
    ''' </summary>
    Public Sub SendFlowChannelSetupData()
        Dim SendIteration As Byte = 0
        Dim SendResult As Byte

        ' Raised before the first command goes out and still set when the routine returns; both
        ' load routines set it the same way before their first read.
        DisMeasurementFlag = True
        ' A set command is S, the four-digit parameter number, "=" and the value. The get command
        ' G6500 and the expected reply prefix G6500= are stored next to it for the same step.
        CommandText = "S6500=" + iSensorType(0).ToString()
        GetCommandString = "G6500"
        CorrectString = "G6500="
        SendResult = SendParameterNew()
        SendIteration = SendIteration + 1
        ' SendIteration counts finished steps and becomes the progress value, so it reaches 5 for
        ' channel A alone and 20 when all four channels are sent.
        BWSendMode.ReportProgress(SendIteration)
        'set cell multiplier
        CommandText = "S0600=" + dCellMultiplier(0).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
        ' The multiplier above is formatted with "f4" under an en-US culture that ignores user
        ' overrides. The decimal separator is therefore always a period with exactly four
        ' decimals, so 1.5 goes out as S0600=1.5000 even on a machine whose regional settings use
        ' a comma.
        GetCommandString = "G0600"
        CorrectString = "G0600="
        SendResult = SendParameterNew()
        SendIteration = SendIteration + 1
        BWSendMode.ReportProgress(SendIteration)
        'set cell adder
        CommandText = "S0700=" + dCellAdder(0).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
        ' The adder above uses the same fixed four-decimal en-US format; for example, -0.25
        ' becomes S0700=-0.2500.
        GetCommandString = "G0700"
        CorrectString = "G0700="
        SendResult = SendParameterNew()
        SendIteration = SendIteration + 1
        BWSendMode.ReportProgress(SendIteration)
        'set external reset
        CommandText = "S6700=" + bExtResetType(0).ToString + bExtReset(0).ToString
        ' The external reset value above is the reset type's text followed at once by the reset
        ' flag's text, with no separator. A type of 1 and a flag of 0 would therefore give
        ' S6700=10.
        GetCommandString = "G6700"
        CorrectString = "G6700="
        SendResult = SendParameterNew()
        SendIteration = SendIteration + 1
        BWSendMode.ReportProgress(SendIteration)

        'set pipe id
        CommandText = "S6600=" + dPipeID(0).ToString("0000.00000", New System.Globalization.CultureInfo("en-US", False)) + dPipeIDUnit(0).ToString
        ' The pipe ID above is padded to at least four integer digits and five decimals, and then
        ' the unit's text is appended directly. For example, 12.5 with unit 1 gives
        ' S6600=0012.500001. A custom format does not truncate the integer part, so 12345 would
        ' produce five integer digits.
        GetCommandString = "G6600"
        CorrectString = "G6600="
        SendResult = SendParameterNew()
        SendIteration = SendIteration + 1
        BWSendMode.ReportProgress(SendIteration)
        ' Only model 5 sends channels B to D; for any other model the routine ends after the five
        ' channel A steps. This block is grouped by kind rather than by channel: all three sensor
        ' types come first, then the multipliers, adders, resets and pipe IDs.
        If iMeterModelNumber = 5 Then
            ' Sensor Type
            CommandText = "S6501=" + iSensorType(1).ToString
            GetCommandString = "G6501"
            CorrectString = "G6501="
            SendResult = SendParameterNew()
            SendIteration = SendIteration + 1
            BWSendMode.ReportProgress(SendIteration)
            CommandText = "S6502=" + iSensorType(2).ToString
            GetCommandString = "G6502"
            CorrectString = "G6502="
            SendResult = SendParameterNew()
            SendIteration = SendIteration + 1
            BWSendMode.ReportProgress(SendIteration)
            CommandText = "S6503=" + iSensorType(3).ToString
            GetCommandString = "G6503"
            CorrectString = "G6503=" + fchdtype.SelectedIndex.ToString
            SendResult = SendParameterNew()
            SendIteration = SendIteration + 1
            BWSendMode.ReportProgress(SendIteration)
            ' '' '' ''Cell Multiplier
            CommandText = "S0601=" + dCellMultiplier(1).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            ' Multipliers for channels B to D use the same f4 en-US formatting as channel A, with
            ' suffixes 01 to 03 and array indexes 1 to 3.
            GetCommandString = "G0601"
            CorrectString = "G0601="
            SendResult = SendParameterNew()
            SendIteration = SendIteration + 1
            BWSendMode.ReportProgress(SendIteration)
            CommandText = "S0602=" + dCellMultiplier(2).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G0602"
            CorrectString = "G0602="
            SendResult = SendParameterNew()
            SendIteration = SendIteration + 1
            BWSendMode.ReportProgress(SendIteration)
            CommandText = "S0603=" + dCellMultiplier(3).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G0603"
            CorrectString = "G0603="
            SendResult = SendParameterNew()

            SendIteration = SendIteration + 1
            BWSendMode.ReportProgress(SendIteration)
            ' '' '' ''Cell Adder
            CommandText = "S0701=" + dCellAdder(1).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            ' Adders for channels B to D follow the same pattern of suffix and array index
            ' matching the channel.
            GetCommandString = "G0701"
            CorrectString = "G0701="
            SendResult = SendParameterNew()
            SendIteration = SendIteration + 1
            BWSendMode.ReportProgress(SendIteration)
            CommandText = "S0702=" + dCellAdder(2).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G0702"
            CorrectString = "G0702="
            SendResult = SendParameterNew()
            SendIteration = SendIteration + 1
            BWSendMode.ReportProgress(SendIteration)
            CommandText = "S0703=" + dCellAdder(3).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G0703"
            CorrectString = "G0703="
            SendResult = SendParameterNew()
            SendIteration = SendIteration + 1
            BWSendMode.ReportProgress(SendIteration)
            ' '' '' ''External Reset
            CommandText = "S6701=" + bExtResetType(1).ToString + bExtReset(1).ToString
            ' Channels B to D use the same type-then-flag concatenation as S6700.
            GetCommandString = "G6701"
            CorrectString = "G6701="
            SendResult = SendParameterNew()
            SendIteration = SendIteration + 1
            BWSendMode.ReportProgress(SendIteration)
            ' '' '' ''external reset
            CommandText = "S6702=" + bExtResetType(2).ToString + bExtReset(2).ToString
            GetCommandString = "G6702"
            CorrectString = "G6702=" + fcexreset.SelectedIndex.ToString
            SendResult = SendParameterNew()
            SendIteration = SendIteration + 1
            BWSendMode.ReportProgress(SendIteration)
            ' '' '' ''external reset
            CommandText = "S6703=" + bExtResetType(3).ToString + bExtReset(3).ToString
            GetCommandString = "G6703"
            CorrectString = "G6703="
            SendResult = SendParameterNew()

            SendIteration = SendIteration + 1
            BWSendMode.ReportProgress(SendIteration)
            ' '' '' ''Pipe ID
            CommandText = "S6601=" + dPipeID(1).ToString("0000.00000", New System.Globalization.CultureInfo("en-US", False)) + dPipeIDUnit(1).ToString
            ' Pipe IDs for channels B to D use the same 0000.00000 pattern and unit suffix as
            ' channel A.
            GetCommandString = "G6601"
            CorrectString = "G6601="
            SendResult = SendParameterNew()
            SendIteration = SendIteration + 1
            BWSendMode.ReportProgress(SendIteration)
            ' '' '' ''Pipe ID
            CommandText = "S6602=" + dPipeID(2).ToString("0000.00000", New System.Globalization.CultureInfo("en-US", False)) + dPipeIDUnit(2).ToString
            GetCommandString = "G6602"
            CorrectString = "G6602="
            SendResult = SendParameterNew()
            SendIteration = SendIteration + 1
            BWSendMode.ReportProgress(SendIteration)
            ' '' '' ''Pipe ID
            CommandText = "S6603=" + dPipeID(3).ToString("0000.00000", New System.Globalization.CultureInfo("en-US", False)) + dPipeIDUnit(3).ToString
            GetCommandString = "G6603"
            CorrectString = "G6603="
            SendResult = SendParameterNew()
            ' After this last step SendIteration is 20, five settings for each of the four
            ' channels.
            SendIteration = SendIteration + 1
            BWSendMode.ReportProgress(SendIteration)
        End If

    End Sub


#End Region

    ''' <summary>
    ''' Reads the K/F tables for channel A and, only for model 5, for channels B, C and D. Each
    ''' loader starts its own counter at 0. Progress reports therefore run from 1 to 13 for channel
    ''' A and then from 1 to 39 again for B to D, rather than continuing up to 52.
    ''' </summary>
    Private Sub LoadFlowKandFSetup()
        LoadChAFlowKandFSetup()
        If iMeterModelNumber = 5 Then LoadChBCDFlowKandFSetup()
    End Sub
    ''' <summary>
    ''' Reads 13 values for channel A. The first is the 2M type from parameter 7600, followed by six
    ''' K/F pairs, with K at 7700, 7900, 7B00, 7D00, 7F00 and 8100 and each F at the next number.
    ''' The first two digits count 76 to 82 in hexadecimal order, so 7900 is followed by 7A00 and
    ''' 7F00 by 8000.
    ''' </summary>
    Private Sub LoadChAFlowKandFSetup()
        Dim GetResult As Byte
        Dim GetIteration As Byte = 0
        ' Set before the first read, matching the send routine.
        DisMeasurementFlag = True


        '' '' ''if type 2M---------------------
        CommandText = "G7600"
        ' GetParameterNew takes its command from CommandText, so the field must be assigned before
        ' the call. A result of 0 is taken as success, and the reply in sLastString is then turned
        ' into a Double by ConvertStringToDouble.
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        ' The first report passes 1; each later read adds one.
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowType2M(0) = ConvertStringToDouble(sLastString)
        Else
            ' Any nonzero result stores 0.0, so later code sees a failed read and a meter
            ' reporting zero as the same value.
            dFlowType2M(0) = 0.000
        End If

        '' '' ''if type Series---------------
        CommandText = "G7700"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            ' Series K values go to dFlowK1 to dFlowK6 and F values to dFlowF1 to dFlowF6, always
            ' at index 0 for channel A.
            dFlowK1(0) = ConvertStringToDouble(sLastString)
        Else
            dFlowK1(0) = 0.000
        End If

        CommandText = "G7800"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF1(0) = ConvertStringToDouble(sLastString)
        Else
            dFlowF1(0) = 0.000
        End If

        CommandText = "G7900"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK2(0) = ConvertStringToDouble(sLastString)
        Else
            dFlowK2(0) = 0.000
        End If

        CommandText = "G7A00"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF2(0) = ConvertStringToDouble(sLastString)
        Else
            dFlowF2(0) = 0.000
        End If

        CommandText = "G7B00"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK3(0) = ConvertStringToDouble(sLastString)
        Else
            dFlowK3(0) = 0.000
        End If

        CommandText = "G7C00"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF3(0) = ConvertStringToDouble(sLastString)
        Else
            dFlowF3(0) = 0.000
        End If

        CommandText = "G7D00"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK4(0) = ConvertStringToDouble(sLastString)
        Else
            dFlowK4(0) = 0.000
        End If

        CommandText = "G7E00"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF4(0) = ConvertStringToDouble(sLastString)
        Else
            dFlowF4(0) = 0.000
        End If

        CommandText = "G7F00"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK5(0) = ConvertStringToDouble(sLastString)
        Else
            dFlowK5(0) = 0.000
        End If

        ' G7F00 is followed by G8000, because the numbers step through the hexadecimal sequence
        ' rather than decimal 7F to 80 wrapping.
        CommandText = "G8000"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF5(0) = ConvertStringToDouble(sLastString)
        Else
            dFlowF5(0) = 0.000
        End If

        CommandText = "G8100"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK6(0) = ConvertStringToDouble(sLastString)
        Else
            dFlowK6(0) = 0.000
        End If

        CommandText = "G8200"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        ' After this read GetIteration is 13, the progress maximum both buttons set for model 4.
        If GetResult = 0 Then
            dFlowF6(0) = ConvertStringToDouble(sLastString)
        Else
            dFlowF6(0) = 0.000
        End If

    End Sub
    ''' <summary>
    ''' Reads the same 13 parameters for channels B, C and D in turn. Each command ends in 01, 02 or
    ''' 03, and each value lands at index 1, 2 or 3 of the same arrays, for 39 reads in all. The
    ''' counter restarts at 0, so the reported progress climbs from 1 to 39, the maximum kfget_Click
    ''' sets for models other than 4.
    ''' </summary>
    Private Sub LoadChBCDFlowKandFSetup()
        Dim GetResult As Byte
        Dim GetIteration As Byte = 0
        DisMeasurementFlag = True
        '' '' ''if type 2M---------------------
        CommandText = "G7601"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        ' The same rule as channel A applies: success parses sLastString, and any other result
        ' stores 0.0 at this channel's index.
        If GetResult = 0 Then
            dFlowType2M(1) = ConvertStringToDouble(sLastString)
        Else
            dFlowType2M(1) = 0.000
        End If

        '' '' ''if type Series---------------
        CommandText = "G7701"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK1(1) = ConvertStringToDouble(sLastString)
        Else
            dFlowK1(1) = 0.000
        End If

        CommandText = "G7801"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF1(1) = ConvertStringToDouble(sLastString)
        Else
            dFlowF1(1) = 0.000
        End If

        CommandText = "G7901"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK2(1) = ConvertStringToDouble(sLastString)
        Else
            dFlowK2(1) = 0.000
        End If

        CommandText = "G7A01"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF2(1) = ConvertStringToDouble(sLastString)
        Else
            dFlowF2(1) = 0.000
        End If

        CommandText = "G7B01"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK3(1) = ConvertStringToDouble(sLastString)
        Else
            dFlowK3(1) = 0.000
        End If

        CommandText = "G7C01"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF3(1) = ConvertStringToDouble(sLastString)
        Else
            dFlowF3(1) = 0.000
        End If

        CommandText = "G7D01"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK4(1) = ConvertStringToDouble(sLastString)
        Else
            dFlowK4(1) = 0.000
        End If

        CommandText = "G7E01"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF4(1) = ConvertStringToDouble(sLastString)
        Else
            dFlowF4(1) = 0.000
        End If

        CommandText = "G7F01"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK5(1) = ConvertStringToDouble(sLastString)
        Else
            dFlowK5(1) = 0.000
        End If

        CommandText = "G8001"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF5(1) = ConvertStringToDouble(sLastString)
        Else
            dFlowF5(1) = 0.000
        End If

        CommandText = "G8101"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK6(1) = ConvertStringToDouble(sLastString)
        Else
            dFlowK6(1) = 0.000
        End If

        CommandText = "G8201"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF6(1) = ConvertStringToDouble(sLastString)
        Else
            ' After channel B's last read GetIteration is 13.
            dFlowF6(1) = 0.000
        End If

        'Chanel C----------------------------------------------------
        '' '' ''if type 2M---------------------
        CommandText = "G7602"
        ' Channel C begins here with suffix 02 and array index 2; its reports continue from 13 and
        ' run from 14 to 26.
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowType2M(2) = ConvertStringToDouble(sLastString)
        Else
            dFlowType2M(2) = 0.000
        End If

        '' '' ''if type Series---------------
        CommandText = "G7702"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK1(2) = ConvertStringToDouble(sLastString)
        Else
            dFlowK1(2) = 0.000
        End If

        CommandText = "G7802"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF1(2) = ConvertStringToDouble(sLastString)
        Else
            dFlowF1(2) = 0.000
        End If

        CommandText = "G7902"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK2(2) = ConvertStringToDouble(sLastString)
        Else
            dFlowK2(2) = 0.000
        End If

        CommandText = "G7A02"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF2(2) = ConvertStringToDouble(sLastString)
        Else
            dFlowF2(2) = 0.000
        End If

        CommandText = "G7B02"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK3(2) = ConvertStringToDouble(sLastString)
        Else
            dFlowK3(2) = 0.000
        End If

        CommandText = "G7C02"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF3(2) = ConvertStringToDouble(sLastString)
        Else
            dFlowF3(2) = 0.000
        End If

        CommandText = "G7D02"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK4(2) = ConvertStringToDouble(sLastString)
        Else
            dFlowK4(2) = 0.000
        End If

        CommandText = "G7E02"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF4(2) = ConvertStringToDouble(sLastString)
        Else
            dFlowF4(2) = 0.000
        End If

        CommandText = "G7F02"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK5(2) = ConvertStringToDouble(sLastString)
        Else
            dFlowK5(2) = 0.000
        End If

        CommandText = "G8002"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF5(2) = ConvertStringToDouble(sLastString)
        Else
            dFlowF5(2) = 0.000
        End If

        CommandText = "G8102"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK6(2) = ConvertStringToDouble(sLastString)
        Else
            dFlowK6(2) = 0.000
        End If

        CommandText = "G8202"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF6(2) = ConvertStringToDouble(sLastString)
        Else
            ' After channel C's last read GetIteration is 26.
            dFlowF6(2) = 0.000
        End If

        'Chanel D----------------------------------------------------
        '' '' ''if type 2M---------------------
        CommandText = "G7603"
        ' Channel D begins here with suffix 03 and array index 3; its reports run from 27 to 39.
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowType2M(3) = ConvertStringToDouble(sLastString)
        Else
            dFlowType2M(3) = 0.000
        End If

        '' '' ''if type Series---------------
        CommandText = "G7703"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK1(3) = ConvertStringToDouble(sLastString)
        Else
            dFlowK1(3) = 0.000
        End If

        CommandText = "G7803"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF1(3) = ConvertStringToDouble(sLastString)
        Else
            dFlowF1(3) = 0.000
        End If

        CommandText = "G7903"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK2(3) = ConvertStringToDouble(sLastString)
        Else
            dFlowK2(3) = 0.000
        End If

        CommandText = "G7A03"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF2(3) = ConvertStringToDouble(sLastString)
        Else
            dFlowF2(3) = 0.000
        End If

        CommandText = "G7B03"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK3(3) = ConvertStringToDouble(sLastString)
        Else
            dFlowK3(3) = 0.000
        End If

        CommandText = "G7C03"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF3(3) = ConvertStringToDouble(sLastString)
        Else
            dFlowF3(3) = 0.000
        End If

        CommandText = "G7D03"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK4(3) = ConvertStringToDouble(sLastString)
        Else
            dFlowK4(3) = 0.000
        End If

        CommandText = "G7E03"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF4(3) = ConvertStringToDouble(sLastString)
        Else
            dFlowF4(3) = 0.000
        End If

        CommandText = "G7F03"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK5(3) = ConvertStringToDouble(sLastString)
        Else
            dFlowK5(3) = 0.000
        End If

        CommandText = "G8003"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowF5(3) = ConvertStringToDouble(sLastString)
        Else
            dFlowF5(3) = 0.000
        End If

        CommandText = "G8103"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            dFlowK6(3) = ConvertStringToDouble(sLastString)
        Else
            dFlowK6(3) = 0.000
        End If

        CommandText = "G8203"
        GetResult = GetParameterNew()
        GetIteration = GetIteration + 1
        BWSendMode.ReportProgress(GetIteration)
        If GetResult = 0 Then
            ' This read brings GetIteration to 39, well inside the Byte range of the counter.
            dFlowF6(3) = ConvertStringToDouble(sLastString)
        Else
            dFlowF6(3) = 0.000
        End If
    End Sub
    ''' <summary>
    ''' Blanks the K and F text boxes for all four channels and the four 2M type boxes, so values
    ''' from an earlier read are not left on screen while a new read runs. It changes only form
    ''' controls, not the dFlow arrays. kfget_Click calls it on the UI thread before starting the
    ''' worker.
    ''' </summary>
    Private Sub ClearFlowKandF()
        ak1.Text = ""
        af1.Text = ""
        ak2.Text = ""
        af2.Text = ""
        ak3.Text = ""
        af3.Text = ""
        ak4.Text = ""
        af4.Text = ""
        ak5.Text = ""
        af5.Text = ""
        ak6.Text = ""
        af6.Text = ""

        bk1.Text = ""
        bf1.Text = ""
        bk2.Text = ""
        bf2.Text = ""
        bk3.Text = ""
        bf3.Text = ""
        bk4.Text = ""
        bf4.Text = ""
        bf4.Text = ""
        bk5.Text = ""
        bf5.Text = ""
        bk6.Text = ""
        bf6.Text = ""

        ck1.Text = ""
        cf1.Text = ""
        ck2.Text = ""
        cf2.Text = ""
        ck3.Text = ""
        cf3.Text = ""
        ck4.Text = ""
        cf4.Text = ""
        cf4.Text = ""
        ck5.Text = ""
        cf5.Text = ""
        ck6.Text = ""
        cf6.Text = ""

        dk1.Text = ""
        df1.Text = ""
        dk2.Text = ""
        df2.Text = ""
        dk3.Text = ""
        df3.Text = ""
        dk4.Text = ""
        df4.Text = ""
        df4.Text = ""
        dk5.Text = ""
        df5.Text = ""
        dk6.Text = ""
        df6.Text = ""

        ' The four boxes named t2am to t2dm are cleared along with the K/F pairs.
        t2am.Text = ""
        t2bm.Text = ""
        t2cm.Text = ""
        t2dm.Text = ""
    End Sub
    ''' <summary>
    ''' Starts the background send of flow K and F values. It returns at once when no device has
    ''' been detected, or when an earlier load or send has left bLoadingAndSending set. Setting the
    ''' flag before RunWorkerAsync keeps a second click from starting the worker while it is busy,
    ''' which BackgroundWorker would reject with an exception.
    ''' </summary>
    Private Sub kfsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kfsend.Click
        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending = True Then Exit Sub
        bLoadingAndSending = True
        ' The button is tinted light green (192, 255, 192) as the job starts.
        kfsend.BackColor = Color.FromArgb(192, 255, 192)
        ' CheckFlowKF runs here on the UI thread, before the worker is started.
        CheckFlowKF()
        ' The bar is shown and reset to 0 before any progress can arrive.
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        ' Model 4 gets a maximum of 13, one type value plus six K/F pairs. Every other model gets
        ' 52, which is four channels of 13.
        If iMeterModelNumber = 4 Then
            NewProgressBar.Maximum = 13
        Else
            NewProgressBar.Maximum = 52
        End If
        ' BWID is assigned before the worker starts. The value 35 here and 30 in kfget_Click tell
        ' the send and get jobs apart.
        BWID = 35
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send Flow K and F"
    End Sub
    ''' <summary>
    ''' Starts the background read of the K/F tables after the same device and busy checks as
    ''' kfsend_Click, and clears the boxes before the worker runs.
    ''' </summary>
    Private Sub kfget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kfget.Click
        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending = True Then Exit Sub
        kfget.BackColor = Color.FromArgb(192, 255, 192)
        bLoadingAndSending = True
        ClearFlowKandF()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        BWID = 30
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Get F K Setup"
        ' The maximum is set after RunWorkerAsync. Because this handler runs on the UI thread, the
        ' worker's progress events are raised on that same thread and cannot be handled until this
        ' method returns, so the bar is sized before the first update. Models other than 4 get 39,
        ' the highest value LoadChBCDFlowKandFSetup reports.
        If iMeterModelNumber = 4 Then
            NewProgressBar.Maximum = 13
        Else
            NewProgressBar.Maximum = 39
        End If
    End Sub

End Class
