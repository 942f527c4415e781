' Moves setpoint and system-setup parameters between the form's fields and a connected device, one
' coded parameter at a time. Each send stages a set command such as "S1100=2", its matching get
' code and the expected reply prefix in shared fields, then calls SendParameterNew. Each load
' stages a get code, calls GetParameterNew and parses the reply left in sLastString from character
' 7 onward. CheckSystemSetupData copies the system-setup controls into the same fields that
' BWSendSystemSetupData sends and BWLoadSystemSetup fills, so those fields are the state all three
' share. Every step of the three BW methods reports a running count through
' BWSendMode.ReportProgress.
Partial Public Class C300
    Inherits System.Windows.Forms.Form

#Region " Some Constants etc "

    ' these are here for ease of usage
    ' SIGNAL TYPE
    ' SP TYPE
    ' SP VALUE
    ' SP UNITS
    ' SP IGNOR OVER
    ' SP Relay
    ' setup values

#End Region

#Region " Declarations "
#End Region

#Region " Controls "
#End Region

#Region " BW Send Set Points "

    ''' <summary>
    ''' Sends the setpoint tables one parameter per call, in a fixed order: signal, type, relay,
    ''' ignore-over, first value and, for some types, second value. Setpoints 1 to 4 are always
    ''' sent, 5 and 6 only for certain meter models, and 7 and 8 only for model 5. Each code's last
    ''' two characters give the array index, so S1102 carries iSpSignal(2) and S1407 carries
    ''' dSpValue(7).
    ''' </summary>
    Private Sub BWSendSetpointSetupData()

        ' Counts the completed sends for progress reporting. With all eight setpoints and every
        ' second value sent, it reaches 20 + 4 + 12 + 12 = 48, which fits in a Byte.
        Dim iProgressCounter As Byte = 0
        Dim bError As Byte
        ' -----------------========
        ' SP SIGNAL 1
        ' -----------------========
        CommandText = "S1100=" + iSpSignal(0).ToString
        ' SendParameterNew takes no arguments, so every item is staged first. CommandText holds
        ' the S command with its value, GetCommandString holds the G form of the same
        ' four-character code, and CorrectString holds that G code followed by "=". The three must
        ' always share one code.
        GetCommandString = "G1100"
        CorrectString = "G1100="
        ' The returned status goes into bError for each item, and the sequence moves on to the
        ' next parameter in every case.
        bError = SendParameterNew()

        iProgressCounter += 1
        ' Progress is reported after each item has been sent, so the count equals the number of
        ' parameters handled so far.
        BWSendMode.ReportProgress(iProgressCounter)
        ' -----------------========
        ' SP SIGNAL 2
        ' -----------------========
        CommandText = "S1101=" + iSpSignal(1).ToString
        GetCommandString = "G1101"
        CorrectString = "G1101="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)
        ' -----------------========
        ' SP SIGNAL 3
        ' -----------------========
        CommandText = "S1102=" + iSpSignal(2).ToString
        GetCommandString = "G1102"
        CorrectString = "G1102="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)
        ' -----------------========
        ' SP SIGNAL 4
        ' -----------------========
        CommandText = "S1103=" + iSpSignal(3).ToString
        GetCommandString = "G1103"
        CorrectString = "G1103="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)
        ' -----------------========
        ' SP TYPE 1
        ' -----------------========
        CommandText = "S1200=" + iSpType(0).ToString
        GetCommandString = "G1200"
        CorrectString = "G1200="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)
        ' -----------------========
        ' SP TYPE 2
        ' -----------------========
        CommandText = "S1201=" + iSpType(1).ToString
        GetCommandString = "G1201"
        CorrectString = "G1201="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)
        ' -----------------========
        ' SP TYPE 3
        ' -----------------========
        CommandText = "S1202=" + iSpType(2).ToString
        GetCommandString = "G1202"
        CorrectString = "G1202="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)
        ' -----------------========
        ' SP TYPE 4
        ' -----------------========
        CommandText = "S1203=" + iSpType(3).ToString
        GetCommandString = "G1203"
        CorrectString = "G1203="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)
        ' -----------------========
        ' SP RELAY 1
        ' -----------------========
        CommandText = "S1300=" + iSpRelay(0).ToString
        GetCommandString = "G1300"
        CorrectString = "G1300="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)
        ' -----------------========
        ' SP RELAY 2
        ' -----------------========
        CommandText = "S1301=" + iSpRelay(1).ToString
        GetCommandString = "G1301"
        CorrectString = "G1301="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)
        ' -----------------========
        ' SP RELAY 3
        ' -----------------========
        CommandText = "S1302=" + iSpRelay(2).ToString
        GetCommandString = "G1302"
        CorrectString = "G1302="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)
        ' -----------------========
        ' SP RELAY 4
        ' -----------------========
        CommandText = "S1303=" + iSpRelay(3).ToString
        GetCommandString = "G1303"
        CorrectString = "G1303="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)
        ' -----------------========
        ' SP IGNOR OVER 1
        ' -----------------========
        CommandText = "S1600=" + bSpIgnorOver(0).ToString
        GetCommandString = "G1600"
        CorrectString = "G1600="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)
        ' -----------------========
        ' SP IGNOR OVER 2
        ' -----------------========
        CommandText = "S1601=" + bSpIgnorOver(1).ToString
        GetCommandString = "G1601"
        CorrectString = "G1601="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)
        ' -----------------========
        ' SP IGNOR OVER 3
        ' -----------------========
        CommandText = "S1602=" + bSpIgnorOver(2).ToString
        GetCommandString = "G1602"
        CorrectString = "G1602="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)
        ' -----------------========
        ' SP IGNOR OVER 4
        ' -----------------========
        CommandText = "S1603=" + bSpIgnorOver(3).ToString
        GetCommandString = "G1603"
        CorrectString = "G1603="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)
        ' -----------------========
        ' SP VALUE 1
        ' -----------------========
        CommandText = "S1400=" + dSpValue(0).ToString(New System.Globalization.CultureInfo("en-US", False)) + unit(iSpUnit(0))
        ' The value staged just above is formatted with the en-US culture, so the decimal
        ' separator is always a period whatever the PC's regional settings. For example, 12.5
        ' becomes "12.5" and not "12,5". The entry that unit holds at the setpoint's iSpUnit index
        ' is appended directly after the number, with no separator.
        GetCommandString = "G1400"
        CorrectString = "G1400="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)
        ' -----------------========
        ' SP VALUE 2
        ' -----------------========
        CommandText = "S1401=" + dSpValue(1).ToString(New System.Globalization.CultureInfo("en-US", False)) + unit(iSpUnit(1))
        GetCommandString = "G1401"
        CorrectString = "G1401="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)
        ' -----------------========
        ' SP VALUE 3
        ' -----------------========
        CommandText = "S1402=" + dSpValue(2).ToString(New System.Globalization.CultureInfo("en-US", False)) + unit(iSpUnit(2))
        GetCommandString = "G1402"
        CorrectString = "G1402="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)
        ' -----------------========
        ' SP VALUE 4
        ' -----------------========
        CommandText = "S1403=" + dSpValue(3).ToString(New System.Globalization.CultureInfo("en-US", False)) + unit(iSpUnit(3))
        GetCommandString = "G1403"
        CorrectString = "G1403="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)

        ' only if higher/lower relay
        If iSpType(0) = 3 Or iSpType(0) = 4 Then
            ' -----------------========
            ' SP 2 VALUE 1
            ' -----------------========
            CommandText = "S1500=" + dSpValue_2(0).ToString(New System.Globalization.CultureInfo("en-US", False)) + unit(iSpUnit(0))
            ' A second value is sent only when the setpoint type is 3 or 4, as the comment above
            ' notes for higher/lower relay. It reuses the first value's unit index iSpUnit(0), so
            ' both values of one setpoint always carry the same unit suffix.
            GetCommandString = "G1500"
            CorrectString = "G1500="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
        End If
        ' Skipped second values do not advance the counter, so from here on the count depends on
        ' how many setpoints have type 3 or 4.
        If iSpType(1) = 3 Or iSpType(1) = 4 Then
            ' -----------------========
            ' SP 2 VALUE 2
            ' -----------------========
            CommandText = "S1501=" + dSpValue_2(1).ToString(New System.Globalization.CultureInfo("en-US", False)) + unit(iSpUnit(1))
            GetCommandString = "G1501"
            CorrectString = "G1501="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
        End If
        If iSpType(2) = 3 Or iSpType(2) = 4 Then
            ' -----------------========
            ' SP 2 VALUE 3
            ' -----------------========
            CommandText = "S1502=" + dSpValue_2(2).ToString(New System.Globalization.CultureInfo("en-US", False)) + unit(iSpUnit(2))
            GetCommandString = "G1502"
            CorrectString = "G1502="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
        End If
        If iSpType(3) = 3 Or iSpType(3) = 4 Then
            ' -----------------========
            ' SP 2 VALUE 4
            ' -----------------========
            CommandText = "S1503=" + dSpValue_2(3).ToString(New System.Globalization.CultureInfo("en-US", False)) + unit(iSpUnit(3))
            GetCommandString = "G1503"
            CorrectString = "G1503="
            bError = SendParameterNew()

            ' This sets the counter to 24 instead of incrementing it. If all four second values
            ' are sent, 20 + 4 gives 24 anyway. If, for example, only setpoint 4 has type 3 or 4,
            ' the counter jumps from 20 to 24.
            iProgressCounter = 24
            BWSendMode.ReportProgress(iProgressCounter)
        End If

        ' Setpoints 5 and 6 exist only on meter models 1, 2, 5, 7, 8 and 15. Model 5 is in this
        ' list and also passes the test further down, so model 5 sends setpoints 5 through 8. The
        ' setpoint arrays are read at indexes 4 and 5 here, so they need at least six entries for
        ' these models.
        If constants.iMeterModelNumber = 1 OrElse constants.iMeterModelNumber = 2 OrElse constants.iMeterModelNumber = 7 OrElse constants.iMeterModelNumber = 8 OrElse constants.iMeterModelNumber = 5 OrElse constants.iMeterModelNumber = 15 Then
            ' -----------------========
            ' SP 1 SIGNAL 5
            ' -----------------========
            CommandText = "S1104=" + iSpSignal(4).ToString
            ' This follows the same order as for setpoints 1 to 4 (signal, type, relay,
            ' ignore-over, value), with code suffixes 04 and 05 matching array indexes 4 and 5.
            GetCommandString = "G1104"
            CorrectString = "G1104="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
            ' -----------------========
            ' SP 1 SIGNAL 6
            ' -----------------========
            CommandText = "S1105=" + iSpSignal(5).ToString
            GetCommandString = "G1105"
            CorrectString = "G1105="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
            ' -----------------========
            ' SP 1 TYPE 5
            ' -----------------========
            CommandText = "S1204=" + iSpType(4).ToString
            GetCommandString = "G1204"
            CorrectString = "G1204="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
            ' -----------------========
            ' SP 1 TYPE 6
            ' -----------------========
            CommandText = "S1205=" + iSpType(5).ToString
            GetCommandString = "G1205"
            CorrectString = "G1205="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
            ' -----------------========
            ' SP 1 RELAY 5
            ' -----------------========
            CommandText = "S1304=" + iSpRelay(4).ToString
            GetCommandString = "G1304"
            CorrectString = "G1304="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
            ' -----------------========
            ' SP 1 RELAY 6
            ' -----------------========
            CommandText = "S1305=" + iSpRelay(5).ToString
            GetCommandString = "G1305"
            CorrectString = "G1305="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
            ' -----------------========
            ' SP 1 IGNOR OVER 5
            ' -----------------========
            CommandText = "S1604=" + bSpIgnorOver(4).ToString
            GetCommandString = "G1604"
            CorrectString = "G1604="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
            ' -----------------========
            ' SP 1 IGNOR OVER 6
            ' -----------------========
            CommandText = "S1605=" + bSpIgnorOver(5).ToString
            GetCommandString = "G1605"
            CorrectString = "G1605="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
            ' -----------------========
            ' SP 1 VALUE 5
            ' -----------------========
            CommandText = "S1404=" + dSpValue(4).ToString(New System.Globalization.CultureInfo("en-US", False)) + unit(iSpUnit(4))
            GetCommandString = "G1404"
            CorrectString = "G1404="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
            ' -----------------========
            ' SP 1 VALUE 6
            ' -----------------========
            CommandText = "S1405=" + dSpValue(5).ToString(New System.Globalization.CultureInfo("en-US", False)) + unit(iSpUnit(5))
            GetCommandString = "G1405"
            CorrectString = "G1405="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)

            ' only if higher/lower relay
            If iSpType(4) = 3 Or iSpType(4) = 4 Then
                ' -----------------========
                ' SP 2 VALUE 5
                ' -----------------========
                CommandText = "S1504=" + dSpValue_2(4).ToString(New System.Globalization.CultureInfo("en-US", False)) + unit(iSpUnit(4))
                ' This uses the same type 3 or 4 rule for the second value of setpoint 5, and
                ' again reuses that setpoint's first-value unit index.
                GetCommandString = "G1504"
                CorrectString = "G1504="
                bError = SendParameterNew()

                iProgressCounter += 1
                BWSendMode.ReportProgress(iProgressCounter)
            End If
            If iSpType(5) = 3 Or iSpType(5) = 4 Then
                ' -----------------========
                ' SP 2 VALUE 6
                ' -----------------========
                CommandText = "S1505=" + dSpValue_2(5).ToString(New System.Globalization.CultureInfo("en-US", False)) + unit(iSpUnit(5))
                GetCommandString = "G1505"
                CorrectString = "G1505="
                bError = SendParameterNew()

                iProgressCounter += 1
                BWSendMode.ReportProgress(iProgressCounter)
            End If
        End If
        ' Set point 7,8
        If constants.iMeterModelNumber = 5 Then
            ' -----------------========
            ' SP 1 SIGNAL 7
            ' -----------------========
            CommandText = "S1106=" + iSpSignal(6).ToString
            ' Only model 5 reaches this block, and it reads the arrays at indexes 6 and 7, so they
            ' must hold eight entries for that model.
            GetCommandString = "G1106"
            CorrectString = "G1106="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
            ' -----------------========
            ' SP 1 SIGNAL 8
            ' -----------------========
            CommandText = "S1107=" + iSpSignal(7).ToString
            GetCommandString = "G1107"
            CorrectString = "G1107="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
            ' -----------------========
            ' SP 1 TYPE 7
            ' -----------------========
            CommandText = "S1206=" + iSpType(6).ToString
            GetCommandString = "G1206"
            CorrectString = "G1206="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
            ' -----------------========
            ' SP 1 TYPE 8
            ' -----------------========
            CommandText = "S1207=" + iSpType(7).ToString
            GetCommandString = "G1207"
            CorrectString = "G1207="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
            ' -----------------========
            ' SP 1 RELAY 7
            ' -----------------========
            CommandText = "S1306=" + iSpRelay(6).ToString
            GetCommandString = "G1306"
            CorrectString = "G1306="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
            ' -----------------========
            ' SP 1 RELAY 8
            ' -----------------========
            CommandText = "S1307=" + iSpRelay(7).ToString
            GetCommandString = "G1307"
            CorrectString = "G1307="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
            ' -----------------========
            ' SP 1 IGNOR OVER 7
            ' -----------------========
            CommandText = "S1606=" + bSpIgnorOver(6).ToString
            GetCommandString = "G1606"
            CorrectString = "G1606="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
            ' -----------------========
            ' SP 1 IGNOR OVER 8
            ' -----------------========
            CommandText = "S1607=" + bSpIgnorOver(7).ToString
            GetCommandString = "G1607"
            CorrectString = "G1607="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
            ' -----------------========
            ' SP 1 VALUE 7
            ' -----------------========
            CommandText = "S1406=" + dSpValue(6).ToString(New System.Globalization.CultureInfo("en-US", False)) + unit(iSpUnit(6))
            GetCommandString = "G1406"
            CorrectString = "G1406="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)
            ' -----------------========
            ' SP 1 VALUE 8
            ' -----------------========
            CommandText = "S1407=" + dSpValue(7).ToString(New System.Globalization.CultureInfo("en-US", False)) + unit(iSpUnit(7))
            GetCommandString = "G1407"
            CorrectString = "G1407="
            bError = SendParameterNew()

            iProgressCounter += 1
            BWSendMode.ReportProgress(iProgressCounter)

            ' only if higher/lower relay
            If iSpType(6) = 3 Or iSpType(6) = 4 Then
                ' -----------------========
                ' SP 2 VALUE 7
                ' -----------------========
                CommandText = "S1506=" + dSpValue_2(6).ToString(New System.Globalization.CultureInfo("en-US", False)) + unit(iSpUnit(6))
                ' The second value for setpoint 7 is sent only for type 3 or 4. The counter keeps
                ' incrementing from wherever the earlier blocks left it.
                GetCommandString = "G1506"
                CorrectString = "G1506="
                bError = SendParameterNew()

                iProgressCounter += 1
                BWSendMode.ReportProgress(iProgressCounter)
            End If
            If iSpType(7) = 3 Or iSpType(7) = 4 Then
                ' -----------------========
                ' SP 2 VALUE 8
                ' -----------------========
                CommandText = "S1507=" + dSpValue_2(7).ToString(New System.Globalization.CultureInfo("en-US", False)) + unit(iSpUnit(7))
                GetCommandString = "G1507"
                CorrectString = "G1507="
                bError = SendParameterNew()

                iProgressCounter += 1
                ' This is the last possible step. At most 48 counts are reported, and fewer
                ' whenever a setpoint's type is neither 3 nor 4 or the model lacks setpoints 5 to
                ' 8.
                BWSendMode.ReportProgress(iProgressCounter)
            End If
        End If
    End Sub

#End Region

#Region " BW GetSystem Setup "

    ''' <summary>
    ''' Reads the system setup back from the device in six requests: language, the two passwords,
    ''' cal menu on/off, lockout state and the six menu flags. Each request parses the reply and
    ''' range-checks it. If the request fails, the reply cannot be parsed, or the value is out of
    ''' range, that field falls back to 0, so every field always ends with a value.
    ''' </summary>
    Private Sub BWLoadSystemSetup()

        Dim bError As Byte
        Dim iProgressCounter As Byte = 0

        ' For a get request, only CommandText is staged, and the reply is read from sLastString
        ' after the call.
        CommandText = "G2500"
        ' A zero result is the only case in which the reply is parsed. Any other value sends the
        ' field straight to its default.
        bError = GetParameterNew()
        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)

        If bError = 0 Then
            Try
                ' Mid$ is 1-based, so starting at character 7 skips the six-character echo of the
                ' code and "=". For example, the reply "G2500=3" gives "3", so iLanguage becomes
                ' 3. If the reply is shorter than 7 characters, Mid$ returns an empty string,
                ' Convert.ToByte throws, and the Catch sets 0.
                iLanguage = Convert.ToByte(Mid$(sLastString, 7, 1))
                ' Throwing here sends an out-of-range language (above 7) through the same Catch
                ' fallback as a parse failure, so there is a single place that sets the default.
                If iLanguage < 0 Or iLanguage > 7 Then
                    Throw New Exception
                End If
            Catch e As Exception
                iLanguage = 0
            End Try
        Else
            iLanguage = 0
        End If

        ' password 1 
        CommandText = "G0100"
        bError = GetParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)

        If bError = 0 Then
            Try
                ' The password reply is read as five characters starting at position 7. For
                ' example, "G0100=01234" gives "01234", which converts to 1234. A shorter tail
                ' such as "G0100=12" gives "12", which converts to 12.
                iPassword = Convert.ToInt32(Mid$(sLastString, 7, 5))
                ' Valid passwords are 0 to 99999, the range five digits can express. Anything
                ' else, for example a leading minus sign that converts to a negative number, falls
                ' back to 0.
                If iPassword < 0 Or iPassword > 99999 Then
                    Throw New Exception
                End If
            Catch e As Exception
                iPassword = 0
            End Try
        Else
            iPassword = 0
        End If

        ' password 2
        CommandText = "G0101"
        bError = GetParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)

        If bError = 0 Then
            Try
                ' The second password uses the same five-character read and 0 to 99999 check as
                ' the first, and is stored in iPassword_1.
                iPassword_1 = Convert.ToInt32(Mid$(sLastString, 7, 5))
                If iPassword_1 < 0 Or iPassword_1 > 99999 Then
                    Throw New Exception
                End If
            Catch e As Exception
                iPassword_1 = 0
            End Try
        Else
            iPassword_1 = 0
        End If

        CommandText = "G4B00"
        bError = GetParameterNew()
        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)

        If bError = 0 Then
            Try
                ' The cal menu setting is a single digit that must be 0 or 1. A digit from 2 to 9
                ' converts successfully but is thrown into the Catch and becomes 0.
                iCalMenuOffOn = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iCalMenuOffOn < 0 Or iCalMenuOffOn > 1 Then
                    Throw New Exception
                End If
            Catch e As Exception
                iCalMenuOffOn = 0
            End Try
        Else
            iCalMenuOffOn = 0
        End If

        CommandText = "G2800"
        bError = GetParameterNew()
        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)

        If bError = 0 Then
            Try
                ' The lockout state follows the same single-digit, 0-or-1 rule as the cal menu
                ' setting.
                iLockoutStates = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iLockoutStates < 0 Or iLockoutStates > 1 Then
                    Throw New Exception
                End If
            Catch e As Exception
                iLockoutStates = 0
            End Try
        Else
            iLockoutStates = 0
        End If

        CommandText = "G5300"
        bError = GetParameterNew()
        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)

        If bError = 0 Then
            Try
                ' One reply packs six single-digit flags at positions 7 to 12. For example,
                ' "G5300=101100" gives bCalKey 1, bQuickSetup 0, bConfigMenu 1, bSystemMenu 1,
                ' bPIDMenu 0 and bServiceMenu 0. These flags are not range-checked, so any digit 0
                ' to 9 is kept.
                bCalKey = Convert.ToByte(Mid$(sLastString, 7, 1))
                bQuickSetup = Convert.ToByte(Mid$(sLastString, 8, 1))
                bConfigMenu = Convert.ToByte(Mid$(sLastString, 9, 1))
                bSystemMenu = Convert.ToByte(Mid$(sLastString, 10, 1))
                bPIDMenu = Convert.ToByte(Mid$(sLastString, 11, 1))
                bServiceMenu = Convert.ToByte(Mid$(sLastString, 12, 1))
            Catch e As Exception
                ' If any one of the six conversions fails, for example because the reply ends
                ' after position 10, all six flags are reset to 0, including those already parsed.
                ' The flags therefore never hold a partial mix from one reply.
                bCalKey = 0
                bQuickSetup = 0
                bConfigMenu = 0
                bSystemMenu = 0
                bPIDMenu = 0
                bServiceMenu = 0
            End Try
        Else
            ' If the request itself fails, all six menu flags are cleared to 0, the same result as
            ' a parse failure.
            bCalKey = 0
            bQuickSetup = 0
            bConfigMenu = 0
            bSystemMenu = 0
            bPIDMenu = 0
            bServiceMenu = 0
        End If

    End Sub

#End Region

#Region " Check System Setup Data before Correct writing "

    ''' <summary>
    ''' Copies the system-setup controls into the fields that BWSendSystemSetupData sends, filling
    ''' in defaults for any control left empty. Where a control needs a default, the control itself
    ''' is updated too, so the form shows exactly what will be sent.
    ''' </summary>
    Private Sub CheckSystemSetupData()

        ' language
        If language.SelectedIndex < 0 Then
            ' A SelectedIndex of -1 means nothing is chosen. The first entry is then selected, so
            ' iLanguage is never negative.
            language.SelectedIndex = 0
        End If
        iLanguage = language.SelectedIndex

        ' Pass cal on/off
        If caloffon.SelectedIndex < 0 Then
            ' Unlike language and lockout, an unselected cal on/off control defaults to index 1,
            ' not 0.
            caloffon.SelectedIndex = 1
        End If
        ' The combo index is stored directly as the value, so the list order must match the digit
        ' that is sent in S4B00.
        iCalMenuOffOn = caloffon.SelectedIndex

        ' Lockout state
        If lockout.SelectedIndex < 0 Then
            lockout.SelectedIndex = 0
        End If
        iLockoutStates = lockout.SelectedIndex

        '    masterpass"
        If masterpass.Text = "" Then
            ' An empty password box is treated as "00000", which converts to 0.
            masterpass.Text = "00000"
        End If
        Try
            ' Text that is not a whole number, such as "12a", makes Convert.ToInt32 throw, and the
            ' password then becomes 0.
            iPassword = Convert.ToInt32(masterpass.Text)
        Catch e As Exception
            iPassword = 0
        End Try
        ' The box is rewritten as at least five digits, so "42" is shown as "00042". D5 only pads
        ' and never truncates, so a value such as 123456 keeps all six digits.
        masterpass.Text = iPassword.ToString("D5")

        '    userpass"
        If userpass.Text = "" Then
            userpass.Text = "00000"
        End If
        Try
            ' The user password follows the same empty-to-zero, parse-or-zero and five-digit
            ' rewrite steps as the master password.
            iPassword_1 = Convert.ToInt32(userpass.Text)
        Catch e As Exception
            iPassword_1 = 0
        End Try
        userpass.Text = iPassword_1.ToString("D5")

        '    calkey"
        If calkey.Checked = True Then
            ' Each checkbox becomes exactly 1 or 0. This keeps every flag one character wide,
            ' which the packed S5300 command relies on.
            bCalKey = 1
        Else
            bCalKey = 0
        End If

        '    quicksetup"
        If quicksetup.Checked = True Then
            bQuickSetup = 1
        Else
            bQuickSetup = 0
        End If

        '    configmenu "
        If configmenu.Checked = True Then
            bConfigMenu = 1
        Else
            bConfigMenu = 0
        End If

        '    systemmenu"
        If systemmenu.Checked = True Then
            bSystemMenu = 1
        Else
            bSystemMenu = 0
        End If

        '    pidmenu"
        If pidmenu.Checked = True Then
            bPIDMenu = 1
        Else
            bPIDMenu = 0
        End If

        '    servicemenu"
        If servicemenu.Checked = True Then
            bServiceMenu = 1
        Else
            bServiceMenu = 0
        End If

    End Sub

#End Region

#Region " BW Send System Setup "

    ''' <summary>
    ''' Writes the six system-setup items to the device in the same order BWLoadSystemSetup reads
    ''' them, using the same staging pattern as the setpoint send: S command, G code, then G code
    ''' with "=". It sends whatever the fields currently hold, whether they were filled from the
    ''' controls or loaded from the device.
    ''' </summary>
    Private Sub BWSendSystemSetupData()

        Dim iProgressCounter As Byte = 0
        Dim bError As Byte

        ' language"   
        CommandText = "S2500=" + iLanguage.ToString
        ' The language index is sent as plain digits, for example "S2500=3".
        GetCommandString = "G2500"
        CorrectString = "G2500="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)

        '    pass1"   
        CommandText = "S0100=" + iPassword.ToString("D5")
        ' The password was sent above with D5 padding, so a value such as 1234 goes out as
        ' "S0100=01234". This matches the five-character field that BWLoadSystemSetup reads from
        ' position 7.
        GetCommandString = "G0100"
        CorrectString = "G0100="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)

        '    pass2"   
        CommandText = "S0101=" + iPassword_1.ToString("D5")
        GetCommandString = "G0101"
        CorrectString = "G0101="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)

        '    calmenu offon"   
        CommandText = "S4B00=" + iCalMenuOffOn.ToString
        ' The cal menu and lockout settings go out as single digits, which matches the
        ' one-character reads in BWLoadSystemSetup.
        GetCommandString = "G4B00"
        CorrectString = "G4B00="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)

        '    lockout mode"   
        CommandText = "S2800=" + iLockoutStates.ToString
        GetCommandString = "G2800"
        CorrectString = "G2800="
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)

        ' The six flags are concatenated in the order the load reads them, positions 7 to 12. For
        ' example, flags 1, 0, 1, 1, 0, 0 give "S5300=101100". Each flag must be a single digit,
        ' or the positions on the device side would shift.
        CommandText = "S5300=" + _
        bCalKey.ToString + _
        bQuickSetup.ToString + _
        bConfigMenu.ToString + _
        bSystemMenu.ToString + _
        bPIDMenu.ToString + _
        bServiceMenu.ToString
        GetCommandString = "G5300"
        CorrectString = "G5300="
        ' One S5300 command sets all six menu flags at once, so the whole group is sent as a
        ' single item.
        bError = SendParameterNew()

        iProgressCounter += 1
        BWSendMode.ReportProgress(iProgressCounter)

    End Sub

#End Region

End Class
