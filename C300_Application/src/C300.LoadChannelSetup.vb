' Reads the settings stored in the meter back into the form's per-channel arrays, with index 0 for
' channel A and index 1 for channel B. Each setting is fetched the same way: a command is put in
' CommandText, GetParameterNew is called, and only when it returns 0 is sLastString parsed;
' otherwise a fixed default is stored (0, or 25 for dManTemp). An "A" exchange comes first. Then
' iMeterModelNumber decides whether each channel's module part number is queried and whether the
' channel B settings are read at all. A running count is passed to BWSendMode.ReportProgress after
' every setting read.
Imports System.IO.Ports
Imports System.Threading
Imports Microsoft.Win32
Imports System.io
Partial Public Class C300
    Inherits System.Windows.Forms.Form

    '==========================================================================
    ' load a channel's setup info
    '==========================================================================
    Private Sub BWLoadChannelSetup()

        ' z has two uses: first as the retry counter of the opening loop, then as the status
        ' returned by each GetParameterNew call, where 0 is the only value the code treats as a
        ' usable reply.
        Dim z As Byte
        ' n counts setting reads and is reported after each one, so it climbs from 1 to 7 when
        ' only channel A is read and on to 14 when the channel B block runs.
        Dim n As Byte
        n = 0


        '==========================================================================
        ' Send the M-T command first to clear out the buffer
        '--------------------------------------------------------------------------
        CommandText = "A"
        z = 0
        ' Up to three attempts, with z at 0, 1 and 2. The 50 ms sleep runs after every attempt
        ' that misses, including the third, so a meter that never answers M-T costs three
        ' exchanges plus 150 ms. The method then carries on regardless, and sCommandResponse keeps
        ' whatever it held before.
        Do While z <= 2
            SendandReadNew()
            ' Only the first three characters are compared, so any reply beginning with M-T ends
            ' the retries, and the whole reply is kept in sCommandResponse.
            If Mid(sLastString, 1, 3) = "M-T" Then
                sCommandResponse = sLastString
                Exit Do
            End If
            z = z + 1I
            System.Threading.Thread.Sleep(50)
        Loop
        '*********************************************************************************************************
        ' Query the meter module for its model, only M300/M2103X units will have multi inputs
        '---------------------------------------------------------------------------------------------------------
        If iMeterModelNumber = 14 Or iMeterModelNumber = 15 Then
            ' The module query is made only for model numbers 14 and 15. On every other model,
            ' ismMeterChAConnected and iSensorConnected(0) are left untouched here and keep their
            ' earlier values.
            CommandText = "G9900"
            z = GetParameterNew()
            ' The eight characters from position 7 of the reply are matched against fixed lists to
            ' choose iSensorConnected(0). The branches are tested top to bottom and the first
            ' match wins.
            If z = 0 Then
                ismMeterChAConnected = 1
                '***************************************************************************************************
                ' support IFD model 9340105 or 9340106
                '---------------------------------------------------------------------------------------------------
                If Mid(sLastString, 7, 8) = "52003791" OrElse Mid(sLastString, 7, 8) = "52003792" _
                Or Mid(sLastString, 7, 8) = "52003880" Or Mid(sLastString, 7, 8) = "52003881" Then
                    iSensorConnected(0) = 2

                    ' 9340201 or 9340111
                ElseIf Mid(sLastString, 7, 8) = "58031404" Or Mid(sLastString, 7, 8) = "58031406" _
                    Or Mid(sLastString, 7, 8) = "58031407" Or Mid(sLastString, 7, 8) = "58031408" _
                    Or Mid(sLastString, 7, 8) = "58031409" Or Mid(sLastString, 7, 8) = "58031410" _
                     Or Mid(sLastString, 7, 8) = "58031413" Or Mid(sLastString, 7, 8) = "58031414" _
                     Or Mid(sLastString, 7, 8) = "58031415" Then
                    iSensorConnected(0) = 1

                    'for oxy 2820
                ElseIf Mid(sLastString, 7, 8) = "52005373" OrElse Mid(sLastString, 7, 8) = "52005381" _
                        Or Mid(sLastString, 7, 8) = "52005382" Then
                    ' 52005373, 52005381 and 52005382 also appear in the longer list below.
                    ' Because this branch is tested first they stop here, and both branches store
                    ' 0 in any case.
                    iSensorConnected(0) = 0

                ElseIf Mid(sLastString, 7, 8) = "52003821" Then
                    iSensorConnected(0) = 0

                    ' for oxy part number 9310207 or 30014347
                ElseIf Mid(sLastString, 7, 8) = "52005373" OrElse Mid(sLastString, 7, 8) = "52005374" _
                Or Mid(sLastString, 7, 8) = "52005375" Or Mid(sLastString, 7, 8) = "52005376" _
                Or Mid(sLastString, 7, 8) = "52005377" Or Mid(sLastString, 7, 8) = "52005378" _
                Or Mid(sLastString, 7, 8) = "52005379" Or Mid(sLastString, 7, 8) = "52005380" _
                Or Mid(sLastString, 7, 8) = "52005381" Or Mid(sLastString, 7, 8) = "52005382" _
                Or Mid(sLastString, 7, 8) = "52005383" Or Mid(sLastString, 7, 8) = "52005384" _
                 Or Mid(sLastString, 7, 8) = "52005407" Or Mid(sLastString, 7, 8) = "52003515" _
                 Or Mid(sLastString, 7, 8) = "52003516" Or Mid(sLastString, 7, 8) = "52003517" _
                 Or Mid(sLastString, 7, 8) = "52003521" Or Mid(sLastString, 7, 8) = "52003522" _
                 Or Mid(sLastString, 7, 8) = "52003523" Or Mid(sLastString, 7, 8) = "52003524" _
                Or Mid(sLastString, 7, 8) = "52003525" Or Mid(sLastString, 7, 8) = "52003526" _
                Or Mid(sLastString, 7, 8) = "52003527" Or Mid(sLastString, 7, 8) = "52003528" _
                Or Mid(sLastString, 7, 8) = "52003529" Or Mid(sLastString, 7, 8) = "52003581" _
                Or Mid(sLastString, 7, 8) = "52003748" Or Mid(sLastString, 7, 8) = "52003583" _
                Or Mid(sLastString, 7, 8) = "52003693" Or Mid(sLastString, 7, 8) = "52003697" _
                Or Mid(sLastString, 7, 8) = "52005433" Or Mid(sLastString, 7, 8) = "52005464" _
                Or Mid(sLastString, 7, 8) = "52005465" _
                 Or Mid(sLastString, 7, 8) = "30018467" _
                 Or Mid(sLastString, 7, 8) = "30018468" _
                 Or Mid(sLastString, 7, 8) = "52003857" Then

                    iSensorConnected(0) = 0

                    ' for FU new SDI12 channel module part number 3001209
                ElseIf Mid(sLastString, 7, 8) = "52201209" Then
                    ' Two branches lead to 3: this single number and the run 52206118 to 52206126
                    ' below.
                    iSensorConnected(0) = 3
                ElseIf Mid(sLastString, 7, 8) = "52206118" OrElse Mid(sLastString, 7, 8) = "52206119" _
                    Or Mid(sLastString, 7, 8) = "52206120" Or Mid(sLastString, 7, 8) = "52206121" _
                  Or Mid(sLastString, 7, 8) = "52206122" Or Mid(sLastString, 7, 8) = "52206123" _
                  Or Mid(sLastString, 7, 8) = "52206124" Or Mid(sLastString, 7, 8) = "52206125" _
                  Or Mid(sLastString, 7, 8) = "52206126" Then
                    iSensorConnected(0) = 3

                    ' for MA2103 PART NUMBER 3001369
                ElseIf Mid(sLastString, 7, 8) = "30013675" Then
                    iSensorConnected(0) = 5
                Else
                    ' Any reply matching none of the lists falls through to 1. This includes one
                    ' shorter than seven characters, for which Mid returns an empty string.
                    iSensorConnected(0) = 1
                End If

            Else
                ' A failed query clears only the connected flag, so iSensorConnected(0) keeps its
                ' previous value.
                ismMeterChAConnected = 0
            End If
        End If
        '******************************************************************************************************
        ' now move on
        '------------------------------------------------------------------------------------------------------
        CommandText = "G0200"

        ' G0200 reads channel A's sensor type. The G06 to G0D commands that follow fill
        ' dCellMultiplier, dCellAdder, dCellTempMultipliter, dCellTempAdder, bManTempState and
        ' dManTemp at index 0, each with the same query, report and default pattern. sLastString
        ' must be read before the next command replaces it.
        z = GetParameterNew()
        n = n + 1I


        ' Progress is reported before the status is checked, so the count advances once per
        ' command even when the read fails.
        BWSendMode.ReportProgress(n)
        If z = 0 Then
            ' Character 7 holds the type as a single character. ';' and '=' sit 11 and 13 places
            ' after '0' in ASCII, so they are mapped by hand to 11 and 13, which Convert.ToByte
            ' cannot parse.
            If Mid(sLastString, 7, 1) = ";" Then
                iSensorType(0) = 11
            ElseIf Mid(sLastString, 7, 1) = "=" Then
                iSensorType(0) = 13
            Else
                Try
                    ' A digit parses to its value. Any other character, or an empty string from a
                    ' short reply, makes Convert.ToByte throw, and the Catch stores 0. For
                    ' example, '7' at position 7 gives type 7, while 'x' gives 0.
                    iSensorType(0) = System.Convert.ToByte(Mid(sLastString, 7, 1))
                    ' A value outside 0..12 is sent to the same Catch as a parse error, so every
                    ' rejected reply ends as type 0.
                    If iSensorType(0) < 0 Or iSensorType(0) > 12 Then
                        Throw New System.Exception
                    End If

                Catch ex As Exception
                    iSensorType(0) = 0
                End Try
            End If
        Else
            ' A failed query stores the same 0 as an unparseable reply.
            iSensorType(0) = 0
        End If
        ' The copy is taken after all fallbacks are applied, so channelASensorType equals the
        ' final iSensorType(0).
        channelASensorType = iSensorType(0)
        CommandText = "G0600"
        z = GetParameterNew()
        n = n + 1I

        BWSendMode.ReportProgress(n)
        If z = 0 Then
            ' The whole reply is handed to ConvertStringToDouble, not a substring from position 7.
            ' On a failed query, this coefficient and the three after it fall back to 0.
            dCellMultiplier(0) = ConvertStringToDouble(sLastString)
        Else
            dCellMultiplier(0) = 0
        End If
        CommandText = "G0700"
        z = GetParameterNew()
        n = n + 1I

        BWSendMode.ReportProgress(n)
        If z = 0 Then
            dCellAdder(0) = ConvertStringToDouble(sLastString)
        Else
            dCellAdder(0) = 0
        End If

        CommandText = "G0800"
        z = GetParameterNew()
        n = n + 1I

        BWSendMode.ReportProgress(n)
        If z = 0 Then
            dCellTempMultipliter(0) = ConvertStringToDouble(sLastString)
        Else
            dCellTempMultipliter(0) = 0
        End If
        CommandText = "G0900"
        z = GetParameterNew()
        n = n + 1I

        BWSendMode.ReportProgress(n)
        If z = 0 Then
            dCellTempAdder(0) = ConvertStringToDouble(sLastString)
        Else
            dCellTempAdder(0) = 0
        End If
        CommandText = "G0C00"
        z = GetParameterNew()
        n = n + 1I

        BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                ' The state is one character at position 7 and is accepted only as 0..5. Anything
                ' else, including a non-digit, becomes 0.
                bManTempState(0) = System.Convert.ToByte(Mid(sLastString, 7, 1))
                If bManTempState(0) < 0 Or bManTempState(0) > 5 Then
                    Throw New System.Exception
                End If

            Catch ex As Exception
                bManTempState(0) = 0
            End Try
        Else
            bManTempState(0) = 0
        End If
        CommandText = "G0D00"
        z = GetParameterNew()
        n = n + 1I

        BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                ' This conversion is wrapped in a Try, so both a conversion error and a failed
                ' query store 25.
                dManTemp(0) = ConvertStringToDouble(sLastString)

            Catch ex As Exception
                dManTemp(0) = 25
            End Try
        Else
            dManTemp(0) = 25
        End If

        '*******************************************************************
        ' now check new model, to see if we support channel B settings
        '-----------------------------------------------------------------
        If iMeterModelNumber = 1 OrElse iMeterModelNumber = 2 _
            OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 8 _
            OrElse iMeterModelNumber = 15 Then

            '**********************************************************
            ' new model, M300/M2103X
            '----------------------------------------------------------


            '********************************************************************************************************
            ' Query the meter module for its model, only M300/M2103X units will have multi inputs
            '-----------------------------------------------------------------------------------------------------
            If iMeterModelNumber = 15 Then
                ' Channel B settings are read for model numbers 1, 2, 7, 8 and 15, but the module
                ' query is made only for 15. On the other four models, ismMeterChBConnected and
                ' iSensorConnected(1) keep their earlier values while the settings below are still
                ' read.
                CommandText = "G9901"
                z = GetParameterNew()
                If z = 0 Then
                    ismMeterChBConnected = 1


                    ' Uses the same part-number lists, results and first-match order as channel A,
                    ' with results stored at index 1.
                    If Mid(sLastString, 7, 8) = "52003791" OrElse Mid(sLastString, 7, 8) = "52003792" _
                                    Or Mid(sLastString, 7, 8) = "52003880" Or Mid(sLastString, 7, 8) = "52003881" Then
                        iSensorConnected(1) = 2
                        ' for MA2013 module part number 9310239
                    ElseIf Mid(sLastString, 7, 8) = "58031404" Or Mid(sLastString, 7, 8) = "58031406" _
                          Or Mid(sLastString, 7, 8) = "58031407" Or Mid(sLastString, 7, 8) = "58031408" _
                          Or Mid(sLastString, 7, 8) = "58031409" Or Mid(sLastString, 7, 8) = "58031410" _
                           Or Mid(sLastString, 7, 8) = "58031413" Or Mid(sLastString, 7, 8) = "58031414" _
                          Or Mid(sLastString, 7, 8) = "58031415" Then
                        iSensorConnected(1) = 1
                        ' for oxy 2820
                    ElseIf Mid(sLastString, 7, 8) = "52005373" OrElse Mid(sLastString, 7, 8) = "52005381" _
                       Or Mid(sLastString, 7, 8) = "52005382" Then
                        iSensorConnected(1) = 0
                    ElseIf Mid(sLastString, 7, 8) = "52003821" Then
                        iSensorConnected(1) = 0
                        ' for oxy part number 9310207 or 30014347
                    ElseIf Mid(sLastString, 7, 8) = "52005373" OrElse Mid(sLastString, 7, 8) = "52005374" _
                    Or Mid(sLastString, 7, 8) = "52005375" Or Mid(sLastString, 7, 8) = "52005376" _
                    Or Mid(sLastString, 7, 8) = "52005377" Or Mid(sLastString, 7, 8) = "52005378" _
                    Or Mid(sLastString, 7, 8) = "52005379" Or Mid(sLastString, 7, 8) = "52005380" _
                    Or Mid(sLastString, 7, 8) = "52005381" Or Mid(sLastString, 7, 8) = "52005382" _
                    Or Mid(sLastString, 7, 8) = "52005383" Or Mid(sLastString, 7, 8) = "52005384" _
                  Or Mid(sLastString, 7, 8) = "52005407" Or Mid(sLastString, 7, 8) = "52003515" _
                  Or Mid(sLastString, 7, 8) = "52003516" Or Mid(sLastString, 7, 8) = "52003517" _
                  Or Mid(sLastString, 7, 8) = "52003521" Or Mid(sLastString, 7, 8) = "52003522" _
                  Or Mid(sLastString, 7, 8) = "52003523" Or Mid(sLastString, 7, 8) = "52003524" _
                 Or Mid(sLastString, 7, 8) = "52003525" Or Mid(sLastString, 7, 8) = "52003526" _
                 Or Mid(sLastString, 7, 8) = "52003527" Or Mid(sLastString, 7, 8) = "52003528" _
                Or Mid(sLastString, 7, 8) = "52003529" Or Mid(sLastString, 7, 8) = "52003581" _
                Or Mid(sLastString, 7, 8) = "52003748" Or Mid(sLastString, 7, 8) = "52003583" _
                Or Mid(sLastString, 7, 8) = "52003693" Or Mid(sLastString, 7, 8) = "52003697" _
                Or Mid(sLastString, 7, 8) = "52005433" Or Mid(sLastString, 7, 8) = "52005464" _
                Or Mid(sLastString, 7, 8) = "52005465" _
                 Or Mid(sLastString, 7, 8) = "30018467" _
                 Or Mid(sLastString, 7, 8) = "30018468" _
                 Or Mid(sLastString, 7, 8) = "52003857" Then
                        iSensorConnected(1) = 0
                        ' for FU new SDI12 channel module part number 3001209
                    ElseIf Mid(sLastString, 7, 8) = "52201209" Then
                        iSensorConnected(1) = 3

                    ElseIf Mid(sLastString, 7, 8) = "52206118" OrElse Mid(sLastString, 7, 8) = "52206119" _
                    Or Mid(sLastString, 7, 8) = "52206120" Or Mid(sLastString, 7, 8) = "52206121" _
                  Or Mid(sLastString, 7, 8) = "52206122" Or Mid(sLastString, 7, 8) = "52206123" _
                  Or Mid(sLastString, 7, 8) = "52206124" Or Mid(sLastString, 7, 8) = "52206125" _
                  Or Mid(sLastString, 7, 8) = "52206126" Then
                        iSensorConnected(1) = 3

                        ' for MA2103 PART NUMBER 3001369
                    ElseIf Mid(sLastString, 7, 8) = "30013675" Then
                        iSensorConnected(1) = 5
                    Else
                        ' Any part number not listed above is treated as connection type 1, as on
                        ' channel A.
                        iSensorConnected(1) = 1
                    End If
                Else
                    ' As on channel A, a failed query clears only the connected flag.
                    ismMeterChBConnected = 0
                End If
            End If
            ' The channel B reads repeat the channel A sequence, with 01 in place of 00 at the end
            ' of each command and results stored at index 1. n continues from 7, so these reports
            ' run from 8 to 14.
            CommandText = "G0201"
            z = GetParameterNew()
            n = n + 1I

            BWSendMode.ReportProgress(n)
            If z = 0 Then
                If Mid(sLastString, 7, 1) = ";" Then
                    iSensorType(1) = 11
                ElseIf Mid(sLastString, 7, 1) = "=" Then
                    iSensorType(1) = 13
                Else

                    Try
                        ' Decoded as on channel A: ';' gives 11, '=' gives 13, a digit gives its
                        ' value, and anything else gives 0.
                        iSensorType(1) = System.Convert.ToByte(Mid(sLastString, 7, 1))
                        If iSensorType(1) < 0 Or iSensorType(1) > 12 Then
                            Throw New System.Exception
                        End If

                    Catch ex As Exception
                        iSensorType(1) = 0
                    End Try
                End If
            Else
                iSensorType(1) = 0
            End If
            ' This is set only inside the channel B block, so on models that skip it this method
            ' leaves channelBSensorType unchanged.
            channelBSensorType = iSensorType(1)


            CommandText = "G0601"
            z = GetParameterNew()
            n = n + 1I

            BWSendMode.ReportProgress(n)
            If z = 0 Then
                ' On a failed query, each of the four channel B coefficients falls back to 0, as
                ' on channel A.
                dCellMultiplier(1) = ConvertStringToDouble(sLastString)
            Else
                dCellMultiplier(1) = 0
            End If
            CommandText = "G0701"
            z = GetParameterNew()
            n = n + 1I

            BWSendMode.ReportProgress(n)
            If z = 0 Then
                dCellAdder(1) = ConvertStringToDouble(sLastString)
            Else
                dCellAdder(1) = 0
            End If

            CommandText = "G0801"
            z = GetParameterNew()
            n = n + 1I

            BWSendMode.ReportProgress(n)
            If z = 0 Then
                dCellTempMultipliter(1) = ConvertStringToDouble(sLastString)
            Else
                dCellTempMultipliter(1) = 0
            End If
            CommandText = "G0901"
            z = GetParameterNew()
            n = n + 1I

            BWSendMode.ReportProgress(n)
            If z = 0 Then
                dCellTempAdder(1) = ConvertStringToDouble(sLastString)
            Else
                dCellTempAdder(1) = 0
            End If
            CommandText = "G0C01"
            z = GetParameterNew()
            n = n + 1I

            BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    ' Accepted only as 0..5, otherwise 0, as on channel A.
                    bManTempState(1) = System.Convert.ToByte(Mid(sLastString, 7, 1))
                    If bManTempState(1) < 0 Or bManTempState(1) > 5 Then
                        Throw New System.Exception
                    End If

                Catch ex As Exception
                    bManTempState(1) = 0
                End Try
            Else
                bManTempState(1) = 0
            End If
            CommandText = "G0D01"
            z = GetParameterNew()
            n = n + 1I

            BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    ' A conversion error here or a failed query stores 25, matching channel A.
                    dManTemp(1) = ConvertStringToDouble(sLastString)

                Catch ex As Exception
                    dManTemp(1) = 25
                End Try

            Else
                dManTemp(1) = 25
            End If

            '*******************************************************************
            ' end of this meter model
            '-----------------------------------------------------------------
        End If

        '********************************************************************
        ' end sub
        '-------------------------------------------------------------------
    End Sub


End Class
