' Reads a meter's calibration constants and status messages through a command and reply exchange,
' then shows them in the form's text boxes. BWLoadMeterCalibrationData runs on the BWSendMode
' background worker. For each value it sets CommandText, calls GetParameterNew or SendandReadNew,
' cuts the value out of sLastString, and stores it in a class field. Which values it reads depends
' on iMeterModelNumber. The two display methods test the same model numbers, so they copy only the
' fields that the load fills for that model. The fields are shared between the worker and the
' display methods, so a display call shows current values only after the load has finished. The
' display methods set control text, so they belong on the form's thread, not inside the worker.
Partial Public Class C300
    Inherits Form

#Region "Background Operations"

    ''' <summary>
    ''' Every read follows the same steps. It assigns CommandText, calls GetParameterNew, bumps and
    ''' reports the progress count, and then takes the value from sLastString. Fields for branches
    ''' that a model skips are not touched, so they keep whatever an earlier load left in them.
    ''' </summary>
    Private Sub BWLoadMeterCalibrationData()
        ' Counts completed reads and is not scaled to 100. Model 4 reaches 6, model 5 reaches 16,
        ' and models 1, 2, 7 and 8 reach 50. Any other model reaches 25. The largest of these fits
        ' easily in a Byte.
        Dim Percent As Byte = 0
        Dim ResponsePrefix As String
        ' Loop index for the ten message slots F0 to F9 at the end of the method.
        Dim x As Byte
        ' Holds the status byte that GetParameterNew returns for the current read. Only zero
        ' versus nonzero is tested.
        Dim byReceivedData As Byte

        ' The last two digits of the G3C and G3D codes pick the output. 00, 01, 02 and 03 fill sA1
        ' through sA4. G3C codes go to the slopes and G3D codes go to the offsets.
        CommandText = "G3C00"   'ChA slope offset value
        byReceivedData = GetParameterNew()
        Percent += 1
        ' Progress is reported once for each read, before the reply is cut. The count therefore
        ' rises even when the status byte is nonzero.
        BWSendMode.ReportProgress(Percent)
        ' A zero status takes 11 characters starting at character 7, skipping the reply's leading
        ' six characters. Any other status keeps the first 10 characters. Mid returns only the
        ' characters that exist: with zero status and a 12-character reply, the field gets
        ' characters 7 to 12, which is 6 characters.
        If byReceivedData = 0 Then
            sA1Slope = Mid(sLastString, 7, 11)
        Else
            sA1Slope = Mid(sLastString, 1, 10)
        End If

        ' The trailing comment says ChA, but this read fills sA2Slope, the second output, as the
        ' 01 suffix shows.
        CommandText = "G3C01"   'ChA slope offset value
        byReceivedData = GetParameterNew()
        Percent += 1
        BWSendMode.ReportProgress(Percent)
        If byReceivedData = 0 Then
            sA2Slope = Mid(sLastString, 7, 11)
        Else
            sA2Slope = Mid(sLastString, 1, 10)
        End If

        CommandText = "G3D00"   'ChA zero offset
        byReceivedData = GetParameterNew()
        Percent += 1
        BWSendMode.ReportProgress(Percent)
        If byReceivedData = 0 Then
            sA1Offset = Mid(sLastString, 7, 11)
        Else
            sA1Offset = Mid(sLastString, 1, 10)
        End If

        CommandText = "G3D01"   'ChA zero offset
        byReceivedData = GetParameterNew()
        Percent += 1
        BWSendMode.ReportProgress(Percent)
        If byReceivedData = 0 Then
            sA2Offset = Mid(sLastString, 7, 11)
        Else
            sA2Offset = Mid(sLastString, 1, 10)
        End If

        ' Models 5, 1, 7, 2 and 8 have a third and fourth output, which adds four reads.
        ' DisplayMeterCalibrationData tests the same list, so a model added here must be added
        ' there too, or its values are read but never shown.
        If (iMeterModelNumber = 5 Or iMeterModelNumber = 1 Or iMeterModelNumber = 7 Or iMeterModelNumber = 2 Or iMeterModelNumber = 8) Then
            'read the secondary 4-20 values for OPIS, CT, and COC
            CommandText = "G3C02"
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sA3Slope = Mid(sLastString, 7, 11)
            Else
                sA3Slope = Mid(sLastString, 1, 10)
            End If

            CommandText = "G3C03"
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sA4Slope = Mid(sLastString, 7, 11)
            Else
                sA4Slope = Mid(sLastString, 1, 10)
            End If

            CommandText = "G3D02"
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sA3Offset = Mid(sLastString, 7, 11)
            Else
                sA3Offset = Mid(sLastString, 1, 10)
            End If

            CommandText = "G3D03"
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sA4Offset = Mid(sLastString, 7, 11)
            Else
                sA4Offset = Mid(sLastString, 1, 10)
            End If
        End If

        ' Models 5 and 4 take the flow path and skip every gas reference read below. All other
        ' model numbers fall to the Else branch.
        If iMeterModelNumber = 5 Or iMeterModelNumber = 4 Then
            ' G6D holds the flow slopes and G6E holds the flow offsets. The 00 suffix is channel
            ' A.
            CommandText = "G6D00"
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sFlowChASlope = Mid(sLastString, 7, 11)
            Else
                sFlowChASlope = Mid(sLastString, 1, 10)
            End If

            CommandText = "G6E00"   'ChA zero offset
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sFlowChAOffset = Mid(sLastString, 7, 11)
            Else
                sFlowChAOffset = Mid(sLastString, 1, 10)
            End If

            ' Only model 5 has flow channels B to D. The suffixes 01, 02 and 03 map to B, C and D,
            ' so model 5 makes 4 + 4 + 2 + 6 = 16 reads in total.
            If iMeterModelNumber = 5 Then
                'get the calibration values for flow channels B through D
                CommandText = "G6D01"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sFlowChBSlope = Mid(sLastString, 7, 11)
                Else
                    sFlowChBSlope = Mid(sLastString, 1, 10)
                End If

                CommandText = "G6D02"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sFlowChCSlope = Mid(sLastString, 7, 11)
                Else
                    sFlowChCSlope = Mid(sLastString, 1, 10)
                End If

                CommandText = "G6D03"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sFlowChDSlope = Mid(sLastString, 7, 11)
                Else
                    sFlowChDSlope = Mid(sLastString, 1, 10)
                End If

                CommandText = "G6E01"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sFlowChBOffset = Mid(sLastString, 7, 11)
                Else
                    sFlowChBOffset = Mid(sLastString, 1, 10)
                End If

                CommandText = "G6E02"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sFlowChCOffset = Mid(sLastString, 7, 11)
                Else
                    sFlowChCOffset = Mid(sLastString, 1, 10)
                End If

                CommandText = "G6E03"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sFlowChDOffset = Mid(sLastString, 7, 11)
                Else
                    sFlowChDOffset = Mid(sLastString, 1, 10)
                End If
            End If
        Else
            ' This branch makes 21 reads for channel A: ten paired values R1 to R5 (m and a),
            ' three T values, Vs, Va, Is, Ia, the two RRC values and the two Rg values. The
            ' repeated trailing comments do not tell the pairs apart; the target field does.
            CommandText = "G2900"   'ChA gas level reference minimum
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChAR1m = Mid(sLastString, 7, 11)
            Else
                sChAR1m = Mid(sLastString, 1, 10)
            End If

            CommandText = "G2A00"   'ChA gas level reference alarm
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChAR1a = Mid(sLastString, 7, 11)
            Else
                sChAR1a = Mid(sLastString, 1, 10)
            End If

            CommandText = "G2B00"   'ChA gas level reference minimum
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChAR2m = Mid(sLastString, 7, 11)
            Else
                sChAR2m = Mid(sLastString, 1, 10)
            End If

            CommandText = "G2C00"   'ChA gas level reference alarm
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChAR2a = Mid(sLastString, 7, 11)
            Else
                sChAR2a = Mid(sLastString, 1, 10)
            End If

            CommandText = "G2D00"   'ChA gas level reference minimum
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChAR3m = Mid(sLastString, 7, 11)
            Else
                sChAR3m = Mid(sLastString, 1, 10)
            End If

            CommandText = "G2E00"   'ChA gas level reference alarm
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChAR3a = Mid(sLastString, 7, 11)
            Else
                sChAR3a = Mid(sLastString, 1, 10)
            End If

            CommandText = "G2F00"   'ChA gas level reference minimum
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChAR4m = Mid(sLastString, 7, 11)
            Else
                sChAR4m = Mid(sLastString, 1, 10)
            End If

            ' The command code jumps from G2F to G30 here. The fields still run in pairs: G3000
            ' fills sChAR4a and G3100 starts the R5 pair.
            CommandText = "G3000"   'ChA gas level reference alarm
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChAR4a = Mid(sLastString, 7, 11)
            Else
                sChAR4a = Mid(sLastString, 1, 10)
            End If

            CommandText = "G3100"   'ChA gas level reference minimum
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChAR5m = Mid(sLastString, 7, 11)
            Else
                sChAR5m = Mid(sLastString, 1, 10)
            End If

            CommandText = "G3200"   'ChA gas level reference alarm
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChAR5a = Mid(sLastString, 7, 11)
            Else
                sChAR5a = Mid(sLastString, 1, 10)
            End If

            ' G3700, G3800 and G3900 fill sChATa, sChATb and sChATc in that order.
            CommandText = "G3700"
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChATa = Mid(sLastString, 7, 11)
            Else
                sChATa = Mid(sLastString, 1, 10)
            End If

            CommandText = "G3800"
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChATb = Mid(sLastString, 7, 11)
            Else
                sChATb = Mid(sLastString, 1, 10)
            End If

            CommandText = "G3900"
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChATc = Mid(sLastString, 7, 11)
            Else
                sChATc = Mid(sLastString, 1, 10)
            End If

            CommandText = "G3300"   'ChA gas level reference
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChAVs = Mid(sLastString, 7, 11)
            Else
                sChAVs = Mid(sLastString, 1, 10)
            End If

            CommandText = "G3400"   'ChA gas level reference
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChAVa = Mid(sLastString, 7, 11)
            Else
                sChAVa = Mid(sLastString, 1, 10)
            End If

            CommandText = "G3500"  'ChA gas level reference
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChAIs = Mid(sLastString, 7, 11)
            Else
                sChAIs = Mid(sLastString, 1, 10)
            End If

            CommandText = "G3600"  'ChA gas level reference
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChAIa = Mid(sLastString, 7, 11)
            Else
                sChAIa = Mid(sLastString, 1, 10)
            End If

            ' The RRC pair uses G6B and G6C. That family sits next to the flow codes G6D and G6E
            ' but is read only on the gas path.
            CommandText = "G6B00"  ' ChA RRCs
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChARRCs = Mid(sLastString, 7, 11)
            Else
                sChARRCs = Mid(sLastString, 1, 10)
            End If

            CommandText = "G6C00"
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChARRCa = Mid(sLastString, 7, 11)
            Else
                sChARRCa = Mid(sLastString, 1, 10)
            End If

            ' The Rg pair comes from G3A and G3B and closes the 21 channel A reads.
            CommandText = "G3A00"    'ChA LEL gas sensitivity
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChARgs = Mid(sLastString, 7, 11)
            Else
                sChARgs = Mid(sLastString, 1, 10)
            End If

            CommandText = "G3B00"    'ChA LEL gas alarm
            byReceivedData = GetParameterNew()
            Percent += 1
            BWSendMode.ReportProgress(Percent)
            If byReceivedData = 0 Then
                sChARga = Mid(sLastString, 7, 11)
            Else
                sChARga = Mid(sLastString, 1, 10)
            End If

            ' Only models 1, 7, 2 and 8 read channel B. For example, model 1 makes 4 + 4 + 21 + 21
            ' = 50 reads, while a gas model outside this list makes 4 + 21 = 25.
            If iMeterModelNumber = 1 Or iMeterModelNumber = 7 Or iMeterModelNumber = 2 Or iMeterModelNumber = 8 Then
                'Read the gas reference values for OPIS, CT, and COC
                CommandText = "G2901"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBR1m = Mid(sLastString, 7, 11)
                Else
                    sChBR1m = Mid(sLastString, 1, 10)
                End If

                CommandText = "G2A01"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBR1a = Mid(sLastString, 7, 11)
                Else
                    sChBR1a = Mid(sLastString, 1, 10)
                End If

                CommandText = "G2B01"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBR2m = Mid(sLastString, 7, 11)
                Else
                    sChBR2m = Mid(sLastString, 1, 10)
                End If

                CommandText = "G2C01"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBR2a = Mid(sLastString, 7, 11)
                Else
                    sChBR2a = Mid(sLastString, 1, 10)
                End If

                CommandText = "G2D01"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBR3m = Mid(sLastString, 7, 11)
                Else
                    sChBR3m = Mid(sLastString, 1, 10)
                End If

                CommandText = "G2E01"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBR3a = Mid(sLastString, 7, 11)
                Else
                    sChBR3a = Mid(sLastString, 1, 10)
                End If

                CommandText = "G2F01"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBR4m = Mid(sLastString, 7, 11)
                Else
                    sChBR4m = Mid(sLastString, 1, 10)
                End If

                CommandText = "G3001"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBR4a = Mid(sLastString, 7, 11)
                Else
                    sChBR4a = Mid(sLastString, 1, 10)
                End If

                CommandText = "G3101"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBR5m = Mid(sLastString, 7, 11)
                Else
                    sChBR5m = Mid(sLastString, 1, 10)
                End If

                CommandText = "G3201"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBR5a = Mid(sLastString, 7, 11)
                Else
                    sChBR5a = Mid(sLastString, 1, 10)
                End If

                CommandText = "G3701"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBTa = Mid(sLastString, 7, 11)
                Else
                    sChBTa = Mid(sLastString, 1, 10)
                End If

                CommandText = "G3801"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBTb = Mid(sLastString, 7, 11)
                Else
                    sChBTb = Mid(sLastString, 1, 10)
                End If

                CommandText = "G3901"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBTc = Mid(sLastString, 7, 11)
                Else
                    sChBTc = Mid(sLastString, 1, 10)
                End If

                CommandText = "G3301"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBVs = Mid(sLastString, 7, 11)
                Else
                    sChBVs = Mid(sLastString, 1, 10)
                End If

                CommandText = "G3401"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBVa = Mid(sLastString, 7, 11)
                Else
                    sChBVa = Mid(sLastString, 1, 10)
                End If

                CommandText = "G3501"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBIs = Mid(sLastString, 7, 11)
                Else
                    sChBIs = Mid(sLastString, 1, 10)
                End If

                CommandText = "G3601"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBIa = Mid(sLastString, 7, 11)
                Else
                    sChBIa = Mid(sLastString, 1, 10)
                End If

                CommandText = "G6B01"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBRRCs = Mid(sLastString, 7, 11)
                Else
                    sChBRRCs = Mid(sLastString, 1, 10)
                End If

                CommandText = "G6C01"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBRRCa = Mid(sLastString, 7, 11)
                Else
                    sChBRRCa = Mid(sLastString, 1, 10)
                End If

                CommandText = "G3A01"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBRgs = Mid(sLastString, 7, 11)
                Else
                    sChBRgs = Mid(sLastString, 1, 10)
                End If

                CommandText = "G3B01"
                byReceivedData = GetParameterNew()
                Percent += 1
                BWSendMode.ReportProgress(Percent)
                If byReceivedData = 0 Then
                    sChBRga = Mid(sLastString, 7, 11)
                Else
                    sChBRga = Mid(sLastString, 1, 10)
                End If
            End If
        End If

        'Load the messages. sMessage is emptied first so a repeated load does not append the same
        ' lines again.
        sMessage = ""
        ' The message slots are read for every model, after the model-specific values. These reads
        ' do not advance the progress count.
        For x = 0 To 9
            ' With x between 0 and 9, format d1 gives one digit. The command is always two
            ' characters and the expected prefix, for example "F3=", is always three, which
            ' matches the Mid(sLastString, 1, 3) test.
            CommandText = "F" & x.ToString("d1")
            ResponsePrefix = "F" & x.ToString("d1") & "="
            ' SendandReadNew returns nothing that is used here. Whether the reply is valid is
            ' judged only by its prefix.
            SendandReadNew()
            ' A reply that does not start with the matching prefix adds nothing to sMessage, and
            ' the loop goes on to the next slot.
            If Mid(sLastString, 1, 3) = ResponsePrefix Then
                ' Characters 4 onward are the text after the three-character prefix, up to 50
                ' characters, without the reply's stop byte: a 0x00 would end the box's text there.
                sMessage = sMessage & Mid(sLastString, 4, 50).TrimEnd(Chr(0), Chr(&H14)) & vbNewLine
                ' The phrase "No problems reported" is exactly 20 characters, the width of this
                ' slice. Its line is already appended before the loop exits, and slots after it
                ' are not queried.
                If Mid(sLastString, 4, 20) = "No problems reported" Then Exit For
            End If
        Next

    End Sub

#End Region

#Region "Display Functions"

    ''' <summary>
    ''' Copies the loaded fields into the form's text boxes, using the same model tests as the load.
    ''' Controls for branches that a model skips are not cleared, so they keep their earlier text.
    ''' </summary>
    Private Sub DisplayMeterCalibrationData()
        aout1s.Text = sA1Slope
        aout2s.Text = sA2Slope
        aout1o.Text = sA1Offset
        aout2o.Text = sA2Offset
        ' This list must match the one that gates the output 3 and 4 reads in
        ' BWLoadMeterCalibrationData.
        If iMeterModelNumber = 5 Or iMeterModelNumber = 1 Or iMeterModelNumber = 7 Or iMeterModelNumber = 2 Or iMeterModelNumber = 8 Then
            aout3s.Text = sA3Slope
            aout4s.Text = sA4Slope
            aout3o.Text = sA3Offset
            aout4o.Text = sA4Offset
        End If

        ' The flow boxes and the channel A gas boxes are exclusive, as in the load. Models 5 and 4
        ' never have their gas boxes written by this method.
        If iMeterModelNumber = 5 Or iMeterModelNumber = 4 Then
            flowchas.Text = sFlowChASlope
            flowchaa.Text = sFlowChAOffset

            If iMeterModelNumber = 5 Then
                flowchbs.Text = sFlowChBSlope
                flowchcs.Text = sFlowChCSlope
                flowchds.Text = sFlowChDSlope
                flowchba.Text = sFlowChBOffset
                flowchca.Text = sFlowChCOffset
                flowchda.Text = sFlowChDOffset
            End If
        Else
            ' Box names and field names do not line up one to one. For example, chavo shows sChAVa
            ' and chaio shows sChAIa.
            char1m.Text = sChAR1m
            char1a.Text = sChAR1a
            char2m.Text = sChAR2m
            char2a.Text = sChAR2a
            char3m.Text = sChAR3m
            char3a.Text = sChAR3a
            char4m.Text = sChAR4m
            char4a.Text = sChAR4a
            char5m.Text = sChAR5m
            char5a.Text = sChAR5a
            chata.Text = sChATa
            chatb.Text = sChATb
            chatc.Text = sChATc
            chavs.Text = sChAVs
            chavo.Text = sChAVa
            chais.Text = sChAIs
            chaio.Text = sChAIa
            charrcs.Text = sChARRCs
            charrca.Text = sChARRCa
            chargs.Text = sChARgs
            charga.Text = sChARga
        End If

        ' This sits outside the flow test. Models 1, 7, 2 and 8 are never 5 or 4, so it runs only
        ' when the channel B reads actually took place.
        If iMeterModelNumber = 1 Or iMeterModelNumber = 7 Or iMeterModelNumber = 2 Or iMeterModelNumber = 8 Then
            chbr1m.Text = sChBR1m
            chbr1a.Text = sChBR1a
            chbr2m.Text = sChBR2m
            chbr2a.Text = sChBR2a
            chbr3m.Text = sChBR3m
            chbr3a.Text = sChBR3a
            chbr4m.Text = sChBR4m
            chbr4a.Text = sChBR4a
            chbr5m.Text = sChBR5m
            chbr5a.Text = sChBR5a
            chbta.Text = sChBTa
            chbtb.Text = sChBTb
            chbtc.Text = sChBTc
            chbvs.Text = sChBVs
            chbvo.Text = sChBVa
            chbis.Text = sChBIs
            chbio.Text = sChBIa
            chbrrcs.Text = sChBRRCs
            chbrrca.Text = sChBRRCa
            chbrgs.Text = sChBRgs
            chbrga.Text = sChBRga
        End If
        ' The message text is written for every model, because the messages are read for all.
        messages.Text = sMessage
    End Sub

    ''' <summary>
    ''' A separate display for the ISM models. Model 15 gates outputs 3 and 4 and the channel B
    ''' sensor, and the sensor identity comes from the sASensorType and sBSensorType field groups.
    ''' </summary>
    Private Sub DisplayISMMeterCalibrationData()
        'display the meter calibration data
        aout1s.Text = sA1Slope
        aout2s.Text = sA2Slope
        aout1o.Text = sA1Offset
        aout2o.Text = sA2Offset
        ' Only model 15 updates outputs 3 and 4. For any other model these boxes keep their
        ' previous text.
        If iMeterModelNumber = 15 Then
            aout3s.Text = sA3Slope
            aout4s.Text = sA4Slope
            aout3o.Text = sA3Offset
            aout4o.Text = sA4Offset
        End If

        'enable the channel A sensor group box
        ChASensorGroup.Enabled = True
        ' Channel A's sensor type, part number and serial number are shown for every model that
        ' reaches this method.
        aSensorType.Text = sASensorType
        aPartNumber.Text = sAPartNumber
        aSerialNumber.Text = sASerialNumber

        ' The channel B group is explicitly disabled for other models, but its text boxes are left
        ' as they are. They keep any earlier values, shown greyed out.
        If iMeterModelNumber = 15 Then
            'enable the channel B sensor group box
            ChBSensorGroup.Enabled = True
            bSensorType.Text = sBSensorType
            bPartNumber.Text = sBPartNumber
            bSerialNumber.Text = sBSerialNumber
        Else
            'disable the channel B sensor group box
            ChBSensorGroup.Enabled = False
        End If

        'display the error messages
        messages.Text = sMessage
    End Sub

#End Region

End Class
