' Reads a device's setpoint configuration into the form's shared arrays by issuing a fixed
' sequence of "G" parameter queries. For each query the method sets CommandText, calls
' GetParameterNew, and on a zero result parses sLastString before the next query replaces it.
' Small enumerated fields come from the reply's seventh character and fall back to 0 when
' unparseable or out of range. Setpoint values are parsed as numbers and divided by a unit factor
' found from the same reply. The setpoint-value queries must run before the second-setpoint
' queries, which reuse the stored unit index, and slots 4 and 5 load only when b2ChannelM200 is
' set.
Partial Public Class M200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills iSpSignal, iSpType, iSpRelay, bSpIgnorOver, dSpValue, iSpUnit and dSpValue_2 for
    ''' indices 0 to 3, then 4 and 5 for the second channel. Every loaded slot except iSpUnit gets a
    ''' value even when its query fails, since each failure path writes 0.
    ''' </summary>
    Private Sub BWLoadSetpointSetup()
        ' Running count of queries issued, reported after each one whether or not it succeeded; it
        ' reaches 24 after the first block and 36 when the second-channel block also runs.
        Dim progress As Byte
        progress = 0
        ' Status code from GetParameterNew; only 0 is treated as a usable reply, and any other
        ' value sends that slot down the fallback branch.
        Dim tempResult As Byte

        'Load Setpoint Setting
        CommandText = "G1100"
        ' The query is chosen only through CommandText, assigned just above. The parsing below
        ' reads sLastString straight after this call, before the next query runs.
        tempResult = GetParameterNew()

        ' The counter advances before the result is checked, so progress reflects queries
        ' attempted, not successful reads.
        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        ' On a non-zero status the reply is ignored and the slot falls back to 0 in the Else
        ' branch.
        If (tempResult = 0) Then
            Try
                ' Mid is one-based, so this takes the seventh character of the reply as the
                ' field's digit. A seventh character of "3" stores 3, while a non-digit character
                ' makes Convert.ToByte throw.
                iSpSignal(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                ' The explicit Throw lands in the same Catch as a parse failure, so an
                ' out-of-range digit such as "7" (above the limit of 4) and an unreadable
                ' character both leave the slot at 0.
                If (iSpSignal(0) < 0) Or (iSpSignal(0) > 4) Then Throw (New System.Exception)
            Catch ex As Exception
                ' 0 is the fallback both here and in the Else branch, so after this method no
                ' enumerated slot keeps a value from an earlier load.
                iSpSignal(0) = 0
            End Try
        Else
            iSpSignal(0) = 0
        End If


        CommandText = "G1101"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            Try
                ' Same pattern as index 0: the last digit of the command code picks the array
                ' index, so G1101 fills slot 1.
                iSpSignal(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                If (iSpSignal(1) < 0) Or (iSpSignal(1) > 4) Then Throw (New System.Exception)
            Catch ex As Exception
                iSpSignal(1) = 0
            End Try
        Else
            iSpSignal(1) = 0
        End If


        CommandText = "G1102"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            Try
                iSpSignal(2) = Convert.ToByte(Mid(sLastString, 7, 1))
                If (iSpSignal(2) < 0) Or (iSpSignal(2) > 4) Then Throw (New System.Exception)
            Catch ex As Exception
                iSpSignal(2) = 0
            End Try
        Else
            iSpSignal(2) = 0
        End If


        CommandText = "G1103"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            Try
                iSpSignal(3) = Convert.ToByte(Mid(sLastString, 7, 1))
                If (iSpSignal(3) < 0) Or (iSpSignal(3) > 4) Then Throw (New System.Exception)
            Catch ex As Exception
                iSpSignal(3) = 0
            End Try
        Else
            iSpSignal(3) = 0
        End If


        'Load Setpoint Type
        CommandText = "G1200"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            Try
                ' Setpoint types use the same seventh-character parse and the same upper limit of
                ' 4 as the setpoint settings.
                iSpType(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If (iSpType(0) < 0) Or (iSpType(0) > 4) Then Throw (New System.Exception)
            Catch ex As Exception
                iSpType(0) = 0
            End Try
        Else
            iSpType(0) = 0
        End If


        CommandText = "G1201"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            Try
                iSpType(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                If (iSpType(1) < 0) Or (iSpType(1) > 4) Then Throw (New System.Exception)
            Catch ex As Exception
                iSpType(1) = 0
            End Try
        Else
            iSpType(1) = 0
        End If


        CommandText = "G1202"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            Try
                iSpType(2) = Convert.ToByte(Mid(sLastString, 7, 1))
                If (iSpType(2) < 0) Or (iSpType(2) > 4) Then Throw (New System.Exception)
            Catch ex As Exception
                iSpType(2) = 0
            End Try
        Else
            iSpType(2) = 0
        End If


        CommandText = "G1203"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            Try
                iSpType(3) = Convert.ToByte(Mid(sLastString, 7, 1))
                If (iSpType(3) < 0) Or (iSpType(3) > 4) Then Throw (New System.Exception)
            Catch ex As Exception
                iSpType(3) = 0
            End Try
        Else
            iSpType(3) = 0
        End If


        CommandText = "G1300"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            Try
                ' Relay slots accept only 0 to 3, so a digit of 4, which the signal and type
                ' fields would keep, is reset to 0 here.
                iSpRelay(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If (iSpRelay(0) < 0) Or (iSpRelay(0) > 3) Then Throw (New System.Exception)
            Catch ex As Exception
                iSpRelay(0) = 0
            End Try
        Else
            iSpRelay(0) = 0
        End If


        CommandText = "G1301"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            Try
                iSpRelay(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                If (iSpRelay(1) < 0) Or (iSpRelay(1) > 3) Then Throw (New System.Exception)
            Catch ex As Exception
                iSpRelay(1) = 0
            End Try
        Else
            iSpRelay(1) = 0
        End If


        CommandText = "G1302"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            Try
                iSpRelay(2) = Convert.ToByte(Mid(sLastString, 7, 1))
                If (iSpRelay(2) < 0) Or (iSpRelay(2) > 3) Then Throw (New System.Exception)
            Catch ex As Exception
                iSpRelay(2) = 0
            End Try
        Else
            iSpRelay(2) = 0
        End If


        CommandText = "G1303"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            Try
                iSpRelay(3) = Convert.ToByte(Mid(sLastString, 7, 1))
                If (iSpRelay(3) < 0) Or (iSpRelay(3) > 3) Then Throw (New System.Exception)
            Catch ex As Exception
                iSpRelay(3) = 0
            End Try
        Else
            iSpRelay(3) = 0
        End If


        'Load Ignore Over
        CommandText = "G1600"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            Try
                ' The ignore-over flag comes from the same seventh character, but only 0 and 1
                ' pass the check below; "2" or higher becomes 0.
                bSpIgnorOver(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If (bSpIgnorOver(0) < 0) Or (bSpIgnorOver(0) > 1) Then Throw (New System.Exception)
            Catch ex As Exception
                bSpIgnorOver(0) = 0
            End Try
        Else
            bSpIgnorOver(0) = 0
        End If


        CommandText = "G1601"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            Try
                bSpIgnorOver(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                If (bSpIgnorOver(1) < 0) Or (bSpIgnorOver(1) > 1) Then Throw (New System.Exception)
            Catch ex As Exception
                bSpIgnorOver(1) = 0
            End Try
        Else
            bSpIgnorOver(1) = 0
        End If


        CommandText = "G1602"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            Try
                bSpIgnorOver(2) = Convert.ToByte(Mid(sLastString, 7, 1))
                If (bSpIgnorOver(2) < 0) Or (bSpIgnorOver(2) > 1) Then Throw (New System.Exception)
            Catch ex As Exception
                bSpIgnorOver(2) = 0
            End Try
        Else
            bSpIgnorOver(2) = 0
        End If


        CommandText = "G1603"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            Try
                bSpIgnorOver(3) = Convert.ToByte(Mid(sLastString, 7, 1))
                If (bSpIgnorOver(3) < 0) Or (bSpIgnorOver(3) > 1) Then Throw (New System.Exception)
            Catch ex As Exception
                bSpIgnorOver(3) = 0
            End Try
        Else
            bSpIgnorOver(3) = 0
        End If


        'Load SP Value
        CommandText = "G1400"
        ' Unlike the enumerated fields, the setpoint value is read as a number from the reply, and
        ' the reply also yields the unit used to scale it.
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            ' ConvertStringToDouble receives the full reply rather than a substring, so locating
            ' the number within it is left to that helper.
            dSpValue(0) = ConvertStringToDouble(sLastString)
            ' The unit index is stored in iSpUnit for this slot and reused by the matching G1500
            ' query, so this assignment must stay ahead of that one.
            iSpUnit(0) = BWCheckUnitForSPValue(sLastString)
            ' The raw number is divided by the factor for its unit. For example, a parsed 2500
            ' with a unitValue entry of 1000 would be stored as 2.5.
            dSpValue(0) = dSpValue(0) / unitValue(iSpUnit(0))
        Else
            ' Only the value is cleared on failure. iSpUnit(0) is left as it was, and the G1500
            ' division below still uses it.
            dSpValue(0) = 0
        End If


        CommandText = "G1401"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            dSpValue(1) = ConvertStringToDouble(sLastString)
            iSpUnit(1) = BWCheckUnitForSPValue(sLastString)
            dSpValue(1) = dSpValue(1) / unitValue(iSpUnit(1))
        Else
            dSpValue(1) = 0
        End If


        CommandText = "G1402"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            dSpValue(2) = ConvertStringToDouble(sLastString)
            iSpUnit(2) = BWCheckUnitForSPValue(sLastString)
            dSpValue(2) = dSpValue(2) / unitValue(iSpUnit(2))
        Else
            dSpValue(2) = 0
        End If


        CommandText = "G1403"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            dSpValue(3) = ConvertStringToDouble(sLastString)
            iSpUnit(3) = BWCheckUnitForSPValue(sLastString)
            dSpValue(3) = dSpValue(3) / unitValue(iSpUnit(3))
        Else
            dSpValue(3) = 0
        End If


        'Load SP2 Value
        CommandText = "G1500"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            ' The second setpoint reply is parsed the same way, but no unit is read from it.
            dSpValue_2(0) = ConvertStringToDouble(sLastString)
            ' Scaling uses iSpUnit(0) from the G1400 reply above, so both setpoints of a slot
            ' share one unit. If G1400 failed, whatever iSpUnit(0) held before this call is used.
            dSpValue_2(0) = dSpValue_2(0) / unitValue(iSpUnit(0))
        Else
            ' On failure the second setpoint becomes 0 without touching the unit index.
            dSpValue_2(0) = 0
        End If


        CommandText = "G1501"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            ' G1501 likewise depends on the unit index stored by G1401.
            dSpValue_2(1) = ConvertStringToDouble(sLastString)
            dSpValue_2(1) = dSpValue_2(1) / unitValue(iSpUnit(1))
        Else
            dSpValue_2(1) = 0
        End If


        CommandText = "G1502"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            dSpValue_2(2) = ConvertStringToDouble(sLastString)
            dSpValue_2(2) = dSpValue_2(2) / unitValue(iSpUnit(2))
        Else
            dSpValue_2(2) = 0
        End If


        CommandText = "G1503"
        tempResult = GetParameterNew()

        progress = progress + 1
        BWSendMode.ReportProgress(progress)

        If (tempResult = 0) Then
            dSpValue_2(3) = ConvertStringToDouble(sLastString)
            dSpValue_2(3) = dSpValue_2(3) / unitValue(iSpUnit(3))
        Else
            dSpValue_2(3) = 0
        End If

        ' The second-channel block repeats each group for slots 4 and 5 only, with command codes
        ' ending in 04 and 05, adding twelve queries and twelve progress reports. When the flag is
        ' off, those slots keep whatever values they already held.
        If b2ChannelM200 Then
            'Load Setpoint Setting Ch.2
            CommandText = "G1104"
            tempResult = GetParameterNew()

            progress = progress + 1
            BWSendMode.ReportProgress(progress)

            If (tempResult = 0) Then
                Try
                    ' Same seventh-character parse and 0 to 4 limit as slots 0 to 3.
                    iSpSignal(4) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If (iSpSignal(4) < 0) Or (iSpSignal(4) > 4) Then Throw (New System.Exception)
                Catch ex As Exception
                    iSpSignal(4) = 0
                End Try
            Else
                iSpSignal(4) = 0
            End If


            CommandText = "G1105"
            tempResult = GetParameterNew()

            progress = progress + 1
            BWSendMode.ReportProgress(progress)

            If (tempResult = 0) Then
                Try
                    iSpSignal(5) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If (iSpSignal(5) < 0) Or (iSpSignal(5) > 4) Then Throw (New System.Exception)
                Catch ex As Exception
                    iSpSignal(5) = 0
                End Try
            Else
                iSpSignal(5) = 0
            End If


            'Load Setpoint Type
            CommandText = "G1204"
            tempResult = GetParameterNew()

            progress = progress + 1
            BWSendMode.ReportProgress(progress)

            If (tempResult = 0) Then
                Try
                    iSpType(4) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If (iSpType(4) < 0) Or (iSpType(4) > 4) Then Throw (New System.Exception)
                Catch ex As Exception
                    iSpType(4) = 0
                End Try
            Else
                iSpType(4) = 0
            End If


            CommandText = "G1205"
            tempResult = GetParameterNew()

            progress = progress + 1
            BWSendMode.ReportProgress(progress)

            If (tempResult = 0) Then
                Try
                    iSpType(5) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If (iSpType(5) < 0) Or (iSpType(5) > 4) Then Throw (New System.Exception)
                Catch ex As Exception
                    iSpType(5) = 0
                End Try
            Else
                iSpType(5) = 0
            End If


            CommandText = "G1304"
            tempResult = GetParameterNew()

            progress = progress + 1
            BWSendMode.ReportProgress(progress)

            If (tempResult = 0) Then
                Try
                    ' Relay slots 4 and 5 keep the narrower 0 to 3 limit.
                    iSpRelay(4) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If (iSpRelay(4) < 0) Or (iSpRelay(4) > 3) Then Throw (New System.Exception)
                Catch ex As Exception
                    iSpRelay(4) = 0
                End Try
            Else
                iSpRelay(4) = 0
            End If


            CommandText = "G1305"
            tempResult = GetParameterNew()

            progress = progress + 1
            BWSendMode.ReportProgress(progress)

            If (tempResult = 0) Then
                Try
                    iSpRelay(5) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If (iSpRelay(5) < 0) Or (iSpRelay(5) > 3) Then Throw (New System.Exception)
                Catch ex As Exception
                    iSpRelay(5) = 0
                End Try
            Else
                iSpRelay(5) = 0
            End If


            'Load Ignore Over
            CommandText = "G1604"
            tempResult = GetParameterNew()

            progress = progress + 1
            BWSendMode.ReportProgress(progress)

            If (tempResult = 0) Then
                Try
                    ' Only 0 and 1 are kept for the second channel's ignore-over flags as well.
                    bSpIgnorOver(4) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If (bSpIgnorOver(4) < 0) Or (bSpIgnorOver(4) > 1) Then Throw (New System.Exception)
                Catch ex As Exception
                    bSpIgnorOver(4) = 0
                End Try
            Else
                bSpIgnorOver(4) = 0
            End If


            CommandText = "G1605"
            tempResult = GetParameterNew()

            progress = progress + 1
            BWSendMode.ReportProgress(progress)

            If (tempResult = 0) Then
                Try
                    bSpIgnorOver(5) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If (bSpIgnorOver(5) < 0) Or (bSpIgnorOver(5) > 1) Then Throw (New System.Exception)
                Catch ex As Exception
                    bSpIgnorOver(5) = 0
                End Try
            Else
                bSpIgnorOver(5) = 0
            End If


            'Load SP Value
            CommandText = "G1404"
            tempResult = GetParameterNew()

            progress = progress + 1
            BWSendMode.ReportProgress(progress)

            If (tempResult = 0) Then
                dSpValue(4) = ConvertStringToDouble(sLastString)
                ' Each second-channel slot records its own unit index, which G1504 and G1505 below
                ' depend on.
                iSpUnit(4) = BWCheckUnitForSPValue(sLastString)
                dSpValue(4) = dSpValue(4) / unitValue(iSpUnit(4))
            Else
                dSpValue(4) = 0
            End If


            CommandText = "G1405"
            tempResult = GetParameterNew()

            progress = progress + 1
            BWSendMode.ReportProgress(progress)

            If (tempResult = 0) Then
                dSpValue(5) = ConvertStringToDouble(sLastString)
                iSpUnit(5) = BWCheckUnitForSPValue(sLastString)
                dSpValue(5) = dSpValue(5) / unitValue(iSpUnit(5))
            Else
                dSpValue(5) = 0
            End If


            'Load SP2 Value
            CommandText = "G1504"
            tempResult = GetParameterNew()

            progress = progress + 1
            BWSendMode.ReportProgress(progress)

            If (tempResult = 0) Then
                ' Divided by the unit from G1404, so this query has to stay after that one.
                dSpValue_2(4) = ConvertStringToDouble(sLastString)
                dSpValue_2(4) = dSpValue_2(4) / unitValue(iSpUnit(4))
            Else
                dSpValue_2(4) = 0
            End If


            CommandText = "G1505"
            tempResult = GetParameterNew()

            progress = progress + 1
            BWSendMode.ReportProgress(progress)

            If (tempResult = 0) Then
                dSpValue_2(5) = ConvertStringToDouble(sLastString)
                ' The last query of the method; with the second channel enabled, progress has
                ' reached 36 at the report just above.
                dSpValue_2(5) = dSpValue_2(5) / unitValue(iSpUnit(5))
            Else
                dSpValue_2(5) = 0
            End If
        End If

    End Sub

End Class
