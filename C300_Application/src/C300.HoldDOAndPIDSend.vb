' Moves PID, hold and DO setup values (salinity, humidity, atmospheric and process pressure)
' between the form's controls, shared fields and a connected meter over a text command protocol.
' Click handlers check that a device is present and that no transfer is running, set
' bLoadingAndSending, prepare the progress bar, store a BWID number and start BWSendMode. The BW
' routines then run on that worker. Each send step fills CommandText, GetCommandString and
' CorrectString before calling SendParameterNew, and each load step sets CommandText, calls
' GetParameterNew and parses sLastString. The hold and DO send handlers first copy control values
' into the shared fields through their Check routines. Which channels and commands are used
' depends on constants.iMeterModelNumber.
Partial Public Class C300
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the twenty PID settings one command at a time in a fixed order, each as an S-command
    ''' together with the matching G-query and reply prefix that SendParameterNew is given. i counts
    ''' finished steps and is passed to ReportProgress after every step, so the reports run from 1
    ''' to 20 whichever mode branch is taken.
    ''' </summary>
    Private Sub BWSendPIDSetupData()

        Dim i, iErrors As Byte
        i = 0

        ' Integer settings are written with plain ToString, so a value of 1 goes out as S7400=1.
        CommandText = "S7400=" & iPIDAutoOrManual.ToString
        GetCommandString = "G7400"
        CorrectString = "G7400="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        CommandText = "S7500=" & iPIDDisplay.ToString
        GetCommandString = "G7500"
        CorrectString = "G7500="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        'set sig
        CommandText = "S5400=" & iPIDSig.ToString
        GetCommandString = "G5400"
        CorrectString = "G5400="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        'set Gain
        CommandText = "S5500=" & dPIDGain.ToString(New System.Globalization.CultureInfo("en-US", False))
        ' The gain and every later double is formatted with an en-US culture created with user
        ' overrides off, so the decimal separator is always a period whatever the PC's regional
        ' settings; a gain of 2.5 is sent as S5500=2.5, never S5500=2,5.
        GetCommandString = "G5500"
        CorrectString = "G5500="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        'set Tr
        CommandText = "S5600=" & dPIDTr.ToString(New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G5600"
        CorrectString = "G5600="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        'set Td
        CommandText = "S5700=" & dPIDTd.ToString(New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G5700"
        CorrectString = "G5700="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        'set sp value
        CommandText = "S5800=" & dPIDSPValue.ToString(New System.Globalization.CultureInfo("en-US", False)) & unit(iPIDUnit)
        ' The set point is followed directly by the text from unit(iPIDUnit), with no separator
        ' between the number and the unit.
        GetCommandString = "G5800"
        CorrectString = "G5800="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        'set deadband
        CommandText = "S5900=" & dPIDDeadBand.ToString(New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G5900"
        CorrectString = "G5900="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        'set porg1
        CommandText = "S5A00=" & dPIDPorgLow.ToString(New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G5A00"
        CorrectString = "G5A00="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        'set porg2
        CommandText = "S5B00=" & dPIDPorgHigh.ToString(New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G5B00"
        CorrectString = "G5B00="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        'set corner1 x
        CommandText = "S5C00=" & dPIDCornerLowx.ToString(New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G5C00"
        CorrectString = "G5C00="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        'set corner1 y
        CommandText = "S5D00=" & dPIDCornerLowy.ToString(New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G5D00"
        CorrectString = "G5D00="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        'set corner2 x
        CommandText = "S5E00=" & dPIDCornerHighx.ToString(New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G5E00"
        CorrectString = "G5E00="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        'set corner2 y
        CommandText = "S5F00=" & dPIDCornerHighy.ToString(New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G5F00"
        CorrectString = "G5F00="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        'set mode
        If (iPIDMode = 0) Then
            ' Mode 0 appends the two relay numbers and any other mode appends the two
            ' analog-output numbers, each directly after the mode digit; mode 0 with relays 1 and
            ' 2 gives S6000=012. Each branch is exactly one progress step, so the count is the
            ' same either way.
            CommandText = "S6000=" & iPIDMode.ToString & iPIDFirstRelay.ToString & iPIDSecondRelay.ToString
            GetCommandString = "G6000"
            CorrectString = "G6000="
            iErrors = SendParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)
        Else
            CommandText = "S6000=" & iPIDMode.ToString & iPIDFirstAout.ToString & iPIDSecondAout.ToString
            GetCommandString = "G6000"
            CorrectString = "G6000="
            iErrors = SendParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)
        End If

        'set relay mode
        CommandText = "S6100=" & iPIDRelayMode.ToString
        GetCommandString = "G6100"
        CorrectString = "G6100="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        'set pulse length
        CommandText = "S6200=" & iPIDPulseLength.ToString("d3")
        ' Pulse length, and pulse frequency below it, are padded to three digits with d3, so a
        ' length of 5 is sent as S6200=005.
        GetCommandString = "G6200"
        CorrectString = "G6200="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        'set pulse frequency
        CommandText = "S6300=" & iPIDPulseFrequency.ToString("d3")
        GetCommandString = "G6300"
        CorrectString = "G6300="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        'set pid relay/aoutput
        CommandText = "S8300=" & iPIDRelayHold.ToString
        GetCommandString = "G8300"
        CorrectString = "G8300="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        CommandText = "S8400=" & iPIDAoutHold.ToString
        GetCommandString = "G8400"
        CorrectString = "G8400="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

    End Sub

    ''' <summary>
    ''' Reads the hold setup from the meter into iDigitalLine1, iDigitalLine2, iUSB and iCalHold,
    ''' with i starting at the Byte default of 0. Each reply is read at character 7, the first after
    ''' a six-character prefix such as G4500=, so a reply G4500=2 gives 2. A failed query, a missing
    ''' or non-digit character, or a value out of range sets the field to 0. The worker reports 4
    ''' steps when the model check below passes and 3 otherwise.
    ''' </summary>
    Private Sub BWLoadHoldSetup()

        Dim iErrors As Byte
        Dim i As Byte

        'get Digital Output Group
        CommandText = "G4500"
        iErrors = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If (iErrors = 0) Then
            Try
                iDigitalLine1 = Convert.ToByte(Mid$(sLastString, 7, 1))
                ' Values above 2 are thrown into the Catch and end as 0, the same result as an
                ' unparseable reply.
                If (iDigitalLine1 < 0) Or (iDigitalLine1 > 2) Then Throw New Exception
            Catch ex As Exception
                iDigitalLine1 = 0
            End Try
        Else
            iDigitalLine1 = 0
        End If

        ' The second digital line is queried only for models 1, 2, 5, 7 and 8. For other models
        ' iDigitalLine2 keeps the value it already had, and one fewer progress step is reported.
        If (constants.iMeterModelNumber = 5) Or (constants.iMeterModelNumber = 2) Or (constants.iMeterModelNumber = 1) Or (constants.iMeterModelNumber = 7) Or (constants.iMeterModelNumber = 2) Or (constants.iMeterModelNumber = 8) Then

            'get digitallocation
            CommandText = "G4501"
            iErrors = GetParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)
            If (iErrors = 0) Then
                Try
                    iDigitalLine2 = Convert.ToByte(Mid$(sLastString, 7, 1))
                    If (iDigitalLine2 < 0) Or (iDigitalLine2 > 2) Then Throw New Exception
                Catch ex As Exception
                    iDigitalLine2 = 0
                End Try
            Else
                iDigitalLine2 = 0
            End If

        End If

        'get LED state

        CommandText = "G7300"
        iErrors = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If (iErrors = 0) Then
            Try
                iUSB = Convert.ToByte(Mid$(sLastString, 7, 1))
                ' The USB and cal-hold replies accept only 0 or 1; a 2 or higher falls back to 0.
                If (iUSB < 0) Or (iUSB > 1) Then Throw New Exception
            Catch ex As Exception
                iUSB = 0
            End Try
        Else
            iUSB = 0
        End If

        CommandText = "G7000"
        iErrors = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If (iErrors = 0) Then
            Try
                iCalHold = Convert.ToByte(Mid$(sLastString, 7, 1))
                If (iCalHold < 0) Or (iCalHold > 1) Then Throw New Exception
            Catch ex As Exception
                iCalHold = 0
            End Try
        Else
            iCalHold = 0
        End If

    End Sub


    ''' <summary>
    ''' Copies the hold controls into the fields through CheckHoldSetupData before the worker
    ''' starts, so the worker sends the values the user selected. A progress maximum of 4 matches
    ''' the four steps of BWSendHoldSetupData.
    ''' </summary>
    Private Sub holdsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles holdsend.Click

        'make sure a device is connected.
        If Not MyDeviceDetected Then Exit Sub
        'don't send data if currently sending or receiving
        If bLoadingAndSending = True Then Exit Sub
        ' Setting the flag before any work begins makes a second click on any of the guarded
        ' handlers here exit at the check above.
        bLoadingAndSending = True
        holdsend.BackColor = Color.FromArgb(192, 255, 192)

        CheckHoldSetupData()
        'make backgound bitmap
        NewProgressBar.Visible = True
        NewProgressBar.Maximum = 4
        NewProgressBar.Value = 0

        'just give straight commands
        BWID = 22
        ' BWID is set to 22 just before the worker starts; the hold get handler uses 23, and the
        ' DO handlers use 8 and 9.
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send Hold Setup"

    End Sub

    ''' <summary>
    ''' Works like holdsend_Click for reading: it clears the hold controls instead of validating
    ''' them. The maximum of 4 matches BWLoadHoldSetup only for the models that also query G4501;
    ''' the other models report 3 steps.
    ''' </summary>
    Private Sub holdget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles holdget.Click

        'make sure a device is connected.
        If Not MyDeviceDetected Then Exit Sub
        'don't send data if currently sending or receiving
        If bLoadingAndSending = True Then Exit Sub
        holdget.BackColor = Color.FromArgb(192, 255, 192)
        bLoadingAndSending = True

        '   make backgound bitmap
        ClearHoldControl()
        NewProgressBar.Visible = True
        NewProgressBar.Maximum = 4
        NewProgressBar.Value = 0
        BWID = 23
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Get Hold Setup"

    End Sub

    ''' <summary>
    ''' Gives each unselected combo box a default (cal hold index 1, USB index 0, both digital lines
    ''' index 2) and copies every index into the field the send routine reads, so no field takes the
    ''' -1 of an empty selection. Setting SelectedIndex also changes what the user sees in the
    ''' control.
    ''' </summary>
    Private Sub CheckHoldSetupData()
        If calhold.SelectedIndex < 0 Then calhold.SelectedIndex = 1
        iCalHold = calhold.SelectedIndex

        If usb.SelectedIndex < 0 Then usb.SelectedIndex = 0
        iUSB = usb.SelectedIndex

        If digitline1.SelectedIndex < 0 Then digitline1.SelectedIndex = 2
        iDigitalLine1 = digitline1.SelectedIndex

        If digitline2.SelectedIndex < 0 Then digitline2.SelectedIndex = 2
        iDigitalLine2 = digitline2.SelectedIndex
    End Sub

    ''' <summary>
    ''' Sends the four hold settings in a fixed order and reports progress 1 to 4, matching the
    ''' maximum of 4 set by holdsend_Click.
    ''' </summary>
    Private Sub BWSendHoldSetupData()

        'set sLastString to the correct returned code
        'ex: clear calibration records - G3700 sLastString = "G3700="
        'this must be set before calling sendparameternew

        Dim i, iErrors As Byte
        i = 0

        CommandText = "S7000=" & iCalHold.ToString
        GetCommandString = "G7000"
        CorrectString = "G7000="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        CommandText = "S7300=" & iUSB.ToString
        GetCommandString = "G7300"
        ' Only here does CorrectString carry the sent value as well as the prefix, for example
        ' G7300=1 when iUSB is 1; the other steps give the prefix alone.
        CorrectString = "G7300=" & iUSB.ToString
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        'send group
        CommandText = "S4500=" & iDigitalLine1.ToString
        GetCommandString = "G4500"
        CorrectString = "G4500="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        'send location state
        CommandText = "S4501=" & iDigitalLine2.ToString
        GetCommandString = "G4501"
        CorrectString = "G4501="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

    End Sub


    ''' <summary>
    ''' Reads salinity, humidity, atmospheric pressure and process pressure for channel 0 into index
    ''' 0 of each array. For models 2, 8 and 15 it also reads the same four into index 1 through the
    ''' commands ending in 01. Each value becomes 0 when the query fails or parsing throws, so a bad
    ''' reply never leaves an older value in place. Progress is reported 4 or 8 times, matching the
    ''' maximums set by doget_Click.
    ''' </summary>
    Private Sub BWLoadDOSetup()

        ' This designed for load dosetup items from user unit

        ' I don't want to send two more command for one channel instrument at this command
        ' It is reserved for general command set

        ' This load the setup of only lowest channel

        Dim iErrors As Byte
        Dim i As Byte
        i = 0

        'get Salinity
        CommandText = "G4000"
        iErrors = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        If (iErrors = 0) Then
            Try
                dSalinity(0) = ConvertStringToDouble(sLastString)
            Catch ex As Exception
                dSalinity(0) = 0
            End Try
        Else
            dSalinity(0) = 0
        End If

        'get Humidity
        CommandText = "G4100"
        iErrors = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        If (iErrors = 0) Then
            Try
                dHumidity(0) = ConvertStringToDouble(sLastString)
            Catch ex As Exception
                dHumidity(0) = 0
            End Try
        Else
            dHumidity(0) = 0
        End If

        'load atmospheric pressure value and unit
        'get Atmospheric Pressure
        CommandText = "G3E00"
        iErrors = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If (iErrors = 0) Then
            Try

                'convert to double
                dAtmPressure(0) = ConvertStringToDouble(sLastString)
                ' The unit digit is character 17: six prefix characters such as G3E00= plus the
                ' ten-character 00000.0000 field that BWSendDOSetupData writes. With that layout,
                ' G3E00=00759.75001 gives unit 1. If either the value or the unit fails to parse,
                ' both are reset to 0.
                iAtmUnit(0) = Convert.ToByte(Mid$(sLastString, 17, 1))
            Catch ex As Exception
                dAtmPressure(0) = 0
                iAtmUnit(0) = 0
            End Try
        Else
            dAtmPressure(0) = 0
            iAtmUnit(0) = 0
        End If

        'load process pressure value and unit
        'get Process Pressure
        CommandText = "G3F00"
        iErrors = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If (iErrors = 0) Then
            Try

                'convert to double
                dProPressure(0) = ConvertStringToDouble(sLastString)
                iProUnit(0) = Convert.ToByte(Mid$(sLastString, 17, 1))
            Catch ex As Exception
                dProPressure(0) = 0
                iProUnit(0) = 0
            End Try
        Else
            dProPressure(0) = 0
            iProUnit(0) = 0
        End If

        'get 2channel salinity
        If (constants.iMeterModelNumber = 2) Or (constants.iMeterModelNumber = 8) Or (constants.iMeterModelNumber = 15) Then

            'get Salinity
            CommandText = "G4001"
            ' Only models 2, 8 and 15 read a second channel. For other models the index-1 entries
            ' keep their previous values.
            iErrors = GetParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)

            If (iErrors = 0) Then
                Try
                    dSalinity(1) = ConvertStringToDouble(sLastString)
                Catch ex As Exception
                    dSalinity(1) = 0
                End Try
            Else
                dSalinity(1) = 0
            End If

            'get Humidity
            CommandText = "G4101"
            iErrors = GetParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)

            If (iErrors = 0) Then
                Try
                    dHumidity(1) = ConvertStringToDouble(sLastString)
                Catch ex As Exception
                    dHumidity(1) = 0
                End Try
            Else
                dHumidity(1) = 0
            End If

            'load atmospheric pressure value and unit
            'get Atmospheric Pressure
            CommandText = "G3E01"
            iErrors = GetParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)
            If (iErrors = 0) Then
                Try

                    'convert to double
                    dAtmPressure(1) = ConvertStringToDouble(sLastString)
                    iAtmUnit(1) = Convert.ToByte(Mid$(sLastString, 17, 1))
                Catch ex As Exception
                    dAtmPressure(1) = 0
                    iAtmUnit(1) = 0
                End Try
            Else
                dAtmPressure(1) = 0
                iAtmUnit(1) = 0
            End If

            'load process pressure value and unit
            'get Process Pressure
            CommandText = "G3F01"
            iErrors = GetParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)
            If (iErrors = 0) Then
                Try

                    'convert to double
                    dProPressure(1) = ConvertStringToDouble(sLastString)
                    iProUnit(1) = Convert.ToByte(Mid$(sLastString, 17, 1))
                Catch ex As Exception
                    dProPressure(1) = 0
                    iProUnit(1) = 0
                End Try
            Else
                dProPressure(1) = 0
                iProUnit(1) = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' DO setup is sent only for models 2, 8, 12, 14 and 15; for any other model the click does
    ''' nothing and the flag stays clear. Two-channel models 2, 8 and 15 get a progress maximum of
    ''' 8, and models 12 and 14 get 4, matching the steps in BWSendDOSetupData.
    ''' </summary>
    Private Sub dosend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dosend.Click

        'make sure a device is connected.
        If Not MyDeviceDetected Then Exit Sub
        'don't send data if currently sending or receiving
        If bLoadingAndSending = True Then Exit Sub


        If (constants.iMeterModelNumber = 2) Or (constants.iMeterModelNumber = 8) Or (constants.iMeterModelNumber = 12) Or (constants.iMeterModelNumber = 14) Or (constants.iMeterModelNumber = 15) Then
            bLoadingAndSending = True
            dosend.BackColor = Color.FromArgb(192, 255, 192)

            ' Validation runs in the click handler before the worker starts, so the worker only
            ' reads fields that CheckDOSetupData has already filled.
            CheckDOSetupData()

            'make backgound bitmap
            NewProgressBar.Visible = True
            NewProgressBar.Value = 0
            If (constants.iMeterModelNumber = 2) Or (constants.iMeterModelNumber = 8) Or (constants.iMeterModelNumber = 15) Then
                NewProgressBar.Maximum = 8
            Else
                NewProgressBar.Maximum = 4
            End If

            'just give straight commands
            BWID = 8
            BWSendMode.RunWorkerAsync()
            StatusBarPanel1.Text = "Send DO Setup"
        End If

    End Sub

    ''' <summary>
    ''' Uses the same model gate and progress maximum as dosend_Click, but it clears the DO controls
    ''' instead of validating them and sets BWID to 9.
    ''' </summary>
    Private Sub doget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles doget.Click

        'make sure a device is connected.
        If Not MyDeviceDetected Then Exit Sub
        'don't send data if currently sending or receiving
        If bLoadingAndSending = True Then Exit Sub

        If (constants.iMeterModelNumber = 2) Or (constants.iMeterModelNumber = 8) Or (constants.iMeterModelNumber = 12) Or (constants.iMeterModelNumber = 14) Or (constants.iMeterModelNumber = 15) Then
            doget.BackColor = Color.FromArgb(192, 255, 192)
            bLoadingAndSending = True

            'make backgound bitmap
            ClearDOControl()
            NewProgressBar.Visible = True
            NewProgressBar.Value = 0
            If (constants.iMeterModelNumber = 2) Or (constants.iMeterModelNumber = 8) Or (constants.iMeterModelNumber = 15) Then
                NewProgressBar.Maximum = 8
            Else
                NewProgressBar.Maximum = 4
            End If

            'just give straight commands
            BWID = 9
            BWSendMode.RunWorkerAsync()
            StatusBarPanel1.Text = "Get DO Setup"
        End If

    End Sub

#Region "check DO number format"


    Private Sub CheckDOSetupData()

        ' check to see that number are entered

        ' if 2 channel fill in number to channel 2 also
        ' atmosphere ,

        'this checks process, atm validity - if not deleted

        '''''''channel 1''''''''''''''
        If chasalinity.Text = "" Then chasalinity.Text = "0.0"
        ' Salinity that is zero or less, or unparseable, becomes 0; for example, both -1 and abc
        ' end as 0.000 in the box.
        Try
            dSalinity(0) = Convert.ToDouble(chasalinity.Text)
            If dSalinity(0) <= 0 Then Throw New Exception
        Catch ex As Exception
            dSalinity(0) = 0
        End Try
        chasalinity.Text = dSalinity(0).ToString("f3")
        If chahumidity.Text = "" Then chahumidity.Text = "100.0"
        ' Humidity that is zero or less, or unparseable, falls back to HUNDRED. It is shown again
        ' with no decimals, so 55.6 displays as 56.
        Try
            dHumidity(0) = Convert.ToDouble(chahumidity.Text)
            If dHumidity(0) <= 0 Then Throw New Exception
        Catch ex As Exception
            dHumidity(0) = HUNDRED
        End Try
        chahumidity.Text = dHumidity(0).ToString("f0")


        If atmpressure.Text = "" Then atmpressure.Text = "759.75"
        ' Pressures have no range check: any parseable value, including zero or a negative number,
        ' is kept. Only a parse failure falls back to 759.75, and the box shows the result with
        ' two decimals.
        Try
            dAtmPressure(0) = Convert.ToDouble(atmpressure.Text)
        Catch ex As Exception
            dAtmPressure(0) = 759.75
        End Try
        atmpressure.Text = dAtmPressure(0).ToString("f2")

        If propressure.Text = "" Then propressure.Text = "759.75"
        Try
            dProPressure(0) = Convert.ToDouble(propressure.Text)
        Catch ex As Exception
            dProPressure(0) = 759.75
        End Try
        propressure.Text = dProPressure(0).ToString("f2")


        'check units
        If aatmunit.SelectedIndex < 0 Then aatmunit.SelectedIndex = 0
        ' An unselected unit list defaults to index 0, and that index becomes the unit digit sent
        ' after the pressure value.
        iAtmUnit(0) = aatmunit.SelectedIndex
        If aprounit.SelectedIndex < 0 Then aprounit.SelectedIndex = 0
        iProUnit(0) = aprounit.SelectedIndex

        '''''''''''if 2 channel''''''''''
        If (constants.iMeterModelNumber = 2) Or (constants.iMeterModelNumber = 8) Or (constants.iMeterModelNumber = 15) Then
            If chbsalinity.Text = "" Then chbsalinity.Text = "0.0"
            Try
                dSalinity(1) = Convert.ToDouble(chbsalinity.Text)
                If dSalinity(1) <= 0 Then Throw New Exception
            Catch ex As Exception
                dSalinity(1) = 0
            End Try
            chbsalinity.Text = dSalinity(1).ToString("f3")

            If chbhumidity.Text = "" Then chbhumidity.Text = "100.0"
            Try
                dHumidity(1) = Convert.ToDouble(chbhumidity.Text)
                If dHumidity(1) <= 0 Then Throw New Exception
            Catch ex As Exception
                dHumidity(1) = HUNDRED
            End Try
            chbhumidity.Text = dHumidity(1).ToString("f0")


            If btmpressure.Text = "" Then btmpressure.Text = "759.75"
            Try
                dAtmPressure(1) = Convert.ToDouble(btmpressure.Text)
            Catch ex As Exception
                dAtmPressure(1) = 759.75
            End Try
            btmpressure.Text = dAtmPressure(1).ToString("f2")

            If bpropressure.Text = "" Then bpropressure.Text = "759.75"
            Try
                dProPressure(1) = Convert.ToDouble(bpropressure.Text)
            Catch ex As Exception
                dProPressure(1) = 759.75
            End Try
            bpropressure.Text = dProPressure(1).ToString("f2")


            'check units
            If batmunit.SelectedIndex < 0 Then batmunit.SelectedIndex = 0
            iAtmUnit(1) = batmunit.SelectedIndex
            If bprounit.SelectedIndex < 0 Then bprounit.SelectedIndex = 0
            iProUnit(1) = bprounit.SelectedIndex
        End If


    End Sub

    ''' <summary>
    ''' Sends salinity, humidity and the two pressures with their units for channel 0, then does the
    ''' same for channel 1 through the commands ending in 01, but only for models 2, 8 and 15. It
    ''' reports 4 or 8 progress steps, matching dosend_Click.
    ''' </summary>
    Private Sub BWSendDOSetupData()

        'set sLastString to the correct returned code
        'ex: clear calibration records - G3700 sLastString = "G3700="
        'this must be set before calling sendparameternew

        Dim i As Byte
        Dim iErrors As Byte
        Dim PValue As String

        i = 0

        ' Salinity and humidity go out with four decimals in en-US format, so a salinity of 3.5 is
        ' sent as S4000=3.5000.
        CommandText = "S4000=" & dSalinity(0).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G4000"
        CorrectString = "G4000="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)


        CommandText = "S4100=" & dHumidity(0).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G4100"
        CorrectString = "G4100="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)


        'send atmospheric pressure value and unit

        'create value: value converted to  string 00000.0000

        'transmit value and unit
        PValue = dAtmPressure(0).ToString("00000.0000", New System.Globalization.CultureInfo("en-US", False))


        ' Padding to 00000.0000 puts the unit digit at character 17, where BWLoadDOSetup reads it:
        ' 759.75 with unit 0 becomes S3E00=00759.75000. A value of 100000 or more, or a negative
        ' value, lengthens the field and moves the unit digit.
        CommandText = "S3E00=" & PValue & iAtmUnit(0).ToString
        GetCommandString = "G3E00"
        CorrectString = "G3E00="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)

        'send process pressure value and unit

        'create value: value converted to  string 00000.0000
        PValue = dProPressure(0).ToString("00000.0000", New System.Globalization.CultureInfo("en-US", False))


        'transmit value and unit
        CommandText = "S3F00=" & PValue & iProUnit(0).ToString
        GetCommandString = "G3F00"
        CorrectString = "G3F00="
        iErrors = SendParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)


        '''''''''''if 2 channel''''''''''
        If (constants.iMeterModelNumber = 2) Or (constants.iMeterModelNumber = 8) Or (constants.iMeterModelNumber = 15) Then
            ' Channel 1 uses the same formats as channel 0, applied to the index-1 array entries.
            CommandText = "S4001=" & dSalinity(1).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G4001"
            CorrectString = "G4001="
            iErrors = SendParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)


            CommandText = "S4101=" & dHumidity(1).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G4101"
            CorrectString = "G4101="
            iErrors = SendParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)

            'send atmospheric pressure value and unit

            'create value: value converted to  string 00000.0000

            'transmit value and unit
            PValue = dAtmPressure(1).ToString("00000.0000", New System.Globalization.CultureInfo("en-US", False))

            CommandText = "S3E01=" & PValue & iAtmUnit(1).ToString
            GetCommandString = "G3E01"
            CorrectString = "G3E01="
            iErrors = SendParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)

            'send process pressure value and unit

            'create value: value converted to  string 00000.0000
            PValue = dProPressure(1).ToString("00000.0000", New System.Globalization.CultureInfo("en-US", False))


            'transmit value and unit
            CommandText = "S3F01=" & PValue & iProUnit(1).ToString
            GetCommandString = "G3F01"
            CorrectString = "G3F01="
            iErrors = SendParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)
        End If

    End Sub

#End Region

End Class
