' Checks the analog-output settings entered on the form and then writes them to the device one
' parameter at a time. CheckAnalogSetupData reads the combo boxes and text boxes for outputs 1 and
' 2, and for outputs 3 and 4 when iMeterModelNumber is 1, 2, 5, 7, 8 or 15. It replaces blank or
' unparsable entries with defaults, writes the normalized text back to the controls, and stores
' every value in the shared iAout/bAout/dAout arrays. BWSendAnalogSetupData reads only those
' arrays, never the controls. For each value it sets CommandText, GetCommandString and
' CorrectString, calls SendParameterNew, and reports a running count through BWSendMode. The
' arrays hand data from one method to the other, so the check has to fill them before the send
' starts; otherwise whatever the arrays already hold is sent.
Imports System.IO.Ports
Imports System.Globalization

Partial Public Class C300
    Inherits Form

    ''' <summary>
    ''' Array index n matches control a(n+1) and register suffix 0n. For example, a3min feeds
    ''' dAoutMin(2), which BWSendAnalogSetupData sends as S1E02. Every control ends up with a valid
    ''' selection or a reformatted number, so a second call reads back the same values.
    ''' </summary>
    Private Sub CheckAnalogSetupData()

        ' A combo box with nothing selected reports -1. Forcing it to 0 makes the empty case take
        ' the same path as the first list entry.
        If a1sig.SelectedIndex < 0 Then a1sig.SelectedIndex = 0
        ' The first list entry is translated rather than offset: it becomes 8 on model 5 and 4 on
        ' any other model.
        If iMeterModelNumber = 5 AndAlso a1sig.SelectedIndex = 0 Then
            iAoutSignal(0) = 8
        ElseIf iMeterModelNumber <> 5 AndAlso a1sig.SelectedIndex = 0 Then
            iAoutSignal(0) = 4
        Else
            ' Every later entry is shifted down by one. For example, SelectedIndex 3 stores signal
            ' code 2, and SelectedIndex 1 stores 0.
            iAoutSignal(0) = a1sig.SelectedIndex - 1
        End If

        ' Output 2 uses the same mapping as output 1, including the model-5 special case for the
        ' first entry.
        If a2sig.SelectedIndex < 0 Then a2sig.SelectedIndex = 0
        If iMeterModelNumber = 5 AndAlso a2sig.SelectedIndex = 0 Then
            iAoutSignal(1) = 8
        ElseIf iMeterModelNumber <> 5 AndAlso a2sig.SelectedIndex = 0 Then
            iAoutSignal(1) = 4
        Else
            iAoutSignal(1) = a2sig.SelectedIndex - 1
        End If

        ' Error, type and range selections are stored as raw list positions with no translation,
        ' so the order of the list items is the value sent to the device.
        If a1err.SelectedIndex < 0 Then a1err.SelectedIndex = 0
        bAoutErr(0) = a1err.SelectedIndex

        If a2err.SelectedIndex < 0 Then a2err.SelectedIndex = 0
        bAoutErr(1) = a2err.SelectedIndex

        If a1type.SelectedIndex < 0 Then a1type.SelectedIndex = 0
        ' bAoutType(0) decides later whether the mid value for output 1 goes to register 1F00 or
        ' 2100, so this index also changes which register is sent.
        bAoutType(0) = a1type.SelectedIndex

        If a2type.SelectedIndex < 0 Then a2type.SelectedIndex = 0
        bAoutType(1) = a2type.SelectedIndex

        If a1range.SelectedIndex < 0 Then a1range.SelectedIndex = 0
        bAoutRange(0) = a1range.SelectedIndex

        If a2range.SelectedIndex < 0 Then a2range.SelectedIndex = 0
        bAoutRange(1) = a2range.SelectedIndex

        ' Unit defaults to list position 2, not 0. The stored index later selects the unit text
        ' appended to the min, mid and max commands.
        If a1_unit.SelectedIndex < 0 Then a1_unit.SelectedIndex = 2
        iAoutUnit(0) = CInt(a1_unit.SelectedIndex)

        If a2_unit.SelectedIndex < 0 Then a2_unit.SelectedIndex = 2
        iAoutUnit(1) = CInt(a2_unit.SelectedIndex)

        If a1min.Text = "" Then a1min.Text = "0.0"
        Try
            dAoutMin(0) = Convert.ToDouble(a1min.Text)
        Catch ex As Exception
            dAoutMin(0) = 0
        End Try
        ' Writing the parsed value back with four decimals shows the user what will be sent. For
        ' example, "2.5" becomes "2.5000", and "abc" becomes "0.0000".
        a1min.Text = dAoutMin(0).ToString("f4")

        If a2min.Text = "" Then a2min.Text = "0.0"
        Try
            dAoutMin(1) = Convert.ToDouble(a2min.Text)
        Catch ex As Exception
            dAoutMin(1) = 0
        End Try
        a2min.Text = dAoutMin(1).ToString("f4")

        ' Mid values follow the same blank, fallback and four-decimal rules as min. Which register
        ' receives them depends on the output type chosen above.
        If a1mid.Text = "" Then a1mid.Text = "0.0"
        Try
            dAoutMid(0) = Convert.ToDouble(a1mid.Text)
        Catch ex As Exception
            dAoutMid(0) = 0
        End Try
        a1mid.Text = dAoutMid(0).ToString("f4")

        If a2mid.Text = "" Then a2mid.Text = "0.0"
        Try
            dAoutMid(1) = Convert.ToDouble(a2mid.Text)
        Catch ex As Exception
            dAoutMid(1) = 0
        End Try
        a2mid.Text = dAoutMid(1).ToString("f4")

        ' Max values use the same parse-and-reformat pattern, with 0 as the fallback.
        If a1max.Text = "" Then a1max.Text = "0.0"
        Try
            dAoutMax(0) = Convert.ToDouble(a1max.Text)
        Catch ex As Exception
            dAoutMax(0) = 0
        End Try
        a1max.Text = dAoutMax(0).ToString("f4")

        If a2max.Text = "" Then a2max.Text = "0.0"
        Try
            dAoutMax(1) = Convert.ToDouble(a2max.Text)
        Catch ex As Exception
            dAoutMax(1) = 0
        End Try
        a2max.Text = dAoutMax(1).ToString("f4")

        ' Decade and hold selections are stored as raw list positions. An empty selection becomes
        ' 0.
        If a1decade.SelectedIndex < 0 Then a1decade.SelectedIndex = 0
        bAoutDecade(0) = a1decade.SelectedIndex

        If a2decade.SelectedIndex < 0 Then a2decade.SelectedIndex = 0
        bAoutDecade(1) = a2decade.SelectedIndex

        If a1hold.SelectedIndex < 0 Then a1hold.SelectedIndex = 0
        bAoutHoldType(0) = a1hold.SelectedIndex

        If a2hold.SelectedIndex < 0 Then a2hold.SelectedIndex = 0
        bAoutHoldType(1) = a2hold.SelectedIndex

        ' The hold-on-fixed value defaults to 4 rather than 0, both for a blank box and for text
        ' that fails to parse. It is written back with two decimals, so "4" shows as "4.00".
        If a1fixedvalue.Text = "" Then a1fixedvalue.Text = "4.0"
        Try
            dAoutHoldOnFixedValue(0) = Convert.ToDouble(a1fixedvalue.Text)
        Catch ex As Exception
            dAoutHoldOnFixedValue(0) = 4
        End Try
        a1fixedvalue.Text = dAoutHoldOnFixedValue(0).ToString("f2")

        If a2fixedvalue.Text = "" Then a2fixedvalue.Text = "4.0"
        Try
            dAoutHoldOnFixedValue(1) = Convert.ToDouble(a2fixedvalue.Text)
        Catch ex As Exception
            dAoutHoldOnFixedValue(1) = 4
        End Try
        a2fixedvalue.Text = dAoutHoldOnFixedValue(1).ToString("f2")

        ' Outputs 3 and 4 are read only for these model numbers. BWSendAnalogSetupData tests the
        ' same list, so the two lists must stay identical or unchecked values will be sent.
        If (iMeterModelNumber = 5 OrElse iMeterModelNumber = 1 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 15) Then
            If a3sig.SelectedIndex < 0 Then a3sig.SelectedIndex = 0
            ' Output 3 keeps the same first-entry translation as outputs 1 and 2: 8 on model 5,
            ' otherwise 4.
            If iMeterModelNumber = 5 AndAlso a3sig.SelectedIndex = 0 Then
                iAoutSignal(2) = 8
            ElseIf iMeterModelNumber <> 5 AndAlso a3sig.SelectedIndex = 0 Then
                iAoutSignal(2) = 4
            Else
                iAoutSignal(2) = a3sig.SelectedIndex - 1
            End If

            If a4sig.SelectedIndex < 0 Then a4sig.SelectedIndex = 0
            If iMeterModelNumber = 5 AndAlso a4sig.SelectedIndex = 0 Then
                iAoutSignal(3) = 8
            ElseIf iMeterModelNumber <> 5 AndAlso a4sig.SelectedIndex = 0 Then
                iAoutSignal(3) = 4
            Else
                iAoutSignal(3) = a4sig.SelectedIndex - 1
            End If

            If a3err.SelectedIndex < 0 Then a3err.SelectedIndex = 0
            bAoutErr(2) = a3err.SelectedIndex

            If a4err.SelectedIndex < 0 Then a4err.SelectedIndex = 0
            bAoutErr(3) = a4err.SelectedIndex

            If a3type.SelectedIndex < 0 Then a3type.SelectedIndex = 0
            bAoutType(2) = a3type.SelectedIndex

            If a4type.SelectedIndex < 0 Then a4type.SelectedIndex = 0
            bAoutType(3) = a4type.SelectedIndex

            If a3range.SelectedIndex < 0 Then a3range.SelectedIndex = 0
            bAoutRange(2) = a3range.SelectedIndex

            If a4range.SelectedIndex < 0 Then a4range.SelectedIndex = 0
            bAoutRange(3) = a4range.SelectedIndex

            If a3_unit.SelectedIndex < 0 Then a3_unit.SelectedIndex = 2
            iAoutUnit(2) = CInt(a3_unit.SelectedIndex)

            If a4_unit.SelectedIndex < 0 Then a4_unit.SelectedIndex = 2
            iAoutUnit(3) = CInt(a4_unit.SelectedIndex)

            ' Min, mid and max for outputs 3 and 4 repeat the blank, fallback and f4 rules used
            ' for outputs 1 and 2.
            If a3min.Text = "" Then a3min.Text = "0.0"
            Try
                dAoutMin(2) = Convert.ToDouble(a3min.Text)
            Catch ex As Exception
                dAoutMin(2) = 0
            End Try
            a3min.Text = dAoutMin(2).ToString("f4")

            If a4min.Text = "" Then a4min.Text = "0.0"
            Try
                dAoutMin(3) = Convert.ToDouble(a4min.Text)
            Catch ex As Exception
                dAoutMin(3) = 0
            End Try
            a4min.Text = dAoutMin(3).ToString("f4")

            If a3mid.Text = "" Then a3mid.Text = "0.0"
            Try
                dAoutMid(2) = Convert.ToDouble(a3mid.Text)
            Catch ex As Exception
                dAoutMid(2) = 0
            End Try
            a3mid.Text = dAoutMid(2).ToString("f4")

            If a4mid.Text = "" Then a4mid.Text = "0.0"
            Try
                dAoutMid(3) = Convert.ToDouble(a4mid.Text)
            Catch ex As Exception
                dAoutMid(3) = 0
            End Try
            a4mid.Text = dAoutMid(3).ToString("f4")

            If a3max.Text = "" Then a3max.Text = "0.0"
            Try
                dAoutMax(2) = Convert.ToDouble(a3max.Text)
            Catch ex As Exception
                dAoutMax(2) = 0
            End Try
            a3max.Text = dAoutMax(2).ToString("f4")

            If a4max.Text = "" Then a4max.Text = "0.0"
            Try
                dAoutMax(3) = Convert.ToDouble(a4max.Text)
            Catch ex As Exception
                dAoutMax(3) = 0
            End Try
            a4max.Text = dAoutMax(3).ToString("f4")

            If a3decade.SelectedIndex < 0 Then a3decade.SelectedIndex = 0
            bAoutDecade(2) = a3decade.SelectedIndex

            If a4decade.SelectedIndex < 0 Then a4decade.SelectedIndex = 0
            bAoutDecade(3) = a4decade.SelectedIndex

            If a3hold.SelectedIndex < 0 Then a3hold.SelectedIndex = 0
            bAoutHoldType(2) = a3hold.SelectedIndex

            If a4hold.SelectedIndex < 0 Then a4hold.SelectedIndex = 0
            bAoutHoldType(3) = a4hold.SelectedIndex

            ' The fixed hold values for outputs 3 and 4 default to 4 and are written back with two
            ' decimals, as for outputs 1 and 2.
            If a3fixedvalue.Text = "" Then a3fixedvalue.Text = "4.0"
            Try
                dAoutHoldOnFixedValue(2) = Convert.ToDouble(a3fixedvalue.Text)
            Catch ex As Exception
                dAoutHoldOnFixedValue(2) = 4
            End Try
            a3fixedvalue.Text = dAoutHoldOnFixedValue(2).ToString("f2")

            If a4fixedvalue.Text = "" Then a4fixedvalue.Text = "4.0"
            Try
                dAoutHoldOnFixedValue(3) = Convert.ToDouble(a4fixedvalue.Text)
            Catch ex As Exception
                dAoutHoldOnFixedValue(3) = 4
            End Try
            a4fixedvalue.Text = dAoutHoldOnFixedValue(3).ToString("f2")
        End If

    End Sub

    ''' <summary>
    ''' Sends the array values in a fixed order: outputs 1 and 2 first, then outputs 3 and 4 for the
    ''' listed models. Each value follows the same steps: build an S command with the value, name
    ''' the matching G command and its expected "G…=" reply prefix, call SendParameterNew, then bump
    ''' the counter and report it. The method touches no controls. UI access happens only through
    ''' BWSendMode.ReportProgress.
    ''' </summary>
    Private Sub BWSendAnalogSetupData()
        ' SendParameterNew's return value is stored here and never checked. A failed write does
        ' not stop the sequence or change the reported count.
        Dim dummy As Byte
        ' Byte is wide enough for this count: outputs 1 and 2 produce 20 reports, and outputs 3
        ' and 4 add 18 to 20 more, so the count tops out at 40.
        Dim counter As Byte

        ' DisMeasurementFlag is set before the first command and is not cleared anywhere in this
        ' method.
        counter = 0 : DisMeasurementFlag = True

        ' The value goes out with a plain ToString. Signal code 4, for example, produces
        ' "S1A00=4", checked through "G1A00".
        CommandText = "S1A00=" & iAoutSignal(0).ToString
        GetCommandString = "G1A00" : CorrectString = "G1A00="
        dummy = SendParameterNew()
        ' The value passed to ReportProgress is the number of commands sent so far, not a
        ' percentage.
        counter += 1 : BWSendMode.ReportProgress(counter)

        CommandText = "S1A01=" & iAoutSignal(1).ToString
        GetCommandString = "G1A01" : CorrectString = "G1A01="
        dummy = SendParameterNew()
        counter += 1 : BWSendMode.ReportProgress(counter)

        ' Error, type and range selections are sent as their list positions, paired output 1 then
        ' output 2 for each register group.
        CommandText = "S1D00=" & bAoutErr(0).ToString
        GetCommandString = "G1D00" : CorrectString = "G1D00="
        dummy = SendParameterNew()
        counter += 1 : BWSendMode.ReportProgress(counter)

        CommandText = "S1D01=" & bAoutErr(1).ToString
        GetCommandString = "G1D01" : CorrectString = "G1D01="
        dummy = SendParameterNew()
        counter += 1 : BWSendMode.ReportProgress(counter)

        CommandText = "S1B00=" & bAoutType(0).ToString
        GetCommandString = "G1B00" : CorrectString = "G1B00="
        dummy = SendParameterNew()
        counter += 1 : BWSendMode.ReportProgress(counter)

        CommandText = "S1B01=" & bAoutType(1).ToString
        GetCommandString = "G1B01" : CorrectString = "G1B01="
        dummy = SendParameterNew()
        counter += 1 : BWSendMode.ReportProgress(counter)

        CommandText = "S1C00=" & bAoutRange(0).ToString
        GetCommandString = "G1C00" : CorrectString = "G1C00="
        dummy = SendParameterNew()
        counter += 1 : BWSendMode.ReportProgress(counter)

        CommandText = "S1C01=" & bAoutRange(1).ToString
        GetCommandString = "G1C01" : CorrectString = "G1C01="
        dummy = SendParameterNew()
        counter += 1 : BWSendMode.ReportProgress(counter)

        ' Decimal values are formatted with en-US culture, so the separator is a period whatever
        ' the PC locale is. Min 1.5 with unit index 2, for example, sends "S1E00=1.5" followed by
        ' unit(2).
        CommandText = "S1E00=" & dAoutMin(0).ToString(New CultureInfo("en-US", False)) & unit(iAoutUnit(0))
        GetCommandString = "G1E00" : CorrectString = "G1E00="
        dummy = SendParameterNew()
        counter += 1 : BWSendMode.ReportProgress(counter)

        CommandText = "S1E01=" & dAoutMin(1).ToString(New CultureInfo("en-US", False)) & unit(iAoutUnit(1))
        GetCommandString = "G1E01" : CorrectString = "G1E01="
        dummy = SendParameterNew()
        counter += 1 : BWSendMode.ReportProgress(counter)


        ' On output 1, type 1 routes the mid value to register 1F00. Any other type, including 0,
        ' sends it to 2100 instead. Exactly one mid command is sent per output here.
        If bAoutType(0) = 1 Then
            CommandText = "S1F00=" & dAoutMid(0).ToString(New CultureInfo("en-US", False)) & unit(iAoutUnit(0))
            GetCommandString = "G1F00" : CorrectString = "G1F00="
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)
        Else
            CommandText = "S2100=" & dAoutMid(0).ToString(New CultureInfo("en-US", False)) & unit(iAoutUnit(0))
            GetCommandString = "G2100" : CorrectString = "G2100="
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)
        End If

        ' Output 2 follows the same rule: type 1 goes to 1F01, and every other type goes to 2101.
        If bAoutType(1) = 1 Then
            CommandText = "S1F01=" & dAoutMid(1).ToString(New CultureInfo("en-US", False)) & unit(iAoutUnit(1))
            GetCommandString = "G1F01" : CorrectString = "G1F01="
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)
        Else
            CommandText = "S2101=" & dAoutMid(1).ToString(New CultureInfo("en-US", False)) & unit(iAoutUnit(1))
            GetCommandString = "G2101" : CorrectString = "G2101="
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)
        End If

        ' Max values carry the channel's unit text, the same way min and mid do.
        CommandText = "S2000=" & dAoutMax(0).ToString(New CultureInfo("en-US", False)) & unit(iAoutUnit(0))
        GetCommandString = "G2000" : CorrectString = "G2000="
        dummy = SendParameterNew()
        counter += 1 : BWSendMode.ReportProgress(counter)

        CommandText = "S2001=" & dAoutMax(1).ToString(New CultureInfo("en-US", False)) & unit(iAoutUnit(1))
        GetCommandString = "G2001" : CorrectString = "G2001="
        dummy = SendParameterNew()
        counter += 1 : BWSendMode.ReportProgress(counter)

        ' Decade and hold selections are sent as raw indices, with no culture formatting.
        CommandText = "S2200=" & bAoutDecade(0).ToString
        GetCommandString = "G2200" : CorrectString = "G2200="
        dummy = SendParameterNew()
        counter += 1 : BWSendMode.ReportProgress(counter)

        CommandText = "S2201=" & bAoutDecade(1).ToString
        GetCommandString = "G2201" : CorrectString = "G2201="
        dummy = SendParameterNew()
        counter += 1 : BWSendMode.ReportProgress(counter)

        CommandText = "S2300=" & bAoutHoldType(0).ToString
        GetCommandString = "G2300" : CorrectString = "G2300="
        dummy = SendParameterNew()
        counter += 1 : BWSendMode.ReportProgress(counter)

        CommandText = "S2301=" & bAoutHoldType(1).ToString
        GetCommandString = "G2301" : CorrectString = "G2301="
        dummy = SendParameterNew()
        counter += 1 : BWSendMode.ReportProgress(counter)

        ' Fixed hold values are sent without any unit text, unlike min, mid and max.
        CommandText = "S2400=" & dAoutHoldOnFixedValue(0).ToString(New CultureInfo("en-US", False))
        GetCommandString = "G2400" : CorrectString = "G2400="
        dummy = SendParameterNew()
        counter += 1 : BWSendMode.ReportProgress(counter)

        CommandText = "S2401=" & dAoutHoldOnFixedValue(1).ToString(New CultureInfo("en-US", False))
        GetCommandString = "G2401" : CorrectString = "G2401="
        dummy = SendParameterNew()
        counter += 1 : BWSendMode.ReportProgress(counter)

        ' Same model list as in CheckAnalogSetupData. Outputs 3 and 4 are sent only when they were
        ' also normalized there.
        If (iMeterModelNumber = 5 OrElse iMeterModelNumber = 1 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 15) Then

            CommandText = "S1A02=" & iAoutSignal(2).ToString
            ' For outputs 3 and 4 the signal entry's CorrectString includes the sent value, for
            ' example "G1A02=4". Every other entry carries only the "G…=" prefix.
            GetCommandString = "G1A02" : CorrectString = "G1A02=" & iAoutSignal(2).ToString
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)

            CommandText = "S1A03=" & iAoutSignal(3).ToString
            GetCommandString = "G1A03" : CorrectString = "G1A03=" & iAoutSignal(3).ToString
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)

            CommandText = "S1D02=" & bAoutErr(2).ToString
            GetCommandString = "G1D02" : CorrectString = "G1D02="
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)

            CommandText = "S1D03=" & bAoutErr(3).ToString
            GetCommandString = "G1D03" : CorrectString = "G1D03="
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)

            CommandText = "S1B02=" & bAoutType(2).ToString
            GetCommandString = "G1B02" : CorrectString = "G1B02="
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)

            CommandText = "S1B03=" & bAoutType(3).ToString
            GetCommandString = "G1B03" : CorrectString = "G1B03="
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)

            CommandText = "S1C02=" & bAoutRange(2).ToString
            GetCommandString = "G1C02" : CorrectString = "G1C02="
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)

            CommandText = "S1C03=" & bAoutRange(3).ToString
            GetCommandString = "G1C03" : CorrectString = "G1C03="
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)

            ' Min values for outputs 3 and 4 use the same en-US formatting plus unit text as
            ' outputs 1 and 2.
            CommandText = "S1E02=" & dAoutMin(2).ToString(New CultureInfo("en-US", False)) & unit(iAoutUnit(2))
            GetCommandString = "G1E02" : CorrectString = "G1E02="
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)

            CommandText = "S1E03=" & dAoutMin(3).ToString(New CultureInfo("en-US", False)) & unit(iAoutUnit(3))
            GetCommandString = "G1E03" : CorrectString = "G1E03="
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)


            ' Unlike outputs 1 and 2, type 1 goes to 1F02 and type 2 goes to 2102, while any other
            ' type sends no mid value. In that case the counter advances one step less.
            If bAoutType(2) = 1 Then
                CommandText = "S1F02=" & dAoutMid(2).ToString(New CultureInfo("en-US", False)) & unit(iAoutUnit(2))
                GetCommandString = "G1F02" : CorrectString = "G1F02="
                dummy = SendParameterNew()
                counter += 1 : BWSendMode.ReportProgress(counter)
            ElseIf bAoutType(2) = 2 Then
                CommandText = "S2102=" & dAoutMid(2).ToString(New CultureInfo("en-US", False)) & unit(iAoutUnit(2))
                GetCommandString = "G2102" : CorrectString = "G2102="
                dummy = SendParameterNew()
                counter += 1 : BWSendMode.ReportProgress(counter)
            End If

            ' Output 4 applies the same three-way choice: 1F03, 2103, or nothing.
            If bAoutType(3) = 1 Then
                CommandText = "S1F03=" & dAoutMid(3).ToString(New CultureInfo("en-US", False)) & unit(iAoutUnit(3))
                GetCommandString = "G1F03" : CorrectString = "G1F03="
                dummy = SendParameterNew()
                counter += 1 : BWSendMode.ReportProgress(counter)
            ElseIf bAoutType(3) = 2 Then
                CommandText = "S2103=" & dAoutMid(3).ToString(New CultureInfo("en-US", False)) & unit(iAoutUnit(3))
                GetCommandString = "G2103" : CorrectString = "G2103="
                dummy = SendParameterNew()
                counter += 1 : BWSendMode.ReportProgress(counter)
            End If

            ' Max values for outputs 3 and 4 are sent whatever the output type is.
            CommandText = "S2002=" & dAoutMax(2).ToString(New CultureInfo("en-US", False)) & unit(iAoutUnit(2))
            GetCommandString = "G2002" : CorrectString = "G2002="
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)

            CommandText = "S2003=" & dAoutMax(3).ToString(New CultureInfo("en-US", False)) & unit(iAoutUnit(3))
            GetCommandString = "G2003" : CorrectString = "G2003="
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)

            ' Decade and hold indices for outputs 3 and 4 complete the same register groups as
            ' outputs 1 and 2.
            CommandText = "S2202=" & bAoutDecade(2).ToString
            GetCommandString = "G2202" : CorrectString = "G2202="
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)

            CommandText = "S2203=" & bAoutDecade(3).ToString
            GetCommandString = "G2203" : CorrectString = "G2203="
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)

            CommandText = "S2302=" & bAoutHoldType(2).ToString
            GetCommandString = "G2302" : CorrectString = "G2302="
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)

            CommandText = "S2303=" & bAoutHoldType(3).ToString
            GetCommandString = "G2303" : CorrectString = "G2303="
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)

            ' The last two writes send the fixed hold values for outputs 3 and 4, with no unit
            ' text.
            CommandText = "S2402=" & dAoutHoldOnFixedValue(2).ToString(New CultureInfo("en-US", False))
            GetCommandString = "G2402" : CorrectString = "G2402="
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)

            CommandText = "S2403=" & dAoutHoldOnFixedValue(3).ToString(New CultureInfo("en-US", False))
            GetCommandString = "G2403" : CorrectString = "G2403="
            dummy = SendParameterNew()
            counter += 1 : BWSendMode.ReportProgress(counter)

        End If
    End Sub

End Class
