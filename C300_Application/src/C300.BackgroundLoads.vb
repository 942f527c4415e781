Imports System.Globalization

Partial Public Class C300
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the worker thread and sends the measurement setup from the fields that
    ''' CheckMeasurementSetupData and GetMeasurementModeandRange filled on the UI thread. Steps: 26 on
    ''' the two-channel models 1, 2, 7, 8 and 15, 21 on models 0, 6 and 14, 13 on the models without
    ''' compensation.
    ''' </summary>
    Private Sub BWSendMeasurementSetup()
        ' z takes the result of each SendParameterNew call. It is overwritten by the next call and
        ' never tested, so every write in the sequence is attempted whatever an earlier one
        ' returned. The caller learns nothing about individual failures from this method.
        Dim z As Byte
        ' n counts the writes already made and is passed to ReportProgress right after each one. A
        ' value of k means k parameters have gone out, for example 1 after S0200 and 26 after
        ' S0E03 on a two-channel model. As a Byte it easily holds the largest count reached here.
        Dim n As Byte = 0

        ' The flag is raised before the first write and is still set when the method returns;
        ' nothing in this method lowers it again.
        DisMeasurementFlag = True

        ' Sensor types 11 and 13 go out as the single characters ';' and '=' on models 14 and 15, as
        ' in BWSendChannelSetupData.
        CommandText = "S0200=" & iSensorType(0).ToString
        ' On these two models the decimal text built just above is replaced only for types 11 and
        ' 13. Every other type keeps its plain digits; type 4, for instance, still goes out as
        ' "S0200=4". BWLoadMeasurementSetup maps the two characters back to 11 and 13, so the
        ' mapping must stay the same on both sides.
        If iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then
            If iSensorType(0) = 11 Then
                CommandText = "S0200=;"
            ElseIf iSensorType(0) = 13 Then
                CommandText = "S0200=="
            End If
        End If
        ' Each write is described by three shared fields that are assigned together: the set
        ' command in CommandText, the matching get command in GetCommandString, and that get
        ' command followed by "=" in CorrectString. SendParameterNew takes no arguments, so all
        ' three must be assigned before each call. Leaving one over from the previous step would
        ' pair a new set with an old check.
        GetCommandString = "G0200" : CorrectString = "G0200="
        z = SendParameterNew()
        ' Progress is reported after the write, not before, so the count shown never runs ahead of
        ' what has actually been sent.
        n += 1 : BWSendMode.ReportProgress(n)

        ' This model list must match the one in BWLoadMeasurementSetup that guards the second
        ' sensor type and the four channel selectors. The read then asks for the same parameters
        ' that were written. Here it adds six writes: one sensor type and four selectors, plus the
        ' duplicated type-mapping test.
        If iMeterModelNumber = 1 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 15 Then
            CommandText = "S0201=" & iSensorType(1).ToString
            If iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then
                If iSensorType(1) = 11 Then
                    CommandText = "S0201=;"
                ElseIf iSensorType(1) = 13 Then
                    CommandText = "S0201=="
                End If
            End If
            GetCommandString = "G0201" : CorrectString = "G0201="
            z = SendParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)

            ' The four selectors go out one digit each as S0300 to S0303. On the way back the load
            ' accepts only 0 to 2, so a larger value sent here would read back as 0.
            CommandText = "S0300=" & iMeasurementOnChannel(0).ToString
            GetCommandString = "G0300" : CorrectString = "G0300="
            z = SendParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)

            CommandText = "S0301=" & iMeasurementOnChannel(1).ToString
            GetCommandString = "G0301" : CorrectString = "G0301="
            z = SendParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)

            CommandText = "S0302=" & iMeasurementOnChannel(2).ToString
            GetCommandString = "G0302" : CorrectString = "G0302="
            z = SendParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)

            CommandText = "S0303=" & iMeasurementOnChannel(3).ToString
            GetCommandString = "G0303" : CorrectString = "G0303="
            z = SendParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
        End If

        ' Mode and range are two decimal digits each ("d2"), since the modes run to 75 and the
        ' fixed-range code is 10: mode 27 with range 3 is sent as "S0400=2703".
        CommandText = "S0400=" & aModeB.ToString("d2") & aRangeB.ToString("d2")
        ' BWLoadMeasurementSetup cuts the G0400 reply at characters 7 and 9, so both halves must
        ' stay exactly two digits wide. Mode 5 with range 10 becomes "S0400=0510", and the load
        ' reads "05" and "10" back. A three-digit mode would shift the range out of its place.
        GetCommandString = "G0400" : CorrectString = "G0400="
        z = SendParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)

        ' The four mode and range pairs, a to d, go out as S0400 to S0403. On load they come back
        ' into indexes 0 to 3 of iModes and iRanges, in the same order.
        CommandText = "S0401=" & bModeB.ToString("d2") & bRangeB.ToString("d2")
        GetCommandString = "G0401" : CorrectString = "G0401="
        z = SendParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)

        CommandText = "S0402=" & cModeB.ToString("d2") & cRangeB.ToString("d2")
        GetCommandString = "G0402" : CorrectString = "G0402="
        z = SendParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)

        CommandText = "S0403=" & dModeb.ToString("d2") & dRangeB.ToString("d2")
        GetCommandString = "G0403" : CorrectString = "G0403="
        z = SendParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)

        ' Compensation goes only to the models that show it (CheckMeasurementSetupData).
        If iMeterModelNumber = 0 OrElse iMeterModelNumber = 1 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 6 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then
            ' Compensation modes use plain ToString with no padding: mode 5 goes out as "S0A00=5"
            ' and mode 11 as "S0A00=11". The load reads up to two characters from position 7, so
            ' both widths parse back.
            CommandText = "S0A00=" & iCompMode(0).ToString
            GetCommandString = "G0A00" : CorrectString = "G0A00="
            z = SendParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)

            CommandText = "S0A01=" & iCompMode(1).ToString
            GetCommandString = "G0A01" : CorrectString = "G0A01="
            z = SendParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)

            CommandText = "S0A02=" & iCompMode(2).ToString
            GetCommandString = "G0A02" : CorrectString = "G0A02="
            z = SendParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)

            CommandText = "S0A03=" & iCompMode(3).ToString
            GetCommandString = "G0A03" : CorrectString = "G0A03="
            z = SendParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)

            ' The linear value is fixed to two decimals in en-US format, so the separator is a
            ' point whatever the regional settings of the PC. For example, 1.5 becomes
            ' "S0B00=1.50" and 2.456 becomes "S0B00=2.46". Passing False means any user overrides
            ' of the en-US settings are ignored, so the text never depends on the local machine.
            CommandText = "S0B00=" & dCompLinearValue(0).ToString("f2", New CultureInfo("en-US", False))
            GetCommandString = "G0B00" : CorrectString = "G0B00="
            z = SendParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)

            CommandText = "S0B01=" & dCompLinearValue(1).ToString("f2", New CultureInfo("en-US", False))
            GetCommandString = "G0B01" : CorrectString = "G0B01="
            z = SendParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)

            CommandText = "S0B02=" & dCompLinearValue(2).ToString("f2", New CultureInfo("en-US", False))
            GetCommandString = "G0B02" : CorrectString = "G0B02="
            z = SendParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)

            CommandText = "S0B03=" & dCompLinearValue(3).ToString("f2", New CultureInfo("en-US", False))
            GetCommandString = "G0B03" : CorrectString = "G0B03="
            z = SendParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
        End If

        ' Averaging and display resolution are sent on every model, one digit each. Together with
        ' S0200 and the four S04xx writes, these eight make up the steps that every model runs.
        ' The load accepts 0 to 4 back for both groups.
        CommandText = "S0500=" & iAvgMode(0).ToString
        GetCommandString = "G0500" : CorrectString = "G0500="
        z = SendParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)

        CommandText = "S0501=" & iAvgMode(1).ToString
        GetCommandString = "G0501" : CorrectString = "G0501="
        z = SendParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)

        CommandText = "S0502=" & iAvgMode(2).ToString
        GetCommandString = "G0502" : CorrectString = "G0502="
        z = SendParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)

        CommandText = "S0503=" & iAvgMode(3).ToString
        GetCommandString = "G0503" : CorrectString = "G0503="
        z = SendParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)

        ' The display resolution for indexes 0 to 3 goes out as S0E00 to S0E03. These are the last
        ' four writes, so on any model the final progress value is reported just after S0E03.
        CommandText = "S0E00=" & iDisplayResolution(0).ToString
        GetCommandString = "G0E00" : CorrectString = "G0E00="
        z = SendParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)

        CommandText = "S0E01=" & iDisplayResolution(1).ToString
        GetCommandString = "G0E01" : CorrectString = "G0E01="
        z = SendParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)

        CommandText = "S0E02=" & iDisplayResolution(2).ToString
        GetCommandString = "G0E02" : CorrectString = "G0E02="
        z = SendParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)

        CommandText = "S0E03=" & iDisplayResolution(3).ToString
        GetCommandString = "G0E03" : CorrectString = "G0E03="
        z = SendParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and reads back what BWSendMeasurementSetup sends, into the fields
    ''' DisplayMeasurementSetup shows. A failed read or a value out of range gives 0 (2 for the
    ''' linear compensation value). Steps as for the send: 26, 21 or 13.
    ''' </summary>
    Private Sub BWLoadMeasurementSetup()
        ' z = 0 is the only result taken as a good reply. For any other value the field goes
        ' straight to its fallback, and sLastString is not looked at.
        Dim z As Byte
        ' This counts reads the same way BWSendMeasurementSetup counts writes. On the same model
        ' the two methods therefore report the same final step number.
        Dim n As Byte = 0

        ' Like the send, the read raises this flag before its first exchange and leaves it set.
        DisMeasurementFlag = True

        ' For a read only CommandText is set. The reply is then taken from sLastString, whose
        ' first six characters echo the command and "=" ("G0200="), so the value starts at
        ' character 7.
        CommandText = "G0200"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        ' Worked example: the reply "G0200=4" gives Mid "4" and type 4, "G0200=;" gives 11, and
        ' "G0200==" gives 13. The two characters are tested before any numeric conversion, because
        ' Convert.ToByte would reject them and the Catch would set 0.
        If z = 0 Then
            ' ';' is sensor type 11 and '=' is 13 (C300.LoadChannelSetup.vb), any other type is one digit 0 to 12.
            If Mid(sLastString, 7, 1) = ";" Then
                iSensorType(0) = 11
            ElseIf Mid(sLastString, 7, 1) = "=" Then
                iSensorType(0) = 13
            Else
                Try
                    ' Convert.ToByte throws on a non-digit and on an empty string. A reply shorter
                    ' than seven characters makes Mid return "". Either way the Catch sets the
                    ' type to 0, the same as a failed read.
                    iSensorType(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iSensorType(0) < 0 Or iSensorType(0) > 12 Then Throw New Exception
                Catch ex As Exception
                    iSensorType(0) = 0
                End Try
            End If
        Else
            iSensorType(0) = 0
        End If

        ' This is the same model list the send uses for the second sensor and the selectors. On
        ' the other models these five reads are skipped, and so are their progress steps.
        If iMeterModelNumber = 1 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 15 Then
            CommandText = "G0201"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                ' ';' is sensor type 11 and '=' is 13 (C300.LoadChannelSetup.vb), any other type is one digit 0 to 12.
                If Mid(sLastString, 7, 1) = ";" Then
                    iSensorType(1) = 11
                ElseIf Mid(sLastString, 7, 1) = "=" Then
                    iSensorType(1) = 13
                Else
                    Try
                        iSensorType(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                        If iSensorType(1) < 0 Or iSensorType(1) > 12 Then Throw New Exception
                    Catch ex As Exception
                        iSensorType(1) = 0
                    End Try
                End If
            Else
                iSensorType(1) = 0
            End If

            CommandText = "G0300"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            ' For example, "G0300=2" gives selector 2, while "G0300=3" passes the conversion but
            ' fails the range test and becomes 0.
            If z = 0 Then
                Try
                    iMeasurementOnChannel(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iMeasurementOnChannel(0) < 0 Or iMeasurementOnChannel(0) > 2 Then Throw New Exception
                Catch ex As Exception
                    iMeasurementOnChannel(0) = 0
                End Try
            Else
                iMeasurementOnChannel(0) = 0
            End If

            CommandText = "G0301"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iMeasurementOnChannel(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iMeasurementOnChannel(1) < 0 Or iMeasurementOnChannel(1) > 2 Then Throw New Exception
                Catch ex As Exception
                    iMeasurementOnChannel(1) = 0
                End Try
            Else
                iMeasurementOnChannel(1) = 0
            End If

            CommandText = "G0302"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iMeasurementOnChannel(2) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iMeasurementOnChannel(2) < 0 Or iMeasurementOnChannel(2) > 2 Then Throw New Exception
                Catch ex As Exception
                    iMeasurementOnChannel(2) = 0
                End Try
            Else
                iMeasurementOnChannel(2) = 0
            End If

            CommandText = "G0303"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iMeasurementOnChannel(3) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iMeasurementOnChannel(3) < 0 Or iMeasurementOnChannel(3) > 2 Then Throw New Exception
                Catch ex As Exception
                    iMeasurementOnChannel(3) = 0
                End Try
            Else
                iMeasurementOnChannel(3) = 0
            End If
        Else
            ' A one-channel model measures on channel A only (C300.DeviceAndStartup.vb sets the selectors to 0).
            iMeasurementOnChannel(0) = 0
            ' On these models no read is made for the selectors, so no progress step is counted
            ' for them. All four are forced to 0 here rather than kept from an earlier load.
            iMeasurementOnChannel(1) = 0
            iMeasurementOnChannel(2) = 0
            iMeasurementOnChannel(3) = 0
        End If

        ' Two digits of mode (0 to 75) then two of range (0 to 11), as BWSendMeasurementSetup sends
        ' them. Mid returns what is there, so a short reply fails the conversion instead of throwing.
        CommandText = "G0400"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        ' Worked example: the reply "G0400=2703" gives Mid(7,2) "27" and Mid(9,2) "03", so mode 27
        ' and range 3. Mode and range sit in separate Try blocks, so a bad half clears only
        ' itself. A short reply "G0400=27" keeps mode 27 and sets the range to 0, because Mid
        ' returns "" for the missing characters.
        If z = 0 Then
            Try
                iModes(0) = Convert.ToByte(Mid(sLastString, 7, 2))
                If iModes(0) < 0 Or iModes(0) > 75 Then Throw New Exception
            Catch ex As Exception
                iModes(0) = 0
            End Try
            Try
                iRanges(0) = Convert.ToByte(Mid(sLastString, 9, 2))
                If iRanges(0) < 0 Or iRanges(0) > 11 Then Throw New Exception
            Catch ex As Exception
                iRanges(0) = 0
            End Try
        Else
            ' On a failed read both halves fall back together, to mode 0 and range 0.
            iModes(0) = 0
            iRanges(0) = 0
        End If

        CommandText = "G0401"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iModes(1) = Convert.ToByte(Mid(sLastString, 7, 2))
                If iModes(1) < 0 Or iModes(1) > 75 Then Throw New Exception
            Catch ex As Exception
                iModes(1) = 0
            End Try
            Try
                iRanges(1) = Convert.ToByte(Mid(sLastString, 9, 2))
                If iRanges(1) < 0 Or iRanges(1) > 11 Then Throw New Exception
            Catch ex As Exception
                iRanges(1) = 0
            End Try
        Else
            iModes(1) = 0
            iRanges(1) = 0
        End If

        CommandText = "G0402"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iModes(2) = Convert.ToByte(Mid(sLastString, 7, 2))
                If iModes(2) < 0 Or iModes(2) > 75 Then Throw New Exception
            Catch ex As Exception
                iModes(2) = 0
            End Try
            Try
                iRanges(2) = Convert.ToByte(Mid(sLastString, 9, 2))
                If iRanges(2) < 0 Or iRanges(2) > 11 Then Throw New Exception
            Catch ex As Exception
                iRanges(2) = 0
            End Try
        Else
            iModes(2) = 0
            iRanges(2) = 0
        End If

        CommandText = "G0403"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iModes(3) = Convert.ToByte(Mid(sLastString, 7, 2))
                If iModes(3) < 0 Or iModes(3) > 75 Then Throw New Exception
            Catch ex As Exception
                iModes(3) = 0
            End Try
            Try
                iRanges(3) = Convert.ToByte(Mid(sLastString, 9, 2))
                If iRanges(3) < 0 Or iRanges(3) > 11 Then Throw New Exception
            Catch ex As Exception
                iRanges(3) = 0
            End Try
        Else
            iModes(3) = 0
            iRanges(3) = 0
        End If

        ' This model list must match the compensation list in BWSendMeasurementSetup. Otherwise
        ' the read would ask for parameters that were never written, or skip ones that were.
        If iMeterModelNumber = 0 OrElse iMeterModelNumber = 1 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 6 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then
            CommandText = "G0A00"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            ' Up to two characters are read, so "G0A00=5" gives 5 and "G0A00=11" gives 11. The
            ' reply "G0A00=12" fails the range test and becomes 0.
            If z = 0 Then
                Try
                    iCompMode(0) = Convert.ToByte(Mid(sLastString, 7, 2))
                    If iCompMode(0) < 0 Or iCompMode(0) > 11 Then Throw New Exception
                Catch ex As Exception
                    iCompMode(0) = 0
                End Try
            Else
                iCompMode(0) = 0
            End If

            CommandText = "G0A01"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iCompMode(1) = Convert.ToByte(Mid(sLastString, 7, 2))
                    If iCompMode(1) < 0 Or iCompMode(1) > 11 Then Throw New Exception
                Catch ex As Exception
                    iCompMode(1) = 0
                End Try
            Else
                iCompMode(1) = 0
            End If

            CommandText = "G0A02"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iCompMode(2) = Convert.ToByte(Mid(sLastString, 7, 2))
                    If iCompMode(2) < 0 Or iCompMode(2) > 11 Then Throw New Exception
                Catch ex As Exception
                    iCompMode(2) = 0
                End Try
            Else
                iCompMode(2) = 0
            End If

            CommandText = "G0A03"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iCompMode(3) = Convert.ToByte(Mid(sLastString, 7, 2))
                    If iCompMode(3) < 0 Or iCompMode(3) > 11 Then Throw New Exception
                Catch ex As Exception
                    iCompMode(3) = 0
                End Try
            Else
                iCompMode(3) = 0
            End If

            CommandText = "G0B00"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                ' The whole reply, prefix included, goes to ConvertStringToDouble. No range check
                ' is applied, so whatever it returns is kept as the linear value.
                dCompLinearValue(0) = ConvertStringToDouble(sLastString)
            Else
                ' On a failed read the value falls back to 2, not 0. Every other field in this
                ' method falls back to 0.
                dCompLinearValue(0) = 2
            End If

            CommandText = "G0B01"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                dCompLinearValue(1) = ConvertStringToDouble(sLastString)
            Else
                dCompLinearValue(1) = 2
            End If

            CommandText = "G0B02"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                dCompLinearValue(2) = ConvertStringToDouble(sLastString)
            Else
                dCompLinearValue(2) = 2
            End If

            CommandText = "G0B03"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                dCompLinearValue(3) = ConvertStringToDouble(sLastString)
            Else
                dCompLinearValue(3) = 2
            End If
        End If

        CommandText = "G0500"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        ' Averaging modes are one character each. For example, "G0500=3" gives 3 and "G0500=5"
        ' gives 0, since anything above 4 is rejected.
        If z = 0 Then
            Try
                iAvgMode(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iAvgMode(0) < 0 Or iAvgMode(0) > 4 Then Throw New Exception
            Catch ex As Exception
                iAvgMode(0) = 0
            End Try
        Else
            iAvgMode(0) = 0
        End If

        CommandText = "G0501"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iAvgMode(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iAvgMode(1) < 0 Or iAvgMode(1) > 4 Then Throw New Exception
            Catch ex As Exception
                iAvgMode(1) = 0
            End Try
        Else
            iAvgMode(1) = 0
        End If

        CommandText = "G0502"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iAvgMode(2) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iAvgMode(2) < 0 Or iAvgMode(2) > 4 Then Throw New Exception
            Catch ex As Exception
                iAvgMode(2) = 0
            End Try
        Else
            iAvgMode(2) = 0
        End If

        CommandText = "G0503"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iAvgMode(3) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iAvgMode(3) < 0 Or iAvgMode(3) > 4 Then Throw New Exception
            Catch ex As Exception
                iAvgMode(3) = 0
            End Try
        Else
            iAvgMode(3) = 0
        End If

        CommandText = "G0E00"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        ' Display resolution uses the same one-digit, 0 to 4 rule as averaging. These four reads
        ' are the last steps on every model.
        If z = 0 Then
            Try
                iDisplayResolution(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iDisplayResolution(0) < 0 Or iDisplayResolution(0) > 4 Then Throw New Exception
            Catch ex As Exception
                iDisplayResolution(0) = 0
            End Try
        Else
            iDisplayResolution(0) = 0
        End If

        CommandText = "G0E01"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iDisplayResolution(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iDisplayResolution(1) < 0 Or iDisplayResolution(1) > 4 Then Throw New Exception
            Catch ex As Exception
                iDisplayResolution(1) = 0
            End Try
        Else
            iDisplayResolution(1) = 0
        End If

        CommandText = "G0E02"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iDisplayResolution(2) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iDisplayResolution(2) < 0 Or iDisplayResolution(2) > 4 Then Throw New Exception
            Catch ex As Exception
                iDisplayResolution(2) = 0
            End Try
        Else
            iDisplayResolution(2) = 0
        End If

        CommandText = "G0E03"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iDisplayResolution(3) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iDisplayResolution(3) < 0 Or iDisplayResolution(3) > 4 Then Throw New Exception
            Catch ex As Exception
                iDisplayResolution(3) = 0
            End Try
        Else
            iDisplayResolution(3) = 0
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and reads back what BWSendAnalogSetupData sends, into the fields
    ''' DisplayAnalogSetup shows. Min, mid and max carry a unit suffix: the unit comes from the min
    ''' reply and each value is divided by its factor, as the setpoint values are. A failed read or a
    ''' value out of range gives 0 (4 for the hold value, as in CheckAnalogSetupData). Steps: 20 for
    ''' outputs 1 and 2, plus 18 to 20 for outputs 3 and 4 on models 5, 1, 7, 2, 8 and 15 (38 to 40;
    ''' the mid value of outputs 3 and 4 is read only for types 1 and 2, as it is sent).
    ''' </summary>
    Private Sub BWLoadAnalogSetup()
        Dim z As Byte
        ' The steps counted here vary with the model and with the output types read further down.
        ' That is why the total is not a fixed number.
        Dim n As Byte = 0
        ' Signal codes run to 8 on model 5 and to 4 on the others, the last being the blank entry.
        Dim iMaxSignal As Integer = 4
        ' For example, the reply "G1A00=7" keeps signal 7 on model 5, but gives 0 on any other
        ' model because 7 is above 4 there.
        If iMeterModelNumber = 5 Then iMaxSignal = 8

        ' Set before the first read, as in the measurement load, and left set on return.
        DisMeasurementFlag = True

        ' Outputs 1 and 2 are read field by field in a fixed order: signal, error, type, range,
        ' min, mid, max, decade, hold type, hold value. The order matters in two places. The type
        ' must come before the mid step, which picks its command from it. The min must come before
        ' mid and max, which reuse its unit.
        CommandText = "G1A00"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iAoutSignal(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iAoutSignal(0) < 0 Or iAoutSignal(0) > iMaxSignal Then Throw New Exception
            Catch ex As Exception
                iAoutSignal(0) = 0
            End Try
        Else
            iAoutSignal(0) = 0
        End If

        CommandText = "G1A01"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iAoutSignal(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iAoutSignal(1) < 0 Or iAoutSignal(1) > iMaxSignal Then Throw New Exception
            Catch ex As Exception
                iAoutSignal(1) = 0
            End Try
        Else
            iAoutSignal(1) = 0
        End If

        CommandText = "G1D00"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                ' The error code is one digit from 0 to 2. The reply "G1D00=1" gives 1, and
                ' "G1D00=3" gives 0.
                bAoutErr(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If bAoutErr(0) < 0 Or bAoutErr(0) > 2 Then Throw New Exception
            Catch ex As Exception
                bAoutErr(0) = 0
            End Try
        Else
            bAoutErr(0) = 0
        End If

        CommandText = "G1D01"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                bAoutErr(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                If bAoutErr(1) < 0 Or bAoutErr(1) > 2 Then Throw New Exception
            Catch ex As Exception
                bAoutErr(1) = 0
            End Try
        Else
            bAoutErr(1) = 0
        End If

        CommandText = "G1B00"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                ' bAoutType(0) is read here, ahead of the mid step further down, which branches on
                ' its value to choose between G1F00 and G2100.
                bAoutType(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If bAoutType(0) < 0 Or bAoutType(0) > 3 Then Throw New Exception
            Catch ex As Exception
                bAoutType(0) = 0
            End Try
        Else
            bAoutType(0) = 0
        End If

        CommandText = "G1B01"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                bAoutType(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                If bAoutType(1) < 0 Or bAoutType(1) > 3 Then Throw New Exception
            Catch ex As Exception
                bAoutType(1) = 0
            End Try
        Else
            bAoutType(1) = 0
        End If

        CommandText = "G1C00"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                ' The range is a single digit, 0 or 1. Any other digit, or a short reply, falls
                ' back to 0.
                bAoutRange(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If bAoutRange(0) < 0 Or bAoutRange(0) > 1 Then Throw New Exception
            Catch ex As Exception
                bAoutRange(0) = 0
            End Try
        Else
            bAoutRange(0) = 0
        End If

        CommandText = "G1C01"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                bAoutRange(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                If bAoutRange(1) < 0 Or bAoutRange(1) > 1 Then Throw New Exception
            Catch ex As Exception
                bAoutRange(1) = 0
            End Try
        Else
            bAoutRange(1) = 0
        End If

        CommandText = "G1E00"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            ' The unit for the whole output comes from this reply. BWCheckUnitForSPValue picks a
            ' unit index from the reply text, and the value is divided by unitValue at that index.
            ' Mid and max below reuse iAoutUnit(0). If this read fails, dAoutMin(0) becomes 0 but
            ' iAoutUnit(0) keeps its earlier index, and the later divisions use that older unit.
            dAoutMin(0) = ConvertStringToDouble(sLastString)
            iAoutUnit(0) = BWCheckUnitForSPValue(sLastString)
            dAoutMin(0) = dAoutMin(0) / unitValue(iAoutUnit(0))
        Else
            dAoutMin(0) = 0
        End If

        CommandText = "G1E01"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            ' This is the same scheme for output 2, whose unit is stored in iAoutUnit(1) for its
            ' own mid and max.
            dAoutMin(1) = ConvertStringToDouble(sLastString)
            iAoutUnit(1) = BWCheckUnitForSPValue(sLastString)
            dAoutMin(1) = dAoutMin(1) / unitValue(iAoutUnit(1))
        Else
            dAoutMin(1) = 0
        End If

        ' For outputs 1 and 2 exactly one mid read is always made. Type 1 reads G1F00, and any
        ' other type, including 0 and 3, reads G2100. Both results are divided by the unit taken
        ' from the min reply.
        If bAoutType(0) = 1 Then
            CommandText = "G1F00"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                dAoutMid(0) = ConvertStringToDouble(sLastString)
                dAoutMid(0) = dAoutMid(0) / unitValue(iAoutUnit(0))
            Else
                dAoutMid(0) = 0
            End If
        Else
            CommandText = "G2100"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                dAoutMid(0) = ConvertStringToDouble(sLastString)
                dAoutMid(0) = dAoutMid(0) / unitValue(iAoutUnit(0))
            Else
                dAoutMid(0) = 0
            End If
        End If

        ' This is the same branch for output 2: type 1 uses G1F01, and every other type uses
        ' G2101.
        If bAoutType(1) = 1 Then
            CommandText = "G1F01"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                dAoutMid(1) = ConvertStringToDouble(sLastString)
                dAoutMid(1) = dAoutMid(1) / unitValue(iAoutUnit(1))
            Else
                dAoutMid(1) = 0
            End If
        Else
            CommandText = "G2101"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                dAoutMid(1) = ConvertStringToDouble(sLastString)
                dAoutMid(1) = dAoutMid(1) / unitValue(iAoutUnit(1))
            Else
                dAoutMid(1) = 0
            End If
        End If

        CommandText = "G2000"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            ' The max is divided by the same unit as the min. For example, if
            ' unitValue(iAoutUnit(0)) were 1000, a parsed value of 2500 would be stored as 2.5.
            dAoutMax(0) = ConvertStringToDouble(sLastString)
            dAoutMax(0) = dAoutMax(0) / unitValue(iAoutUnit(0))
        Else
            dAoutMax(0) = 0
        End If

        CommandText = "G2001"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            dAoutMax(1) = ConvertStringToDouble(sLastString)
            dAoutMax(1) = dAoutMax(1) / unitValue(iAoutUnit(1))
        Else
            dAoutMax(1) = 0
        End If

        CommandText = "G2200"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                ' The decade code is one digit from 0 to 3. It is not scaled by the unit.
                bAoutDecade(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If bAoutDecade(0) < 0 Or bAoutDecade(0) > 3 Then Throw New Exception
            Catch ex As Exception
                bAoutDecade(0) = 0
            End Try
        Else
            bAoutDecade(0) = 0
        End If

        CommandText = "G2201"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                bAoutDecade(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                If bAoutDecade(1) < 0 Or bAoutDecade(1) > 3 Then Throw New Exception
            Catch ex As Exception
                bAoutDecade(1) = 0
            End Try
        Else
            bAoutDecade(1) = 0
        End If

        CommandText = "G2300"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                ' The hold type is a single digit, 0 or 1. It is read before the hold value but
                ' does not change how that value is parsed.
                bAoutHoldType(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If bAoutHoldType(0) < 0 Or bAoutHoldType(0) > 1 Then Throw New Exception
            Catch ex As Exception
                bAoutHoldType(0) = 0
            End Try
        Else
            bAoutHoldType(0) = 0
        End If

        CommandText = "G2301"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                bAoutHoldType(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                If bAoutHoldType(1) < 0 Or bAoutHoldType(1) > 1 Then Throw New Exception
            Catch ex As Exception
                bAoutHoldType(1) = 0
            End Try
        Else
            bAoutHoldType(1) = 0
        End If

        CommandText = "G2400"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            ' The hold value is taken from ConvertStringToDouble as it is. It is not divided by a
            ' unit and has no range check. On a failed read it falls back to 4.
            dAoutHoldOnFixedValue(0) = ConvertStringToDouble(sLastString)
        Else
            dAoutHoldOnFixedValue(0) = 4
        End If

        CommandText = "G2401"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            dAoutHoldOnFixedValue(1) = ConvertStringToDouble(sLastString)
        Else
            dAoutHoldOnFixedValue(1) = 4
        End If

        ' Outputs 3 and 4 exist only on these models. Unlike the measurement lists, model 5 is
        ' included here. Their reads follow the same field order as outputs 1 and 2, so the unit
        ' and type dependencies hold again.
        If iMeterModelNumber = 5 OrElse iMeterModelNumber = 1 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 15 Then
            CommandText = "G1A02"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iAoutSignal(2) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iAoutSignal(2) < 0 Or iAoutSignal(2) > iMaxSignal Then Throw New Exception
                Catch ex As Exception
                    iAoutSignal(2) = 0
                End Try
            Else
                iAoutSignal(2) = 0
            End If

            CommandText = "G1A03"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iAoutSignal(3) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iAoutSignal(3) < 0 Or iAoutSignal(3) > iMaxSignal Then Throw New Exception
                Catch ex As Exception
                    iAoutSignal(3) = 0
                End Try
            Else
                iAoutSignal(3) = 0
            End If

            CommandText = "G1D02"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    bAoutErr(2) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If bAoutErr(2) < 0 Or bAoutErr(2) > 2 Then Throw New Exception
                Catch ex As Exception
                    bAoutErr(2) = 0
                End Try
            Else
                bAoutErr(2) = 0
            End If

            CommandText = "G1D03"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    bAoutErr(3) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If bAoutErr(3) < 0 Or bAoutErr(3) > 2 Then Throw New Exception
                Catch ex As Exception
                    bAoutErr(3) = 0
                End Try
            Else
                bAoutErr(3) = 0
            End If

            CommandText = "G1B02"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    ' The types of outputs 3 and 4 are read here, before their mid steps, which
                    ' branch on them.
                    bAoutType(2) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If bAoutType(2) < 0 Or bAoutType(2) > 3 Then Throw New Exception
                Catch ex As Exception
                    bAoutType(2) = 0
                End Try
            Else
                bAoutType(2) = 0
            End If

            CommandText = "G1B03"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    bAoutType(3) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If bAoutType(3) < 0 Or bAoutType(3) > 3 Then Throw New Exception
                Catch ex As Exception
                    bAoutType(3) = 0
                End Try
            Else
                bAoutType(3) = 0
            End If

            CommandText = "G1C02"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    bAoutRange(2) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If bAoutRange(2) < 0 Or bAoutRange(2) > 1 Then Throw New Exception
                Catch ex As Exception
                    bAoutRange(2) = 0
                End Try
            Else
                bAoutRange(2) = 0
            End If

            CommandText = "G1C03"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    bAoutRange(3) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If bAoutRange(3) < 0 Or bAoutRange(3) > 1 Then Throw New Exception
                Catch ex As Exception
                    bAoutRange(3) = 0
                End Try
            Else
                bAoutRange(3) = 0
            End If

            CommandText = "G1E02"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                ' As for outputs 1 and 2, the min reply sets iAoutUnit(2), and the mid and max of
                ' output 3 are divided by it.
                dAoutMin(2) = ConvertStringToDouble(sLastString)
                iAoutUnit(2) = BWCheckUnitForSPValue(sLastString)
                dAoutMin(2) = dAoutMin(2) / unitValue(iAoutUnit(2))
            Else
                dAoutMin(2) = 0
            End If

            CommandText = "G1E03"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                dAoutMin(3) = ConvertStringToDouble(sLastString)
                iAoutUnit(3) = BWCheckUnitForSPValue(sLastString)
                dAoutMin(3) = dAoutMin(3) / unitValue(iAoutUnit(3))
            Else
                dAoutMin(3) = 0
            End If

            ' For outputs 3 and 4 only type 1 (G1F02) and type 2 (G2102) read a mid value. For any
            ' other type nothing is read, no progress step is counted, and dAoutMid(2) keeps
            ' whatever it held before. This is where the step count drops from 40 to 38.
            If bAoutType(2) = 1 Then
                CommandText = "G1F02"
                z = GetParameterNew()
                n += 1 : BWSendMode.ReportProgress(n)
                If z = 0 Then
                    dAoutMid(2) = ConvertStringToDouble(sLastString)
                    dAoutMid(2) = dAoutMid(2) / unitValue(iAoutUnit(2))
                Else
                    dAoutMid(2) = 0
                End If
            ElseIf bAoutType(2) = 2 Then
                CommandText = "G2102"
                z = GetParameterNew()
                n += 1 : BWSendMode.ReportProgress(n)
                If z = 0 Then
                    dAoutMid(2) = ConvertStringToDouble(sLastString)
                    dAoutMid(2) = dAoutMid(2) / unitValue(iAoutUnit(2))
                Else
                    dAoutMid(2) = 0
                End If
            End If

            If bAoutType(3) = 1 Then
                CommandText = "G1F03"
                z = GetParameterNew()
                n += 1 : BWSendMode.ReportProgress(n)
                If z = 0 Then
                    dAoutMid(3) = ConvertStringToDouble(sLastString)
                    dAoutMid(3) = dAoutMid(3) / unitValue(iAoutUnit(3))
                Else
                    dAoutMid(3) = 0
                End If
            ElseIf bAoutType(3) = 2 Then
                CommandText = "G2103"
                z = GetParameterNew()
                n += 1 : BWSendMode.ReportProgress(n)
                If z = 0 Then
                    dAoutMid(3) = ConvertStringToDouble(sLastString)
                    dAoutMid(3) = dAoutMid(3) / unitValue(iAoutUnit(3))
                Else
                    dAoutMid(3) = 0
                End If
            End If

            CommandText = "G2002"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                ' The max of output 3 uses iAoutUnit(2), which was set from the G1E02 reply a few
                ' steps earlier.
                dAoutMax(2) = ConvertStringToDouble(sLastString)
                dAoutMax(2) = dAoutMax(2) / unitValue(iAoutUnit(2))
            Else
                dAoutMax(2) = 0
            End If

            CommandText = "G2003"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                dAoutMax(3) = ConvertStringToDouble(sLastString)
                dAoutMax(3) = dAoutMax(3) / unitValue(iAoutUnit(3))
            Else
                dAoutMax(3) = 0
            End If

            CommandText = "G2202"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    bAoutDecade(2) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If bAoutDecade(2) < 0 Or bAoutDecade(2) > 3 Then Throw New Exception
                Catch ex As Exception
                    bAoutDecade(2) = 0
                End Try
            Else
                bAoutDecade(2) = 0
            End If

            CommandText = "G2203"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    bAoutDecade(3) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If bAoutDecade(3) < 0 Or bAoutDecade(3) > 3 Then Throw New Exception
                Catch ex As Exception
                    bAoutDecade(3) = 0
                End Try
            Else
                bAoutDecade(3) = 0
            End If

            CommandText = "G2302"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    bAoutHoldType(2) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If bAoutHoldType(2) < 0 Or bAoutHoldType(2) > 1 Then Throw New Exception
                Catch ex As Exception
                    bAoutHoldType(2) = 0
                End Try
            Else
                bAoutHoldType(2) = 0
            End If

            CommandText = "G2303"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    bAoutHoldType(3) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If bAoutHoldType(3) < 0 Or bAoutHoldType(3) > 1 Then Throw New Exception
                Catch ex As Exception
                    bAoutHoldType(3) = 0
                End Try
            Else
                bAoutHoldType(3) = 0
            End If

            CommandText = "G2402"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                ' As for outputs 1 and 2, the hold value is taken as parsed, without unit or range
                ' check, and a failed read gives 4.
                dAoutHoldOnFixedValue(2) = ConvertStringToDouble(sLastString)
            Else
                dAoutHoldOnFixedValue(2) = 4
            End If

            CommandText = "G2403"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                dAoutHoldOnFixedValue(3) = ConvertStringToDouble(sLastString)
            Else
                dAoutHoldOnFixedValue(3) = 4
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and reads back what BWSendRelaySetupData sends, in the same order,
    ''' into the fields DisplayRelaySetup shows. The send writes a whole-number hysteresis as two
    ''' digits (iRHysterFlag 0) and a decimal one with "f4" (iRHysterFlag 1), so a decimal point in
    ''' the reply sets the flag and the value goes to iRHysterDecimal. A failed read or a value out of
    ''' range gives 0. Steps: 16, or 24 on models 1, 2, 7, 8 and 15 (relays 5 and 6).
    ''' </summary>
    Private Sub BWLoadRelaySetup()
        Dim z As Byte
        ' The step count for the relay load does not depend on any value read. Only the model
        ' decides between the two totals.
        Dim n As Byte = 0

        CommandText = "G1700"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                ' The delay is read as up to three characters. "G1700=045" gives "045" and thus
                ' 45, and Convert.ToInt16 accepts the leading zero. A shorter reply such as
                ' "G1700=5" still parses, because Mid returns only the characters that are there.
                iRDelay(0) = Convert.ToInt16(Mid(sLastString, 7, 3))
                If iRDelay(0) < 0 Or iRDelay(0) > 999 Then Throw New Exception
            Catch ex As Exception
                iRDelay(0) = 0
            End Try
        Else
            iRDelay(0) = 0
        End If

        CommandText = "G1701"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iRDelay(1) = Convert.ToInt16(Mid(sLastString, 7, 3))
                If iRDelay(1) < 0 Or iRDelay(1) > 999 Then Throw New Exception
            Catch ex As Exception
                iRDelay(1) = 0
            End Try
        Else
            iRDelay(1) = 0
        End If

        CommandText = "G1702"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iRDelay(2) = Convert.ToInt16(Mid(sLastString, 7, 3))
                If iRDelay(2) < 0 Or iRDelay(2) > 999 Then Throw New Exception
            Catch ex As Exception
                iRDelay(2) = 0
            End Try
        Else
            iRDelay(2) = 0
        End If

        CommandText = "G1703"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iRDelay(3) = Convert.ToInt16(Mid(sLastString, 7, 3))
                If iRDelay(3) < 0 Or iRDelay(3) > 999 Then Throw New Exception
            Catch ex As Exception
                iRDelay(3) = 0
            End Try
        Else
            iRDelay(3) = 0
        End If

        CommandText = "G1800"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        ' The test looks at the text after "G1800=". A point anywhere there selects the decimal
        ' form. For example, "G1800=0.2500" sets the flag to 1 and fills iRHysterDecimal(0), while
        ' "G1800=05" sets it to 0 and fills iRHyster(0) with 5. Only the field for the chosen form
        ' is written; the other keeps its earlier value.
        If z = 0 AndAlso InStr(Mid(sLastString, 7), ".") <> 0 Then
            iRHysterFlag(0) = 1
            ' The whole reply, prefix included, goes to ConvertStringToDouble. The decimal value
            ' has no range check.
            iRHysterDecimal(0) = ConvertStringToDouble(sLastString)
        ElseIf z = 0 Then
            iRHysterFlag(0) = 0
            Try
                ' Two characters are converted. A non-digit makes Convert.ToByte throw, and the
                ' Catch sets 0, while the flag stays at 0.
                iRHyster(0) = Convert.ToByte(Mid(sLastString, 7, 2))
                If iRHyster(0) < 0 Or iRHyster(0) > 100 Then Throw New Exception
            Catch ex As Exception
                iRHyster(0) = 0
            End Try
        Else
            ' On a failed read the flag is also cleared, so the whole-number field, now 0, is the
            ' one in force.
            iRHysterFlag(0) = 0
            iRHyster(0) = 0
        End If

        CommandText = "G1801"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 AndAlso InStr(Mid(sLastString, 7), ".") <> 0 Then
            iRHysterFlag(1) = 1
            iRHysterDecimal(1) = ConvertStringToDouble(sLastString)
        ElseIf z = 0 Then
            iRHysterFlag(1) = 0
            Try
                iRHyster(1) = Convert.ToByte(Mid(sLastString, 7, 2))
                If iRHyster(1) < 0 Or iRHyster(1) > 100 Then Throw New Exception
            Catch ex As Exception
                iRHyster(1) = 0
            End Try
        Else
            iRHysterFlag(1) = 0
            iRHyster(1) = 0
        End If

        CommandText = "G1802"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 AndAlso InStr(Mid(sLastString, 7), ".") <> 0 Then
            iRHysterFlag(2) = 1
            iRHysterDecimal(2) = ConvertStringToDouble(sLastString)
        ElseIf z = 0 Then
            iRHysterFlag(2) = 0
            Try
                iRHyster(2) = Convert.ToByte(Mid(sLastString, 7, 2))
                If iRHyster(2) < 0 Or iRHyster(2) > 100 Then Throw New Exception
            Catch ex As Exception
                iRHyster(2) = 0
            End Try
        Else
            iRHysterFlag(2) = 0
            iRHyster(2) = 0
        End If

        CommandText = "G1803"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 AndAlso InStr(Mid(sLastString, 7), ".") <> 0 Then
            iRHysterFlag(3) = 1
            iRHysterDecimal(3) = ConvertStringToDouble(sLastString)
        ElseIf z = 0 Then
            iRHysterFlag(3) = 0
            Try
                iRHyster(3) = Convert.ToByte(Mid(sLastString, 7, 2))
                If iRHyster(3) < 0 Or iRHyster(3) > 100 Then Throw New Exception
            Catch ex As Exception
                iRHyster(3) = 0
            End Try
        Else
            iRHysterFlag(3) = 0
            iRHyster(3) = 0
        End If

        CommandText = "G1900"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                ' The normal state is a single digit, 0 or 1. The four relays are read as G1900 to
                ' G1903 into indexes 0 to 3.
                iRNormal(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iRNormal(0) < 0 Or iRNormal(0) > 1 Then Throw New Exception
            Catch ex As Exception
                iRNormal(0) = 0
            End Try
        Else
            iRNormal(0) = 0
        End If

        CommandText = "G1901"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iRNormal(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iRNormal(1) < 0 Or iRNormal(1) > 1 Then Throw New Exception
            Catch ex As Exception
                iRNormal(1) = 0
            End Try
        Else
            iRNormal(1) = 0
        End If

        CommandText = "G1902"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iRNormal(2) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iRNormal(2) < 0 Or iRNormal(2) > 1 Then Throw New Exception
            Catch ex As Exception
                iRNormal(2) = 0
            End Try
        Else
            iRNormal(2) = 0
        End If

        CommandText = "G1903"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iRNormal(3) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iRNormal(3) < 0 Or iRNormal(3) > 1 Then Throw New Exception
            Catch ex As Exception
                iRNormal(3) = 0
            End Try
        Else
            iRNormal(3) = 0
        End If

        CommandText = "G7200"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                ' The relay hold setting comes from the G72xx commands and accepts 0 to 2.
                ' Out-of-range digits and short replies give 0.
                iRelayHold(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iRelayHold(0) < 0 Or iRelayHold(0) > 2 Then Throw New Exception
            Catch ex As Exception
                iRelayHold(0) = 0
            End Try
        Else
            iRelayHold(0) = 0
        End If

        CommandText = "G7201"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iRelayHold(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iRelayHold(1) < 0 Or iRelayHold(1) > 2 Then Throw New Exception
            Catch ex As Exception
                iRelayHold(1) = 0
            End Try
        Else
            iRelayHold(1) = 0
        End If

        CommandText = "G7202"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iRelayHold(2) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iRelayHold(2) < 0 Or iRelayHold(2) > 2 Then Throw New Exception
            Catch ex As Exception
                iRelayHold(2) = 0
            End Try
        Else
            iRelayHold(2) = 0
        End If

        CommandText = "G7203"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iRelayHold(3) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iRelayHold(3) < 0 Or iRelayHold(3) > 2 Then Throw New Exception
            Catch ex As Exception
                iRelayHold(3) = 0
            End Try
        Else
            iRelayHold(3) = 0
        End If

        ' Relays 5 and 6 are read only after every group for relays 1 to 4 is done. Their eight
        ' steps come last, as 17 to 24. Each field uses the same parsing rules as for the first
        ' four relays.
        If iMeterModelNumber = 1 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 15 Then
            CommandText = "G1704"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iRDelay(4) = Convert.ToInt16(Mid(sLastString, 7, 3))
                    If iRDelay(4) < 0 Or iRDelay(4) > 999 Then Throw New Exception
                Catch ex As Exception
                    iRDelay(4) = 0
                End Try
            Else
                iRDelay(4) = 0
            End If

            CommandText = "G1705"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iRDelay(5) = Convert.ToInt16(Mid(sLastString, 7, 3))
                    If iRDelay(5) < 0 Or iRDelay(5) > 999 Then Throw New Exception
                Catch ex As Exception
                    iRDelay(5) = 0
                End Try
            Else
                iRDelay(5) = 0
            End If

            CommandText = "G1804"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            ' For relay 5 the same point test chooses between the decimal and the whole-number
            ' hysteresis, and only the chosen field is updated.
            If z = 0 AndAlso InStr(Mid(sLastString, 7), ".") <> 0 Then
                iRHysterFlag(4) = 1
                iRHysterDecimal(4) = ConvertStringToDouble(sLastString)
            ElseIf z = 0 Then
                iRHysterFlag(4) = 0
                Try
                    iRHyster(4) = Convert.ToByte(Mid(sLastString, 7, 2))
                    If iRHyster(4) < 0 Or iRHyster(4) > 100 Then Throw New Exception
                Catch ex As Exception
                    iRHyster(4) = 0
                End Try
            Else
                iRHysterFlag(4) = 0
                iRHyster(4) = 0
            End If

            CommandText = "G1805"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 AndAlso InStr(Mid(sLastString, 7), ".") <> 0 Then
                iRHysterFlag(5) = 1
                iRHysterDecimal(5) = ConvertStringToDouble(sLastString)
            ElseIf z = 0 Then
                iRHysterFlag(5) = 0
                Try
                    iRHyster(5) = Convert.ToByte(Mid(sLastString, 7, 2))
                    If iRHyster(5) < 0 Or iRHyster(5) > 100 Then Throw New Exception
                Catch ex As Exception
                    iRHyster(5) = 0
                End Try
            Else
                iRHysterFlag(5) = 0
                iRHyster(5) = 0
            End If

            CommandText = "G1904"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iRNormal(4) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iRNormal(4) < 0 Or iRNormal(4) > 1 Then Throw New Exception
                Catch ex As Exception
                    iRNormal(4) = 0
                End Try
            Else
                iRNormal(4) = 0
            End If

            CommandText = "G1905"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iRNormal(5) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iRNormal(5) < 0 Or iRNormal(5) > 1 Then Throw New Exception
                Catch ex As Exception
                    iRNormal(5) = 0
                End Try
            Else
                iRNormal(5) = 0
            End If

            CommandText = "G7204"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iRelayHold(4) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iRelayHold(4) < 0 Or iRelayHold(4) > 2 Then Throw New Exception
                Catch ex As Exception
                    iRelayHold(4) = 0
                End Try
            Else
                iRelayHold(4) = 0
            End If

            CommandText = "G7205"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iRelayHold(5) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iRelayHold(5) < 0 Or iRelayHold(5) > 2 Then Throw New Exception
                Catch ex As Exception
                    iRelayHold(5) = 0
                End Try
            Else
                iRelayHold(5) = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and reads back what BWSendSetpointSetupData sends, in the same
    ''' order, into the fields DisplaySetpointSetup shows. The second value (15xx) is read only for
    ''' types 3 and 4, as it is sent, and takes the unit of the first value. A failed read or a
    ''' value out of range gives 0. Returns the step count for BWGetMeterStatus: 20 to 24 for
    ''' setpoints 1 to 4, 30 to 36 with setpoints 5 and 6 (models 1, 2, 7, 8, 15), 40 to 48 with
    ''' setpoints 7 and 8 (model 5).
    ''' </summary>
    Private Function BWLoadSetpointSetup() As Byte
        Dim z As Byte
        ' The count is returned to the caller, so it must reflect every read actually made,
        ' including the optional second values.
        Dim n As Byte = 0
        ' Signal codes run to 8 on model 5 (F2SPSIGNAL) and to 4 on the others (SPSIGNAL). Types run
        ' to 7 (SPTYPE), but the type lists of models 4 and 5 end at 5. Relays run to 6 (SPRELAY).
        Dim iMaxSignal As Integer = 4
        ' Worked values: on model 4 a signal may be 0 to 4 and a type 0 to 5, on model 5 0 to 8
        ' and 0 to 5, and on every other model 0 to 4 and 0 to 7. For example, the reply "G1200=6"
        ' keeps type 6 on model 0 but gives 0 on model 4 or 5.
        Dim iMaxType As Integer = 7
        If iMeterModelNumber = 5 Then iMaxSignal = 8
        If iMeterModelNumber = 4 OrElse iMeterModelNumber = 5 Then iMaxType = 5

        ' Setpoints 1 to 4 are read in groups of four: signals, types, relays, ignore-over flags,
        ' first values, then the optional second values. The types must be read before the 15xx
        ' section, because they decide which second values are requested.
        CommandText = "G1100"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iSpSignal(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iSpSignal(0) < 0 Or iSpSignal(0) > iMaxSignal Then Throw New Exception
            Catch ex As Exception
                iSpSignal(0) = 0
            End Try
        Else
            iSpSignal(0) = 0
        End If

        CommandText = "G1101"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iSpSignal(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iSpSignal(1) < 0 Or iSpSignal(1) > iMaxSignal Then Throw New Exception
            Catch ex As Exception
                iSpSignal(1) = 0
            End Try
        Else
            iSpSignal(1) = 0
        End If

        CommandText = "G1102"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iSpSignal(2) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iSpSignal(2) < 0 Or iSpSignal(2) > iMaxSignal Then Throw New Exception
            Catch ex As Exception
                iSpSignal(2) = 0
            End Try
        Else
            iSpSignal(2) = 0
        End If

        CommandText = "G1103"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iSpSignal(3) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iSpSignal(3) < 0 Or iSpSignal(3) > iMaxSignal Then Throw New Exception
            Catch ex As Exception
                iSpSignal(3) = 0
            End Try
        Else
            iSpSignal(3) = 0
        End If

        CommandText = "G1200"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                ' Each type is checked against iMaxType, fixed above from the model. A type
                ' rejected here becomes 0, and 0 then causes the second-value read for that
                ' setpoint to be skipped.
                iSpType(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iSpType(0) < 0 Or iSpType(0) > iMaxType Then Throw New Exception
            Catch ex As Exception
                iSpType(0) = 0
            End Try
        Else
            iSpType(0) = 0
        End If

        CommandText = "G1201"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iSpType(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iSpType(1) < 0 Or iSpType(1) > iMaxType Then Throw New Exception
            Catch ex As Exception
                iSpType(1) = 0
            End Try
        Else
            iSpType(1) = 0
        End If

        CommandText = "G1202"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iSpType(2) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iSpType(2) < 0 Or iSpType(2) > iMaxType Then Throw New Exception
            Catch ex As Exception
                iSpType(2) = 0
            End Try
        Else
            iSpType(2) = 0
        End If

        CommandText = "G1203"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iSpType(3) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iSpType(3) < 0 Or iSpType(3) > iMaxType Then Throw New Exception
            Catch ex As Exception
                iSpType(3) = 0
            End Try
        Else
            iSpType(3) = 0
        End If

        CommandText = "G1300"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                ' The relay number may be 0 to 6 on every model. The limit does not change with
                ' the relay count of the model.
                iSpRelay(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iSpRelay(0) < 0 Or iSpRelay(0) > 6 Then Throw New Exception
            Catch ex As Exception
                iSpRelay(0) = 0
            End Try
        Else
            iSpRelay(0) = 0
        End If

        CommandText = "G1301"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iSpRelay(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iSpRelay(1) < 0 Or iSpRelay(1) > 6 Then Throw New Exception
            Catch ex As Exception
                iSpRelay(1) = 0
            End Try
        Else
            iSpRelay(1) = 0
        End If

        CommandText = "G1302"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iSpRelay(2) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iSpRelay(2) < 0 Or iSpRelay(2) > 6 Then Throw New Exception
            Catch ex As Exception
                iSpRelay(2) = 0
            End Try
        Else
            iSpRelay(2) = 0
        End If

        CommandText = "G1303"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                iSpRelay(3) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iSpRelay(3) < 0 Or iSpRelay(3) > 6 Then Throw New Exception
            Catch ex As Exception
                iSpRelay(3) = 0
            End Try
        Else
            iSpRelay(3) = 0
        End If

        CommandText = "G1600"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                ' The ignore-over flag is a single digit, 0 or 1.
                bSpIgnorOver(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If bSpIgnorOver(0) < 0 Or bSpIgnorOver(0) > 1 Then Throw New Exception
            Catch ex As Exception
                bSpIgnorOver(0) = 0
            End Try
        Else
            bSpIgnorOver(0) = 0
        End If

        CommandText = "G1601"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                bSpIgnorOver(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                If bSpIgnorOver(1) < 0 Or bSpIgnorOver(1) > 1 Then Throw New Exception
            Catch ex As Exception
                bSpIgnorOver(1) = 0
            End Try
        Else
            bSpIgnorOver(1) = 0
        End If

        CommandText = "G1602"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                bSpIgnorOver(2) = Convert.ToByte(Mid(sLastString, 7, 1))
                If bSpIgnorOver(2) < 0 Or bSpIgnorOver(2) > 1 Then Throw New Exception
            Catch ex As Exception
                bSpIgnorOver(2) = 0
            End Try
        Else
            bSpIgnorOver(2) = 0
        End If

        CommandText = "G1603"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                bSpIgnorOver(3) = Convert.ToByte(Mid(sLastString, 7, 1))
                If bSpIgnorOver(3) < 0 Or bSpIgnorOver(3) > 1 Then Throw New Exception
            Catch ex As Exception
                bSpIgnorOver(3) = 0
            End Try
        Else
            bSpIgnorOver(3) = 0
        End If

        CommandText = "G1400"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            ' Each first value sets the unit of its setpoint. BWCheckUnitForSPValue returns an
            ' index from the reply text, and the parsed number is divided by unitValue at that
            ' index. On a failed read the value becomes 0 and iSpUnit(0) keeps its earlier index.
            dSpValue(0) = ConvertStringToDouble(sLastString)
            iSpUnit(0) = BWCheckUnitForSPValue(sLastString)
            dSpValue(0) = dSpValue(0) / unitValue(iSpUnit(0))
        Else
            dSpValue(0) = 0
        End If

        CommandText = "G1401"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            dSpValue(1) = ConvertStringToDouble(sLastString)
            iSpUnit(1) = BWCheckUnitForSPValue(sLastString)
            dSpValue(1) = dSpValue(1) / unitValue(iSpUnit(1))
        Else
            dSpValue(1) = 0
        End If

        CommandText = "G1402"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            dSpValue(2) = ConvertStringToDouble(sLastString)
            iSpUnit(2) = BWCheckUnitForSPValue(sLastString)
            dSpValue(2) = dSpValue(2) / unitValue(iSpUnit(2))
        Else
            dSpValue(2) = 0
        End If

        CommandText = "G1403"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            dSpValue(3) = ConvertStringToDouble(sLastString)
            iSpUnit(3) = BWCheckUnitForSPValue(sLastString)
            dSpValue(3) = dSpValue(3) / unitValue(iSpUnit(3))
        Else
            dSpValue(3) = 0
        End If

        ' A second value exists only for types 3 and 4. It is read from G1500 and divided by
        ' iSpUnit(0), so it always shares the unit of the first value. For any other type no read
        ' is made, no step is counted, and dSpValue_2(0) keeps its earlier value.
        If iSpType(0) = 3 Or iSpType(0) = 4 Then
            CommandText = "G1500"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                dSpValue_2(0) = ConvertStringToDouble(sLastString)
                dSpValue_2(0) = dSpValue_2(0) / unitValue(iSpUnit(0))
            Else
                dSpValue_2(0) = 0
            End If
        End If

        If iSpType(1) = 3 Or iSpType(1) = 4 Then
            CommandText = "G1501"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                dSpValue_2(1) = ConvertStringToDouble(sLastString)
                dSpValue_2(1) = dSpValue_2(1) / unitValue(iSpUnit(1))
            Else
                dSpValue_2(1) = 0
            End If
        End If

        If iSpType(2) = 3 Or iSpType(2) = 4 Then
            CommandText = "G1502"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                dSpValue_2(2) = ConvertStringToDouble(sLastString)
                dSpValue_2(2) = dSpValue_2(2) / unitValue(iSpUnit(2))
            Else
                dSpValue_2(2) = 0
            End If
        End If

        If iSpType(3) = 3 Or iSpType(3) = 4 Then
            CommandText = "G1503"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                dSpValue_2(3) = ConvertStringToDouble(sLastString)
                dSpValue_2(3) = dSpValue_2(3) / unitValue(iSpUnit(3))
            Else
                dSpValue_2(3) = 0
            End If
        End If

        ' Setpoints 5 and 6 are read on these models, including model 5. Model 5 then also passes
        ' through the next block, so it reads all eight setpoints. The fields follow the same
        ' order as for setpoints 1 to 4.
        If iMeterModelNumber = 1 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 5 OrElse iMeterModelNumber = 15 Then
            CommandText = "G1104"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iSpSignal(4) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iSpSignal(4) < 0 Or iSpSignal(4) > iMaxSignal Then Throw New Exception
                Catch ex As Exception
                    iSpSignal(4) = 0
                End Try
            Else
                iSpSignal(4) = 0
            End If

            CommandText = "G1105"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iSpSignal(5) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iSpSignal(5) < 0 Or iSpSignal(5) > iMaxSignal Then Throw New Exception
                Catch ex As Exception
                    iSpSignal(5) = 0
                End Try
            Else
                iSpSignal(5) = 0
            End If

            CommandText = "G1204"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iSpType(4) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iSpType(4) < 0 Or iSpType(4) > iMaxType Then Throw New Exception
                Catch ex As Exception
                    iSpType(4) = 0
                End Try
            Else
                iSpType(4) = 0
            End If

            CommandText = "G1205"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iSpType(5) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iSpType(5) < 0 Or iSpType(5) > iMaxType Then Throw New Exception
                Catch ex As Exception
                    iSpType(5) = 0
                End Try
            Else
                iSpType(5) = 0
            End If

            CommandText = "G1304"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iSpRelay(4) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iSpRelay(4) < 0 Or iSpRelay(4) > 6 Then Throw New Exception
                Catch ex As Exception
                    iSpRelay(4) = 0
                End Try
            Else
                iSpRelay(4) = 0
            End If

            CommandText = "G1305"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iSpRelay(5) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iSpRelay(5) < 0 Or iSpRelay(5) > 6 Then Throw New Exception
                Catch ex As Exception
                    iSpRelay(5) = 0
                End Try
            Else
                iSpRelay(5) = 0
            End If

            CommandText = "G1604"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    bSpIgnorOver(4) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If bSpIgnorOver(4) < 0 Or bSpIgnorOver(4) > 1 Then Throw New Exception
                Catch ex As Exception
                    bSpIgnorOver(4) = 0
                End Try
            Else
                bSpIgnorOver(4) = 0
            End If

            CommandText = "G1605"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    bSpIgnorOver(5) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If bSpIgnorOver(5) < 0 Or bSpIgnorOver(5) > 1 Then Throw New Exception
                Catch ex As Exception
                    bSpIgnorOver(5) = 0
                End Try
            Else
                bSpIgnorOver(5) = 0
            End If

            CommandText = "G1404"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                dSpValue(4) = ConvertStringToDouble(sLastString)
                iSpUnit(4) = BWCheckUnitForSPValue(sLastString)
                dSpValue(4) = dSpValue(4) / unitValue(iSpUnit(4))
            Else
                dSpValue(4) = 0
            End If

            CommandText = "G1405"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                dSpValue(5) = ConvertStringToDouble(sLastString)
                iSpUnit(5) = BWCheckUnitForSPValue(sLastString)
                dSpValue(5) = dSpValue(5) / unitValue(iSpUnit(5))
            Else
                dSpValue(5) = 0
            End If

            ' For setpoint 5 the same type 3 or 4 rule decides whether G1504 is read. It uses the
            ' unit from the G1404 reply.
            If iSpType(4) = 3 Or iSpType(4) = 4 Then
                CommandText = "G1504"
                z = GetParameterNew()
                n += 1 : BWSendMode.ReportProgress(n)
                If z = 0 Then
                    dSpValue_2(4) = ConvertStringToDouble(sLastString)
                    dSpValue_2(4) = dSpValue_2(4) / unitValue(iSpUnit(4))
                Else
                    dSpValue_2(4) = 0
                End If
            End If

            If iSpType(5) = 3 Or iSpType(5) = 4 Then
                CommandText = "G1505"
                z = GetParameterNew()
                n += 1 : BWSendMode.ReportProgress(n)
                If z = 0 Then
                    dSpValue_2(5) = ConvertStringToDouble(sLastString)
                    dSpValue_2(5) = dSpValue_2(5) / unitValue(iSpUnit(5))
                Else
                    dSpValue_2(5) = 0
                End If
            End If
        End If

        ' Setpoints 7 and 8 exist only on model 5. Since model 5 is also in the list above, these
        ' ten to twelve steps add to the thirty to thirty-six counted so far.
        If iMeterModelNumber = 5 Then
            CommandText = "G1106"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iSpSignal(6) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iSpSignal(6) < 0 Or iSpSignal(6) > iMaxSignal Then Throw New Exception
                Catch ex As Exception
                    iSpSignal(6) = 0
                End Try
            Else
                iSpSignal(6) = 0
            End If

            CommandText = "G1107"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iSpSignal(7) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iSpSignal(7) < 0 Or iSpSignal(7) > iMaxSignal Then Throw New Exception
                Catch ex As Exception
                    iSpSignal(7) = 0
                End Try
            Else
                iSpSignal(7) = 0
            End If

            CommandText = "G1206"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iSpType(6) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iSpType(6) < 0 Or iSpType(6) > iMaxType Then Throw New Exception
                Catch ex As Exception
                    iSpType(6) = 0
                End Try
            Else
                iSpType(6) = 0
            End If

            CommandText = "G1207"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iSpType(7) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iSpType(7) < 0 Or iSpType(7) > iMaxType Then Throw New Exception
                Catch ex As Exception
                    iSpType(7) = 0
                End Try
            Else
                iSpType(7) = 0
            End If

            CommandText = "G1306"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iSpRelay(6) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iSpRelay(6) < 0 Or iSpRelay(6) > 6 Then Throw New Exception
                Catch ex As Exception
                    iSpRelay(6) = 0
                End Try
            Else
                iSpRelay(6) = 0
            End If

            CommandText = "G1307"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iSpRelay(7) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iSpRelay(7) < 0 Or iSpRelay(7) > 6 Then Throw New Exception
                Catch ex As Exception
                    iSpRelay(7) = 0
                End Try
            Else
                iSpRelay(7) = 0
            End If

            CommandText = "G1606"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    bSpIgnorOver(6) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If bSpIgnorOver(6) < 0 Or bSpIgnorOver(6) > 1 Then Throw New Exception
                Catch ex As Exception
                    bSpIgnorOver(6) = 0
                End Try
            Else
                bSpIgnorOver(6) = 0
            End If

            CommandText = "G1607"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    bSpIgnorOver(7) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If bSpIgnorOver(7) < 0 Or bSpIgnorOver(7) > 1 Then Throw New Exception
                Catch ex As Exception
                    bSpIgnorOver(7) = 0
                End Try
            Else
                bSpIgnorOver(7) = 0
            End If

            CommandText = "G1406"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                dSpValue(6) = ConvertStringToDouble(sLastString)
                iSpUnit(6) = BWCheckUnitForSPValue(sLastString)
                dSpValue(6) = dSpValue(6) / unitValue(iSpUnit(6))
            Else
                dSpValue(6) = 0
            End If

            CommandText = "G1407"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                dSpValue(7) = ConvertStringToDouble(sLastString)
                iSpUnit(7) = BWCheckUnitForSPValue(sLastString)
                dSpValue(7) = dSpValue(7) / unitValue(iSpUnit(7))
            Else
                dSpValue(7) = 0
            End If

            ' The same rule applies for the last two setpoints: a second value only for types 3
            ' and 4, scaled by the unit of the first value.
            If iSpType(6) = 3 Or iSpType(6) = 4 Then
                CommandText = "G1506"
                z = GetParameterNew()
                n += 1 : BWSendMode.ReportProgress(n)
                If z = 0 Then
                    dSpValue_2(6) = ConvertStringToDouble(sLastString)
                    dSpValue_2(6) = dSpValue_2(6) / unitValue(iSpUnit(6))
                Else
                    dSpValue_2(6) = 0
                End If
            End If

            If iSpType(7) = 3 Or iSpType(7) = 4 Then
                CommandText = "G1507"
                z = GetParameterNew()
                n += 1 : BWSendMode.ReportProgress(n)
                If z = 0 Then
                    dSpValue_2(7) = ConvertStringToDouble(sLastString)
                    dSpValue_2(7) = dSpValue_2(7) / unitValue(iSpUnit(7))
                Else
                    dSpValue_2(7) = 0
                End If
            End If
        End If
        ' For example, model 0 with no setpoint of type 3 or 4 returns 20. Model 15 with setpoints
        ' 1 and 5 of type 3 returns 32. Model 5 with all eight setpoints of type 4 returns 48.
        Return n
    End Function

    ''' <summary>
    ''' Runs on the worker thread for models 14 and 15 and fills what DisplayISMMeterCalibrationData
    ''' shows: analog output slope and offset, the ISM sensor part number, type and serial number,
    ''' and the messages F0 to F9. Outputs 3 and 4 and channel B are read on model 15 only. Steps:
    ''' 5 to 7 on model 14, 10 to 14 on model 15 (the messages report none).
    ''' </summary>
    Private Sub BWLoadISMMeterCalibrationData()
        Dim z As Byte
        ' These steps vary with the model and with whether the part numbers come back. The message
        ' loop adds none.
        Dim n As Byte = 0
        ' The loop variable for the ten message requests. As a Byte, ToString("d1") gives the
        ' single digits "0" to "9".
        Dim x As Byte
        ' This holds the echo expected at the start of each message reply, for example "F3=".
        Dim ResponsePrefix As String

        CommandText = "G3C00"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            ' Slopes and offsets are kept as text: eleven characters from position 7, with no
            ' numeric conversion. The display shows exactly what the meter returned.
            sA1Slope = Mid(sLastString, 7, 11)
        Else
            ' On a failed read the field is not cleared. It takes the first ten characters of
            ' sLastString as it stands after the failed call.
            sA1Slope = Mid(sLastString, 1, 10)
        End If

        CommandText = "G3C01"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            sA2Slope = Mid(sLastString, 7, 11)
        Else
            sA2Slope = Mid(sLastString, 1, 10)
        End If

        CommandText = "G3D00"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            sA1Offset = Mid(sLastString, 7, 11)
        Else
            sA1Offset = Mid(sLastString, 1, 10)
        End If

        CommandText = "G3D01"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            sA2Offset = Mid(sLastString, 7, 11)
        Else
            sA2Offset = Mid(sLastString, 1, 10)
        End If

        ' Model 15 adds the slopes and offsets of outputs 3 and 4. These four extra steps are why
        ' model 15 starts its part-number reads at step 9 instead of step 5.
        If iMeterModelNumber = 15 Then
            CommandText = "G3C02"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                sA3Slope = Mid(sLastString, 7, 11)
            Else
                sA3Slope = Mid(sLastString, 1, 10)
            End If

            CommandText = "G3C03"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                sA4Slope = Mid(sLastString, 7, 11)
            Else
                sA4Slope = Mid(sLastString, 1, 10)
            End If

            CommandText = "G3D02"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                sA3Offset = Mid(sLastString, 7, 11)
            Else
                sA3Offset = Mid(sLastString, 1, 10)
            End If

            CommandText = "G3D03"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                sA4Offset = Mid(sLastString, 7, 11)
            Else
                sA4Offset = Mid(sLastString, 1, 10)
            End If
        End If

        CommandText = "G9900"
        z = GetParameterNew()
        n += 1 : BWSendMode.ReportProgress(n)
        If z = 0 Then
            ' The part number is eight characters from position 7. The type and serial number that
            ' follow are eleven characters each.
            sAPartNumber = Mid(sLastString, 7, 8)
            ' Type and serial are read only when the part number came back.
            CommandText = "G9600"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                sASensorType = Mid(sLastString, 7, 11)
            Else
                ' When the part number came back but the type read fails, the type is cleared to
                ' an empty string and the serial read still goes ahead.
                sASensorType = ""
            End If
            CommandText = "G9800"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                sASerialNumber = Mid(sLastString, 7, 11)
            Else
                sASerialNumber = ""
            End If
        Else
            ' All three sensor fields are cleared together here, and the type and serial reads are
            ' skipped, together with their two progress steps.
            sAPartNumber = ""
            sASensorType = ""
            sASerialNumber = ""
        End If

        ' Channel B follows the same rule on model 15: the type and serial number are requested
        ' only after a good part-number reply.
        If iMeterModelNumber = 15 Then
            CommandText = "G9901"
            z = GetParameterNew()
            n += 1 : BWSendMode.ReportProgress(n)
            If z = 0 Then
                sBPartNumber = Mid(sLastString, 7, 8)
                ' Type and serial are read only when the part number came back.
                CommandText = "G9601"
                z = GetParameterNew()
                n += 1 : BWSendMode.ReportProgress(n)
                If z = 0 Then
                    sBSensorType = Mid(sLastString, 7, 11)
                Else
                    sBSensorType = ""
                End If
                CommandText = "G9801"
                z = GetParameterNew()
                n += 1 : BWSendMode.ReportProgress(n)
                If z = 0 Then
                    sBSerialNumber = Mid(sLastString, 7, 11)
                Else
                    sBSerialNumber = ""
                End If
            Else
                sBPartNumber = ""
                sBSensorType = ""
                sBSerialNumber = ""
            End If
        End If

        ' Load the messages. sMessage is emptied first so a repeated load does not append the same
        ' lines again; only the echo of the request (e.g. "F3=") is checked, not the last G read.
        sMessage = ""
        For x = 0 To 9
            ' For x = 3 the request is "F3", and the reply counts only if it begins "F3=". A reply
            ' with any other start adds no line and does not end the loop.
            CommandText = "F" & x.ToString("d1")
            ResponsePrefix = "F" & x.ToString("d1") & "="
            ' The return value of SendandReadNew is not used. The prefix test below is the only
            ' check on whether the reply is taken.
            SendandReadNew()
            If Mid(sLastString, 1, 3) = ResponsePrefix Then
                ' The reply's stop byte is dropped: a 0x00 would end the box's text there.
                sMessage = sMessage & Mid(sLastString, 4, 50).TrimEnd(Chr(0), Chr(&H14)) & vbNewLine
                ' The comparison takes exactly twenty characters after the prefix, the length of
                ' the phrase. The matching line has already been appended, so when F0 says this,
                ' sMessage holds that single line and F1 to F9 are never requested.
                If Mid(sLastString, 4, 20) = "No problems reported" Then Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs on the worker thread for SystemTimer_Elapsed (tabs 3 and 7). It re-reads the setpoint
    ''' setup that DisplayMeterStatus and DisplapFlowMeasurements redisplay, then the "D" data reply
    ''' into sCommandResponse. Steps: setpoint steps + 1, i.e. at most 25 (4 setpoints), 37 (6) or
    ''' 49 (8, model 5). No command is known for the setpoint and relay status, the output currents,
    ''' the flow totals or sCommandResponse_For_Flow, so those keep their values.
    ''' </summary>
    Private Sub BWGetMeterStatus()
        Dim n As Byte
        ' The setpoint load returns how many steps it reported. The count here continues from that
        ' number instead of starting again at 1.
        n = BWLoadSetpointSetup()
        ' The data read runs only after every setpoint read, so the redisplay sees the refreshed
        ' setpoint fields and the new reply together.
        BWGETDATA()
        ' There is one more step after BWGETDATA returns. For example, a model with four
        ' setpoints, none of type 3 or 4, ends on 21.
        n += 1 : BWSendMode.ReportProgress(n)
    End Sub
End Class
