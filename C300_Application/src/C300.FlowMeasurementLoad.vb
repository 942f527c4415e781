' Moves flow-meter settings between the form's arrays and the connected instrument, and keeps the
' mode, range and tab controls consistent. SendFlowKF writes up to four blocks of thirteen
' four-decimal values from dFlowType2M and the dFlowK/dFlowF arrays. Before each SendParameterNew
' call it sets CommandText, GetCommandString and CorrectString. LoadFlowMeasurementSetup sets
' CommandText before each GetParameterNew call, slices sLastString, and fills iModes, iRanges,
' iAvgMode and iDisplayResolution. After every exchange, both methods pass a running count to
' BWSendMode.ReportProgress, and constants.iMeterModelNumber decides how many exchanges run.
' System.Globalization supplies the CultureInfo that fixes the number format.
Imports System.Globalization

Partial Public Class C300
    Inherits System.Windows.Forms.Form

#Region "Variables"



#End Region

    ''' <summary>
    ''' Sends the flow constants in a fixed order. Meter index 0 comes first: the type value, then
    ''' the K1/F1 through K6/F6 pairs, making thirteen writes. When constants.iMeterModelNumber is
    ''' 5, the same thirteen follow for indexes 1, 2 and 3, making 52. Each address is S, then two
    ''' hexadecimal characters naming the parameter, then two digits equal to the array index, so
    ''' dFlowK2(1) is written to 7901. No call result is tested, so the whole sequence runs unless a
    ''' call throws.
    ''' </summary>
    Private Sub SendFlowKF()
        ' Running count of completed writes. It is 13 at most for models other than 5 and 52 on
        ' model 5, both well within Byte.
        Dim ProgCounter As Byte = 0
        ' Receives the byte each SendParameterNew call returns; every call overwrites the previous
        ' value.
        Dim bRev As Byte

        ' Set to True before the first exchange; neither method in this file sets it back to
        ' False.
        DisMeasurementFlag = True

        '---------------------------------------------------------------------------------------
        '--------------------------SEND FOR METER A FLOW CONSTANT-------------------------------
        '---------------------------------------------------------------------------------------


        CommandText = "S7600=" & dFlowType2M(0).ToString("f4", New CultureInfo("en-US", False))
        ' The read-back address is the write address with S swapped for G, and CorrectString is
        ' that address plus '='. The value uses 'f4' under en-US with user overrides disabled, so
        ' 1.5 becomes '1.5000' and CommandText reads 'S7600=1.5000', even on a PC whose culture
        ' uses a comma decimal separator.
        GetCommandString = "G7600"
        ' The '=' ending makes CorrectString the same six characters as the start of CommandText,
        ' with G in place of S.
        CorrectString = "G7600="

        ' SendParameterNew takes no arguments. The three fields set just above are all that
        ' distinguish one call from the next, so they must be assigned before each call and in
        ' this block.
        bRev = SendParameterNew()
        ProgCounter = ProgCounter + 1
        ' The ProgressChanged side receives a count, not a percentage: 1 here, 13 after meter A's
        ' last write, and 52 at the end on model 5. BackgroundWorker.ReportProgress throws
        ' InvalidOperationException when WorkerReportsProgress is False.
        BWSendMode.ReportProgress(ProgCounter)

        ' The parameter code steps up by one in hexadecimal per write. K1 is at 77 and F1 at 78,
        ' and each K/F pair follows in turn.
        CommandText = "S7700=" & dFlowK1(0).ToString("f4", New CultureInfo("en-US", False))
        GetCommandString = "G7700"
        CorrectString = "G7700="

        ' Same three-field setup and call as the first write; only the address and source array
        ' change.
        bRev = SendParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)

        CommandText = "S7800=" & dFlowF1(0).ToString("f4", New CultureInfo("en-US", False))
        GetCommandString = "G7800"
        CorrectString = "G7800="

        bRev = SendParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)

        CommandText = "S7900=" & dFlowK2(0).ToString("f4", New CultureInfo("en-US", False))
        GetCommandString = "G7900"
        CorrectString = "G7900="

        bRev = SendParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)

        ' The code has reached A, the first hexadecimal letter step after 79, so the value goes to
        ' S7A00 while GetCommandString and CorrectString use 7A00 in the same way.
        CommandText = "S7A00=" & dFlowF2(0).ToString("f4", New CultureInfo("en-US", False))
        GetCommandString = "G7A00"
        CorrectString = "G7A00="

        bRev = SendParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)

        CommandText = "S7B00=" & dFlowK3(0).ToString("f4", New CultureInfo("en-US", False))
        GetCommandString = "G7B00"
        CorrectString = "G7B00="

        bRev = SendParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)

        CommandText = "S7C00=" & dFlowF3(0).ToString("f4", New CultureInfo("en-US", False))
        GetCommandString = "G7C00"
        CorrectString = "G7C00="

        bRev = SendParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)

        ' K4 goes to 7D and F4 to 7E; the pattern of K on the odd step and F on the even step
        ' after 76 continues.
        CommandText = "S7D00=" & dFlowK4(0).ToString("f4", New CultureInfo("en-US", False))
        GetCommandString = "G7D00"
        CorrectString = "G7D00="

        bRev = SendParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)

        CommandText = "S7E00=" & dFlowF4(0).ToString("f4", New CultureInfo("en-US", False))
        GetCommandString = "G7E00"
        CorrectString = "G7E00="

        bRev = SendParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)


        ' K5 uses 7F, the last code before the roll-over to 80.
        CommandText = "S7F00=" & dFlowK5(0).ToString("f4", New CultureInfo("en-US", False))
        GetCommandString = "G7F00"
        CorrectString = "G7F00="

        bRev = SendParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)


        ' After 7F the code rolls over to 80, so the thirteen parameter codes run from 76 to 82 in
        ' hexadecimal with no gap.
        CommandText = "S8000=" & dFlowF5(0).ToString("f4", New CultureInfo("en-US", False))
        GetCommandString = "G8000"
        CorrectString = "G8000="

        bRev = SendParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)

        CommandText = "S8100=" & dFlowK6(0).ToString("f4", New CultureInfo("en-US", False))
        GetCommandString = "G8100"
        CorrectString = "G8100="

        bRev = SendParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)

        ' Thirteenth and last meter-A write. ProgCounter becomes 13 here, and for any model other
        ' than 5 this is the final report.
        CommandText = "S8200=" & dFlowF6(0).ToString("f4", New CultureInfo("en-US", False))
        GetCommandString = "G8200"
        CorrectString = "G8200="

        bRev = SendParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)
        '---------------------------------------------------------------------------------------
        '--------------------------SEND FOR METER B FLOW CONSTANT-------------------------------
        '---------------------------------------------------------------------------------------
        If constants.iMeterModelNumber = 5 Then
            ' Meters B, C and D are written only on model 5. Here the suffix becomes 01 and every
            ' array is read at index 1. On model 5 each of dFlowType2M and the twelve K/F arrays
            ' therefore needs at least four elements, or indexing throws.
            CommandText = "S7601=" & dFlowType2M(1).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7601"
            CorrectString = "G7601="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            ' Same parameter order as meter A; only the last two address digits and the array
            ' index differ.
            CommandText = "S7701=" & dFlowK1(1).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7701"
            CorrectString = "G7701="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7801=" & dFlowF1(1).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7801"
            CorrectString = "G7801="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7901=" & dFlowK2(1).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7901"
            CorrectString = "G7901="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7A01=" & dFlowF2(1).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7A01"
            CorrectString = "G7A01="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7B01=" & dFlowK3(1).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7B01"
            CorrectString = "G7B01="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7C01=" & dFlowF3(1).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7C01"
            CorrectString = "G7C01="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7D01=" & dFlowK4(1).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7D01"
            CorrectString = "G7D01="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7E01=" & dFlowF4(1).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7E01"
            CorrectString = "G7E01="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)


            CommandText = "S7F01=" & dFlowK5(1).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7F01"
            CorrectString = "G7F01="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)


            ' Code 80 with suffix 01 pairs dFlowF5(1) with the address 8001.
            CommandText = "S8001=" & dFlowF5(1).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G8001"
            CorrectString = "G8001="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S8101=" & dFlowK6(1).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G8101"
            CorrectString = "G8101="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S8201=" & dFlowF6(1).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G8201"
            CorrectString = "G8201="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            ' After meter B's last write, the report sends 26.
            BWSendMode.ReportProgress(ProgCounter)
            '---------------------------------------------------------------------------------------
            '--------------------------SEND FOR METER C FLOW CONSTANT-------------------------------
            '---------------------------------------------------------------------------------------
            CommandText = "S7602=" & dFlowType2M(2).ToString("f4", New CultureInfo("en-US", False))
            ' Meter C block, with suffix 02 and array index 2; ProgCounter runs from 27 to 39
            ' across these thirteen writes.
            GetCommandString = "G7602"
            CorrectString = "G7602="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7702=" & dFlowK1(2).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7702"
            CorrectString = "G7702="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7802=" & dFlowF1(2).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7802"
            CorrectString = "G7802="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7902=" & dFlowK2(2).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7902"
            CorrectString = "G7902="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7A02=" & dFlowF2(2).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7A02"
            CorrectString = "G7A02="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7B02=" & dFlowK3(2).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7B02"
            CorrectString = "G7B02="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7C02=" & dFlowF3(2).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7C02"
            CorrectString = "G7C02="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7D02=" & dFlowK4(2).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7D02"
            CorrectString = "G7D02="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7E02=" & dFlowF4(2).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7E02"
            CorrectString = "G7E02="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)


            CommandText = "S7F02=" & dFlowK5(2).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7F02"
            CorrectString = "G7F02="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S8002=" & dFlowF5(2).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G8002"
            CorrectString = "G8002="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)


            ' The K6/F6 pair for meter C goes to 8102 and 8202, the last two codes of the block.
            CommandText = "S8102=" & dFlowK6(2).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G8102"
            CorrectString = "G8102="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S8202=" & dFlowF6(2).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G8202"
            CorrectString = "G8202="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)
            '---------------------------------------------------------------------------------------
            '--------------------------SEND FOR METER D FLOW CONSTANT-------------------------------
            '---------------------------------------------------------------------------------------
            CommandText = "S7603=" & dFlowType2M(3).ToString("f4", New CultureInfo("en-US", False))
            ' Meter D block, with suffix 03 and array index 3; its thirteen reports run from 40 to
            ' 52.
            GetCommandString = "G7603"
            CorrectString = "G7603="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7703=" & dFlowK1(3).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7703"
            CorrectString = "G7703="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7803=" & dFlowF1(3).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7803"
            CorrectString = "G7803="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7903=" & dFlowK2(3).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7903"
            CorrectString = "G7903="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7A03=" & dFlowF2(3).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7A03"
            CorrectString = "G7A03="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7B03=" & dFlowK3(3).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7B03"
            CorrectString = "G7B03="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7C03=" & dFlowF3(3).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7C03"
            CorrectString = "G7C03="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7D03=" & dFlowK4(3).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7D03"
            CorrectString = "G7D03="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S7E03=" & dFlowF4(3).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7E03"
            CorrectString = "G7E03="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)


            CommandText = "S7F03=" & dFlowK5(3).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G7F03"
            CorrectString = "G7F03="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            CommandText = "S8003=" & dFlowF5(3).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G8003"
            CorrectString = "G8003="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)


            CommandText = "S8103=" & dFlowK6(3).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G8103"
            CorrectString = "G8103="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            ' Last write of the whole sequence; ProgCounter reaches 52 just below.
            CommandText = "S8203=" & dFlowF6(3).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G8203"
            CorrectString = "G8203="

            bRev = SendParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)
        End If

    End Sub


    ''' <summary>
    ''' Reads four kinds of per-meter setting into eight-slot arrays, where the slot equals the
    ''' two-digit suffix of the model-5 address. Model 5 reads suffixes 01, 03, 05 and 07 first,
    ''' then 00, 02, 04 and 06, filling all eight slots over 24 reads. Any other model reads
    ''' suffixes 00 to 03 into slots 1, 3, 5 and 7 over 12 reads, and never assigns slots 0, 2, 4
    ''' and 6. A read that does not return 0 writes 0 into its slots, so no earlier value survives
    ''' it.
    ''' </summary>
    Private Sub LoadFlowMeasurementSetup()
        Dim bRev As Byte
        ' Holds the single character cut from sLastString for the conversion in progress.
        Dim answer As String
        Dim ConvertByte As Byte
        ' Counts reads for ReportProgress: 12 for models other than 5, 24 for model 5.
        Dim ProgCounter As Byte = 0

        ' Raised before the first read, as in SendFlowKF.
        DisMeasurementFlag = True

        ' The first meter pass uses odd suffixes on model 5 (0401) and suffix 00 elsewhere (0400).
        ' Both store into slot 1, so what slot 1 describes depends on the model.
        If constants.iMeterModelNumber = 5 Then
            CommandText = "G0401"
        Else
            CommandText = "G0400"
        End If

        ' The parsing below reads sLastString right after this call, and only when it returns 0.
        ' That string must therefore hold the response to this command at this point.
        bRev = GetParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)


        ' Zero counts as success. Mode and range come from two adjacent characters: for a string
        ' shaped like 'G0400=xy', index 6 is x and index 7 is y. Each character goes through a
        ' different converter. sLastString must be at least eight characters long here, or
        ' Substring throws ArgumentOutOfRangeException.
        If bRev = 0 Then
            'GET INSTRUMENT MODE
            answer = sLastString.Substring(6, 1)
            ' The mode character is converted with ConvertHexStringToByte, unlike every other
            ' field this method reads.
            ConvertByte = ConvertHexStringToByte(answer)
            iModes(1) = ConvertByte

            'GET INSTRUMENT RANGE
            answer = sLastString.Substring(7, 1)
            ' The range character at index 7 uses ConvertStringToByte.
            ConvertByte = ConvertStringToByte(answer)
            iRanges(1) = ConvertByte
        Else
            ' On failure both slots are zeroed rather than left at an earlier value.
            iModes(1) = 0
            iRanges(1) = 0
        End If

        '************************************************************************
        '*                           METER B
        '************************************************************************

        If constants.iMeterModelNumber = 5 Then
            ' Second meter of the first pass: suffix 03 on model 5, 01 otherwise, stored in slot
            ' 3, which is the number the model-5 suffix names.
            CommandText = "G0403"
        Else
            CommandText = "G0401"
        End If

        bRev = GetParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)

        If bRev = 0 Then
            'GET INSTRUMENT MODE
            answer = sLastString.Substring(6, 1)
            ' Same two-character parse as slot 1, written to slot 3.
            ConvertByte = ConvertHexStringToByte(answer)
            iModes(3) = ConvertByte

            'GET INSTRUMENT RANGE
            answer = sLastString.Substring(7, 1)
            ConvertByte = ConvertStringToByte(answer)
            iRanges(3) = ConvertByte
        Else
            iModes(3) = 0
            iRanges(3) = 0
        End If

        '************************************************************************
        '*                           METER C
        '************************************************************************
        If constants.iMeterModelNumber = 5 Then
            ' Suffix 05 on model 5, 02 otherwise, stored in slot 5.
            CommandText = "G0405"
        Else
            CommandText = "G0402"
        End If

        bRev = GetParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)

        If bRev = 0 Then
            'GET INSTRUMENT MODE
            answer = sLastString.Substring(6, 1)
            ConvertByte = ConvertHexStringToByte(answer)
            iModes(5) = ConvertByte

            'GET INSTRUMENT RANGE
            answer = sLastString.Substring(7, 1)
            ' The range for slot 5 comes from index 7, as for the other meters.
            ConvertByte = ConvertStringToByte(answer)
            iRanges(5) = ConvertByte
        Else
            iModes(5) = 0
            iRanges(5) = 0
        End If

        '************************************************************************
        '*                           METER D
        '************************************************************************
        If constants.iMeterModelNumber = 5 Then
            ' Suffix 07 on model 5, 03 otherwise, stored in slot 7. After this read ProgCounter is
            ' 4 on every model.
            CommandText = "G0407"
        Else
            CommandText = "G0403"
        End If

        bRev = GetParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)

        If bRev = 0 Then
            'GET INSTRUMENT MODE
            answer = sLastString.Substring(6, 1)
            ' Mode for slot 7, converted from index 6 with ConvertHexStringToByte.
            ConvertByte = ConvertHexStringToByte(answer)
            iModes(7) = ConvertByte

            'GET INSTRUMENT RANGE
            answer = sLastString.Substring(7, 1)
            ConvertByte = ConvertStringToByte(answer)
            iRanges(7) = ConvertByte
        Else
            iModes(7) = 0
            iRanges(7) = 0
        End If

        '************************************************************************
        '*                       AVEGARE MODE FOR B
        '************************************************************************
        If constants.iMeterModelNumber = 5 Then
            ' Average-mode reads use the 05 command group with the same suffix-to-slot pattern as
            ' the 04 reads: 01 on model 5 or 00 otherwise, into iAvgMode(1). Only the character at
            ' index 6 is used, so a seven-character sLastString is enough.
            CommandText = "G0501"
        Else
            CommandText = "G0500"
        End If

        bRev = GetParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)

        If bRev = 0 Then
            'GET INSTRUMENT AVG MODE
            answer = sLastString.Substring(6, 1)
            ' The average mode is converted with ConvertStringToByte, not the hex converter used
            ' for modes.
            ConvertByte = ConvertStringToByte(answer)
            iAvgMode(1) = ConvertByte
        Else
            ' A failed read leaves 0 in iAvgMode(1).
            iAvgMode(1) = 0
        End If

        '************************************************************************
        '*                       AVEGARE MODE FOR C
        '************************************************************************
        If constants.iMeterModelNumber = 5 Then
            ' Suffix 03 on model 5, 01 otherwise, stored in iAvgMode(3).
            CommandText = "G0503"
        Else
            CommandText = "G0501"
        End If

        bRev = GetParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)

        If bRev = 0 Then
            'GET INSTRUMENT AVG MODE
            answer = sLastString.Substring(6, 1)
            ' The index-6 character becomes iAvgMode(3).
            ConvertByte = ConvertStringToByte(answer)
            iAvgMode(3) = ConvertByte
        Else
            iAvgMode(3) = 0
        End If

        '************************************************************************
        '*                       AVEGARE MODE FOR D
        '************************************************************************
        If constants.iMeterModelNumber = 5 Then
            ' Suffix 05 or 02, stored in iAvgMode(5).
            CommandText = "G0505"
        Else
            CommandText = "G0502"
        End If

        bRev = GetParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)

        If bRev = 0 Then
            'GET INSTRUMENT AVG MODE
            answer = sLastString.Substring(6, 1)
            ConvertByte = ConvertStringToByte(answer)
            iAvgMode(5) = ConvertByte
        Else
            iAvgMode(5) = 0
        End If

        '************************************************************************
        '*                       AVEGARE MODE FOR E
        '************************************************************************
        If constants.iMeterModelNumber = 5 Then
            ' Suffix 07 or 03, stored in iAvgMode(7); ProgCounter reaches 8 after this block.
            CommandText = "G0507"
        Else
            CommandText = "G0503"
        End If

        bRev = GetParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)

        If bRev = 0 Then
            'GET INSTRUMENT AVG MODE
            answer = sLastString.Substring(6, 1)
            ' The index-6 character becomes iAvgMode(7).
            ConvertByte = ConvertStringToByte(answer)
            iAvgMode(7) = ConvertByte
        Else
            iAvgMode(7) = 0
        End If

        '************************************************************************
        '*                       DISPLAY RESOLUTION FOR B
        '************************************************************************
        If constants.iMeterModelNumber = 5 Then
            ' Display-resolution reads use the 0E group with the same pattern: suffix 01 or 00
            ' into iDisplayResolution(1), parsed from the single character at index 6.
            CommandText = "G0E01"
        Else
            CommandText = "G0E00"
        End If

        bRev = GetParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)

        If bRev = 0 Then
            answer = sLastString.Substring(6, 1)
            ConvertByte = ConvertStringToByte(answer)
            ' The resolution is converted with ConvertStringToByte.
            iDisplayResolution(1) = ConvertByte
        Else
            iDisplayResolution(1) = 0
        End If

        '************************************************************************
        '*                       DISPLAY RESOLUTION FOR C
        '************************************************************************
        If constants.iMeterModelNumber = 5 Then
            ' Suffix 03 or 01, stored in iDisplayResolution(3).
            CommandText = "G0E03"
        Else
            CommandText = "G0E01"
        End If

        bRev = GetParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)

        If bRev = 0 Then
            answer = sLastString.Substring(6, 1)
            ConvertByte = ConvertStringToByte(answer)
            iDisplayResolution(3) = ConvertByte
        Else
            iDisplayResolution(3) = 0
        End If
        '************************************************************************
        '*                       DISPLAY RESOLUTION FOR D
        '************************************************************************
        If constants.iMeterModelNumber = 5 Then
            ' Suffix 05 or 02, stored in iDisplayResolution(5).
            CommandText = "G0E05"
        Else
            CommandText = "G0E02"
        End If

        bRev = GetParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)

        If bRev = 0 Then
            answer = sLastString.Substring(6, 1)
            ConvertByte = ConvertStringToByte(answer)
            iDisplayResolution(5) = ConvertByte
        Else
            iDisplayResolution(5) = 0
        End If
        '************************************************************************
        '*                       DISPLAY RESOLUTION FOR E
        '************************************************************************
        If constants.iMeterModelNumber = 5 Then
            ' Suffix 07 or 03, stored in iDisplayResolution(7).
            CommandText = "G0E07"
        Else
            CommandText = "G0E03"
        End If

        ' Twelfth read. For any model other than 5 the method ends after this block with
        ' ProgCounter at 12.
        bRev = GetParameterNew()
        ProgCounter = ProgCounter + 1
        BWSendMode.ReportProgress(ProgCounter)

        If bRev = 0 Then
            answer = sLastString.Substring(6, 1)
            ConvertByte = ConvertStringToByte(answer)
            iDisplayResolution(7) = ConvertByte
        Else
            iDisplayResolution(7) = 0
        End If


        '************************************************************************
        '*                           PROBE MODE FOR M300
        '************************************************************************
        '************************************************************************
        '*                           METER A
        '************************************************************************
        If constants.iMeterModelNumber = 5 Then
            ' Model-5-only second pass over the even suffixes 00, 02, 04 and 06, filling the slots
            ' 0, 2, 4 and 6 that the first pass did not touch. ProgCounter continues from 12, so
            ' this read reports 13.
            CommandText = "G0400"

            bRev = GetParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            If bRev = 0 Then
                'GET INSTRUMENT MODE
                answer = sLastString.Substring(6, 1)
                ConvertByte = ConvertHexStringToByte(answer)
                ' Slot 0 gets the mode from index 6 with the same hex conversion as the odd slots.
                iModes(0) = ConvertByte

                'GET INSTRUMENT RANGE
                answer = sLastString.Substring(7, 1)
                ConvertByte = ConvertStringToByte(answer)
                iRanges(0) = ConvertByte
            Else
                iModes(0) = 0
                iRanges(0) = 0
            End If
            '************************************************************************
            '*                           METER C
            '************************************************************************

            CommandText = "G0402"

            ' Suffix 02 into slot 2. Once this pass ends, every 04 address from 00 to 07 has been
            ' read exactly once on model 5.
            bRev = GetParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            If bRev = 0 Then
                'GET INSTRUMENT MODE
                answer = sLastString.Substring(6, 1)
                ConvertByte = ConvertHexStringToByte(answer)
                iModes(2) = ConvertByte

                'GET INSTRUMENT RANGE
                answer = sLastString.Substring(7, 1)
                ConvertByte = ConvertStringToByte(answer)
                iRanges(2) = ConvertByte
            Else
                iModes(2) = 0
                iRanges(2) = 0
            End If
            '************************************************************************
            '*                           METER E
            '************************************************************************

            CommandText = "G0404"

            ' Suffix 04 into slot 4.
            bRev = GetParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            If bRev = 0 Then
                'GET INSTRUMENT MODE
                answer = sLastString.Substring(6, 1)
                ConvertByte = ConvertHexStringToByte(answer)
                iModes(4) = ConvertByte

                'GET INSTRUMENT RANGE
                answer = sLastString.Substring(7, 1)
                ConvertByte = ConvertStringToByte(answer)
                iRanges(4) = ConvertByte
            Else
                iModes(4) = 0
                iRanges(4) = 0
            End If
            '************************************************************************
            '*                           METER F
            '************************************************************************

            CommandText = "G0406"

            ' Suffix 06 into slot 6; this completes all eight mode and range slots for model 5.
            bRev = GetParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            If bRev = 0 Then
                'GET INSTRUMENT MODE
                answer = sLastString.Substring(6, 1)
                ConvertByte = ConvertHexStringToByte(answer)
                iModes(6) = ConvertByte

                'GET INSTRUMENT RANGE
                answer = sLastString.Substring(7, 1)
                ConvertByte = ConvertStringToByte(answer)
                iRanges(6) = ConvertByte
            Else
                iModes(6) = 0
                iRanges(6) = 0
            End If

            '************************************************************************
            '*                       AVEGARE MODE FOR C
            '************************************************************************

            CommandText = "G0500"

            ' Average modes for the even suffixes start here: 0500 into iAvgMode(0), then 0502,
            ' 0504 and 0506 into slots 2, 4 and 6.
            bRev = GetParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            If bRev = 0 Then
                'GET INSTRUMENT AVG MODE
                answer = sLastString.Substring(6, 1)
                ConvertByte = ConvertStringToByte(answer)
                ' Single character at index 6, as in the first-pass average reads.
                iAvgMode(0) = ConvertByte
            Else
                iAvgMode(0) = 0
            End If

            '************************************************************************
            '*                       AVEGARE MODE FOR E
            '************************************************************************
            CommandText = "G0502"

            ' Suffix 02 into iAvgMode(2).
            bRev = GetParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            If bRev = 0 Then
                'GET INSTRUMENT AVG MODE
                answer = sLastString.Substring(6, 1)
                ConvertByte = ConvertStringToByte(answer)
                iAvgMode(2) = ConvertByte
            Else
                iAvgMode(2) = 0
            End If

            '************************************************************************
            '*                       AVEGARE MODE FOR F
            '************************************************************************
            CommandText = "G0504"

            ' Suffix 04 into iAvgMode(4).
            bRev = GetParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            If bRev = 0 Then
                'GET INSTRUMENT AVG MODE
                answer = sLastString.Substring(6, 1)
                ConvertByte = ConvertStringToByte(answer)
                iAvgMode(4) = ConvertByte
            Else
                iAvgMode(4) = 0
            End If

            '************************************************************************
            '*                       AVEGARE MODE FOR G
            '************************************************************************
            CommandText = "G0506"

            ' Suffix 06 into iAvgMode(6); ProgCounter reaches 20 after this block.
            bRev = GetParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            If bRev = 0 Then
                'GET INSTRUMENT AVG MODE
                answer = sLastString.Substring(6, 1)
                ConvertByte = ConvertStringToByte(answer)
                iAvgMode(6) = ConvertByte
            Else
                iAvgMode(6) = 0
            End If
            '************************************************************************
            '*                       DISPLAY RESOLUTION FOR A
            '************************************************************************
            CommandText = "G0E00"

            ' Display resolution for the even suffixes begins: 0E00 into slot 0, then 0E02, 0E04
            ' and 0E06.
            bRev = GetParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            If bRev = 0 Then
                answer = sLastString.Substring(6, 1)
                ConvertByte = ConvertStringToByte(answer)
                iDisplayResolution(0) = ConvertByte
            Else
                iDisplayResolution(0) = 0
            End If
            '************************************************************************
            '*                       DISPLAY RESOLUTION FOR C
            '************************************************************************
            CommandText = "G0E02"

            ' Suffix 02 into iDisplayResolution(2).
            bRev = GetParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            If bRev = 0 Then
                answer = sLastString.Substring(6, 1)
                ConvertByte = ConvertStringToByte(answer)
                iDisplayResolution(2) = ConvertByte
            Else
                iDisplayResolution(2) = 0
            End If
            '************************************************************************
            '*                       DISPLAY RESOLUTION FOR E
            '************************************************************************
            CommandText = "G0E04"

            ' Suffix 04 into iDisplayResolution(4).
            bRev = GetParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            If bRev = 0 Then
                answer = sLastString.Substring(6, 1)
                ConvertByte = ConvertStringToByte(answer)
                iDisplayResolution(4) = ConvertByte
            Else
                iDisplayResolution(4) = 0
            End If
            '************************************************************************
            '*                       DISPLAY RESOLUTION FOR G
            '************************************************************************
            CommandText = "G0E06"

            ' Last read on model 5; ProgCounter reaches 24 here.
            bRev = GetParameterNew()
            ProgCounter = ProgCounter + 1
            BWSendMode.ReportProgress(ProgCounter)

            If bRev = 0 Then
                answer = sLastString.Substring(6, 1)
                ConvertByte = ConvertStringToByte(answer)
                iDisplayResolution(6) = ConvertByte
            Else
                iDisplayResolution(6) = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each mode control's change handler passes that control and the range control with the same
    ''' prefix to LoadRangeOptions. This keeps the eight pairs (fa, fb, fc, fd, each with p and s
    ''' forms) matched; any new mode/range pair needs its own handler written the same way.
    ''' </summary>
    Private Sub fapmode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fapmode.SelectedIndexChanged
        LoadRangeOptions(fapmode, faprange)
    End Sub

    Private Sub fbpmode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fbpmode.SelectedIndexChanged
        LoadRangeOptions(fbpmode, fbprange)
    End Sub

    Private Sub fcpmode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcpmode.SelectedIndexChanged
        LoadRangeOptions(fcpmode, fcprange)
    End Sub

    Private Sub fdpmode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fdpmode.SelectedIndexChanged
        LoadRangeOptions(fdpmode, fdprange)
    End Sub

    ''' <summary>
    ''' The s-named controls use the same one-line pattern as the p-named ones above, each pairing
    ''' with its own s range control.
    ''' </summary>
    Private Sub fasmode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fasmode.SelectedIndexChanged
        LoadRangeOptions(fasmode, fasrange)
    End Sub

    Private Sub fbsmode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fbsmode.SelectedIndexChanged
        LoadRangeOptions(fbsmode, fbsrange)
    End Sub

    Private Sub fcsmode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcsmode.SelectedIndexChanged
        LoadRangeOptions(fcsmode, fcsrange)
    End Sub

    Private Sub fdsmode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fdsmode.SelectedIndexChanged
        LoadRangeOptions(fdsmode, fdsrange)
    End Sub


    ''' <summary>
    ''' Redirects the selected tab by model. Models 4 and 5 are sent from tab 3 to 7 and from 0 to
    ''' 6; every other model is sent from 7 to 3 and from 6 to 0. Each model therefore only settles
    ''' on one tab of each pair. The handler then starts or stops SystemTimer, clears command.Text
    ''' on tab 4, and records the final index.
    ''' </summary>
    Private Sub TabC300_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabC300.SelectedIndexChanged
        ' Assigning SelectedIndex inside this handler raises SelectedIndexChanged again. The
        ' nested call sees 7 or 6, which no rule redirects for these models, so it runs the timer
        ' and bCurrentTab steps. The outer call then repeats them with the same index.
        If constants.iMeterModelNumber = 5 OrElse constants.iMeterModelNumber = 4 Then
            If (TabC300.SelectedIndex = 3) Then TabC300.SelectedIndex = 7
            If (TabC300.SelectedIndex = 0) Then TabC300.SelectedIndex = 6
        End If
        ' The two conditions are exact complements, so at most one redirect block acts in a call.
        ' For example, model 3 selecting tab 7 is sent to tab 3.
        If constants.iMeterModelNumber <> 5 AndAlso constants.iMeterModelNumber <> 4 Then
            If (TabC300.SelectedIndex = 7) Then TabC300.SelectedIndex = 3
            If (TabC300.SelectedIndex = 6) Then TabC300.SelectedIndex = 0
        End If

        ' Both 3 and 7 start the timer, so whichever tab of the pair the model allows gets a 2000
        ' ms interval.
        If TabC300.SelectedIndex = 3 OrElse TabC300.SelectedIndex = 7 Then
            SystemTimer.Enabled = True
            SystemTimer.Interval = 2000
        Else
            ' Every other tab stops the timer and blanks StatusBarPanel2 on each switch.
            SystemTimer.Enabled = False
            StatusBarPanel2.Text = ""
        End If

        ' Entering tab 4 empties command.Text every time it is selected.
        If (TabC300.SelectedIndex = 4) Then
            command.Text = ""
        End If

        ' Stored after the redirection, so for models 4 and 5 the value written here is never 3 or
        ' 0, and for other models never 7 or 6. CByte accepts only 0 to 255, so a SelectedIndex of
        ' -1 would throw OverflowException.
        bCurrentTab = CByte(TabC300.SelectedIndex)

    End Sub

End Class
