' Moves alarm, cleaning, analog-output calibration, sensor identity, fault-message and PID
' settings between the form and the meter through a text command protocol. Each exchange sets the
' shared CommandText, and for writes also GetCommandString and CorrectString. It then calls
' SendParameterNew, GetParameterNew or SendandReadNew and reads the reply from sLastString, where
' the code takes a value from character 7 on, after six characters such as "G3C00=".
' CheckAlarmCleanSetupData must run before BWSendAlarmCleanSetupData, since the sender uses only
' the fields it fills. BWLoadMeterCalibrationData must run before DisplayMeterCalibrationData,
' which copies the loaded fields into the controls, and each step of the BW routines advances a
' counter passed to BWSendMode.ReportProgress.
Imports System.IO.Ports
Imports System.Drawing.Imaging
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic


Partial Public Class M200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the alarm and cleaning controls and copies them into the fields that
    ''' BWSendAlarmCleanSetupData sends, so it has to run first. A combo box with no selection has
    ''' SelectedIndex -1; it is set to 0 both on screen and in the field, so CByte never gets a
    ''' negative value.
    ''' </summary>
    Private Sub CheckAlarmCleanSetupData()
        ' Check if parameters are in bounds.
        If alarmrelay.SelectedIndex < 0 Then alarmrelay.SelectedIndex = 0
        iAlarmRelay = CByte(alarmrelay.SelectedIndex)

        If powerf.SelectedIndex < 0 Then powerf.SelectedIndex = 0
        iPowerFailure = CByte(powerf.SelectedIndex)

        If Softwaref.SelectedIndex < 0 Then Softwaref.SelectedIndex = 0
        iSoftwareFailure = CByte(Softwaref.SelectedIndex)

        If cleanrelay.SelectedIndex < 0 Then cleanrelay.SelectedIndex = 0
        iCleanRelay = CByte(cleanrelay.SelectedIndex)

        If cleanint.Text = "" Then cleanint.Text = "0.0"
        Try
            dCleanInterval = Convert.ToDouble(cleanint.Text)
        Catch ex As Exception
            dCleanInterval = 0.0
        End Try
        cleanint.Text = dCleanInterval.ToString("f2")

        If cleantime.Text = "" Then cleantime.Text = "0.0"
        Try
            dCleanTime = Convert.ToDouble(cleantime.Text)
        Catch ex As Exception
            dCleanTime = 0.0
        End Try
        ' The box shows the time with no decimals while dCleanTime keeps the parsed value, so
        ' typing 12.6 leaves 12.6 in the field and "13" on screen.
        cleantime.Text = dCleanTime.ToString("f0")

        If cellof.SelectedIndex < 0 Then cellof.SelectedIndex = 0
        iCellOpenFailure = CByte(cellof.SelectedIndex)

        If cellsf.SelectedIndex < 0 Then cellsf.SelectedIndex = 0
        iCellShortFailure = CByte(cellsf.SelectedIndex)

        ' The two diagnostic settings are refreshed only when at least one channel's sensor
        ' selection is 0; otherwise their fields keep what they held before.
        If iChaSensorSelected = 0 OrElse iChbSensorSelected = 0 Then
            If rgalarmf.SelectedIndex < 0 Then rgalarmf.SelectedIndex = 0
            iRgDiagFailure = CByte(rgalarmf.SelectedIndex)

            If rralarmf.SelectedIndex < 0 Then rralarmf.SelectedIndex = 0
            iRrDiagFailure = CByte(rralarmf.SelectedIndex)
        End If

    End Sub

    ''' <summary>
    ''' Writes each alarm and cleaning field to the meter in turn. For every parameter it sets the
    ''' set command, the read-back command and the prefix the read-back must start with, then calls
    ''' SendParameterNew, which works from those three shared strings, so all three must be set
    ''' before each call. The counter rises by one per parameter, giving eight steps, or nine when
    ''' the diagnostic setting is included.
    ''' </summary>
    Private Sub BWSendAlarmCleanSetupData()
        Dim counter As Byte = 0
        Dim QuitCounter As Byte

        CommandText = "S4A00=" + iAlarmRelay.ToString
        GetCommandString = "G4A00"
        CorrectString = "G4A00="
        QuitCounter = SendParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)

        CommandText = "S4900=" + iPowerFailure.ToString
        GetCommandString = "G4900"
        CorrectString = "G4900="
        QuitCounter = SendParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)

        CommandText = "S4901=" + iSoftwareFailure.ToString
        GetCommandString = "G4901"
        CorrectString = "G4901="
        QuitCounter = SendParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)

        ' Same condition as in CheckAlarmCleanSetupData, so iRgDiagFailure is sent only when it
        ' was just refreshed there.
        If iChaSensorSelected = 0 OrElse iChbSensorSelected = 0 Then
            CommandText = "S4902=" + iRgDiagFailure.ToString
            GetCommandString = "G4902"
            CorrectString = "G4902="
            QuitCounter = SendParameterNew()
            counter = counter + CByte(1)
            BWSendMode.ReportProgress(counter)
        End If

        CommandText = "S4906=" + iCellOpenFailure.ToString
        GetCommandString = "G4906"
        CorrectString = "G4906="
        QuitCounter = SendParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)

        CommandText = "S4907=" + iCellShortFailure.ToString
        GetCommandString = "G4907"
        CorrectString = "G4907="
        QuitCounter = SendParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)

        CommandText = "S4800=" + iCleanRelay.ToString
        GetCommandString = "G4800"
        CorrectString = "G4800="
        QuitCounter = SendParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)

        ' The en-US culture, without user overrides, makes the decimal separator a period whatever
        ' the PC's locale, so 2.5 goes out as "S4600=2.5" and not "S4600=2,5".
        CommandText = "S4600=" + dCleanInterval.ToString(New CultureInfo("en-US", False))
        GetCommandString = "G4600"
        CorrectString = "G4600="
        QuitCounter = SendParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)

        CommandText = "S4700=" + dCleanTime.ToString(New CultureInfo("en-US", False))
        GetCommandString = "G4700"
        CorrectString = "G4700="
        QuitCounter = SendParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)

    End Sub

    ''' <summary>
    ''' Reads the analog output calibration, sensor identity and fault messages into fields without
    ''' touching any control; DisplayMeterCalibrationData shows them afterwards. A QuitCounter of 0
    ''' from GetParameterNew is taken as a good reply in sLastString.
    ''' </summary>
    Private Sub BWLoadMeterCalibrationData()
        Dim counter As Byte = 0
        Dim QuitCounter As Byte

        CommandText = "G3C00"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            ' On success up to 11 characters after the six-character echo are kept, so
            ' "G3C00=1.000000000" gives "1.000000000". Otherwise the first ten characters of
            ' whatever sLastString then holds are kept instead.
            sA1Slope = Mid(sLastString, 7, 11)
        Else
            sA1Slope = Mid(sLastString, 1, 10)
        End If

        CommandText = "G3C01"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            sA2Slope = Mid(sLastString, 7, 11)
        Else
            sA2Slope = Mid(sLastString, 1, 10)
        End If

        CommandText = "G3D00"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            sA1Offset = Mid(sLastString, 7, 11)
        Else
            sA1Offset = Mid(sLastString, 1, 10)
        End If

        CommandText = "G3D01"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            sA2Offset = Mid(sLastString, 7, 11)
        Else
            sA2Offset = Mid(sLastString, 1, 10)
        End If

        ' Outputs 3 and 4 are read only on the two-channel model; otherwise their fields keep
        ' earlier values and four fewer progress steps are reported.
        If b2ChannelM200 Then
            CommandText = "G3C02"
            QuitCounter = GetParameterNew()
            counter = counter + CByte(1)
            BWSendMode.ReportProgress(counter)
            If QuitCounter = 0 Then
                sA3Slope = Mid(sLastString, 7, 11)
            Else
                sA3Slope = Mid(sLastString, 1, 10)
            End If

            CommandText = "G3C03"
            QuitCounter = GetParameterNew()
            counter = counter + CByte(1)
            BWSendMode.ReportProgress(counter)
            If QuitCounter = 0 Then
                sA4Slope = Mid(sLastString, 7, 11)
            Else
                sA4Slope = Mid(sLastString, 1, 10)
            End If

            CommandText = "G3D02"
            QuitCounter = GetParameterNew()
            counter = counter + CByte(1)
            BWSendMode.ReportProgress(counter)
            If QuitCounter = 0 Then
                sA3Offset = Mid(sLastString, 7, 11)
            Else
                sA3Offset = Mid(sLastString, 1, 10)
            End If

            CommandText = "G3D03"
            QuitCounter = GetParameterNew()
            counter = counter + CByte(1)
            BWSendMode.ReportProgress(counter)
            If QuitCounter = 0 Then
                sA4Offset = Mid(sLastString, 7, 11)
            Else
                sA4Offset = Mid(sLastString, 1, 10)
            End If
        End If

        ' The reply's part number picks the sensor kind stored in iSensorConnected(0); the
        ' branches are tried in order and the first match wins, for example "G9900=52206406" gives
        ' 3. A reply that matches none leaves the earlier value in place. A failed read stores 5,
        ' which marks the channel as having no sensor and skips the type and serial reads below.
        CommandText = "G9900"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            If Mid(sLastString, 7, 8) = "52003772" Then
                iSensorConnected(0) = 4
            ElseIf Mid(sLastString, 7, 8) = "52206406" Then
                iSensorConnected(0) = 3
            ElseIf Mid(sLastString, 9, 5) = "03130" Then
                iSensorConnected(0) = 1
            ElseIf Mid(sLastString, 7, 8) = "52003810" Then
                iSensorConnected(0) = 2
            ElseIf Mid(sLastString, 9, 5) = "00037" OrElse Mid(sLastString, 7, 8) = "52003810" Then
                iSensorConnected(0) = 0
            End If

            ' The eight characters after the echo are kept as the part number even when none of
            ' the comparisons matched.
            sAPartNumber = Mid(sLastString, 7, 8)
        Else
            iSensorConnected(0) = 5
            sAPartNumber = ""
        End If

        ' Type and serial are read only while a sensor is marked present, so these two progress
        ' steps are skipped when the marker is 5.
        If iSensorConnected(0) <> 5 Then
            CommandText = "G9600"
            QuitCounter = GetParameterNew()
            counter = counter + CByte(1)
            BWSendMode.ReportProgress(counter)
            If QuitCounter = 0 Then
                sASensorType = Mid(sLastString, 7, 11)
            Else
                sASensorType = ""
            End If

            CommandText = "G9800"
            QuitCounter = GetParameterNew()
            counter = counter + CByte(1)
            BWSendMode.ReportProgress(counter)
            If QuitCounter = 0 Then
                sASerialNumber = Mid(sLastString, 7, 11)
            Else
                sASerialNumber = ""
            End If
        End If

        ' Channel B repeats the channel A sequence with the 01 commands and fills
        ' iSensorConnected(1) and the sB fields; on a single-channel meter it is not read, and
        ' those values stay as they were.
        If b2ChannelM200 Then
            CommandText = "G9901"
            QuitCounter = GetParameterNew()
            counter = counter + CByte(1)
            BWSendMode.ReportProgress(counter)
            If QuitCounter = 0 Then
                If Mid(sLastString, 7, 8) = "52003772" Then
                    iSensorConnected(1) = 4
                ElseIf Mid(sLastString, 7, 8) = "52206406" Then
                    iSensorConnected(1) = 3
                ElseIf Mid(sLastString, 9, 5) = "03130" Then
                    iSensorConnected(1) = 1
                ElseIf Mid(sLastString, 7, 8) = "52003810" Then
                    iSensorConnected(1) = 2
                ElseIf Mid(sLastString, 9, 5) = "00037" OrElse Mid(sLastString, 7, 8) = "52003810" Then
                    iSensorConnected(1) = 0
                End If
                sBPartNumber = Mid(sLastString, 7, 8)
            Else
                iSensorConnected(1) = 5
                sBPartNumber = ""
            End If

            If iSensorConnected(1) <> 5 Then
                CommandText = "G9601"
                QuitCounter = GetParameterNew()
                counter = counter + CByte(1)
                BWSendMode.ReportProgress(counter)
                If QuitCounter = 0 Then
                    sBSensorType = Mid(sLastString, 7, 11)
                Else
                    sBSensorType = ""
                End If

                CommandText = "G9801"
                QuitCounter = GetParameterNew()
                counter = counter + CByte(1)
                BWSendMode.ReportProgress(counter)
                If QuitCounter = 0 Then
                    sBSerialNumber = Mid(sLastString, 7, 11)
                Else
                    sBSerialNumber = ""
                End If
            End If
        End If

        Dim tempByte As Byte
        Dim tempString As String
        ' Reads up to ten fault lines, F0 to F9, each as a single digit, and stops at the first
        ' one that reports no problems. sMessage is emptied first so a repeated load does not
        ' append the same lines again.
        sMessage = ""
        For tempByte = 0 To 9
            ' The d1 format writes the loop index as one digit, giving commands F0 to F9.
            CommandText = "F" + tempByte.ToString("d1")
            tempString = "F" + tempByte.ToString("d1") + "="
            SendandReadNew()
            ' The fault lines add no progress steps. A reply that does not begin with the expected
            ' "Fn=" is left out of sMessage, but the loop still goes on to the next number.
            If Mid(sLastString, 1, 3) = tempString Then
                ' The reply's stop byte is dropped: a 0x00 would end the box's text there.
                sMessage = sMessage + Mid(sLastString, 4, 50).TrimEnd(Chr(0), Chr(&H14)) + vbNewLine
                If Mid(sLastString, 4, 20) = "No problems reported" Then Exit For
            End If
        Next tempByte

    End Sub

    ''' <summary>
    ''' Copies the loaded fields into the form's controls, so it must follow
    ''' BWLoadMeterCalibrationData. A channel whose sensor marker is 5 has its group disabled, and
    ''' its text boxes keep their old contents.
    ''' </summary>
    Private Sub DisplayMeterCalibrationData()
        ' Put the values in the windows. 
        aout1s.Text = sA1Slope
        aout2s.Text = sA2Slope
        aout1o.Text = sA1Offset
        aout2o.Text = sA2Offset

        ' On a single-channel meter the output 3 and 4 boxes are left untouched.
        If b2ChannelM200 Then
            aout3s.Text = sA3Slope
            aout4s.Text = sA4Slope
            aout3o.Text = sA3Offset
            aout4o.Text = sA4Offset
        End If

        If iSensorConnected(0) <> 5 Then
            ChASensorGroup.Enabled = True
            aSensorType.Text = sASensorType
            aPartNumber.Text = sAPartNumber
            aSerialNumber.Text = sASerialNumber
        Else
            ChASensorGroup.Enabled = False
        End If

        ' Group B is disabled on a single-channel meter whatever iSensorConnected(1) holds.
        If b2ChannelM200 AndAlso iSensorConnected(1) <> 5 Then
            ChBSensorGroup.Enabled = True
            bSensorType.Text = sBSensorType
            bPartNumber.Text = sBPartNumber
            bSerialNumber.Text = sBSerialNumber
        Else
            ChBSensorGroup.Enabled = False
        End If
        messages.Text = sMessage
    End Sub

    ''' <summary>
    ''' Reads the PID settings into fields, with one GetParameterNew and one progress step per
    ''' setting. Every setting falls back to 0 when the read fails. Single-digit settings are taken
    ''' from character 7 and sent into the Catch by an explicit throw when out of range, so a reply
    ''' of "G1100=7", or one too short to have a character 7, stores 0. Numeric settings come from
    ''' ConvertStringToDouble applied to the whole reply.
    ''' </summary>
    Private Sub BWLoadPIDSetup()
        Dim counter As Byte = 0
        Dim QuitCounter As Byte

        ' PID sp source
        CommandText = "G1100"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            Try
                ' Mid returns an empty string past the end of the reply, and Convert.ToByte of an
                ' empty string throws, which lands in the Catch.
                iSpSignal(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                ' Throwing here reuses the Catch, so a value outside 0 to 4 gets the same default
                ' as an unreadable one.
                If iSpSignal(0) < 0 Or iSpSignal(0) > 4 Then Throw (New System.Exception)
            Catch ex As Exception
                iSpSignal(0) = 0
            End Try
        Else
            iSpSignal(0) = 0
        End If

        ' auto or manual
        CommandText = "G7400"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            Try
                iPIDAutoOrManual = Convert.ToByte(Mid(sLastString, 7, 1))
                If iPIDAutoOrManual < 0 Or iPIDAutoOrManual > 1 Then Throw (New System.Exception)
            Catch ex As Exception
                iPIDAutoOrManual = 0
            End Try
        Else
            iPIDAutoOrManual = 0
        End If

        '  display
        CommandText = "G7500"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            Try
                iPIDDisplay = Convert.ToByte(Mid(sLastString, 7, 1))
                If iPIDDisplay < 0 Or iPIDDisplay > 1 Then Throw (New System.Exception)
            Catch ex As Exception
                iPIDDisplay = 0
            End Try
        Else
            iPIDDisplay = 0
        End If

        '  pid sig source
        CommandText = "G5400"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            Try
                iPIDSig = Convert.ToByte(Mid(sLastString, 7, 1))
                If iPIDSig < 0 Or iPIDSig > 8 Then Throw (New System.Exception)
            Catch ex As Exception
                iPIDSig = 0
            End Try
        Else
            iPIDSig = 0
        End If
        ' pid gain
        CommandText = "G5500"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            Try
                ' ConvertStringToDouble receives the whole reply, echo included; any exception it
                ' raises gives 0.0.
                dPIDGain = ConvertStringToDouble(sLastString)
            Catch ex As Exception
                dPIDGain = 0.0
            End Try
        Else
            dPIDGain = 0.0
        End If
        ' pid Ti
        CommandText = "G5600"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            Try
                dPIDTr = ConvertStringToDouble(sLastString)
            Catch ex As Exception
                dPIDTr = 0.0
            End Try
        Else
            dPIDTr = 0.0
        End If
        ' pid Td
        CommandText = "G5700"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            Try
                dPIDTd = ConvertStringToDouble(sLastString)
            Catch ex As Exception
                dPIDTd = 0.0
            End Try
        Else
            dPIDTd = 0.0
        End If
        ' pid sp value 
        CommandText = "G5800"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        ' This step has no Try, so an exception from these calls leaves the method instead of
        ' defaulting to 0. The reading is divided by the factor that unitValue holds for the unit
        ' BWCheckUnitForSPValue finds in the reply; a reading of 2500 with a factor of 1000 stores
        ' 2.5. On a failed read iPIDUnit keeps its earlier value.
        If QuitCounter = 0 Then
            ' calculate PID SP value
            dPIDSPValue = ConvertStringToDouble(sLastString)
            iPIDUnit = CByte(BWCheckUnitForSPValue(sLastString))
            dPIDSPValue = dPIDSPValue / unitValue(iPIDUnit)
        Else
            dPIDSPValue = 0.0
        End If
        ' pid db
        CommandText = "G5900"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            Try
                dPIDDeadBand = ConvertStringToDouble(sLastString)
            Catch ex As Exception
                dPIDDeadBand = 0.0
            End Try
        Else
            dPIDDeadBand = 0.0
        End If
        ' pid po lo
        CommandText = "G5A00"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            Try
                dPIDPorgLow = ConvertStringToDouble(sLastString)
            Catch ex As Exception
                dPIDPorgLow = 0.0
            End Try
        Else
            dPIDPorgLow = 0.0
        End If
        ' pid po hi
        CommandText = "G5B00"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            Try
                dPIDPorgHigh = ConvertStringToDouble(sLastString)
            Catch ex As Exception
                dPIDPorgHigh = 0.0
            End Try
        Else
            dPIDPorgHigh = 0.0
        End If
        ' pid Ao corner low x
        CommandText = "G5C00"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            Try
                dPIDCornerLowx = ConvertStringToDouble(sLastString)
            Catch ex As Exception
                dPIDCornerLowx = 0.0
            End Try
        Else
            dPIDCornerLowx = 0.0
        End If
        ' pid Ao corner low y
        CommandText = "G5D00"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            Try
                dPIDCornerLowy = ConvertStringToDouble(sLastString)
            Catch ex As Exception
                dPIDCornerLowy = 0.0
            End Try
        Else
            dPIDCornerLowy = 0.0
        End If
        ' pid Ao corner high x
        CommandText = "G5E00"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            Try
                dPIDCornerHighx = ConvertStringToDouble(sLastString)
            Catch ex As Exception
                dPIDCornerHighx = 0.0
            End Try
        Else
            dPIDCornerHighx = 0.0
        End If
        ' pid Ao corner high y
        CommandText = "G5F00"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            Try
                dPIDCornerHighy = ConvertStringToDouble(sLastString)
            Catch ex As Exception
                dPIDCornerHighy = 0.0
            End Try
        Else
            dPIDCornerHighy = 0.0
        End If
        ' relay pid mode, first and second relay
        CommandText = "G6000"
        ' One reply carries three digits: the mode at character 7, the first relay at 8 and the
        ' second at 9, so "G6000=012" gives mode 0, first 1 and second 2. Each digit is parsed on
        ' its own, so a bad one zeroes only its own field. The analog-output selections are set
        ' equal to the relay selections.
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            Try
                iPIDMode = Convert.ToByte(Mid(sLastString, 7, 1))
            Catch ex As Exception
                iPIDMode = 0
            End Try
            Try
                iPIDFirstRelay = Convert.ToByte(Mid(sLastString, 8, 1))
                iPIDFirstAout = iPIDFirstRelay
            Catch ex As Exception
                iPIDFirstRelay = 0
                iPIDFirstAout = 0
            End Try
            Try
                iPIDSecondRelay = Convert.ToByte(Mid(sLastString, 9, 1))
                iPIDSecondAout = iPIDSecondRelay
            Catch ex As Exception
                iPIDSecondRelay = 0
                iPIDSecondAout = 0
            End Try
        Else
            iPIDMode = 0
            iPIDFirstRelay = 0
            iPIDFirstAout = 0
            iPIDSecondRelay = 0
            iPIDSecondAout = 0
        End If

        ' pid relay mode
        If iPIDMode = 0 Then
            ' The relay mode is read only in mode 0.
            CommandText = "G6100"
            ' When the mode is not 0, iPIDRelayMode keeps its earlier value and one fewer progress
            ' step is reported, so every later counter value is one lower.
            QuitCounter = GetParameterNew()
            counter = counter + CByte(1)
            BWSendMode.ReportProgress(counter)
            If QuitCounter = 0 Then
                Try
                    iPIDRelayMode = Convert.ToByte(Mid(sLastString, 7, 1))
                    If iPIDRelayMode < 0 Or iPIDRelayMode > 1 Then Throw (New System.Exception)
                Catch ex As Exception
                    iPIDRelayMode = 0
                End Try
            Else
                iPIDRelayMode = 0
            End If

        End If

        ' pid relay hold
        CommandText = "G8300"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            Try
                iPIDRelayHold = Convert.ToByte(Mid(sLastString, 7, 1))
                If iPIDRelayHold < 0 Or iPIDRelayHold > 1 Then Throw (New System.Exception)
            Catch ex As Exception
                iPIDRelayHold = 0
            End Try
        Else
            iPIDRelayHold = 0
        End If
        ' pid pulse width 
        CommandText = "G6200"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            Try
                ' Three characters after the echo are parsed as a 16-bit integer, so "G6200=050"
                ' gives 50; anything Convert.ToInt16 rejects gives 0.
                iPIDPulseLength = Convert.ToInt16(Mid(sLastString, 7, 3))
            Catch ex As Exception
                iPIDPulseLength = 0
            End Try
        Else
            iPIDPulseLength = 0
        End If
        ' pid pulse frequency
        CommandText = "G6300"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            Try
                iPIDPulseFrequency = Convert.ToInt16(Mid(sLastString, 7, 3))
            Catch ex As Exception
                iPIDPulseFrequency = 0
            End Try
        Else
            iPIDPulseFrequency = 0
        End If
        ' pid Aout Hold
        CommandText = "G8400"
        QuitCounter = GetParameterNew()
        counter = counter + CByte(1)
        BWSendMode.ReportProgress(counter)
        If QuitCounter = 0 Then
            Try
                iPIDAoutHold = Convert.ToByte(Mid(sLastString, 7, 1))
                If iPIDAoutHold < 0 Or iPIDAoutHold > 1 Then Throw (New System.Exception)
            Catch ex As Exception
                iPIDAoutHold = 0
            End Try
        Else
            iPIDAoutHold = 0
        End If

    End Sub

End Class
