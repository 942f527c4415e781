' Moves instrument settings between this form's controls and a connected device for the system,
' relay, display and alarm/clean groups. Each background routine fills the shared CommandText
' before calling GetParameterNew or SendParameterNew, then reports one progress step through
' BWSendMode. Writes also fill GetCommandString and CorrectString first. Reads take the value from
' sLastString starting at its seventh character and store it in shared fields, falling back to 0
' or blanks when a call fails, the text does not parse or the value is out of range. Button
' handlers run on the UI thread, refuse to act without a detected device or while
' bLoadingAndSending is set, prepare the shared fields and progress bar, and then start the worker
' with a BWID.
Partial Public Class M200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes six system settings in a fixed order, one command per step, reporting progress 1
    ''' through 6; every value sent comes from fields that already hold it before the worker starts.
    ''' </summary>
    Private Sub BWSendSystemSetupData()
        ' PB counts completed steps and is the value passed to ReportProgress, so a progress bar
        ' maximum must equal the number of steps the routine performs.
        Dim PB As Byte = 0
        Dim iRTN As Byte

        '==============================================================================================================
        CommandText = "S2500=" & iLanguage.ToString
        ' Each write sets three shared fields before SendParameterNew: the set command with its
        ' value, the matching get command, and the reply text in CorrectString; all three must
        ' change together, or the call would see the previous step's leftovers.
        GetCommandString = "G2500"
        CorrectString = "G2500="
        ' iRTN receives the result but nothing branches on it, so the remaining settings are still
        ' sent after a step whose call did not succeed.
        iRTN = SendParameterNew()
        PB = PB + 1
        ' ReportProgress raises ProgressChanged on the thread that started the worker, so the
        ' progress bar can be updated there rather than from this background thread.
        BWSendMode.ReportProgress(PB)

        '==============================================================================================================
        CommandText = "S0100=" & iPassword.ToString("D5")
        ' D5 pads the password to five digits, so 42 is sent as "S0100=00042"; D5 only pads, so a
        ' value above 99999 would come out longer than five digits.
        GetCommandString = "G0100"
        CorrectString = "G0100="
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)

        '==============================================================================================================
        CommandText = "S0101=" & iPassword_1.ToString("D5")
        GetCommandString = "G0101"
        CorrectString = "G0101="
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)

        '==============================================================================================================
        CommandText = "S4B00=" & iCalMenuOffOn.ToString
        GetCommandString = "G4B00"
        CorrectString = "G4B00="
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)

        '==============================================================================================================
        CommandText = "S2800=" & iLockoutStates.ToString
        GetCommandString = "G2800"
        CorrectString = "G2800="
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)

        '   Show menus in cal, quick setup, config, system, PID, service press key displayed
        '==============================================================================================================
        CommandText = "S5300=" & bCalKey.ToString _
                  & bQuickSetup.ToString & bConfigMenu.ToString & bSystemMenu.ToString _
                  & bPIDMenu.ToString & bServiceMenu.ToString
        ' The six menu flags are joined in this fixed order with no separator, so the order of the
        ' concatenation decides where each flag's text sits in the command.
        GetCommandString = "G5300"
        CorrectString = "G5300="
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)

    End Sub

#Region "Relay Program"

    ''' <summary>
    ''' Reads delay, hysteresis, normal state and hold state for both relays (index 0 and 1) in
    ''' eight steps, matching the progress bar maximum of 8 that relayget sets.
    ''' </summary>
    Private Sub BWLoadRelaySetup()
        Dim PB As Byte = 0
        Dim iRTN As Byte

        '   Get Ra Relay, DELAY
        '==============================================================================================================
        CommandText = "G1700"
        ' A result of 0 is treated as success, with the device reply left in sLastString; any
        ' other result stores 0 for this setting without touching sLastString.
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                ' The value starts at character 7, just after a six-character echo such as
                ' "G1700="; a reply "G1700=025" yields "025" and a delay of 25. A short or
                ' non-numeric reply makes Convert throw, which lands in the Catch and stores 0.
                iRDelay(0) = Convert.ToInt16(Mid$(sLastString, 7, 3))
                ' Throwing here sends a value outside 0 to 999 into the same Catch as a parse
                ' failure, so both end as 0.
                If iRDelay(0) < 0 Or iRDelay(0) > 999 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iRDelay(0) = 0
            End Try
        Else
            iRDelay(0) = 0
        End If

        '   Get Rb Relay, DELAY
        '==============================================================================================================
        CommandText = "G1701"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                iRDelay(1) = Convert.ToInt16(Mid$(sLastString, 7, 3))
                If iRDelay(1) < 0 Or iRDelay(1) > 999 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iRDelay(1) = 0
            End Try
        Else
            iRDelay(1) = 0
        End If

        '   Get Ra Relay, HYSTERESIS
        '==============================================================================================================
        CommandText = "G1800"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                ' Hysteresis is read as two characters with Convert.ToByte: "G1800=15" gives 15,
                ' negative or non-numeric text fails the conversion, and anything above 100 is
                ' rejected by the check below; each of these cases stores 0.
                iRHyster(0) = Convert.ToByte(Mid$(sLastString, 7, 2))
                If iRHyster(0) < 0 Or iRHyster(0) > 100 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iRHyster(0) = 0
            End Try
        Else
            iRHyster(0) = 0
        End If

        '   Get Rb Relay, HYSTERESIS
        '==============================================================================================================
        CommandText = "G1801"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                iRHyster(1) = Convert.ToByte(Mid$(sLastString, 7, 2))
                If iRHyster(1) < 0 Or iRHyster(1) > 100 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iRHyster(1) = 0
            End Try
        Else
            iRHyster(1) = 0
        End If

        '   Get Ra Relay, NORMAL STATE
        '==============================================================================================================
        CommandText = "G1900"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                ' Only the single character after the echo is read, and only 0 or 1 is kept as the
                ' normal state.
                iRNormal(0) = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iRNormal(0) < 0 Or iRNormal(0) > 1 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iRNormal(0) = 0
            End Try
        Else
            iRNormal(0) = 0
        End If

        '   Get Rb Relay, NORMAL STATE
        '==============================================================================================================
        CommandText = "G1901"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                iRNormal(1) = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iRNormal(1) < 0 Or iRNormal(1) > 1 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iRNormal(1) = 0
            End Try
        Else
            iRNormal(1) = 0
        End If

        '   Get Ra Relay, HOLD STATE
        '==============================================================================================================
        CommandText = "G7200"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                ' Hold state keeps 0, 1 or 2; any other digit, a parse failure or a failed call
                ' stores 0.
                iRelayHold(0) = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iRelayHold(0) < 0 Or iRelayHold(0) > 2 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iRelayHold(0) = 0
            End Try
        Else
            iRelayHold(0) = 0
        End If

        '   Get Rb Relay,HOLD STATE
        '==============================================================================================================
        CommandText = "G7201"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                iRelayHold(1) = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iRelayHold(1) < 0 Or iRelayHold(1) > 2 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iRelayHold(1) = 0
            End Try
        Else
            iRelayHold(1) = 0
        End If

    End Sub

    ''' <summary>
    ''' Sends relay settings. Control values are checked and copied into the shared arrays here on
    ''' the UI thread before the worker starts, because BWSendRelaySetupData reads only those arrays
    ''' and never the controls.
    ''' </summary>
    Private Sub relaysend_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles relaysend.Click

        '   No point if no device detected
        If MyDeviceDetected = False Then Exit Sub
        ' The flag is set before any work starts, so a repeated click, or any other handler in
        ' this form that tests it, returns at once; it is not cleared in this handler.
        If bLoadingAndSending = True Then Exit Sub
        bLoadingAndSending = True
        '   Indicate button press
        relaysend.BackColor = Color.FromArgb(192, 255, 192)
        '   Check data before sending
        CheckRelaySetupData()

        NewProgressBar.Enabled = True
        NewProgressBar.Visible = True
        ' Maximum 8 matches the eight ReportProgress calls in BWSendRelaySetupData, whose last
        ' report is 8.
        NewProgressBar.Maximum = 8
        NewProgressBar.Value = 0

        ' BWID is stored before RunWorkerAsync so the value is already in place when the
        ' background work begins; relayget stores 17 instead.
        BWID = 16
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send Relay Setup"

    End Sub

    Private Sub relayget_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles relayget.Click
        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending = True Then Exit Sub
        relayget.BackColor = Color.FromArgb(192, 255, 192)
        bLoadingAndSending = True
        ' Clearing happens here on the UI thread, before the worker starts and before any value
        ' has been read back.
        ClearRelayControl()
        NewProgressBar.Maximum = 8
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        BWID = 17
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Get Relay Setup"
    End Sub

    ''' <summary>
    ''' Normalises the relay controls and copies them into iRDelay, iRHyster, iRelayHold and
    ''' iRNormal. Empty text becomes "0", text that Convert.ToInt16 cannot parse becomes 0, and each
    ''' text box is rewritten in the padded form that will be sent.
    ''' </summary>
    Private Sub CheckRelaySetupData()
        If r1delay.Text = "" Then r1delay.Text = "0"
        Try
            iRDelay(0) = Convert.ToInt16(r1delay.Text)
        Catch ex As Exception
            iRDelay(0) = 0
        End Try
        ' d3 pads to three digits, so "7" is shown as "007"; no upper bound is applied here and
        ' padding never truncates, so 1500 stays "1500".
        r1delay.Text = iRDelay(0).ToString("d3")

        If r2delay.Text = "" Then r2delay.Text = "0"
        Try
            iRDelay(1) = Convert.ToInt16(r2delay.Text)
        Catch ex As Exception
            iRDelay(1) = 0
        End Try
        r2delay.Text = iRDelay(1).ToString("d3")

        If r1h.Text = "" Then r1h.Text = "0"
        Try
            iRHyster(0) = Convert.ToInt16(r1h.Text)
        Catch ex As Exception
            iRHyster(0) = 0
        End Try
        ' Hysteresis is shown with two digits: 5 becomes "05".
        r1h.Text = iRHyster(0).ToString("d2")

        If r2h.Text = "" Then r2h.Text = "0"
        Try
            iRHyster(1) = Convert.ToInt16(r2h.Text)
        Catch ex As Exception
            iRHyster(1) = 0
        End Try
        r2h.Text = iRHyster(1).ToString("d2")
        ' A combo box with nothing chosen reports SelectedIndex -1; setting it to 0 first means a
        ' missing choice is stored and shown as the first item.
        If r1hold.SelectedIndex < 0 Then r1hold.SelectedIndex = 0
        iRelayHold(0) = r1hold.SelectedIndex
        If r2hold.SelectedIndex < 0 Then r2hold.SelectedIndex = 0
        iRelayHold(1) = r2hold.SelectedIndex
        If r1state.SelectedIndex < 0 Then r1state.SelectedIndex = 0
        iRNormal(0) = r1state.SelectedIndex
        If r2state.SelectedIndex < 0 Then r2state.SelectedIndex = 0
        iRNormal(1) = r2state.SelectedIndex
    End Sub

    ''' <summary>
    ''' Writes the eight relay values in the same order BWLoadRelaySetup reads them, reporting
    ''' progress 1 through 8; delays go as three digits and hysteresis as two, so a delay of 25 is
    ''' sent as "S1700=025".
    ''' </summary>
    Private Sub BWSendRelaySetupData()
        Dim PB As Byte = 0
        Dim iRTN As Byte

        CommandText = "S1700=" & iRDelay(0).ToString("D3")
        GetCommandString = "G1700"
        CorrectString = "G1700="
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)

        CommandText = "S1701=" & iRDelay(1).ToString("D3")
        GetCommandString = "G1701"
        CorrectString = "G1701="
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)

        CommandText = "S1800=" & iRHyster(0).ToString("D2")
        GetCommandString = "G1800"
        CorrectString = "G1800="
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)

        CommandText = "S1801=" & iRHyster(1).ToString("D2")
        GetCommandString = "G1801"
        CorrectString = "G1801="
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)

        ' Normal and hold states go as the plain combo index with no padding, so index 1 produces
        ' "S1900=1".
        CommandText = "S1900=" & iRNormal(0).ToString
        GetCommandString = "G1900"
        CorrectString = "G1900="
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)

        CommandText = "S1901=" & iRNormal(1).ToString
        GetCommandString = "G1901"
        CorrectString = "G1901="
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)

        CommandText = "S7200=" & iRelayHold(0).ToString
        GetCommandString = "G7200"
        CorrectString = "G7200="
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)

        CommandText = "S7201=" & iRelayHold(1).ToString
        GetCommandString = "G7201"
        CorrectString = "G7201="
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)

    End Sub

#End Region

#Region "Display into"

    ''' <summary>
    ''' Reads four display-line channel choices, two nine-character names, backlight and error
    ''' display in eight steps, matching the progress bar maximum of 8 that dispget sets.
    ''' </summary>
    Private Sub BWLoadDisplaySetup()
        Dim PB As Byte = 0
        Dim iRTN As Byte

        '   Get Display 1 Channel Setting
        '==============================================================================================================
        CommandText = "G4F00"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                ' Each display line keeps a channel index from 0 to 3; a failed call, an
                ' unparsable character or a larger digit stores 0.
                iDisplayOnMeasurement(0) = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iDisplayOnMeasurement(0) < 0 Or iDisplayOnMeasurement(0) > 3 Then
                    Throw New Exception
                End If
            Catch
                iDisplayOnMeasurement(0) = 0
            End Try
        Else
            iDisplayOnMeasurement(0) = 0
        End If

        '   Get Display 2 Channel Setting
        '==============================================================================================================
        CommandText = "G4F01"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                iDisplayOnMeasurement(1) = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iDisplayOnMeasurement(1) < 0 Or iDisplayOnMeasurement(1) > 3 Then
                    Throw New Exception
                End If
            Catch
                iDisplayOnMeasurement(1) = 0
            End Try
        Else
            iDisplayOnMeasurement(1) = 0
        End If
        '   Get Display 3 Channel Setting
        '==============================================================================================================
        CommandText = "G4F02"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                iDisplayOnMeasurement(2) = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iDisplayOnMeasurement(1) < 0 Or iDisplayOnMeasurement(2) > 3 Then
                    Throw New Exception
                End If
            Catch
                iDisplayOnMeasurement(2) = 0
            End Try
        Else
            iDisplayOnMeasurement(2) = 0
        End If
        '   Get Display 4 Channel Setting
        '==============================================================================================================
        CommandText = "G4F03"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                iDisplayOnMeasurement(3) = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iDisplayOnMeasurement(3) < 0 Or iDisplayOnMeasurement(3) > 3 Then
                    Throw New Exception
                End If
            Catch
                iDisplayOnMeasurement(3) = 0
            End Try
        Else
            iDisplayOnMeasurement(3) = 0
        End If

        '   Get Name 1 String
        '==============================================================================================================
        CommandText = "G5200"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            ' The name is the nine characters after the echo; Mid$ returns fewer when the reply is
            ' shorter, and no trimming or check is applied.
            sName = Mid$(sLastString, 7, 9)
        Else
            ' A failed read stores nine spaces, the same blank width that CheckDisplaySetupData
            ' gives an empty name.
            sName = "         "
        End If

        '   Get Name 2 String
        '==============================================================================================================
        CommandText = "G5201"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            sName_1 = Mid$(sLastString, 7, 9)
        Else
            sName_1 = "         "
        End If

        '   Get Backlight 
        '==============================================================================================================
        CommandText = "G5100"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                ' Backlight keeps 0 to 2; any other value or failure stores 0.
                iBackLihgt = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iBackLihgt < 0 Or iBackLihgt > 2 Then
                    Throw New Exception
                End If
            Catch
                iBackLihgt = 0
            End Try
        Else
            iBackLihgt = 0
        End If

        '   Get Errors
        '==============================================================================================================
        CommandText = "G5000"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                ' Error display keeps only 0 or 1.
                iErrorDisplay = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iErrorDisplay < 0 Or iErrorDisplay > 1 Then
                    Throw New Exception
                End If
            Catch
                iErrorDisplay = 0
            End Try
        Else
            iErrorDisplay = 0
        End If

    End Sub

    ''' <summary>
    ''' Me.Update repaints the form at once, so the button colour change is visible before
    ''' CheckDisplaySetupData and the worker start run.
    ''' </summary>
    Private Sub dispsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dispsend.Click
        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending = True Then Exit Sub
        bLoadingAndSending = True
        dispsend.BackColor = Color.FromArgb(192, 255, 192)
        Me.Update()
        CheckDisplaySetupData()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        NewProgressBar.Maximum = 8
        ' dispget stores 13 here instead; each button's number is set just before its
        ' RunWorkerAsync call.
        BWID = 12
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send Display Setup"
    End Sub

    Private Sub dispget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dispget.Click
        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending = True Then Exit Sub
        dispget.BackColor = Color.FromArgb(192, 255, 192)
        bLoadingAndSending = True
        ClearDisplayControl()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        NewProgressBar.Maximum = 8
        BWID = 13
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Get Display Setup"
    End Sub

    ''' <summary>
    ''' Copies the display controls into the shared fields. Unselected line boxes default to 0, 1, 2
    ''' and 3 in turn, so each line starts on a different channel index rather than all on the
    ''' first.
    ''' </summary>
    Private Sub CheckDisplaySetupData()
        If line1sig.SelectedIndex < 0 Then line1sig.SelectedIndex = 0
        iDisplayOnMeasurement(0) = line1sig.SelectedIndex
        If line2sig.SelectedIndex < 0 Then line2sig.SelectedIndex = 1
        iDisplayOnMeasurement(1) = line2sig.SelectedIndex
        If line3sig.SelectedIndex < 0 Then line3sig.SelectedIndex = 2
        iDisplayOnMeasurement(2) = line3sig.SelectedIndex
        If line4sig.SelectedIndex < 0 Then line4sig.SelectedIndex = 3
        iDisplayOnMeasurement(3) = line4sig.SelectedIndex
        ' An empty name becomes nine spaces. The text is upper-cased, and PadRight(9) fills a
        ' shorter name, so "pump" is stored as "PUMP" followed by five spaces; a name longer than
        ' nine characters is kept whole.
        If name1.Text = "" Then name1.Text = "         "
        sName = name1.Text.ToUpper
        sName = sName.PadRight(9)
        If name2.Text = "" Then name2.Text = "         "
        sName_1 = name2.Text.ToUpper
        sName_1 = sName_1.PadRight(9)
        If backlight.SelectedIndex < 0 Then backlight.SelectedIndex = 0
        iBackLihgt = backlight.SelectedIndex
        If errordisplay.SelectedIndex < 0 Then errordisplay.SelectedIndex = 0
        iErrorDisplay = errordisplay.SelectedIndex
    End Sub

    ''' <summary>
    ''' Writes the display settings in the same order BWLoadDisplaySetup reads them, in eight
    ''' progress steps.
    ''' </summary>
    Private Sub BWSendDisplaySetupData()
        Dim PB As Byte = 0
        Dim iRTN As Byte

        CommandText = "S4F00=" & iDisplayOnMeasurement(0).ToString
        GetCommandString = "G4F00"
        CorrectString = "G4F00="
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)

        CommandText = "S4F01=" & iDisplayOnMeasurement(1).ToString
        GetCommandString = "G4F01"
        CorrectString = "G4F01="
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)

        CommandText = "S4F02=" & iDisplayOnMeasurement(2).ToString
        GetCommandString = "G4F02"
        CorrectString = "G4F02="
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)

        CommandText = "S4F03=" & iDisplayOnMeasurement(3).ToString
        GetCommandString = "G4F03"
        CorrectString = "G4F03="
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)

        ' For the two name commands CorrectString is "OK", not the get-command prefix that the
        ' numeric settings use.
        CommandText = "S5200=" & sName
        GetCommandString = "G5200"
        CorrectString = "OK"
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        ' Sleep blocks only the worker thread, adding a 200 ms pause after each name write before
        ' the next command while the UI stays responsive.
        Threading.Thread.Sleep(200)

        CommandText = "S5201=" & sName_1
        GetCommandString = "G5201"
        CorrectString = "OK"
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        Threading.Thread.Sleep(200)

        CommandText = "S5100=" & iBackLihgt.ToString
        GetCommandString = "G5100"
        CorrectString = "G5100="
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)

        CommandText = "S5000=" & iErrorDisplay.ToString
        GetCommandString = "G5000"
        CorrectString = "G5000="
        iRTN = SendParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
    End Sub

#End Region

#Region "Alarm/Clean load"

    ''' <summary>
    ''' Reads the alarm relay, the failure alarms and the clean settings. The G4902 step runs only
    ''' when either channel's sensor selection is 0, so there are nine progress reports in that case
    ''' and eight otherwise; when the step is skipped, iRgDiagFailure keeps its previous value.
    ''' </summary>
    Private Sub BWLoadAlarmCleanSetup()
        Dim PB As Byte = 0
        Dim iRTN As Byte

        '   Get Alarm Relay
        '==============================================================================================================
        CommandText = "G4A00"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                ' Alarm relay keeps 0 to 4; any other digit, a parse failure or a failed call
                ' stores 0.
                iAlarmRelay = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iAlarmRelay < 0 Or iAlarmRelay > 4 Then
                    Throw New Exception
                End If
            Catch
                iAlarmRelay = 0
            End Try
        Else
            iAlarmRelay = 0
        End If

        '   Get Power Failure Alarm
        '==============================================================================================================
        CommandText = "G4900"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                iPowerFailure = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iPowerFailure < 0 Or iPowerFailure > 1 Then
                    Throw New Exception
                End If
            Catch
                iPowerFailure = 0
            End Try
        Else
            iPowerFailure = 0
        End If

        '   Get Sofware Failure Alarm
        '==============================================================================================================
        CommandText = "G4901"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                iSoftwareFailure = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iSoftwareFailure < 0 Or iSoftwareFailure > 1 Then
                    Throw New Exception
                End If
            Catch
                iSoftwareFailure = 0
            End Try
        Else
            iSoftwareFailure = 0
        End If

        '   Get RG Poentialiostat Enable
        '==============================================================================================================
        '   Now, I need check RG channel
        If iChaSensorSelected = 0 _
         OrElse iChbSensorSelected = 0 Then

            ' Reached only when at least one channel's sensor selection is 0; this step still adds
            ' one to PB, so every later report is one higher than when it is skipped.
            CommandText = "G4902"
            iRTN = GetParameterNew()
            PB = PB + 1
            BWSendMode.ReportProgress(PB)
            If iRTN = 0 Then
                Try
                    iRgDiagFailure = Convert.ToByte(Mid$(sLastString, 7, 1))
                    If iRgDiagFailure < 0 Or iRgDiagFailure > 1 Then
                        Throw New Exception
                    End If
                Catch
                    iRgDiagFailure = 0
                End Try
            Else
                iRgDiagFailure = 0
            End If

        End If

        '   Get Cell Open Failure Alarm
        '==============================================================================================================
        CommandText = "G4906"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                ' Cell open and cell short alarms each keep only 0 or 1.
                iCellOpenFailure = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iCellOpenFailure < 0 Or iCellOpenFailure > 1 Then
                    Throw New Exception
                End If
            Catch
                iCellOpenFailure = 0
            End Try
        Else
            iCellOpenFailure = 0
        End If

        '   Get Cell Short Failure Alarm
        '==============================================================================================================
        CommandText = "G4907"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                iCellShortFailure = Convert.ToByte(Mid$(sLastString, 7, 1))
                If iCellShortFailure < 0 Or iCellShortFailure > 1 Then
                    Throw New Exception
                End If
            Catch
                iCellShortFailure = 0
            End Try
        Else
            iCellShortFailure = 0
        End If

        '   Get Clean Relay
        '==============================================================================================================
        CommandText = "G4800"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                ' Up to four characters are read here, and only a result of 0 to 4 is kept; a
                ' reply "G4800=3" gives "3" and stores 3.
                iCleanRelay = Convert.ToByte(Mid$(sLastString, 7, 4))
                If iCleanRelay < 0 Or iCleanRelay > 4 Then
                    Throw New Exception
                End If
            Catch
                iCleanRelay = 0
            End Try
        Else
            iCleanRelay = 0
        End If

        '   Get Clean Interval
        '==============================================================================================================
        CommandText = "G4600"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            ' The whole reply, echo included, goes to ConvertStringToDouble rather than a Mid$
            ' slice, and no range check follows; a failed call stores 0.
            dCleanInterval = ConvertStringToDouble(sLastString)
        Else
            dCleanInterval = 0
        End If

        '   Get Clean Time
        '==============================================================================================================
        CommandText = "G4700"
        iRTN = GetParameterNew()
        PB = PB + 1
        BWSendMode.ReportProgress(PB)
        If iRTN = 0 Then
            Try
                ' Clean time takes four characters as a Double and rejects only negative values,
                ' so "G4700=0030" gives 30; a non-numeric slice throws and stores 0.
                dCleanTime = Convert.ToDouble(Mid$(sLastString, 7, 4))
                If dCleanTime < 0 Then
                    Throw New Exception
                End If
            Catch
                dCleanTime = 0
            End Try
        Else
            dCleanTime = 0
        End If

    End Sub

#End Region

End Class
