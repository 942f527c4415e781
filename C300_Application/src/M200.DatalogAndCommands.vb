' Handles the form's device-side work: sending typed commands to the meter, polling readings on a
' timer, logging them to a CSV file, and showing the latest readings with setpoint and analog
' state. A typed command or a "D" poll goes through SendandReadNew, and its reply is read from
' sLastString. BWGETDATA copies that reply into sCommandResponse, which Dataloging and
' DisplayMeterStatus slice at fixed character offsets. Logging state is shared through form
' fields: fileName and result come from the file dialog handler, AppendFlag decides whether
' headers are written, and cbDatalogFlag and iDataSaved track the run. A file must be chosen
' before logging or saving comments, and the datalog timer starts a background send only when
' bLoadingAndSending is not already set.
Imports System.IO
Imports System.Threading
Imports System.ComponentModel

Partial Public Class M200
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Callback for an asynchronous input-report read. The delegate that began the read arrives in
    ''' AsyncState, and EndInvoke hands back the buffer and the success flag through its ByRef
    ''' arguments.
    ''' </summary>
    Private Sub GetInputReportData(ByVal ar As IAsyncResult)

        Dim sData As String
        Dim i As Integer
        Dim INBuffer() As Byte
        Dim bResult As Boolean
        Try

            Dim ReadInputReport As ReadInputReportDelegate = CType(ar.AsyncState, ReadInputReportDelegate)
            ReadInputReport.EndInvoke(MyDeviceDetected, INBuffer, bResult, ar)
            If ar.IsCompleted = True And bResult = True Then
                ' Index 0 is skipped. Each remaining byte is formatted as two hex digits, so 10
                ' becomes "0A" and 255 becomes "FF".
                For i = 1 To UBound(INBuffer)
                    If Len(Hex(INBuffer(i))) < 2 Then
                        sData = "0" & Hex(INBuffer(i))
                    Else
                        sData = Hex(INBuffer(i))
                    End If

                Next i
            End If
        Catch ex As Exception
            HandleException(Name, ex)
        End Try

    End Sub


    ''' <summary>
    ''' Device-change notifications go to OnDeviceChange before the base class processes the
    ''' message. Every other message goes straight to the base handler, so normal form behaviour is
    ''' kept.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        Try

            If m.Msg = WM_DEVICECHANGE Then
                OnDeviceChange(m)
            End If
            MyBase.WndProc(m)


        Catch ex As Exception
            HandleException(Name, ex)
        End Try

        ' Overrides WndProc to enable checking and handling of
        ' WM_DEVICECHANGE messages.

    End Sub


    ''' <summary>
    ''' Sends one typed command and shows the reply. Nothing happens without a detected device or
    ''' with an empty box. The first character must be A, D, F, G, O, R, S or Y; otherwise a notice
    ''' is appended to the log and the box is cleared.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendButton.Click


        If Not MyDeviceDetected Then
            Exit Sub
        End If

        If command.Text = "" Then Exit Sub

        'Only valid commands are allowed
        If command.Text(0) <> "A" AndAlso command.Text(0) <> "D" AndAlso command.Text(0) <> "F" AndAlso command.Text(0) <> "G" _
         AndAlso command.Text(0) <> "O" AndAlso command.Text(0) <> "R" AndAlso command.Text(0) <> "S" AndAlso command.Text(0) <> "Y" Then
            TextBox1.Text = TextBox1.Text & "Invalid Command" & vbNewLine
            command.Text = ""
            Exit Sub
        End If

        Try

            ' The button stays disabled while SendandReadNew runs, so the same command cannot be
            ' sent twice. Both the normal path and the Catch block re-enable it.
            SendButton.Enabled = False
            Dim i As String = TextBox1.Text
            TextBox1.AppendText(vbNewLine & command.Text & vbNewLine)
            TextBox1.ScrollToCaret()
            ' The status bar shows the log text as it was before the command was echoed.
            StatusBarPanel1.Text = i
            command.Select()

            ' CommandText is the field SendandReadNew sends, and sLastString is where its reply is
            ' read back from.
            CommandText = command.Text

            SendandReadNew()
            TextBox1.AppendText(sLastString)
            TextBox1.ScrollToCaret()
            command.Text = ""
            StatusBarPanel1.Text = ""

            SendButton.Enabled = True


        Catch ex As Exception
            HandleException(Name, ex)
            SendButton.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' UnicodeEncoding is UTF-16 little-endian, so every character becomes two bytes: "AB" gives 41
    ''' 00 42 00.
    ''' </summary>
    Public Shared Function ConvertStringToByteArray(ByVal stringToConvert As String) As Byte()

        Dim ByteArray() As Byte
        ByteArray = (New System.Text.UnicodeEncoding).GetBytes(stringToConvert)
        Return ByteArray

    End Function


    ''' <summary>
    ''' Toggles datalogging. Turning on requires a target file; if none is chosen yet, the file
    ''' dialog is shown and a cancel aborts. The interval box is read in seconds, so "5" gives a
    ''' 5000 ms timer, and an empty box falls back to 2 seconds. Turning off stops the timer and
    ''' resets the button and counter colours.
    ''' </summary>
    Private Sub datalogbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles datalogbutton.Click


        If Not MyDeviceDetected Then
            Exit Sub
        End If

        If cbDatalogFlag = False Then
            If fileName = "" Then
                'A data file MUST be created before you can turn on the datalogger.
                cbSaveComments_Click(cbSaveComments, New System.EventArgs)
                ' result is the form-level field set by cbSaveComments_Click, so it reflects the
                ' dialog just shown.
                If result = vbCancel Then
                    MsgBox("Datalog cannot start without a file for saving data")
                    Exit Sub
                End If

            End If

            datalogbutton.Text = "Datalog On"
            datalogbutton.BackColor = Color.FromArgb(192, 255, 192)
            cbDatalogFlag = True
            ' The saved-set counter restarts at zero for every run, and the log display is
            ' cleared.
            iDataSaved = 0
            TextBox1.Text = ""

            If Not interval.Text = "" Then
                Try
                    ' CInt rejects text such as "abc". The Catch then restores the off state
                    ' before the timer is touched, so logging does not start with a bad interval.
                    Dim TempInt As Integer = CInt(interval.Text)
                    datalogtimer.Interval = TempInt * 1000
                Catch exp As Exception
                    datalogbutton.Text = "Datalog"
                    cbDatalogFlag = False
                    datalogbutton.BackColor = SystemColors.ActiveBorder
                    MsgBox("Interval error")
                    Exit Sub
                End Try
            Else

                datalogtimer.Interval = 2000
                interval.Text = "2"

            End If

            If MyDeviceDetected Then datalogtimer.Enabled = True 'Start DL right away.

        Else
            datalogbutton.Text = "Datalog"
            cbDatalogFlag = False
            datalogbutton.BackColor = SystemColors.ActiveBorder
            datasaved.BackColor = Color.White
            datalogtimer.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Appends the comments box to the data file, creating the file and writing its header first
    ''' when AppendFlag is False. A missing file name brings up the file dialog, and cancelling
    ''' leaves the comments in the box.
    ''' </summary>
    Private Sub savecomments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savecomments.Click


        'save the textbox to the file
        If fileName = "" Then
            cbSaveComments_Click(cbSaveComments, New System.EventArgs)
            If result = vbCancel Then
                MsgBox("Datalog cannot start without a file for saving data")
                Exit Sub
            End If
        End If

        Dim SaveByte As Byte
        Dim binwrite As BinaryWriter
        Dim newchar As Char
        Dim iCharCode As Integer
        Dim iChar As Integer
        Dim fs As FileStream

        Try
            If AppendFlag = True Then
                Try
                    ' FileMode.Append opens at the end of an existing file. If the file cannot be
                    ' opened, logging is also switched off and the buffered strings are cleared.
                    fs = New FileStream(fileName, FileMode.Append)
                    binwrite = New BinaryWriter(fs)
                Catch e1 As Exception
                    cbDatalogFlag = False
                    UseString = ""
                    WriteString = ""
                    InBuff = ""

                    MsgBox("File output error.  Is file open in another program?")
                    Exit Sub
                End Try
            Else
                Try
                    ' Create truncates any existing file, which is why the header lines are
                    ' written only in this branch.
                    fs = New FileStream(fileName, FileMode.Create)
                    binwrite = New BinaryWriter(fs)
                Catch e1 As Exception
                    MsgBox("File output error.  Is file open in another program?")
                    Exit Sub
                End Try

                Dim tmpS As String
                tmpS = "Quadalor 200CR Data Collection" & vbNewLine

                ' Each character is written as one byte. Codes 0 to 255 go through unchanged, and
                ' a higher code, such as "€" (8364), is written as byte 63. The same loop is used
                ' for every string written below.
                For iChar = 1 To Len(tmpS)
                    newchar = CChar(Mid(tmpS, iChar, 1))
                    iCharCode = Convert.ToInt32(newchar)
                    If iCharCode >= 0 And iCharCode <= 255 Then
                        SaveByte = CType(iCharCode, Byte)
                    Else
                        SaveByte = CType(63, Byte)
                    End If
                    binwrite.Write(SaveByte)
                Next

                tmpS = "Date, Time, AP Value, AP Units,"
                tmpS = tmpS & "As Value, AsUnits, BP Value, BP Units,"
                tmpS = tmpS & "Bs Value, BS Units" & vbNewLine

                For iChar = 1 To Len(tmpS)
                    newchar = CChar(Mid(tmpS, iChar, 1))
                    iCharCode = Convert.ToInt32(newchar)
                    If iCharCode >= 0 And iCharCode <= 255 Then
                        SaveByte = CType(iCharCode, Byte)
                    Else
                        SaveByte = CType(63, Byte)
                    End If
                    binwrite.Write(SaveByte)
                Next
                ' Once the header is in the file, later writes append to it instead of recreating
                ' it.
                AppendFlag = True
            End If

            ' The comment is framed by line breaks so it sits on its own line between data rows.
            Dim stmp As String = vbNewLine & comments.Text & vbNewLine

            For iChar = 1 To Len(stmp)
                newchar = CChar(Mid(stmp, iChar, 1))
                iCharCode = Convert.ToInt32(newchar)
                If iCharCode >= 0 And iCharCode <= 255 Then
                    SaveByte = CType(iCharCode, Byte)
                Else
                    SaveByte = CType(63, Byte)
                End If
                binwrite.Write(SaveByte)
            Next
            comments.Text = ""

            binwrite.Close()
            fs.Close()
        Finally
            ' The Finally closes the writer and the stream even when a write throws, so the file
            ' is not left open.
            If binwrite IsNot Nothing Then binwrite.Close()
            If fs IsNot Nothing Then fs.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Lets the user pick the CSV target. OverwritePrompt is off because an existing file is
    ''' appended to rather than replaced: picking one sets AppendFlag, so no second header is
    ''' written. Choosing a file also resets setCount and fileCount, while cancelling leaves
    ''' fileName and the flags as they were.
    ''' </summary>
    Private Sub cbSaveComments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSaveComments.Click

        ' Create an instance of the SaveFileDialog class.
        Dim SaveFileDialog1 As New SaveFileDialog

        SaveFileDialog1.Filter = "CSV (Comma delimited files) (*.csv)|*.csv"

        SaveFileDialog1.OverwritePrompt = False

        ' result is a form-level field that the datalog and save-comments handlers read after
        ' calling this method.
        result = SaveFileDialog1.ShowDialog()

        SaveFileDialog1.CheckFileExists = False

        If result = vbCancel Then  ' The user has selected the cancel button.
        Else ' The user has pressed OK.
            fileName = SaveFileDialog1.FileName
            fileNameInit = fileName
            setCount = 0
            fileCount = 1
            AppendFlag = False

            If File.Exists(fileName) Then AppendFlag = True
        End If

    End Sub

    ''' <summary>
    ''' Validates the interval box on every change. An empty box is allowed. Otherwise, a comma or
    ''' any text that Convert.ToInt32 rejects shows a warning that removes the last typed character.
    ''' </summary>
    Private Sub interval_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles interval.TextChanged
        If interval.Text = "" Then
            Exit Sub
        End If
        CheckTextInput(interval)
        Dim num As Integer

        Try
            ' Convert.ToInt32 accepts whole numbers, including a leading sign or surrounding
            ' spaces, and throws on "1.5" or "x".
            num = Convert.ToInt32(interval.Text)
        Catch
            'Call function to display a message box.
            DisplayTexBoxWarning(CType(sender, TextBox), "Digits from '0' to '9' allowed!" _
                                & Chr(13) & "The value must be a whole number.")
        End Try

    End Sub

    ''' <summary>
    ''' InStr is 1-based and returns 0 when no comma is found. Any nonzero position therefore counts
    ''' as True and triggers the warning.
    ''' </summary>
    Private Sub CheckTextInput(ByRef tbox As TextBox)

        ' Check TextBox for errant keystroke(s).
        Dim startPos As Integer = InStr(tbox.Text, ",")

        If startPos Then
            DisplayTexBoxWarning(tbox, "Commas or periods not allowed! The value must be a whole number.")
        End If

    End Sub

    ''' <summary>
    ''' Treats the last character as the errant keystroke and deletes it: for "12x" it selects
    ''' position 2 with length 1 and removes "x". Changing the text raises TextChanged again, so the
    ''' shortened value is revalidated. The box is not empty here because interval_TextChanged exits
    ''' first on empty text.
    ''' </summary>
    Private Sub DisplayTexBoxWarning(ByRef tbox As TextBox, ByVal sMessage As String)
        ' If the user clicks Ok, select and delete erroneous keystroke(s).
        Dim result As MsgBoxResult
        result = MsgBox(sMessage)
        If result = MsgBoxResult.Ok Then
            tbox.Select(Len(tbox.Text) - 1, 1)
            tbox.SelectedText = ""
            tbox.Select()

        End If

        ' Send the insert position to end of text (most current entry).
        tbox.SelectionStart = Len(tbox.Text)

    End Sub

    ''' <summary>
    ''' Polls the meter by sending "D" through SendandReadNew and keeps the reply in
    ''' sCommandResponse, the string that Dataloging and DisplayMeterStatus parse.
    ''' </summary>
    Private Sub BWGETDATA()
        CommandText = "D"
        SendandReadNew()
        sCommandResponse = sLastString
    End Sub


    ''' <summary>
    ''' Writes one reading to the log file and echoes the raw reply to TextBox1. Only replies
    ''' starting with "D" are handled. The file is opened and closed for each row, so it is not held
    ''' open between timer ticks.
    ''' </summary>
    Private Sub Dataloging()
        Dim SaveByte As Byte
        Dim binwrite As BinaryWriter
        Dim newchar As Char
        Dim iCharCode As Integer
        Dim iChar As Integer
        Dim fs As FileStream

        If Mid(sCommandResponse, 1, 1) = "D" Then


            If cbDatalogFlag = True Then

                'start counting saved datasets
                iDataSaved = iDataSaved + 1
                datasaved.Text = iDataSaved.ToString

                datasaved.BackColor = Color.FromArgb(192, 255, 192)
                WriteString = sCommandResponse

                ' An open error switches logging off.
                If AppendFlag = True Then
                    Try
                        fs = New FileStream(fileName, FileMode.Append)
                        binwrite = New BinaryWriter(fs)
                    Catch e1 As Exception
                        cbDatalogFlag = False
                        sLastString = ""
                        MsgBox("File output error.  Is file open in another program?")
                        ' The button and counter are put back to their off appearance so the
                        ' display matches the cleared cbDatalogFlag.
                        datalogbutton.Text = "Datalog"
                        datalogbutton.BackColor = SystemColors.ActiveBorder
                        datasaved.BackColor = SystemColors.ActiveBorder
                        Exit Sub
                    End Try
                Else
                    Try
                        fs = New FileStream(fileName, FileMode.Create)
                        binwrite = New BinaryWriter(fs)
                    Catch e1 As Exception
                        cbDatalogFlag = False
                        sLastString = ""
                        MsgBox("File output error.  Is file open in another program?")
                        datalogbutton.Text = "Datalog"
                        datalogbutton.BackColor = SystemColors.ActiveBorder
                        datasaved.BackColor = SystemColors.ActiveBorder
                        Exit Sub
                    End Try

                    Dim tmpS As String
                    ' A new file starts with the form's title line, then a name line, then the
                    ' column headings.
                    tmpS = Me.Text & vbNewLine

                    For iChar = 1 To Len(tmpS)
                        newchar = CChar(Mid(tmpS, iChar, 1))
                        iCharCode = Convert.ToInt32(newchar)
                        If iCharCode >= 0 And iCharCode <= 255 Then
                            SaveByte = CType(iCharCode, Byte)
                        Else
                            SaveByte = CType(63, Byte)
                        End If
                        binwrite.Write(SaveByte)
                    Next

                    tmpS = "M200 Data Collection" & vbNewLine

                    For iChar = 1 To Len(tmpS)
                        newchar = CChar(Mid(tmpS, iChar, 1))
                        iCharCode = Convert.ToInt32(newchar)
                        If iCharCode >= 0 And iCharCode <= 255 Then
                            SaveByte = CType(iCharCode, Byte)
                        Else
                            SaveByte = CType(63, Byte)
                        End If
                        binwrite.Write(SaveByte)
                    Next


                    tmpS = "Date, Time, a Value, a Units,"
                    tmpS = tmpS & "b Value, bUnits, c Value, c Units,"
                    tmpS = tmpS & "d Value, d Units" & vbNewLine

                    For iChar = 1 To Len(tmpS)
                        newchar = CChar(Mid(tmpS, iChar, 1))
                        iCharCode = Convert.ToInt32(newchar)
                        If iCharCode >= 0 And iCharCode <= 255 Then
                            SaveByte = CType(iCharCode, Byte)
                        Else
                            SaveByte = CType(63, Byte)
                        End If
                        binwrite.Write(SaveByte)
                    Next
                    AppendFlag = True
                End If

                ' The reply is read at fixed positions: four channels 14 characters apart. Each
                ' has a 6-character value (starting at 4, 18, 32 and 46) followed by a 5-character
                ' unit field (starting at 11, 25, 39 and 53).
                Dim sa As String = Mid(WriteString, 11, 5)
                Dim sb As String = Mid(WriteString, 25, 5)
                Dim sc As String = Mid(WriteString, 39, 5)
                Dim sd As String = Mid(WriteString, 53, 5)

                ' Single-letter unit codes are widened: "k" to "ppk", "Z" to "ppm", "z" to "ppb"
                ' and "t" to "ppt". None of "ppk", "ppm" or "ppb" contains a later code letter, so
                ' this order does not expand anything twice.
                sa = sa.Replace("k", "ppk")
                sa = sa.Replace("Z", "ppm")
                sa = sa.Replace("z", "ppb")
                'Cannot always replace t, it would turn %sat into %sappt.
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

                ' Each row starts with a carriage return and holds the date, the time, then a
                ' value and unit for each of the four channels, ending with a trailing comma. For
                ' a first-channel value "  7.25" with unit "Z", the row contains "  7.25,ppm, ".
                OutputData = vbCr & Today() & "," & TimeOfDay() & ", " _
                & Mid(WriteString, 4, 6) & "," & sa & ", " _
                & Mid(WriteString, 18, 6) & "," & sb & ", " _
                & Mid(WriteString, 32, 6) & "," & sc & ", " _
                & Mid(WriteString, 46, 6) & "," & sd + ","

                For iChar = 1 To Len(OutputData)
                    newchar = CChar(Mid(OutputData, iChar, 1))
                    iCharCode = Convert.ToInt32(newchar)
                    If iCharCode >= 0 And iCharCode <= 255 Then
                        SaveByte = CType(iCharCode, Byte)
                    Else
                        SaveByte = CType(63, Byte)
                    End If

                    binwrite.Write(SaveByte)
                Next
                binwrite.Close()
                fs.Close()


            End If

            ' The display line uses sLastString, the same reply BWGETDATA copied into
            ' sCommandResponse, and clears it after showing it.
            Dim tempString As String = vbNewLine & DateTime.Now.ToString & vbTab & sLastString
            TextBox1.AppendText(tempString)
            TextBox1.ScrollToCaret()
            sLastString = ""

        End If


    End Sub

    ''' <summary>
    ''' Timer tick for datalogging. It only sets BWID and starts BWSendMode; it does no device or
    ''' file I/O itself.
    ''' </summary>
    Private Sub datalogtimer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles datalogtimer.Elapsed

        ' Get the data from the M200 (based on the BWID variable)


        If bLoadingAndSending = True Then
            '    Cant call this too fast...It occurs when the communication takes longer
            'than the defined datalog interval.
            'Exit the routine
            Exit Sub
        End If
        ' Losing the device stops the timer and clears the logging flag, so ticks stop firing.
        If MyDeviceDetected = False Then
            datalogtimer.Enabled = False
            cbDatalogFlag = False
            Exit Sub
        End If

        ' The busy flag is set before the worker starts, so a tick that arrives while it is still
        ' set returns at once instead of calling RunWorkerAsync again.
        bLoadingAndSending = True
        BWID = &H1C
        BWSendMode.RunWorkerAsync()


    End Sub

    ''' <summary>
    ''' Refreshes the status page from the last "D" reply and from the setpoint and analog setup.
    ''' SystemTimer is enabled on every call.
    ''' </summary>
    Private Sub DisplayMeterStatus()

        SystemTimer.Enabled = True
        '*************************************************************
        ' Retrieve the meter's current setpoint status.
        WriteString = sCommandResponse

        If Mid(WriteString, 1, 1) = "D" Then

            ' These replacements keep the text length: one character for one, and "DegC" (4
            ' characters) for "  °C" (4 characters). The fixed offsets below therefore still line
            ' up.
            WriteString = WriteString.Replace("u", "µ")
            WriteString = WriteString.Replace("DegC", "  °C")
            WriteString = WriteString.Replace("DegF", "  °F")

            ' Each channel shows a 12-character slice starting at 4, 18, 32 and 46, covering its
            ' value and unit. A slice containing "None" is left as is. Otherwise "o" becomes "Ω",
            ' unit letters are widened as in Dataloging, "t" is spared when "%sat" is present, and
            ' "scmU" becomes "S/cmU".
            LMeasure_A.Text = Mid(WriteString, 4, 12)
            If LMeasure_A.Text.IndexOf("None") = -1 Then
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

        '*************************************************************
        ' Retrieve the meter's current setpoint setup.

        DisplaySetpointSetup()

        ' Each signal combo's SelectedIndex picks the text from SPSIGNAL. Type, status and relay
        ' texts come from the matching lookup arrays.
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

        ' A relay number of 0 means no relay and shows a blank. Relay n reads bRelayStatus(n - 1),
        ' so relay 2 uses bRelayStatus(1).
        If iSpRelay(0) <> 0 Then msp1rs.Text = RELAYSTATUS(bRelayStatus(iSpRelay(0) - 1))
        If iSpRelay(0) = 0 Then msp1rs.Text = ""
        If iSpRelay(1) <> 0 Then msp2rs.Text = RELAYSTATUS(bRelayStatus(iSpRelay(1) - 1))
        If iSpRelay(1) = 0 Then msp2rs.Text = ""
        If iSpRelay(2) <> 0 Then msp3rs.Text = RELAYSTATUS(bRelayStatus(iSpRelay(2) - 1))
        If iSpRelay(2) = 0 Then msp3rs.Text = ""
        If iSpRelay(3) <> 0 Then msp4rs.Text = RELAYSTATUS(bRelayStatus(iSpRelay(3) - 1))
        If iSpRelay(3) = 0 Then msp4rs.Text = ""


        ' Setpoints 5 and 6 are shown only when b2ChannelM200 is set; otherwise their labels are
        ' blanked.
        If b2ChannelM200 Then
            msp5sig.Text = SPSIGNAL(sp5sig.SelectedIndex)
            msp6sig.Text = SPSIGNAL(sp6sig.SelectedIndex)

            msp5type.Text = SPTYPE(iSpType(4))
            msp6type.Text = SPTYPE(iSpType(5))
            msp5relay.Text = SPRELAY(iSpRelay(4))
            msp6relay.Text = SPRELAY(iSpRelay(5))
            If iSpRelay(4) <> 0 Then msp5rs.Text = RELAYSTATUS(bRelayStatus(iSpRelay(4) - 1))
            If iSpRelay(4) = 0 Then msp5rs.Text = ""
            If iSpRelay(5) <> 0 Then msp6rs.Text = RELAYSTATUS(bRelayStatus(iSpRelay(5) - 1))
            If iSpRelay(5) = 0 Then msp6rs.Text = ""
        Else
            msp5sig.Text = ""
            msp6sig.Text = ""

            msp5type.Text = ""
            msp6type.Text = ""
            sp5status.Text = ""
            sp6status.Text = ""

            msp5relay.Text = ""
            msp6relay.Text = ""
            msp5rs.Text = ""
            msp6rs.Text = ""
        End If

        '****************************************************************
        'Retrieve the meter analog setup
        '****************************************************************

        DisplayAnalogSetup()


        ma1sig.Text = SPSIGNAL(a1sig.SelectedIndex)
        ma2sig.Text = SPSIGNAL(a2sig.SelectedIndex)

        'The following lines display the current Analog Output values.
        ma1current.Text = dA1Current.ToString("f2") + "  mA"  'Graphical interface
        ma2current.Text = dA2Current.ToString("f2") + "  mA"  'Graphical interface

        ' Analog outputs 3 and 4 are shown only when b2ChannelM200 is set. With the "f2" format, a
        ' value of 4 displays as "4.00  mA".
        If b2ChannelM200 Then
            ma3sig.Text = SPSIGNAL(a3sig.SelectedIndex)
            ma4sig.Text = SPSIGNAL(a4sig.SelectedIndex)
            'The following lines display the current Analog Output values.
            ma3current.Text = dA3Current.ToString("f2") + "  mA"  'Graphical interface
            ma4current.Text = dA4Current.ToString("f2") + "  mA"  'Graphical interface
        End If

    End Sub


End Class
