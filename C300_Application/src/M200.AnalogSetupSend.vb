Partial Public Class M200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the output settings from the form into the arrays, repairs blank or unparsable
    ''' entries, and writes the repaired values back to the controls. It touches controls, so it
    ''' belongs on the UI thread, before BWSendAnalogSetupData sends what it stored.
    ''' </summary>
    Private Sub CheckAnalogSetupData()
        ' A negative SelectedIndex means nothing is chosen; selecting item 0 repairs the form and
        ' the stored value at once.
        If a1sig.SelectedIndex < 0 Then a1sig.SelectedIndex = 0
        ' Item 0 maps to signal code 4 and every later item shifts down by one: item 1 sends 0,
        ' item 3 sends 2.
        If a1sig.SelectedIndex = 0 Then
            iAoutSignal(0) = 4
        Else
            iAoutSignal(0) = a1sig.SelectedIndex - 1
        End If
        ' Output 2 repeats the repair and mapping of output 1 with its own combo, so a2sig at item
        ' 2 stores 1 in slot 1.
        If a2sig.SelectedIndex < 0 Then a2sig.SelectedIndex = 0
        If a2sig.SelectedIndex = 0 Then
            iAoutSignal(1) = 4
        Else
            iAoutSignal(1) = a2sig.SelectedIndex - 1
        End If

        ' Error, type, range, decade and hold combos store their index unchanged, so item 3
        ' becomes the byte 3 and later the text "3" in the command.
        If a1err.SelectedIndex < 0 Then a1err.SelectedIndex = 0
        ' CByte throws OverflowException above 255, so this holds only while the combo has no more
        ' than 256 items.
        bAoutErr(0) = CByte(a1err.SelectedIndex)
        If a2err.SelectedIndex < 0 Then a2err.SelectedIndex = 0
        bAoutErr(1) = CByte(a2err.SelectedIndex)

        ' bAoutType is read again by BWSendAnalogSetupData to pick the mid command, so changing
        ' the item order here changes which mid command is sent.
        If a1type.SelectedIndex < 0 Then a1type.SelectedIndex = 0
        bAoutType(0) = CByte(a1type.SelectedIndex)
        If a2type.SelectedIndex < 0 Then a2type.SelectedIndex = 0
        bAoutType(1) = CByte(a2type.SelectedIndex)

        ' Range indexes go out unchanged as S1C00 and S1C01.
        If a1range.SelectedIndex < 0 Then a1range.SelectedIndex = 0
        bAoutRange(0) = CByte(a1range.SelectedIndex)
        If a2range.SelectedIndex < 0 Then a2range.SelectedIndex = 0
        bAoutRange(1) = CByte(a2range.SelectedIndex)

        ' Unit combos default to item 2, unlike the other combos, which default to item 0.
        If a1_unit.SelectedIndex < 0 Then a1_unit.SelectedIndex = 2
        ' The unit index is passed later to unit(...), and its text follows the min, mid and max
        ' values of the same output, but not its fixed value.
        iAoutUnit(0) = a1_unit.SelectedIndex
        If a2_unit.SelectedIndex < 0 Then a2_unit.SelectedIndex = 2
        iAoutUnit(1) = a2_unit.SelectedIndex

        If a1min.Text = "" Then a1min.Text = "0.0"
        Try
            dAoutMin(0) = Convert.ToDouble(a1min.Text)
        Catch ex As Exception
            ' Any parse failure ends at 0.0, the same value as a blank box, so a typo and an empty
            ' box both send 0.
            dAoutMin(0) = 0.0
        End Try
        ' The box is rewritten with four decimals, but the array keeps the full parsed value.
        ' Typing 1.23456 shows 1.2346 while 1.23456 is sent.
        a1min.Text = dAoutMin(0).ToString("f4")
        ' Output 2's minimum goes through the same blank, parse and rewrite steps as output 1.
        If a2min.Text = "" Then a2min.Text = "0.0"
        Try
            dAoutMin(1) = Convert.ToDouble(a2min.Text)
        Catch ex As Exception
            dAoutMin(1) = 0.0
        End Try
        ' ToString("f4") also uses the current culture, so the rewritten text parses back to the
        ' same four-decimal value on the next check; 0 shows as 0.0000 under en-US.
        a2min.Text = dAoutMin(1).ToString("f4")

        ' Mid values are parsed the same way; which command carries them is decided when sending,
        ' from bAoutType.
        If a1mid.Text = "" Then a1mid.Text = "0.0"
        Try
            dAoutMid(0) = Convert.ToDouble(a1mid.Text)
        Catch ex As Exception
            dAoutMid(0) = 0.0
        End Try
        a1mid.Text = dAoutMid(0).ToString("f4")
        If a2mid.Text = "" Then a2mid.Text = "0.0"
        Try
            dAoutMid(1) = Convert.ToDouble(a2mid.Text)
        Catch ex As Exception
            dAoutMid(1) = 0.0
        End Try
        a2mid.Text = dAoutMid(1).ToString("f4")

        ' Nothing here compares min, mid and max, so each box is repaired on its own; with all
        ' three blank, all three become 0.0.
        If a1max.Text = "" Then a1max.Text = "0.0"
        Try
            dAoutMax(0) = Convert.ToDouble(a1max.Text)
        Catch ex As Exception
            dAoutMax(0) = 0.0
        End Try
        a1max.Text = dAoutMax(0).ToString("f4")
        If a2max.Text = "" Then a2max.Text = "0.0"
        Try
            dAoutMax(1) = Convert.ToDouble(a2max.Text)
        Catch ex As Exception
            dAoutMax(1) = 0.0
        End Try
        a2max.Text = dAoutMax(1).ToString("f4")

        ' Decade indexes are stored in bAoutDecade with the same item-0 repair as the other
        ' combos.
        If a1decade.SelectedIndex < 0 Then a1decade.SelectedIndex = 0
        bAoutDecade(0) = CByte(a1decade.SelectedIndex)
        If a2decade.SelectedIndex < 0 Then a2decade.SelectedIndex = 0
        bAoutDecade(1) = CByte(a2decade.SelectedIndex)

        ' Hold indexes are sent unchanged as S2300 and S2301.
        If a1hold.SelectedIndex < 0 Then a1hold.SelectedIndex = 0
        bAoutHoldType(0) = CByte(a1hold.SelectedIndex)
        If a2hold.SelectedIndex < 0 Then a2hold.SelectedIndex = 0
        bAoutHoldType(1) = CByte(a2hold.SelectedIndex)

        ' Fixed values are shown with two decimals; the same blank and parse-failure rules as min,
        ' mid and max apply.
        If a1fixedvalue.Text = "" Then a1fixedvalue.Text = "0.0"
        ' The fixed value is parsed with the current culture too.
        Try
            dAoutHoldOnFixedValue(0) = Convert.ToDouble(a1fixedvalue.Text)
        Catch ex As Exception
            dAoutHoldOnFixedValue(0) = 0.0
        End Try
        ' Two decimals only change the box: 3.14159 shows 3.14 here while 3.14159 stays in
        ' dAoutHoldOnFixedValue and is what gets sent.
        a1fixedvalue.Text = dAoutHoldOnFixedValue(0).ToString("f2")
        If a2fixedvalue.Text = "" Then a2fixedvalue.Text = "0.0"
        Try
            dAoutHoldOnFixedValue(1) = Convert.ToDouble(a2fixedvalue.Text)
        Catch ex As Exception
            dAoutHoldOnFixedValue(1) = 0.0
        End Try
        a2fixedvalue.Text = dAoutHoldOnFixedValue(1).ToString("f2")


        ' Without b2ChannelM200, slots 2 and 3 keep whatever they held before and the controls for
        ' outputs 3 and 4 are left as they are.
        If b2ChannelM200 = True Then
            ' Outputs 3 and 4 use the same item-0-to-4 mapping as outputs 1 and 2, so a3sig at
            ' item 1 stores 0 in slot 2.
            If a3sig.SelectedIndex < 0 Then a3sig.SelectedIndex = 0
            If a3sig.SelectedIndex = 0 Then
                iAoutSignal(2) = 4
            Else
                iAoutSignal(2) = a3sig.SelectedIndex - 1
            End If
            If a4sig.SelectedIndex < 0 Then a4sig.SelectedIndex = 0
            If a4sig.SelectedIndex = 0 Then
                iAoutSignal(3) = 4
            Else
                iAoutSignal(3) = a4sig.SelectedIndex - 1
            End If

            ' Slots 2 and 3 of every array are written only in this branch, and
            ' BWSendAnalogSetupData reads them only under the same flag, so the flag must not
            ' change between the two calls.
            If a3err.SelectedIndex < 0 Then a3err.SelectedIndex = 0
            bAoutErr(2) = CByte(a3err.SelectedIndex)
            If a4err.SelectedIndex < 0 Then a4err.SelectedIndex = 0
            bAoutErr(3) = CByte(a4err.SelectedIndex)

            ' The type index chosen here decides, when sending, whether output 3's mid value is
            ' sent at all and under which command.
            If a3type.SelectedIndex < 0 Then a3type.SelectedIndex = 0
            bAoutType(2) = CByte(a3type.SelectedIndex)
            If a4type.SelectedIndex < 0 Then a4type.SelectedIndex = 0
            bAoutType(3) = CByte(a4type.SelectedIndex)

            If a3range.SelectedIndex < 0 Then a3range.SelectedIndex = 0
            bAoutRange(2) = CByte(a3range.SelectedIndex)
            If a4range.SelectedIndex < 0 Then a4range.SelectedIndex = 0
            bAoutRange(3) = CByte(a4range.SelectedIndex)

            ' The unit default of item 2 applies to outputs 3 and 4 as well.
            If a3_unit.SelectedIndex < 0 Then a3_unit.SelectedIndex = 2
            iAoutUnit(2) = a3_unit.SelectedIndex
            If a4_unit.SelectedIndex < 0 Then a4_unit.SelectedIndex = 2
            iAoutUnit(3) = a4_unit.SelectedIndex

            ' Min, mid, max and fixed values for outputs 3 and 4 follow the same blank, parse and
            ' rewrite rules as outputs 1 and 2.
            If a3min.Text = "" Then a3min.Text = "0.0"
            Try
                dAoutMin(2) = Convert.ToDouble(a3min.Text)
            Catch ex As Exception
                dAoutMin(2) = 0.0
            End Try
            a3min.Text = dAoutMin(2).ToString("f4")
            If a4min.Text = "" Then a4min.Text = "0.0"
            Try
                dAoutMin(3) = Convert.ToDouble(a4min.Text)
            Catch ex As Exception
                dAoutMin(3) = 0.0
            End Try
            a4min.Text = dAoutMin(3).ToString("f4")

            If a3mid.Text = "" Then a3mid.Text = "0.0"
            Try
                dAoutMid(2) = Convert.ToDouble(a3mid.Text)
            Catch ex As Exception
                dAoutMid(2) = 0.0
            End Try
            a3mid.Text = dAoutMid(2).ToString("f4")
            If a4mid.Text = "" Then a4mid.Text = "0.0"
            Try
                dAoutMid(3) = Convert.ToDouble(a4mid.Text)
            Catch ex As Exception
                dAoutMid(3) = 0.0
            End Try
            a4mid.Text = dAoutMid(3).ToString("f4")

            If a3max.Text = "" Then a3max.Text = "0.0"
            Try
                dAoutMax(2) = Convert.ToDouble(a3max.Text)
            Catch ex As Exception
                dAoutMax(2) = 0.0
            End Try
            a3max.Text = dAoutMax(2).ToString("f4")
            If a4max.Text = "" Then a4max.Text = "0.0"
            Try
                dAoutMax(3) = Convert.ToDouble(a4max.Text)
            Catch ex As Exception
                dAoutMax(3) = 0.0
            End Try
            a4max.Text = dAoutMax(3).ToString("f4")

            If a3decade.SelectedIndex < 0 Then a3decade.SelectedIndex = 0
            bAoutDecade(2) = CByte(a3decade.SelectedIndex)
            If a4decade.SelectedIndex < 0 Then a4decade.SelectedIndex = 0
            bAoutDecade(3) = CByte(a4decade.SelectedIndex)

            ' Hold indexes for outputs 3 and 4 go out as S2302 and S2303.
            If a3hold.SelectedIndex < 0 Then a3hold.SelectedIndex = 0
            bAoutHoldType(2) = CByte(a3hold.SelectedIndex)
            If a4hold.SelectedIndex < 0 Then a4hold.SelectedIndex = 0
            bAoutHoldType(3) = CByte(a4hold.SelectedIndex)

            If a3fixedvalue.Text = "" Then a3fixedvalue.Text = "0.0"
            Try
                dAoutHoldOnFixedValue(2) = Convert.ToDouble(a3fixedvalue.Text)
            Catch ex As Exception
                dAoutHoldOnFixedValue(2) = 0.0
            End Try
            ' Fixed values for outputs 3 and 4 also show two decimals while keeping the full
            ' parsed value.
            a3fixedvalue.Text = dAoutHoldOnFixedValue(2).ToString("f2")
            If a4fixedvalue.Text = "" Then a4fixedvalue.Text = "0.0"
            Try
                dAoutHoldOnFixedValue(3) = Convert.ToDouble(a4fixedvalue.Text)
            Catch ex As Exception
                dAoutHoldOnFixedValue(3) = 0.0
            End Try
            a4fixedvalue.Text = dAoutHoldOnFixedValue(3).ToString("f2")

        End If

    End Sub

    ''' <summary>
    ''' Sends one set command per setting and reports progress after each one; it calls
    ''' BWSendMode.ReportProgress, so it must run inside that worker. It sends whatever the arrays
    ''' hold, so CheckAnalogSetupData must have run first or stale values go out.
    ''' </summary>
    Private Sub BWSendAnalogSetupData()

        ' This is a running count of commands, not a percentage. Two outputs always give 16. Four
        ' outputs give 32 to 34, depending on how many mid commands outputs 3 and 4 send.
        Dim sendAnalogSetupPercent As Byte
        ' Takes the return value of each SendParameterNew call; every command overwrites it.
        Dim errcount As Byte


        ' Starting at 0 makes the first report pass 1; the peak of 34 fits easily in a Byte.
        sendAnalogSetupPercent = 0

        ' Set before the first command and not cleared in this method.
        DisMeasurementFlag = True
        ' Each step stages CommandText, GetCommandString and CorrectString right before the
        ' parameterless SendParameterNew call, so all three must be set together for every new
        ' command. The last two digits of each code are the output index, 00 to 03.
        CommandText = "S1A00=" & iAoutSignal(0).ToString
        ' The read code is the set code with its leading S replaced by G, and the expected prefix
        ' adds '=': S1A00 pairs with G1A00 and G1A00=.
        GetCommandString = "G1A00"
        CorrectString = "G1A00="
        ' SendParameterNew takes no arguments and reads the three fields just set, so nothing may
        ' change them between staging and this call.
        errcount = SendParameterNew()
        sendAnalogSetupPercent += CByte(1)
        ' ReportProgress throws InvalidOperationException unless BWSendMode.WorkerReportsProgress
        ' is True; the count arrives as ProgressPercentage in the ProgressChanged handler.
        BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))

        ' Output 2's signal goes out right after output 1's, before any error setting.
        CommandText = "S1A01=" & iAoutSignal(1).ToString
        GetCommandString = "G1A01"
        CorrectString = "G1A01="
        errcount = SendParameterNew()
        sendAnalogSetupPercent += CByte(1)
        BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))


        ' The error setting goes out as the plain byte index, for example "S1D00=3" for item 3.
        CommandText = "S1D00=" & bAoutErr(0).ToString
        GetCommandString = "G1D00"
        CorrectString = "G1D00="
        errcount = SendParameterNew()
        sendAnalogSetupPercent += CByte(1)
        BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))

        CommandText = "S1D01=" & bAoutErr(1).ToString
        GetCommandString = "G1D01"
        CorrectString = "G1D01="
        errcount = SendParameterNew()
        sendAnalogSetupPercent += CByte(1)
        BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))


        ' Range comes before min, so for outputs 1 and 2 the order is signal, error, range, min,
        ' mid, max, hold, fixed.
        CommandText = "S1C00=" & bAoutRange(0).ToString
        GetCommandString = "G1C00"
        CorrectString = "G1C00="
        errcount = SendParameterNew()
        sendAnalogSetupPercent += CByte(1)
        BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))

        CommandText = "S1C01=" & bAoutRange(1).ToString
        GetCommandString = "G1C01"
        CorrectString = "G1C01="
        errcount = SendParameterNew()
        sendAnalogSetupPercent += CByte(1)
        BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))


        ' The en-US culture with useUserOverride False always gives a '.' decimal point, whatever
        ' the Windows region or user overrides are. A minimum of 4.5 becomes "S1E00=4.5" followed
        ' by the unit text.
        CommandText = "S1E00=" & dAoutMin(0).ToString(New System.Globalization.CultureInfo("en-US", False)) & _
                      unit(iAoutUnit(0))
        ' Double.ToString with a culture but no format prints a short general form, so a box
        ' showing 0.0000 sends "S1E00=0" and 1.5 sends "S1E00=1.5", each followed by the unit
        ' text.
        GetCommandString = "G1E00"
        CorrectString = "G1E00="
        errcount = SendParameterNew()
        sendAnalogSetupPercent += CByte(1)
        BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))

        ' Output 2's minimum is formatted the same way, with its own unit index.
        CommandText = "S1E01=" & dAoutMin(1).ToString(New System.Globalization.CultureInfo("en-US", False)) & _
              unit(iAoutUnit(1))
        GetCommandString = "G1E01"
        CorrectString = "G1E01="
        errcount = SendParameterNew()
        sendAnalogSetupPercent += CByte(1)
        BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))


        ' For outputs 1 and 2 the type only chooses the mid command: type 1 uses S1F, and any
        ' other type, including 0, uses S21. The type itself is not sent for these two outputs
        ' here.
        If bAoutType(0) = 1 Then
            ' With type 1 and a mid of 2.5 this gives "S1F00=2.5" plus the unit text; type 0 with
            ' the same value gives "S2100=2.5" instead.
            CommandText = "S1F00=" & dAoutMid(0).ToString(New System.Globalization.CultureInfo("en-US", False)) & _
 unit(iAoutUnit(0))
            GetCommandString = "G1F00"
            CorrectString = "G1F00="
        Else
            CommandText = "S2100=" & dAoutMid(0).ToString(New System.Globalization.CultureInfo("en-US", False)) & _
 unit(iAoutUnit(0))
            GetCommandString = "G2100"
            CorrectString = "G2100="
        End If
        ' Both branches end in this one send, so output 1 always adds exactly one to the count.
        errcount = SendParameterNew()
        sendAnalogSetupPercent += CByte(1)
        BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))
        ' Output 2 picks its mid command from its own type, so outputs 1 and 2 can use different
        ' commands in the same run.
        If bAoutType(1) = 1 Then
            CommandText = "S1F01=" & dAoutMid(1).ToString(New System.Globalization.CultureInfo("en-US", False)) & _
  unit(iAoutUnit(1))
            GetCommandString = "G1F01"
            CorrectString = "G1F01="
        Else
            CommandText = "S2101=" & dAoutMid(1).ToString(New System.Globalization.CultureInfo("en-US", False)) & _
  unit(iAoutUnit(1))
            GetCommandString = "G2101"
            CorrectString = "G2101="
        End If
        errcount = SendParameterNew()
        sendAnalogSetupPercent += CByte(1)
        BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))


        ' Max goes out under S20 with the unit text, after both mid values.
        CommandText = "S2000=" & dAoutMax(0).ToString(New System.Globalization.CultureInfo("en-US", False)) & _
              unit(iAoutUnit(0))
        GetCommandString = "G2000"
        CorrectString = "G2000="
        errcount = SendParameterNew()
        sendAnalogSetupPercent += CByte(1)
        BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))
        CommandText = "S2001=" & dAoutMax(1).ToString(New System.Globalization.CultureInfo("en-US", False)) & _
              unit(iAoutUnit(1))
        GetCommandString = "G2001"
        CorrectString = "G2001="
        errcount = SendParameterNew()
        sendAnalogSetupPercent += CByte(1)
        BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))

        ' The hold type is the byte index, with no unit.
        CommandText = "S2300=" & bAoutHoldType(0).ToString
        GetCommandString = "G2300"
        CorrectString = "G2300="
        errcount = SendParameterNew()
        sendAnalogSetupPercent += CByte(1)
        BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))
        CommandText = "S2301=" & bAoutHoldType(1).ToString
        GetCommandString = "G2301"
        CorrectString = "G2301="
        errcount = SendParameterNew()
        sendAnalogSetupPercent += CByte(1)
        BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))

        ' Fixed values are sent without a unit suffix, unlike min, mid and max.
        CommandText = "S2400=" & dAoutHoldOnFixedValue(0).ToString(New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G2400"
        CorrectString = "G2400="
        errcount = SendParameterNew()
        sendAnalogSetupPercent += CByte(1)
        BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))
        ' Output 2's fixed value is the sixteenth command, the last one that every run sends.
        CommandText = "S2401=" & dAoutHoldOnFixedValue(1).ToString(New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G2401"
        CorrectString = "G2401="
        errcount = SendParameterNew()
        sendAnalogSetupPercent += CByte(1)
        BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))

        ' Outputs 3 and 4 also send their type (S1B), which outputs 1 and 2 do not.
        If b2ChannelM200 = True Then
            ' With a3sig at item 0 this sends "S1A02=4" and expects "G1A02=4".
            CommandText = "S1A02=" & iAoutSignal(2).ToString
            GetCommandString = "G1A02"
            ' Here CorrectString carries the expected value after '='; elsewhere it ends at '='.
            CorrectString = "G1A02=" & iAoutSignal(2).ToString
            errcount = SendParameterNew()
            sendAnalogSetupPercent += CByte(1)
            BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))

            ' Output 4 mirrors output 3: a4sig at item 2 sends "S1A03=1" and expects "G1A03=1".
            CommandText = "S1A03=" & iAoutSignal(3).ToString
            GetCommandString = "G1A03"
            CorrectString = "G1A03=" & iAoutSignal(3).ToString
            errcount = SendParameterNew()
            sendAnalogSetupPercent += CByte(1)
            BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))

            ' Error settings for outputs 3 and 4 come next, then their types.
            CommandText = "S1D02=" & bAoutErr(2).ToString
            GetCommandString = "G1D02"
            CorrectString = "G1D02="
            errcount = SendParameterNew()
            sendAnalogSetupPercent += CByte(1)
            BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))
            CommandText = "S1D03=" & bAoutErr(3).ToString
            GetCommandString = "G1D03"
            CorrectString = "G1D03="
            errcount = SendParameterNew()
            sendAnalogSetupPercent += CByte(1)
            BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))
            ' The type goes out as the raw index, so item 2 sends "S1B02=2" and also sends the mid
            ' value under S2102 below.
            CommandText = "S1B02=" & bAoutType(2).ToString
            GetCommandString = "G1B02"
            CorrectString = "G1B02="
            errcount = SendParameterNew()
            sendAnalogSetupPercent += CByte(1)
            BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))
            CommandText = "S1B03=" & bAoutType(3).ToString
            GetCommandString = "G1B03"
            CorrectString = "G1B03="
            errcount = SendParameterNew()
            sendAnalogSetupPercent += CByte(1)
            BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))
            ' Range for outputs 3 and 4 follows the type.
            CommandText = "S1C02=" & bAoutRange(2).ToString
            GetCommandString = "G1C02"
            CorrectString = "G1C02="
            errcount = SendParameterNew()
            sendAnalogSetupPercent += CByte(1)
            BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))
            CommandText = "S1C03=" & bAoutRange(3).ToString
            GetCommandString = "G1C03"
            CorrectString = "G1C03="
            errcount = SendParameterNew()
            sendAnalogSetupPercent += CByte(1)
            BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))
            ' Min values carry the unit text as for outputs 1 and 2.
            CommandText = "S1E02=" & dAoutMin(2).ToString(New System.Globalization.CultureInfo("en-US", False)) & _
                    unit(iAoutUnit(2))
            GetCommandString = "G1E02"
            CorrectString = "G1E02="
            errcount = SendParameterNew()
            sendAnalogSetupPercent += CByte(1)
            BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))
            CommandText = "S1E03=" & dAoutMin(3).ToString(New System.Globalization.CultureInfo("en-US", False)) & _
                      unit(iAoutUnit(3))
            GetCommandString = "G1E03"
            CorrectString = "G1E03="
            errcount = SendParameterNew()
            sendAnalogSetupPercent += CByte(1)
            BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))
            ' Only types 1 and 2 send a mid command for outputs 3 and 4. Any other type sends
            ' nothing and leaves the progress count unchanged, so the final count varies.
            If bAoutType(2) = 1 Then
                ' Type 1 sends the mid value under S1F02, as type 1 does for outputs 1 and 2.
                CommandText = "S1F02=" & dAoutMid(2).ToString(New System.Globalization.CultureInfo("en-US", False)) & _
                  unit(iAoutUnit(2))
                GetCommandString = "G1F02"
                CorrectString = "G1F02="
                errcount = SendParameterNew()
                sendAnalogSetupPercent += CByte(1)
                BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))
            ElseIf bAoutType(2) = 2 Then
                ' Type 2 uses S21 here, while for outputs 1 and 2 S21 serves every type but 1.
                CommandText = "S2102=" & dAoutMid(2).ToString(New System.Globalization.CultureInfo("en-US", False)) & _
                  unit(iAoutUnit(2))
                GetCommandString = "G2102"
                CorrectString = "G2102="
                errcount = SendParameterNew()
                sendAnalogSetupPercent += CByte(1)
                BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))
            End If
            ' If output 3 has type 1 and output 4 has type 3, only one mid command is sent and the
            ' run ends at 33.
            If bAoutType(3) = 1 Then
                CommandText = "S1F03=" & dAoutMid(3).ToString(New System.Globalization.CultureInfo("en-US", False)) & _
                 unit(iAoutUnit(3))
                GetCommandString = "G1F03"
                CorrectString = "G1F03="
                errcount = SendParameterNew()
                sendAnalogSetupPercent += CByte(1)
                BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))
            ElseIf bAoutType(3) = 2 Then
                CommandText = "S2103=" & dAoutMid(3).ToString(New System.Globalization.CultureInfo("en-US", False)) & _
                 unit(iAoutUnit(3))
                GetCommandString = "G2103"
                CorrectString = "G2103="
                errcount = SendParameterNew()
                sendAnalogSetupPercent += CByte(1)
                BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))
            End If
            ' Max values for outputs 3 and 4 are sent whatever the type.
            CommandText = "S2002=" & dAoutMax(2).ToString(New System.Globalization.CultureInfo("en-US", False)) & _
              unit(iAoutUnit(2))
            GetCommandString = "G2002"
            CorrectString = "G2002="
            errcount = SendParameterNew()
            sendAnalogSetupPercent += CByte(1)
            BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))
            CommandText = "S2003=" & dAoutMax(3).ToString(New System.Globalization.CultureInfo("en-US", False)) & _
                  unit(iAoutUnit(3))
            GetCommandString = "G2003"
            CorrectString = "G2003="
            errcount = SendParameterNew()
            sendAnalogSetupPercent += CByte(1)
            BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))

            ' Hold types follow as plain indexes.
            CommandText = "S2302=" & bAoutHoldType(2).ToString
            GetCommandString = "G2302"
            CorrectString = "G2302="
            errcount = SendParameterNew()
            sendAnalogSetupPercent += CByte(1)
            BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))
            CommandText = "S2303=" & bAoutHoldType(3).ToString
            GetCommandString = "G2303"
            CorrectString = "G2303="
            errcount = SendParameterNew()
            sendAnalogSetupPercent += CByte(1)
            BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))


            ' Fixed values go out without a unit, as for outputs 1 and 2.
            CommandText = "S2402=" & dAoutHoldOnFixedValue(2).ToString(New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G2402"
            CorrectString = "G2402="
            errcount = SendParameterNew()
            sendAnalogSetupPercent += CByte(1)
            BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))
            CommandText = "S2403=" & dAoutHoldOnFixedValue(3).ToString(New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G2403"
            CorrectString = "G2403="
            errcount = SendParameterNew()
            sendAnalogSetupPercent += CByte(1)
            ' This last report passes 32, 33 or 34, depending on the two mid commands.
            BWSendMode.ReportProgress(CInt(sendAnalogSetupPercent))

        End If


    End Sub

End Class
