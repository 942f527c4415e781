' Lets the user choose a CSV log file, checks the interval text box for whole numbers, and turns
' meter responses that begin with "D" into CSV rows, on-screen log lines and status labels.
' cbSaveComments_Click sets fileName and AppendFlag, which Dataloging reads to decide whether to
' write a header before appending a row. datalogtimer_Elapsed starts the BWSendMode worker with
' BWID 28, using bLoadingAndSending to skip ticks while a send is in progress. Dataloging and
' DisplayMeterStatus both read sCommandResponse through the shared WriteString and cut it at fixed
' column positions, so the response layout must stay the same for both.
Partial Public Class C300
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    Private Sub cbSaveComments_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSaveComments.Click
        Dim xls As New SaveFileDialog

        xls.Filter = "CSV (Comma delimited files) (*.csv)|*.csv"
        ' Choosing an existing file must not raise an overwrite warning, because existing files
        ' are appended to rather than replaced.
        xls.OverwritePrompt = False

        result = xls.ShowDialog()
        xls.CheckFileExists = False

        ' On cancel, the earlier fileName and AppendFlag stay in effect.
        If result = DialogResult.Cancel Then
            Exit Sub
        End If

        ' A new file choice restarts the set and file counters.
        fileName = xls.FileName
        fileNameInit = fileName
        setCount = 0
        fileCount = 1

        ' For an existing file, AppendFlag is True and Dataloging only appends rows. For a new
        ' file it is False, so the first record creates the file and writes the header lines.
        AppendFlag = False
        If System.IO.File.Exists(fileName) = True Then
            AppendFlag = True
        End If

    End Sub
    Private Sub interval_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles interval.TextChanged
        Dim iSetPointValue As Integer

        ' An empty box returns without a warning, so the user can clear the field before typing a
        ' new value.
        If interval.Text = "" Then
            Exit Sub
        End If

        CheckTextInput(interval)

        ' Convert.ToInt32 throws on anything other than an optionally signed integer within Int32
        ' range. For example, "12a" fails, and the warning then deletes the last character,
        ' leaving "12". That edit raises TextChanged again, so the shortened text is checked once
        ' more.
        Try
            iSetPointValue = Convert.ToInt32(interval.Text)
        Catch
            DisplayTexBoxWarning(sender, "Digits from '0' to '9' allowed!" & vbCr & "The value must be a whole number.")
        End Try


    End Sub
    Private Sub CheckTextInput(ByRef tbox As System.Windows.Forms.TextBox)
        Dim iCount As Integer

        ' InStr gives the 1-based position of the first comma, or 0 if there is none, and any
        ' nonzero value counts as True.
        iCount = InStr(tbox.Text, ",")
        If iCount Then
            DisplayTexBoxWarning(tbox, "Commas or periods not allowed! The value must be a whole number.")
        End If

    End Sub
    Private Sub DisplayTexBoxWarning(ByRef tbox As System.Windows.Forms.TextBox, ByVal sMessage As String)
        Dim iLength, iReply As Integer

        ' MsgBox is shown with only an OK button here, so the branch below runs whenever the user
        ' closes the box normally.
        iReply = MsgBox(sMessage)

        If iReply = MsgBoxResult.Ok Then

            ' Removes the last character, which is taken to be the one just typed, then gives the
            ' box focus again.
            iLength = Len(tbox.Text)
            If iLength > 0 Then
                tbox.Select(iLength - 1, 1)
                tbox.SelectedText = ""
            End If
            tbox.Select()

        End If

        ' Moves the caret to the end so typing continues after the remaining text.
        tbox.SelectionStart = Len(tbox.Text)

    End Sub
    Private Sub Dataloging()

        Dim dbyte As Byte
        Dim iChar As Integer
        Dim dchar As Char
        Dim dasc As Integer
        Dim OutStream As System.IO.FileStream
        Dim BW As System.IO.BinaryWriter
        Dim bTimer As Boolean
        Dim stemp As String


        ' Only responses starting with "D" carry measurement data. Any other response leaves both
        ' the file and the screen log unchanged.
        If Mid(sCommandResponse, 1, 1) = "D" Then
        Else
            Exit Sub
        End If

        ' here is where the data will be logged in datalog file and displayed on screen


        If cbDatalogFlag = True Then

            ' Counts the records written in this session and shows the count on a green
            ' background.
            iDataSaved = iDataSaved + 1
            datasaved.Text = iDataSaved.ToString
            datasaved.BackColor = Color.FromArgb(192, 255, 192)
            WriteString = sCommandResponse

            'Save data to file
            If AppendFlag = True Then

                Try
                    ' Append mode opens the file, or creates it if it is missing, and writes at
                    ' the end. The file is opened again for each record.
                    OutStream = New System.IO.FileStream(fileName, IO.FileMode.Append)
                    BW = New System.IO.BinaryWriter(OutStream)

                Catch ex As Exception

                    ' error handling
                    cbDatalogFlag = False
                    sLastString = ""

                    MsgBox("File output error.  Is file open in another program?")
                    datalogbutton.Text = "Datalog"
                    datalogbutton.BackColor = System.Drawing.SystemColors.ActiveBorder
                    datasaved.BackColor = System.Drawing.SystemColors.ActiveBorder
                    Exit Sub

                End Try
            Else
                Try
                    ' Create mode truncates an existing file, so this path runs only when no
                    ' header has been written yet.
                    OutStream = New System.IO.FileStream(fileName, IO.FileMode.Create)
                    BW = New System.IO.BinaryWriter(OutStream)

                Catch ex As Exception

                    ' error handling
                    cbDatalogFlag = False
                    sLastString = ""

                    MsgBox("File output error.  Is file open in another program?")
                    datalogbutton.Text = "Datalog"
                    datalogbutton.BackColor = System.Drawing.SystemColors.ActiveBorder
                    datasaved.BackColor = System.Drawing.SystemColors.ActiveBorder
                    Exit Sub

                End Try

                ' Header line one is the form caption. Each character is written as one byte equal
                ' to its code point, which matches Latin-1, and characters above 255 become '?'.
                stemp = Text + vbCrLf
                For iChar = 1 To Len(stemp)
                    dchar = Mid(stemp, iChar, 1)
                    dasc = Convert.ToInt32(dchar)
                    If dasc >= 0 And dasc <= 255 Then
                        dbyte = dasc
                    Else
                        dbyte = 63                          'this is a '?'
                    End If
                    BW.Write(dbyte)
                Next iChar

                stemp = "M300 Data Collection" + vbCrLf
                For iChar = 1 To Len(stemp)
                    dchar = Mid(stemp, iChar, 1)
                    dasc = Convert.ToInt32(dchar)
                    If dasc >= 0 And dasc <= 255 Then
                        dbyte = dasc
                    Else
                        dbyte = 63                          'this is a '?'
                    End If
                    BW.Write(dbyte)
                Next iChar
                stemp = "Date, Time, a Value, a Units,"
                stemp = stemp + "b Value, bUnits, c Value, c Units,"
                stemp = stemp + "d Value, d Units" + vbCrLf
                For iChar = 1 To Len(stemp)
                    dchar = Mid(stemp, iChar, 1)
                    dasc = Convert.ToInt32(dchar)
                    If dasc >= 0 And dasc <= 255 Then
                        dbyte = dasc
                    Else
                        dbyte = 63                          'this is a '?'
                    End If
                    BW.Write(dbyte)
                Next iChar


                ' Later records skip the header and append to the same file.
                AppendFlag = True

            End If

            ' Write the data
            Dim sa, sb, sc, sd As String
            ' The response holds four channels in 14-character slots. Channel a has its value at
            ' columns 4–9 and its unit at 11–15. The slots for b, c and d start 14, 28 and 42
            ' columns later.
            sa = Mid(WriteString, 11, 5)
            sb = Mid(WriteString, 25, 5)
            sc = Mid(WriteString, 39, 5)
            sd = Mid(WriteString, 53, 5)

            ' Expands single-letter unit codes. For example, "Z" becomes "ppm". The "t"
            ' replacement is skipped for "%sat", because that unit contains a t. The expansions
            ' contain no k, Z, z or t, so one expansion is never rewritten by a later one.
            sa = sa.Replace("k", "ppk")
            sa = sa.Replace("Z", "ppm")
            sa = sa.Replace("z", "ppb")
            If sa.IndexOf("%sat") = -1 Then sa = sa.Replace("t", "ppt")
            sb = sb.Replace("k", "ppk")
            sb = sb.Replace("Z", "ppm")
            sb = sb.Replace("z", "ppb")
            If sb.IndexOf("%sat") = -1 Then sb = sb.Replace("t", "ppt")
            sc = sc.Replace("k", "ppk")
            sc = sc.Replace("Z", "ppm")
            sc = sc.Replace("z", "ppb")
            If sc.IndexOf("%sat") = -1 Then sc = sc.Replace("t", "ppt")
            sd = sd.Replace("k", "ppk")
            sd = sd.Replace("Z", "ppm")
            sd = sd.Replace("z", "ppb")
            If sd.IndexOf("%sat") = -1 Then sd = sd.Replace("t", "ppt")

            ' Each row begins with a carriage return and ends with a trailing comma. The date and
            ' time use the current culture's formatting.
            OutputData = vbCr & Today & "," & TimeOfDay & ", " & _
            Mid(WriteString, 4, 6) & "," & sa & ", " & _
            Mid(WriteString, 18, 6) & "," & sb & ", " & _
            Mid(WriteString, 32, 6) & "," & sc & ", " & _
            Mid(WriteString, 46, 6) & "," & sd & ","


            ' Uses the same one-byte-per-character rule as the header.
            For iChar = 1 To Len(OutputData)
                dchar = Mid(OutputData, iChar, 1)
                dasc = Convert.ToInt32(dchar)
                If dasc >= 0 And dasc <= 255 Then
                    dbyte = dasc
                Else
                    dbyte = 63                          'this is a '?'
                End If
                BW.Write(dbyte)
            Next iChar

            ' The file is closed after every record, so it is not held open between samples.
            BW.Close()
            OutStream.Close()


            ' end save the data

        End If

        ' The screen log gets a line for every data response, whether or not file logging is on.
        ' sLastString is then cleared so it is not shown again.
        stemp = vbCrLf + System.DateTime.Now.ToString & vbTab & sLastString
        TextBox1.AppendText(stemp)
        TextBox1.ScrollToCaret()
        sLastString = ""
    End Sub

    Private Sub datalogtimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles datalogtimer.Elapsed


        ' Ticks that arrive while a send is still in progress are dropped rather than queued.
        If bLoadingAndSending = True Then Exit Sub
        ' Without a device, the timer stops and file logging is turned off.
        If MyDeviceDetected = False Then
            datalogtimer.Enabled = False
            cbDatalogFlag = False
        Else
            ' The busy flag is set before the worker starts, so the next tick cannot start it a
            ' second time.
            bLoadingAndSending = True
            BWID = 28
            BWSendMode.RunWorkerAsync()
        End If


    End Sub

    Private Sub DisplayMeterStatus()

        ' The 4-character "DegC" and "DegF" are replaced by 4-character strings, and "u" by a
        ' single "µ". Column positions are therefore unchanged for the field cuts below.
        WriteString = sCommandResponse
        If Mid(WriteString, 1, 1) = "D" Then
            WriteString = WriteString.Replace("u", "µ")
            WriteString = WriteString.Replace("DegC", "  °C")
            WriteString = WriteString.Replace("DegF", "  °F")
            ' Each 12-character field covers one channel's value and unit together. Fields
            ' containing "None" are shown without unit translation.
            LMeasure_A.Text = Mid(WriteString, 4, 12)
            If LMeasure_A.Text.IndexOf("None") = -1 Then
                ' Translates unit codes for display: "o" becomes Ω, the letter codes become
                ' ppk/ppm/ppb/ppt as in the log file, and "scmU" becomes "S/cmU".
                LMeasure_A.Text = LMeasure_A.Text.Replace("o", "Ω")
                LMeasure_A.Text = LMeasure_A.Text.Replace("k", "ppk")
                LMeasure_A.Text = LMeasure_A.Text.Replace("Z", "ppm")
                LMeasure_A.Text = LMeasure_A.Text.Replace("z", "ppb")
                If LMeasure_A.Text.IndexOf("%sat") = -1 Then LMeasure_A.Text = LMeasure_A.Text.Replace("t", "ppt")
                LMeasure_A.Text = LMeasure_A.Text.Replace("scmU", "S/cmU")

            End If
            LMeasure__a.Text = Mid(WriteString, 18, 12)
            If LMeasure__a.Text.IndexOf("None") = -1 Then
                LMeasure__a.Text = LMeasure__a.Text.Replace("o", "Ω")
                LMeasure__a.Text = LMeasure__a.Text.Replace("k", "ppk")
                LMeasure__a.Text = LMeasure__a.Text.Replace("Z", "ppm")
                LMeasure__a.Text = LMeasure__a.Text.Replace("z", "ppb")
                If LMeasure__a.Text.IndexOf("%sat") = -1 Then LMeasure__a.Text = LMeasure__a.Text.Replace("t", "ppt")
                LMeasure__a.Text = LMeasure__a.Text.Replace("scmU", "S/cmU")

            End If
            LMeasure_B.Text = Mid(WriteString, 32, 12)
            If LMeasure_B.Text.IndexOf("None") = -1 Then
                LMeasure_B.Text = LMeasure_B.Text.Replace("o", "Ω")
                LMeasure_B.Text = LMeasure_B.Text.Replace("k", "ppk")
                LMeasure_B.Text = LMeasure_B.Text.Replace("Z", "ppm")
                LMeasure_B.Text = LMeasure_B.Text.Replace("z", "ppb")
                If LMeasure_B.Text.IndexOf("%sat") = -1 Then LMeasure_B.Text = LMeasure_B.Text.Replace("t", "ppt")
                LMeasure_B.Text = LMeasure_B.Text.Replace("scmU", "S/cmU")

            End If
            LMeasure__b.Text = Mid(WriteString, 46, 12)
            If LMeasure__b.Text.IndexOf("None") = -1 Then
                LMeasure__b.Text = LMeasure__b.Text.Replace("o", "Ω")
                LMeasure__b.Text = LMeasure__b.Text.Replace("k", "ppk")
                LMeasure__b.Text = LMeasure__b.Text.Replace("Z", "ppm")
                LMeasure__b.Text = LMeasure__b.Text.Replace("z", "ppb")
                If LMeasure__b.Text.IndexOf("%sat") = -1 Then LMeasure__b.Text = LMeasure__b.Text.Replace("t", "ppt")
                LMeasure__b.Text = LMeasure__b.Text.Replace("scmU", "S/cmU")

            End If
        End If
        ' Relay numbers are 1-based, and 0 means no relay is assigned. For example, iSpRelay(0)=3
        ' reads bRelayStatus(2), while 0 leaves the relay status blank.
        DisplaySetpointSetup()
        msp1sig.Text = SPSIGNAL(sp1sig.SelectedIndex)
        msp2sig.Text = SPSIGNAL(sp2sig.SelectedIndex)
        msp3sig.Text = SPSIGNAL(sp3sig.SelectedIndex)
        msp4sig.Text = SPSIGNAL(sp4sig.SelectedIndex)

        msp1type.Text = SPTYPE(iSpType(0))
        msp2type.Text = SPTYPE(iSpType(1))
        msp3type.Text = SPTYPE(iSpType(2))
        msp4type.Text = SPTYPE(iSpType(3))
        sp1status.Text = SPSTATUS(bSp1Status)
        sp2status.Text = SPSTATUS(bSp2Status)
        sp3status.Text = SPSTATUS(bSp3Status)
        sp4status.Text = SPSTATUS(bSp4Status)

        msp1relay.Text = SPRELAY(iSpRelay(0))
        msp2relay.Text = SPRELAY(iSpRelay(1))
        msp3relay.Text = SPRELAY(iSpRelay(2))
        msp4relay.Text = SPRELAY(iSpRelay(3))

        If iSpRelay(0) <> 0 Then msp1rs.Text = RELAYSTATUS(bRelayStatus(iSpRelay(0) - 1)) Else msp1rs.Text = ""
        If iSpRelay(1) <> 0 Then msp2rs.Text = RELAYSTATUS(bRelayStatus(iSpRelay(1) - 1)) Else msp2rs.Text = ""
        If iSpRelay(2) <> 0 Then msp3rs.Text = RELAYSTATUS(bRelayStatus(iSpRelay(2) - 1)) Else msp3rs.Text = ""
        If iSpRelay(3) <> 0 Then msp4rs.Text = RELAYSTATUS(bRelayStatus(iSpRelay(3) - 1)) Else msp4rs.Text = ""

        ' Only models 1, 2, 7, 8 and 15 show setpoints 5 and 6. Every other model has those labels
        ' cleared.
        Select Case iMeterModelNumber
            Case 1, 7, 2, 8, 15
                msp5sig.Text = SPSIGNAL(sp5sig.SelectedIndex)
                msp6sig.Text = SPSIGNAL(sp6sig.SelectedIndex)

                msp5type.Text = SPTYPE(iSpType(4))
                msp6type.Text = SPTYPE(iSpType(5))

                'Relay Assignments

                msp5relay.Text = SPRELAY(iSpRelay(4))
                msp6relay.Text = SPRELAY(iSpRelay(5))

                If iSpRelay(4) <> 0 Then msp5rs.Text = RELAYSTATUS(bRelayStatus(iSpRelay(4) - 1)) Else msp5rs.Text = ""
                If iSpRelay(5) <> 0 Then msp6rs.Text = RELAYSTATUS(bRelayStatus(iSpRelay(5) - 1)) Else msp6rs.Text = ""


            Case Else
                msp5sig.Text = ""
                msp6sig.Text = ""

                msp5type.Text = ""
                msp6type.Text = ""
                sp5status.Text = ""
                sp6status.Text = ""

                'Relay Assignments

                msp5relay.Text = ""
                msp6relay.Text = ""

                msp5rs.Text = ""
                msp6rs.Text = ""
        End Select

        DisplayAnalogSetup()
        ma1sig.Text = SPSIGNAL(a1sig.SelectedIndex)
        ma2sig.Text = SPSIGNAL(a2sig.SelectedIndex)
        ' Currents are shown with two decimals. For example, 4.5 is shown as "4.50  mA".
        ma1current.Text = dA1Current.ToString("f2") + "  mA"
        ma2current.Text = dA2Current.ToString("f2") + "  mA"

        ' Outputs 3 and 4 are updated only for these models. There is no Case Else, so for other
        ' models those labels keep whatever text they already have.
        Select Case iMeterModelNumber
            Case 1, 7, 2, 8, 15
                ma3sig.Text = SPSIGNAL(a3sig.SelectedIndex)
                ma4sig.Text = SPSIGNAL(a4sig.SelectedIndex)
                ma3current.Text = dA3Current.ToString("f2") + "  mA"
                ma4current.Text = dA4Current.ToString("f2") + "  mA"

        End Select


    End Sub

End Class
