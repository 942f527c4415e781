' Turns the form's per-sensor setup fields into normalised values and sends them to the connected
' device as paired "S" (set) and "G" (get) commands on a background worker. It also reads unit
' letters out of setpoint strings, starts the setpoint and pH send/get jobs, sorts the device by a
' part-number code, and keeps controls enabled and measurement modes loaded to match the
' sensor-type and channel choices. The two sensors use array slot 0 (a) and slot 1 (b). Each is
' handled only when iChaSensorSelected or iChbSensorSelected equals 3, and the sensor-type change
' handlers write those fields. The button handlers share bLoadingAndSending as a busy flag, set
' BWID to pick the worker's job, size NewProgressBar, and then start BWSendMode.
Option Strict Off
Option Explicit On
Imports System.Globalization

Partial Public Class M200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the UI thread because it reads and rewrites text boxes and combo boxes. It fills the
    ''' dSalinity, dHumidity, dAtmPressure, dProPressure, iAtmUnit and iProUnit slots that
    ''' BWSendDOSetupData later sends, so it has to run first for the sent values to match the form.
    ''' A sensor whose selection is not 3 keeps whatever values its slots already held.
    ''' </summary>
    Private Sub CheckDOSetupData()
        '//////////////////////////////////////////////////////////////////////////////////////////
        '//  Save setup data string from user interface to variables.
        '//  Check every field for correct format.
        '//  If there is a field not filled or in a wrong format use default value.
        '//
        If iChaSensorSelected = 3 Then
            '//  Get Salinity
            If chasalinity.Text = "" Then chasalinity.Text = "0.0"
            Try
                dSalinity(0) = Convert.ToDouble(chasalinity.Text)
                If dSalinity(0) <= 0 Then Throw New System.Exception
            Catch ex As Exception
                dSalinity(0) = 0
            End Try
            ' Writing the value back shows the user what will be used. "12.5" becomes "12.500",
            ' while the stored double keeps its full precision.
            chasalinity.Text = dSalinity(0).ToString("f3")

            '//  Get Humidity, if user enter 0, then fix 99 -> 100%
            If chahumidity.Text = "" Then chahumidity.Text = "100.0"
            ' An empty box, unparsable text, or a value at or below zero all fall back to the
            ' HUNDRED constant, so a stored humidity is never zero or negative.
            Try
                dHumidity(0) = Convert.ToDouble(chahumidity.Text)
                If dHumidity(0) <= 0 Then Throw New Exception
            Catch ex As Exception
                dHumidity(0) = HUNDRED
            End Try
            ' "f0" only rounds what is displayed. An entry of 55.6 shows as "56", but dHumidity(0)
            ' stays 55.6, and BWSendDOSetupData sends that as "55.6000".
            chahumidity.Text = dHumidity(0).ToString("f0")

            '//  Get Atmospheric Pressure
            If atmpressure.Text = "" Then atmpressure.Text = "759.75"
            ' Pressure has no range check, so zero or negative numbers are kept as entered. Only
            ' text that will not parse falls back to 759.75.
            Try
                dAtmPressure(0) = Convert.ToDouble(atmpressure.Text)
            Catch ex As Exception
                dAtmPressure(0) = 759.75
            End Try
            atmpressure.Text = dAtmPressure(0).ToString("f2")

            '//  Get Pro Pressure
            If propressure.Text = "" Then propressure.Text = "759.75"
            Try
                dProPressure(0) = Convert.ToDouble(propressure.Text)
            Catch ex As Exception
                dProPressure(0) = 759.75
            End Try
            propressure.Text = dProPressure(0).ToString("f2")

            '//  Get Atm Unit
            If aatmunit.SelectedIndex < 0 Then aatmunit.SelectedIndex = 0
            ' The index was forced to 0 just above, so CByte never receives -1. The digit stored
            ' here is later appended to the pressure command.
            iAtmUnit(0) = CByte(aatmunit.SelectedIndex)     '//  0=kPa, 1=psi

            '//  Get Pro Unit
            If aprounit.SelectedIndex < 0 Then aprounit.SelectedIndex = 0
            iProUnit(0) = CByte(aprounit.SelectedIndex)
        End If
        ' Sensor b repeats the sensor a rules exactly, using array slot 1 and the b-side controls.
        ' A change to either block has to be mirrored in the other.
        If iChbSensorSelected = 3 Then
            '//  Get Salinity
            If chbsalinity.Text = "" Then chbsalinity.Text = "0.0"
            Try
                dSalinity(1) = Convert.ToDouble(chbsalinity.Text)
                If dSalinity(1) <= 0 Then Throw New System.Exception
            Catch ex As Exception
                dSalinity(1) = 0
            End Try
            chbsalinity.Text = dSalinity(1).ToString("f3")

            '//  Get Humidity, if user enter 0, then fix 99 -> 100%
            If chbhumidity.Text = "" Then chbhumidity.Text = "100.0"
            Try
                dHumidity(1) = Convert.ToDouble(chbhumidity.Text)
                If dHumidity(1) <= 0 Then Throw New Exception
            Catch ex As Exception
                dHumidity(1) = HUNDRED
            End Try
            chbhumidity.Text = dHumidity(1).ToString("f0")

            '//  Get Atmospheric Pressure
            If btmpressure.Text = "" Then btmpressure.Text = "759.75"
            Try
                dAtmPressure(1) = Convert.ToDouble(btmpressure.Text)
            Catch ex As Exception
                dAtmPressure(1) = 759.75
            End Try
            btmpressure.Text = dAtmPressure(1).ToString("f2")

            '//  Get Pro Pressure
            If bpropressure.Text = "" Then bpropressure.Text = "759.75"
            Try
                dProPressure(1) = Convert.ToDouble(bpropressure.Text)
            Catch ex As Exception
                dProPressure(1) = 759.75
            End Try
            bpropressure.Text = dProPressure(1).ToString("f2")

            '//  Get Atm Unit
            If batmunit.SelectedIndex < 0 Then batmunit.SelectedIndex = 0
            iAtmUnit(1) = CByte(batmunit.SelectedIndex)     '//  0=kPa, 1=psi

            '//  Get Pro Unit
            If bprounit.SelectedIndex < 0 Then bprounit.SelectedIndex = 0
            iProUnit(1) = CByte(bprounit.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Each parameter is sent the same way: set CommandText, GetCommandString and CorrectString as
    ''' a group, call SendParameterNew, then bump the progress count. Only the arrays are read,
    ''' never the controls, so the values are the ones CheckDOSetupData last stored. With both
    ''' sensors at selection 3, eight commands go out in a fixed order: salinity, humidity,
    ''' atmospheric pressure and process pressure for a, then the same four for b.
    ''' </summary>
    Private Sub BWSendDOSetupData()
        '//////////////////////////////////////////////////////////////////////////////////////////
        '//  Send setup data strings to device.
        '//  Called from background thread.
        '//  Can update UI through "BWSendMode.ReportProgress(iPercentDone)".
        '//
        '//////////////////////////////////////////////////////////////////////////////////////////
        '//  Local variables
        Dim LocalProgress As Byte = 0       '//  Number of parameters sent, for progress bar
        ' Holds the fixed-width pressure text, which is built before the unit digit is appended.
        Dim addition As String
        Dim Result As Byte

        If iChaSensorSelected = 3 Then
            ' The en-US culture forces "." as the decimal separator whatever the PC's regional
            ' settings are. A salinity of 35 is sent as "S4000=35.0000". The register part of the
            ' set and get strings must match, here 4000, and the last two digits select the
            ' sensor.
            CommandText = "S4000=" & dSalinity(0).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G4000"
            CorrectString = "G4000="
            ' SendParameterNew takes no arguments, so the three fields above are its only input.
            ' They have to be assigned before every call, or the previous command's strings would
            ' be reused.
            Result = SendParameterNew()
            LocalProgress += CByte(1)
            ' Progress is reported as a running count of commands sent, not as a percentage.
            BWSendMode.ReportProgress(LocalProgress)

            CommandText = "S4100=" & dHumidity(0).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G4100"
            CorrectString = "G4100="
            Result = SendParameterNew()
            LocalProgress += CByte(1)
            BWSendMode.ReportProgress(LocalProgress)

            '//  Format Atmospheric Pressure  //
            addition = dAtmPressure(0).ToString("00000.0000", New CultureInfo("en-US", False))
            ' The unit index is appended straight after the number. With unit 0, 759.75 gives
            ' "S3E00=00759.75000", where the last character is the unit.
            CommandText = "S3E00=" & addition & iAtmUnit(0).ToString
            GetCommandString = "G3E00"
            CorrectString = "G3E00="
            Result = SendParameterNew()
            LocalProgress += CByte(1)
            BWSendMode.ReportProgress(LocalProgress)

            '//  Format Pro Pressure  //
            addition = dProPressure(0).ToString("00000.0000", New CultureInfo("en-US", False))
            CommandText = "S3F00=" & addition & iProUnit(0).ToString
            GetCommandString = "G3F00"
            CorrectString = "G3F00="
            Result = SendParameterNew()
            LocalProgress += CByte(1)
            BWSendMode.ReportProgress(LocalProgress)
        End If

        ' Sensor b uses the same registers with suffix 01. LocalProgress is not reset, so it
        ' counts 5 to 8 when sensor a was also sent, or 1 to 4 when only b is.
        If iChbSensorSelected = 3 Then
            CommandText = "S4001=" & dSalinity(1).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G4001"
            CorrectString = "G4001="
            Result = SendParameterNew()
            LocalProgress += CByte(1)
            BWSendMode.ReportProgress(LocalProgress)

            CommandText = "S4101=" & dHumidity(1).ToString("f4", New CultureInfo("en-US", False))
            GetCommandString = "G4101"
            CorrectString = "G4101="
            Result = SendParameterNew()
            LocalProgress += CByte(1)
            BWSendMode.ReportProgress(LocalProgress)

            '//  Format Atmospheric Pressure  //
            addition = dAtmPressure(1).ToString("00000.0000", New CultureInfo("en-US", False))
            CommandText = "S3E01=" & addition & iAtmUnit(1).ToString
            GetCommandString = "G3E01"
            CorrectString = "G3E01="
            Result = SendParameterNew()
            LocalProgress += CByte(1)
            BWSendMode.ReportProgress(LocalProgress)

            '//  Format Pro Pressure  //
            addition = dProPressure(1).ToString("00000.0000", New CultureInfo("en-US", False))
            CommandText = "S3F01=" & addition & iProUnit(1).ToString
            GetCommandString = "G3F01"
            CorrectString = "G3F01="
            Result = SendParameterNew()
            LocalProgress += CByte(1)
            BWSendMode.ReportProgress(LocalProgress)
        End If
    End Sub

    ''' <summary>
    ''' Returns the same unit codes as CheckUnitForSPValue, but without touching any control, so it
    ''' can run on the worker thread. The letters are tested in a fixed order and the first one
    ''' found anywhere in the string decides the code. For example, "1.2K" gives 3, "5.0m" gives 1,
    ''' and a string containing both "K" and "m" gives 3 because "K" is tested first.
    ''' </summary>
    Private Function BWCheckUnitForSPValue(ByVal tempstring As String) As Integer
        '/////////////////////////////////////////////////////////////////
        '/
        Dim iTempVolue As Integer
        Dim iTempReturn As Integer

        iTempVolue = InStr(tempstring, "K")
        If iTempVolue <> 0 Then
            iTempReturn = 3
        Else
            iTempVolue = InStr(tempstring, "M")
            If iTempVolue <> 0 Then
                iTempReturn = 4
            Else
                iTempVolue = InStr(tempstring, "u")
                If iTempVolue <> 0 Then
                    iTempReturn = 0
                Else
                    iTempVolue = InStr(tempstring, "m")
                    If iTempVolue <> 0 Then
                        iTempReturn = 1
                    Else
                        iTempVolue = InStr(tempstring, "n")
                        If iTempVolue <> 0 Then
                            iTempReturn = 5
                        Else
                            iTempVolue = InStr(tempstring, "k")
                            If iTempVolue <> 0 Then
                                iTempReturn = 6
                            Else
                                iTempVolue = InStr(tempstring, "Z")
                                If iTempVolue <> 0 Then
                                    iTempReturn = 7
                                Else
                                    iTempVolue = InStr(tempstring, "z")
                                    If iTempVolue <> 0 Then
                                        iTempReturn = 8
                                    Else
                                        iTempVolue = InStr(tempstring, "t")
                                        If iTempVolue <> 0 Then
                                            iTempReturn = 9
                                        Else
                                            ' A string with none of the tested letters gets code
                                            ' 2.
                                            iTempReturn = 2
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        Return iTempReturn
    End Function

    ''' <summary>
    ''' Returns a unit code and also writes the numeric part into the sender's text. That write is
    ''' late-bound on Object, which compiles only because Option Strict is Off. The letters and
    ''' codes must stay in step with BWCheckUnitForSPValue so that both give the same code for the
    ''' same string. The number is assumed to start at the seventh character, after a six-character
    ''' prefix.
    ''' </summary>
    Private Function CheckUnitForSPValue(ByVal sender As Object, ByVal tempstring As String) As Integer
        '///////////////////////////////////////////////////////////////////////
        '/
        Dim iTempValue As Integer
        Dim iTempReturn As Integer

        iTempValue = InStr(tempstring, "K")

        If iTempValue <> 0 Then            '// ppb
            ' Takes everything from character 7 up to just before the unit letter. For
            ' "G5000=1.250K", "K" is at position 12, so Mid(tempstring, 7, 5) gives "1.250". If
            ' the letter sits before position 7, the length is negative and Mid raises an
            ' exception.
            sender.text = Mid(tempstring, 7, iTempValue - 7)
            iTempReturn = 3
        Else
            iTempValue = InStr(tempstring, "M")
            If iTempValue <> 0 Then        '// ppm
                sender.text = Mid(tempstring, 7, iTempValue - 7)
                iTempReturn = 4
            Else
                iTempValue = InStr(tempstring, "u")
                If iTempValue <> 0 Then         '// uS/cm
                    sender.text = Mid(tempstring, 7, iTempValue - 7)
                    iTempReturn = 0
                Else
                    iTempValue = InStr(tempstring, "m")
                    If iTempValue <> 0 Then         '// mS/cm
                        sender.text = Mid(tempstring, 7, iTempValue - 7)
                        iTempReturn = 1
                    Else
                        iTempValue = InStr(tempstring, "n")
                        If iTempValue <> 0 Then         '// nS/cm
                            sender.text = Mid(tempstring, 7, iTempValue - 7)
                            iTempReturn = 5
                        Else
                            iTempValue = InStr(tempstring, "k")
                            If iTempValue <> 0 Then         '// kg/m3
                                sender.text = Mid(tempstring, 7, iTempValue - 7)
                                iTempReturn = 6
                            Else
                                iTempValue = InStr(tempstring, "Z")
                                If iTempValue <> 0 Then         '// ooz/gal
                                    sender.text = Mid(tempstring, 7, iTempValue - 7)
                                    iTempReturn = 7
                                Else
                                    iTempValue = InStr(tempstring, "z")
                                    If iTempValue <> 0 Then
                                        sender.text = Mid(tempstring, 7, iTempValue - 7)     '// oz/gal
                                        iTempReturn = 8
                                    Else
                                        iTempValue = InStr(tempstring, "t")
                                        If iTempValue <> 0 Then         '// Tds
                                            sender.text = Mid(tempstring, 7, iTempValue - 7)
                                            iTempReturn = 9
                                        Else
                                            ' With no unit letter, a fixed eight characters are
                                            ' taken from position 7 instead.
                                            sender.text = Mid(tempstring, 7, 8)
                                            iTempReturn = 2
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        Return iTempReturn
    End Function

    ''' <summary>
    ''' Ignored when no device is detected or another send/get job is running. Because
    ''' bLoadingAndSending is set before the worker starts, a second click cannot call
    ''' RunWorkerAsync while the worker is busy, which would otherwise throw.
    ''' </summary>
    Private Sub SPSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SPSend.Click
        If Not MyDeviceDetected Or bLoadingAndSending = True Then
            Exit Sub
        End If
        bLoadingAndSending = True
        SPSend.BackColor = Color.FromArgb(192, 255, 192)
        ' Forces the highlighted button to repaint before CheckSetpointSetupData runs
        ' synchronously on the UI thread.
        Me.Update()
        CheckSetpointSetupData()
        NewProgressBar.Visible = True
        ' The progress bar maximum is 36 steps for the two-channel device and 24 otherwise.
        If b2ChannelM200 Then
            NewProgressBar.Maximum = 36
        Else
            NewProgressBar.Maximum = 24
        End If
        NewProgressBar.Value = 0
        ' BWID tells the shared BWSendMode worker which job to run. 18 is the setpoint send.
        BWID = 18
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send Setpoint Setup"
    End Sub

    ''' <summary>
    ''' Mirrors SPSend_Click, but clears the setpoint controls first so they show only values read
    ''' back by job 19.
    ''' </summary>
    Private Sub SPGet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SPGet.Click
        If Not MyDeviceDetected Or bLoadingAndSending = True Then
            Exit Sub
        End If
        SPGet.BackColor = Color.FromArgb(192, 255, 192)
        bLoadingAndSending = True
        ClearSetpointControl()
        NewProgressBar.Visible = True
        If b2ChannelM200 Then
            NewProgressBar.Maximum = 36
        Else
            NewProgressBar.Maximum = 24
        End If
        NewProgressBar.Value = 0
        BWID = 19
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Get Setpoint Setup"
    End Sub

    ''' <summary>
    ''' Only runs when at least one sensor has type index 0. If neither does, it exits before
    ''' setting the busy flag or touching the progress bar.
    ''' </summary>
    Private Sub phsend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles phsend.Click
        If Not MyDeviceDetected Or bLoadingAndSending = True Then
            Exit Sub
        End If

        If Not (chasensortype.SelectedIndex = 0 Or chbsensortype.SelectedIndex = 0) Then
            Exit Sub
        End If

        bLoadingAndSending = True
        phsend.BackColor = Color.FromArgb(192, 255, 192)
        CheckpHSetupData()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        ' Six progress steps per sensor with type index 0: 12 when both sensors have it, 6 when
        ' only one does.
        If chasensortype.SelectedIndex = 0 And chbsensortype.SelectedIndex = 0 Then
            NewProgressBar.Maximum = 12
        Else
            NewProgressBar.Maximum = 6
        End If
        ' Job 6 is the pH send. CheckpHSetupData has already run on the UI thread by this point.
        BWID = 6
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send pH Setup"
    End Sub

    ''' <summary>
    ''' Matches phsend_Click's checks and progress sizing, clears the pH controls, and starts job 7.
    ''' </summary>
    Private Sub phget_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles phget.Click
        If Not MyDeviceDetected Or bLoadingAndSending = True Then
            Exit Sub
        End If

        ' When neither sensor has type index 0, it clears the busy flag, resets and hides the
        ' progress bar, and returns without starting the worker.
        If Not (chasensortype.SelectedIndex = 0 Or chbsensortype.SelectedIndex = 0) Then
            bLoadingAndSending = False
            NewProgressBar.Value = 0
            NewProgressBar.Visible = False
            Exit Sub
        End If

        phget.BackColor = Color.FromArgb(192, 255, 192)
        bLoadingAndSending = True
        ClearpHControl()
        bLoadingAndSending = True
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        If chasensortype.SelectedIndex = 0 And chbsensortype.SelectedIndex = 0 Then
            NewProgressBar.Maximum = 12
        Else
            NewProgressBar.Maximum = 6
        End If
        BWID = 7
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Get pH Setup"
    End Sub

    ''' <summary>
    ''' Reads four characters from position 9 of sLastString and sorts them into two pairs. "1554"
    ''' and "1555" set the single-channel state with iMeterModelNumber 0, and "1556" and "1557" set
    ''' the two-channel state with iMeterModelNumber 1. iM300PartNumberIndex becomes 0, 2, 1 or 3
    ''' respectively, so "1557" gives b2ChannelM200 True, model 1 and index 3.
    ''' </summary>
    Private Sub CheckPartNumber()
        If Mid(sLastString, 9, 4) = "1554" Or Mid(sLastString, 9, 4) = "1555" Then       '// Do2
            b2ChannelM200 = False
            bIsM200 = True
            iMeterModelNumber = 0
            If Mid(sLastString, 9, 4) = "1554" Then
                iM300PartNumberIndex = 0
            Else
                iM300PartNumberIndex = 2
            End If
        ElseIf Mid(sLastString, 9, 4) = "1556" Or Mid(sLastString, 9, 4) = "1557" Then   '// Do2 2-channel
            b2ChannelM200 = True
            bIsM200 = True
            iMeterModelNumber = 1
            If Mid(sLastString, 9, 4) = "1556" Then
                iM300PartNumberIndex = 1
            Else
                iM300PartNumberIndex = 3
            End If
        Else
            ' An unrecognised code only clears bIsM200. b2ChannelM200, iMeterModelNumber and
            ' iM300PartNumberIndex keep their earlier values.
            bIsM200 = False
        End If
    End Sub
    '******************************************************************
    '; Subroutine Check Device's part number
    '******************************************************************
    Private Sub CheckPartNumberOnly()
        ' Uses the same code matching as CheckPartNumber, but stores the model in
        ' iMeterModelNumberTemp and leaves b2ChannelM200 and iMeterModelNumber untouched, so the
        ' form's current channel layout is not switched.
        If Mid(sLastString, 9, 4) = "1554" Or Mid(sLastString, 9, 4) = "1555" Then       '// Do2
            bIsM200 = True
            iMeterModelNumberTemp = 0
            If Mid(sLastString, 9, 4) = "1554" Then
                iM300PartNumberIndex = 0
            Else
                iM300PartNumberIndex = 2
            End If
        ElseIf Mid(sLastString, 9, 4) = "1556" Or Mid(sLastString, 9, 4) = "1557" Then   '// Do2 2-channel
            bIsM200 = True
            iMeterModelNumberTemp = 1
            If Mid(sLastString, 9, 4) = "1556" Then
                iM300PartNumberIndex = 1
            Else
                iM300PartNumberIndex = 3
            End If
        Else
            bIsM200 = False
        End If
    End Sub

    Private Sub TabC300_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabC300.Click
        If BWSendMode.IsBusy Then
            Exit Sub
        End If
        If bLoadingAndSending Then
            Exit Sub
        End If
        If Not MyDeviceDetected Then
            Exit Sub
        End If
    End Sub

    Private Sub LoadFormControls()
    End Sub

    ''' <summary>
    ''' Index 0 enables the first six sensor a controls and disables the six pressure and salinity
    ''' controls. Index 3 does the reverse, and indexes 1, 2, 4 and 5 disable all twelve. Any other
    ''' index, including -1, leaves the Enabled states as they were.
    ''' </summary>
    Private Sub chasensortype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chasensortype.SelectedIndexChanged
        Select Case chasensortype.SelectedIndex
            Case 0
                chaip.Enabled = True
                chastc.Enabled = True
                chaphbuffer.Enabled = True
                chadrift.Enabled = True
                chaphmt.Enabled = True
                chapht.Enabled = True
                chasalinity.Enabled = False
                chahumidity.Enabled = False
                atmpressure.Enabled = False
                aatmunit.Enabled = False
                propressure.Enabled = False
                aprounit.Enabled = False

            Case 1, 2, 4, 5
                chaip.Enabled = False
                chastc.Enabled = False
                chaphbuffer.Enabled = False
                chadrift.Enabled = False
                chaphmt.Enabled = False
                chapht.Enabled = False
                chasalinity.Enabled = False
                chahumidity.Enabled = False
                atmpressure.Enabled = False
                aatmunit.Enabled = False
                propressure.Enabled = False
                aprounit.Enabled = False

            Case 3
                chaip.Enabled = False
                chastc.Enabled = False
                chaphbuffer.Enabled = False
                chadrift.Enabled = False
                chaphmt.Enabled = False
                chapht.Enabled = False
                chasalinity.Enabled = True
                chahumidity.Enabled = True
                atmpressure.Enabled = True
                aatmunit.Enabled = True
                propressure.Enabled = True
                aprounit.Enabled = True

        End Select

        ' Stored before any of the early exits below, so iChaSensorSelected always tracks the
        ' combo, even when it is -1. CheckDOSetupData and BWSendDOSetupData test this field for 3.
        iChaSensorSelected = chasensortype.SelectedIndex
        ' Measurement modes are reloaded only when all four channel combos have a selection.
        ' Otherwise the handler returns and messages keeps its text.
        If chasensortype.SelectedIndex = -1 Then
            Exit Sub
        End If
        If achannel.SelectedIndex = -1 Then
            Exit Sub
        End If
        If bchannel.SelectedIndex = -1 Then
            Exit Sub
        End If
        If cchannel.SelectedIndex = -1 Then
            Exit Sub
        End If
        If dchannel.SelectedIndex = -1 Then
            Exit Sub
        End If
        '//  4 channels
        If achannel.SelectedIndex = 0 Then
            ' A channel combo at index 0 means that channel follows sensor a, so each channel
            ' showing 0 gets its mode list rebuilt for the new sensor type.
            LoadMeasurementaMode(chasensortype.SelectedIndex)
        End If
        If bchannel.SelectedIndex = 0 Then
            LoadMeasurementbMode(chasensortype.SelectedIndex)
        End If
        If cchannel.SelectedIndex = 0 Then
            LoadMeasurementcMode(chasensortype.SelectedIndex)
        End If
        If dchannel.SelectedIndex = 0 Then
            LoadMeasurementdMode(chasensortype.SelectedIndex)
        End If
        messages.Text = ""
    End Sub

    ''' <summary>
    ''' Same enabling rules as chasensortype_SelectedIndexChanged, applied to the b-side controls.
    ''' </summary>
    Private Sub chbsensortype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbsensortype.SelectedIndexChanged
        Select Case chbsensortype.SelectedIndex
            Case 0
                chbip.Enabled = True
                chbstc.Enabled = True
                chbphbuffer.Enabled = True
                chbdrift.Enabled = True
                chbphmt.Enabled = True
                chbpht.Enabled = True
                chbsalinity.Enabled = False
                chbhumidity.Enabled = False
                btmpressure.Enabled = False
                batmunit.Enabled = False
                bpropressure.Enabled = False
                bprounit.Enabled = False

            Case 1, 2, 4, 5
                chbip.Enabled = False
                chbstc.Enabled = False
                chbphbuffer.Enabled = False
                chbdrift.Enabled = False
                chbphmt.Enabled = False
                chbpht.Enabled = False
                chbsalinity.Enabled = False
                chbhumidity.Enabled = False
                btmpressure.Enabled = False
                batmunit.Enabled = False
                bpropressure.Enabled = False
                bprounit.Enabled = False

            Case 3
                chbip.Enabled = False
                chbstc.Enabled = False
                chbphbuffer.Enabled = False
                chbdrift.Enabled = False
                chbphmt.Enabled = False
                chbpht.Enabled = False
                chbsalinity.Enabled = True
                chbhumidity.Enabled = True
                btmpressure.Enabled = True
                batmunit.Enabled = True
                bpropressure.Enabled = True
                bprounit.Enabled = True

        End Select

        ' Stored before the early exits, mirroring iChaSensorSelected for sensor b.
        iChbSensorSelected = chbsensortype.SelectedIndex
        If chbsensortype.SelectedIndex = -1 Then
            Exit Sub
        End If
        If achannel.SelectedIndex = -1 Then
            Exit Sub
        End If
        If bchannel.SelectedIndex = -1 Then
            Exit Sub
        End If
        If cchannel.SelectedIndex = -1 Then
            Exit Sub
        End If
        If dchannel.SelectedIndex = -1 Then
            Exit Sub
        End If
        '//  4 channels

        If achannel.SelectedIndex = 1 Then
            ' Here the match is on index 1, which is the channel-combo value for sensor b.
            LoadMeasurementaMode(chbsensortype.SelectedIndex)
        End If
        If bchannel.SelectedIndex = 1 Then
            LoadMeasurementbMode(chbsensortype.SelectedIndex)
        End If
        If cchannel.SelectedIndex = 1 Then
            LoadMeasurementcMode(chbsensortype.SelectedIndex)
        End If
        If dchannel.SelectedIndex = 1 Then
            LoadMeasurementdMode(chbsensortype.SelectedIndex)
        End If
        messages.Text = ""
    End Sub

    ''' <summary>
    ''' Index 0 loads the mode list for sensor a's type, and any other index uses sensor b's type.
    ''' The handler returns early if the relevant sensor type is unselected.
    ''' </summary>
    Private Sub achannel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles achannel.SelectedIndexChanged
        If achannel.SelectedIndex = -1 Then
            Exit Sub
        End If
        If achannel.SelectedIndex = 0 Then
            If chasensortype.SelectedIndex = -1 Then
                Exit Sub
            End If
            LoadMeasurementaMode(chasensortype.SelectedIndex)
        Else
            If chbsensortype.SelectedIndex = -1 Then
                Exit Sub
            End If
            LoadMeasurementaMode(chbsensortype.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Index 0 maps to sensor a and index 1 to sensor b.
    ''' </summary>
    Private Sub bchannel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bchannel.SelectedIndexChanged
        If bchannel.SelectedIndex = -1 Then
            Exit Sub
        End If
        If bchannel.SelectedIndex = 0 Then
            If chasensortype.SelectedIndex = -1 Then
                Exit Sub
            End If
            LoadMeasurementbMode(chasensortype.SelectedIndex)
        ElseIf bchannel.SelectedIndex = 1 Then
            If chbsensortype.SelectedIndex = -1 Then
                Exit Sub
            End If
            LoadMeasurementbMode(chbsensortype.SelectedIndex)
        Else
            ' Any index above 1 also uses sensor b's type, but without the -1 check, so -1 can be
            ' passed to LoadMeasurementbMode when sensor b has no type selected.
            LoadMeasurementbMode(chbsensortype.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Same mapping as achannel_SelectedIndexChanged: index 0 follows sensor a, and every other
    ''' index follows sensor b.
    ''' </summary>
    Private Sub cchannel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cchannel.SelectedIndexChanged
        If cchannel.SelectedIndex = -1 Then
            Exit Sub
        End If
        If cchannel.SelectedIndex = 0 Then
            If chasensortype.SelectedIndex = -1 Then
                Exit Sub
            End If
            LoadMeasurementcMode(chasensortype.SelectedIndex)
        Else
            If chbsensortype.SelectedIndex = -1 Then
                Exit Sub
            End If
            LoadMeasurementcMode(chbsensortype.SelectedIndex)
        End If
    End Sub

End Class
