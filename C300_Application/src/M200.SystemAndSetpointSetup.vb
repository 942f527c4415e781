' Moves setpoint and system setup settings between the M200 form's controls, shared form fields
' and an instrument that is driven by text commands. The Check routines read the controls into
' shared fields, filling in defaults and rewriting the controls to match. The BW routines work
' only from those fields. The send routine sets CommandText, GetCommandString and CorrectString
' and then calls SendParameterNew, while the load routine sets CommandText, calls GetParameterNew
' and parses sLastString. CheckSetpointSetupData has to run before BWSendSetpointSetupData,
' because the send reads only the arrays that the check fills. Setpoints 5 and 6 are handled only
' when b2ChannelM200 is True.
Option Strict Off
Option Explicit On
Imports AxMSCommLib

Partial Public Class M200
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Normalizes each setpoint's combo boxes and value text boxes into iSpSignal, iSpType,
    ''' iSpRelay, bSpIgnorOver, iSpUnit, dSpValue and dSpValue_2, at the same array index as the
    ''' setpoint number minus one. Every control that has no selection or is empty gets a default
    ''' written back to it, so the form afterwards shows exactly what will be sent.
    ''' </summary>
    Private Sub CheckSetpointSetupData()

        ' SelectedIndex is -1 when nothing is chosen. Assigning 0 fixes both the control and the
        ' value stored below.
        If sp1sig.SelectedIndex < 0 Then sp1sig.SelectedIndex = 0
       
        ' The signal list is not stored as its own index. Entry 0 maps to code 4 and every other
        ' entry shifts down by one. For example, selected index 1 stores 0, index 3 stores 2 and
        ' index 0 stores 4.
        If sp1sig.SelectedIndex = 0 Then
            iSpSignal(0) = 4
        Else
            iSpSignal(0) = sp1sig.SelectedIndex - 1
        End If
        If sp2sig.SelectedIndex < 0 Then sp2sig.SelectedIndex = 0
        If sp2sig.SelectedIndex = 0 Then
            iSpSignal(1) = 4
        Else
            iSpSignal(1) = sp2sig.SelectedIndex - 1
        End If
        If sp3sig.SelectedIndex < 0 Then sp3sig.SelectedIndex = 0
        If sp3sig.SelectedIndex = 0 Then
            iSpSignal(2) = 4
        Else
            iSpSignal(2) = sp3sig.SelectedIndex - 1
        End If
        If sp4sig.SelectedIndex < 0 Then sp4sig.SelectedIndex = 0
       
        If sp4sig.SelectedIndex = 0 Then
            iSpSignal(3) = 4
        Else
            iSpSignal(3) = sp4sig.SelectedIndex - 1
        End If

        ' Type and relay are stored as the plain list index. A type of 3 or 4 later decides
        ' whether the second value is sent.
        If sp1tp.SelectedIndex < 0 Then sp1tp.SelectedIndex = 0
        iSpType(0) = sp1tp.SelectedIndex
        If sp2tp.SelectedIndex < 0 Then sp2tp.SelectedIndex = 0
        iSpType(1) = sp2tp.SelectedIndex
        If sp3tp.SelectedIndex < 0 Then sp3tp.SelectedIndex = 0
        iSpType(2) = sp3tp.SelectedIndex
        If sp4tp.SelectedIndex < 0 Then sp4tp.SelectedIndex = 0
        iSpType(3) = sp4tp.SelectedIndex

        If sp1r.SelectedIndex < 0 Then sp1r.SelectedIndex = 0
        iSpRelay(0) = sp1r.SelectedIndex
        If sp2r.SelectedIndex < 0 Then sp2r.SelectedIndex = 0
        iSpRelay(1) = sp2r.SelectedIndex
        If sp3r.SelectedIndex < 0 Then sp3r.SelectedIndex = 0
        iSpRelay(2) = sp3r.SelectedIndex
        If sp4r.SelectedIndex < 0 Then sp4r.SelectedIndex = 0
        iSpRelay(3) = sp4r.SelectedIndex

        If sp1error.SelectedIndex < 0 Then sp1error.SelectedIndex = 0
        ' The index is at least 0 after the default above, so it is stored as a Byte flag for the
        ' S160x commands.
        bSpIgnorOver(0) = CByte(sp1error.SelectedIndex)
        If sp2error.SelectedIndex < 0 Then sp2error.SelectedIndex = 0
        bSpIgnorOver(1) = CByte(sp2error.SelectedIndex)
        If sp3error.SelectedIndex < 0 Then sp3error.SelectedIndex = 0
        bSpIgnorOver(2) = CByte(sp3error.SelectedIndex)
        If sp4error.SelectedIndex < 0 Then sp4error.SelectedIndex = 0
        bSpIgnorOver(3) = CByte(sp4error.SelectedIndex)

        ' Unit defaults to index 2 rather than 0. iSpUnit is later used as an index into unit() to
        ' build the suffix of the value commands.
        If sp1_unit.SelectedIndex < 0 Then sp1_unit.SelectedIndex = 2
        iSpUnit(0) = sp1_unit.SelectedIndex
        If sp2_unit.SelectedIndex < 0 Then sp2_unit.SelectedIndex = 2
        iSpUnit(1) = sp2_unit.SelectedIndex
        If sp3_unit.SelectedIndex < 0 Then sp3_unit.SelectedIndex = 2
        iSpUnit(2) = sp3_unit.SelectedIndex
        If sp4_unit.SelectedIndex < 0 Then sp4_unit.SelectedIndex = 2
        iSpUnit(3) = sp4_unit.SelectedIndex

        If sp1v.Text = "" Then sp1v.Text = "0.0"
        Try
            dSpValue(0) = Convert.ToDouble(sp1v.Text)
        Catch ex As Exception
            dSpValue(0) = 0
        End Try
        ' The parsed value is written back with four decimals. For example, "2.5" becomes "2.5000"
        ' and invalid text becomes "0.0000", so the box reflects the stored number.
        sp1v.Text = dSpValue(0).ToString("f4")
        If sp2v.Text = "" Then sp2v.Text = "0.0"
        Try
            dSpValue(1) = Convert.ToDouble(sp2v.Text)
        Catch ex As Exception
            dSpValue(1) = 0
        End Try
        sp2v.Text = dSpValue(1).ToString("f4")
        If sp3v.Text = "" Then sp3v.Text = "0.0"
        Try
            dSpValue(2) = Convert.ToDouble(sp3v.Text)
        Catch ex As Exception
            dSpValue(2) = 0
        End Try
        sp3v.Text = dSpValue(2).ToString("f4")
        If sp4v.Text = "" Then sp4v.Text = "0.0"
        Try
            dSpValue(3) = Convert.ToDouble(sp4v.Text)
        Catch ex As Exception
            dSpValue(3) = 0
        End Try
        sp4v.Text = dSpValue(3).ToString("f4")

        ' The second value of each setpoint follows the same parse, fallback and reformat rules.
        ' The send routine transmits it only for types 3 and 4.
        If sp1v2.Text = "" Then sp1v2.Text = "0.0"
        Try
            dSpValue_2(0) = Convert.ToDouble(sp1v2.Text)
        Catch ex As Exception
            dSpValue_2(0) = 0
        End Try
        sp1v2.Text = dSpValue_2(0).ToString("f4")
        If sp2v2.Text = "" Then sp2v2.Text = "0.0"
        Try
            dSpValue_2(1) = Convert.ToDouble(sp2v2.Text)
        Catch ex As Exception
            dSpValue_2(1) = 0
        End Try
        sp2v2.Text = dSpValue_2(1).ToString("f4")
        If sp3v2.Text = "" Then sp3v2.Text = "0.0"
        Try
            dSpValue_2(2) = Convert.ToDouble(sp3v2.Text)
        Catch ex As Exception
            dSpValue_2(2) = 0
        End Try
        sp3v2.Text = dSpValue_2(2).ToString("f4")
        If sp4v2.Text = "" Then sp4v2.Text = "0.0"
        Try
            dSpValue_2(3) = Convert.ToDouble(sp4v2.Text)
        Catch ex As Exception
            dSpValue_2(3) = 0
        End Try
        sp4v2.Text = dSpValue_2(3).ToString("f4")

        ' Setpoints 5 and 6 are checked only on two-channel units. Otherwise indices 4 and 5 of
        ' every array keep whatever they held before.
        If b2ChannelM200 = True Then
            If sp5sig.SelectedIndex < 0 Then sp5sig.SelectedIndex = 0
            If sp5sig.SelectedIndex = 0 Then
                iSpSignal(4) = 4
            Else
                iSpSignal(4) = sp5sig.SelectedIndex - 1


            End If
            If sp6sig.SelectedIndex < 0 Then sp6sig.SelectedIndex = 0
            If sp6sig.SelectedIndex = 0 Then
                iSpSignal(5) = 4
            Else
                iSpSignal(5) = sp6sig.SelectedIndex - 1
            End If

            If sp5tp.SelectedIndex < 0 Then sp5tp.SelectedIndex = 0
            iSpType(4) = sp5tp.SelectedIndex
            If sp6tp.SelectedIndex < 0 Then sp6tp.SelectedIndex = 0
            iSpType(5) = sp6tp.SelectedIndex

            If sp5r.SelectedIndex < 0 Then sp5r.SelectedIndex = 0
            iSpRelay(4) = sp5r.SelectedIndex
            If sp6r.SelectedIndex < 0 Then sp6r.SelectedIndex = 0
            iSpRelay(5) = sp6r.SelectedIndex

            If sp5error.SelectedIndex < 0 Then sp5error.SelectedIndex = 0
            bSpIgnorOver(4) = CByte(sp5error.SelectedIndex)
            If sp6error.SelectedIndex < 0 Then sp6error.SelectedIndex = 0
            bSpIgnorOver(5) = CByte(sp6error.SelectedIndex)


            If sp5_unit.SelectedIndex < 0 Then sp5_unit.SelectedIndex = 2
            iSpUnit(4) = sp5_unit.SelectedIndex
            If sp6_unit.SelectedIndex < 0 Then sp6_unit.SelectedIndex = 2
            iSpUnit(5) = sp6_unit.SelectedIndex

            If sp5v.Text = "" Then sp5v.Text = "0.0"
            Try
                dSpValue(4) = Convert.ToDouble(sp5v.Text)
            Catch ex As Exception
                dSpValue(4) = 0
            End Try
            sp5v.Text = dSpValue(4).ToString("f4")
            If sp6v.Text = "" Then sp6v.Text = "0.0"
            Try
                dSpValue(5) = Convert.ToDouble(sp6v.Text)
            Catch ex As Exception
                dSpValue(5) = 0
            End Try
            sp6v.Text = dSpValue(5).ToString("f4")
            If sp5v2.Text = "" Then sp5v2.Text = "0.0"
            Try
                dSpValue_2(4) = Convert.ToDouble(sp5v2.Text)
            Catch ex As Exception
                dSpValue_2(4) = 0
            End Try
            sp5v2.Text = dSpValue_2(4).ToString("f4")
            If sp6v2.Text = "" Then sp6v2.Text = "0.0"
            Try
                dSpValue_2(5) = Convert.ToDouble(sp6v2.Text)
            Catch ex As Exception
                dSpValue_2(5) = 0
            End Try
            sp6v2.Text = dSpValue_2(5).ToString("f4")
        End If

    End Sub
    ''' <summary>
    ''' Sends every setpoint field as "S&lt;code&gt;=&lt;value&gt;", with "G&lt;code&gt;" as the
    ''' read-back command and "G&lt;code&gt;=" as the expected reply prefix. The code's hundreds
    ''' part selects the field: 11 is signal, 12 type, 13 relay, 16 the error flag, 14 value and 15
    ''' second value. The last two digits are the setpoint index from 00 to 05. Each result goes
    ''' into byBWSendRetry, which this routine never tests, so all steps run in order whatever a
    ''' send returns.
    ''' </summary>
    Private Sub BWSendSetpointSetupData()

        Dim byBWSendRetry As Byte
        ' The counter goes up by one after each command. With four setpoints and no type 3 or 4 it
        ' reports 20 steps, and each type 3 or 4 setpoint adds one more.
        Dim byBWSendProgress As Byte = 0
        ' SendParameterNew takes its input from these three shared fields. They must all be set
        ' for the current parameter before the call, or the previous parameter's strings would be
        ' used.
        CommandText = "S1100=" & iSpSignal(0).ToString()
        GetCommandString = "G1100"
        CorrectString = "G1100="
        byBWSendRetry = SendParameterNew()
        byBWSendProgress = byBWSendProgress + 1
        BWSendMode.ReportProgress(byBWSendProgress)
        CommandText = "S1101=" & iSpSignal(1).ToString()
        GetCommandString = "G1101"
        CorrectString = "G1101="
        byBWSendRetry = SendParameterNew()
        byBWSendProgress = byBWSendProgress + 1
        BWSendMode.ReportProgress(byBWSendProgress)
        CommandText = "S1102=" & iSpSignal(2).ToString()
        GetCommandString = "G1102"
        CorrectString = "G1102="
        byBWSendRetry = SendParameterNew()
        byBWSendProgress = byBWSendProgress + 1
        BWSendMode.ReportProgress(byBWSendProgress)
        CommandText = "S1103=" & iSpSignal(3).ToString()
        GetCommandString = "G1103"
        CorrectString = "G1103="
        byBWSendRetry = SendParameterNew()
        byBWSendProgress = byBWSendProgress + 1
        BWSendMode.ReportProgress(byBWSendProgress)

        CommandText = "S1200=" & iSpType(0).ToString()
        GetCommandString = "G1200"
        CorrectString = "G1200="
        byBWSendRetry = SendParameterNew()
        byBWSendProgress = byBWSendProgress + 1
        BWSendMode.ReportProgress(byBWSendProgress)
        CommandText = "S1201=" & iSpType(1).ToString()
        GetCommandString = "G1201"
        CorrectString = "G1201="
        byBWSendRetry = SendParameterNew()
        byBWSendProgress = byBWSendProgress + 1
        BWSendMode.ReportProgress(byBWSendProgress)
        CommandText = "S1202=" & iSpType(2).ToString()
        GetCommandString = "G1202"
        CorrectString = "G1202="
        byBWSendRetry = SendParameterNew()
        byBWSendProgress = byBWSendProgress + 1
        BWSendMode.ReportProgress(byBWSendProgress)
        CommandText = "S1203=" & iSpType(3).ToString()
        GetCommandString = "G1203"
        CorrectString = "G1203="
        byBWSendRetry = SendParameterNew()
        byBWSendProgress = byBWSendProgress + 1
        BWSendMode.ReportProgress(byBWSendProgress)

        CommandText = "S1300=" & iSpRelay(0).ToString()
        GetCommandString = "G1300"
        CorrectString = "G1300="
        byBWSendRetry = SendParameterNew()
        byBWSendProgress = byBWSendProgress + 1
        BWSendMode.ReportProgress(byBWSendProgress)
        CommandText = "S1301=" & iSpRelay(1).ToString()
        GetCommandString = "G1301"
        CorrectString = "G1301="
        byBWSendRetry = SendParameterNew()
        byBWSendProgress = byBWSendProgress + 1
        BWSendMode.ReportProgress(byBWSendProgress)
        CommandText = "S1302=" & iSpRelay(2).ToString()
        GetCommandString = "G1302"
        CorrectString = "G1302="
        byBWSendRetry = SendParameterNew()
        byBWSendProgress = byBWSendProgress + 1
        BWSendMode.ReportProgress(byBWSendProgress)
        CommandText = "S1303=" & iSpRelay(3).ToString()
        GetCommandString = "G1303"
        CorrectString = "G1303="
        byBWSendRetry = SendParameterNew()
        byBWSendProgress = byBWSendProgress + 1
        BWSendMode.ReportProgress(byBWSendProgress)

        CommandText = "S1600=" & bSpIgnorOver(0).ToString()
        GetCommandString = "G1600"
        CorrectString = "G1600="
        byBWSendRetry = SendParameterNew()
        byBWSendProgress = byBWSendProgress + 1
        BWSendMode.ReportProgress(byBWSendProgress)
        CommandText = "S1601=" & bSpIgnorOver(1).ToString()
        GetCommandString = "G1601"
        CorrectString = "G1601="
        byBWSendRetry = SendParameterNew()
        byBWSendProgress = byBWSendProgress + 1
        BWSendMode.ReportProgress(byBWSendProgress)
        CommandText = "S1602=" & bSpIgnorOver(2).ToString()
        GetCommandString = "G1602"
        CorrectString = "G1602="
        byBWSendRetry = SendParameterNew()
        byBWSendProgress = byBWSendProgress + 1
        BWSendMode.ReportProgress(byBWSendProgress)
        CommandText = "S1603=" & bSpIgnorOver(3).ToString()
        GetCommandString = "G1603"
        CorrectString = "G1603="
        byBWSendRetry = SendParameterNew()
        byBWSendProgress = byBWSendProgress + 1
        BWSendMode.ReportProgress(byBWSendProgress)

        ' The value is formatted with an en-US culture (user overrides off), so the decimal
        ' separator is always a period whatever the PC's locale. The unit text is then appended
        ' directly. For example, 2.5 gives "S1400=2.5" followed by unit(iSpUnit(0)). This plain
        ' ToString does not use the four-decimal form shown in the text box.
        CommandText = "S1400=" & dSpValue(0).ToString(New System.Globalization.CultureInfo("en-US", False)) & unit(iSpUnit(0))
        GetCommandString = "G1400"
        CorrectString = "G1400="
        byBWSendRetry = SendParameterNew()
        byBWSendProgress = byBWSendProgress + 1
        BWSendMode.ReportProgress(byBWSendProgress)
        CommandText = "S1401=" & dSpValue(1).ToString(New System.Globalization.CultureInfo("en-US", False)) & unit(iSpUnit(1))
        GetCommandString = "G1401"
        CorrectString = "G1401="
        byBWSendRetry = SendParameterNew()
        byBWSendProgress = byBWSendProgress + 1
        BWSendMode.ReportProgress(byBWSendProgress)
        CommandText = "S1402=" & dSpValue(2).ToString(New System.Globalization.CultureInfo("en-US", False)) & unit(iSpUnit(2))
        GetCommandString = "G1402"
        CorrectString = "G1402="
        byBWSendRetry = SendParameterNew()
        byBWSendProgress = byBWSendProgress + 1
        BWSendMode.ReportProgress(byBWSendProgress)
        CommandText = "S1403=" & dSpValue(3).ToString(New System.Globalization.CultureInfo("en-US", False)) & unit(iSpUnit(3))
        GetCommandString = "G1403"
        CorrectString = "G1403="
        byBWSendRetry = SendParameterNew()
        byBWSendProgress = byBWSendProgress + 1
        BWSendMode.ReportProgress(byBWSendProgress)

        ' The second value goes out only when the setpoint type is 3 or 4. It carries the same
        ' unit suffix as that setpoint's first value.
        If ((iSpType(0) = 3) Or (iSpType(0) = 4)) Then
            CommandText = "S1500=" & dSpValue_2(0).ToString(New System.Globalization.CultureInfo("en-US", False)) & unit(iSpUnit(0))
            GetCommandString = "G1500"
            CorrectString = "G1500="
            byBWSendRetry = SendParameterNew()

            byBWSendProgress = byBWSendProgress + 1
            BWSendMode.ReportProgress(byBWSendProgress)

        End If
        If ((iSpType(1) = 3) Or (iSpType(1) = 4)) Then
            CommandText = "S1501=" & dSpValue_2(1).ToString(New System.Globalization.CultureInfo("en-US", False)) & unit(iSpUnit(1))
            GetCommandString = "G1501"
            CorrectString = "G1501="
            byBWSendRetry = SendParameterNew()
            byBWSendProgress = byBWSendProgress + 1
            BWSendMode.ReportProgress(byBWSendProgress)
        End If
        If ((iSpType(2) = 3) Or (iSpType(2) = 4)) Then
            CommandText = "S1502=" & dSpValue_2(2).ToString(New System.Globalization.CultureInfo("en-US", False)) & unit(iSpUnit(2))
            GetCommandString = "G1502"
            CorrectString = "G1502="
            byBWSendRetry = SendParameterNew()
            byBWSendProgress = byBWSendProgress + 1
            BWSendMode.ReportProgress(byBWSendProgress)
        End If
        If ((iSpType(3) = 3) Or (iSpType(3) = 4)) Then
            CommandText = "S1503=" & dSpValue_2(3).ToString(New System.Globalization.CultureInfo("en-US", False)) & unit(iSpUnit(3))
            GetCommandString = "G1503"
            CorrectString = "G1503="
            byBWSendRetry = SendParameterNew()
            byBWSendProgress = byBWSendProgress + 1
            BWSendMode.ReportProgress(byBWSendProgress)
        End If

        ' Commands for setpoints 5 and 6 are sent after all commands for setpoints 1 to 4, so the
        ' order on the wire is grouped by field within each channel block rather than by setpoint.
        If b2ChannelM200 = True Then
            CommandText = "S1104=" & iSpSignal(4).ToString()
            GetCommandString = "G1104"
            CorrectString = "G1104="
            byBWSendRetry = SendParameterNew()
            byBWSendProgress = byBWSendProgress + 1
            BWSendMode.ReportProgress(byBWSendProgress)
            CommandText = "S1105=" & iSpSignal(5).ToString()
            GetCommandString = "G1105"
            CorrectString = "G1105="
            byBWSendRetry = SendParameterNew()
            byBWSendProgress = byBWSendProgress + 1
            BWSendMode.ReportProgress(byBWSendProgress)

            CommandText = "S1204=" & iSpType(4).ToString()
            GetCommandString = "G1204"
            CorrectString = "G1204="
            byBWSendRetry = SendParameterNew()
            byBWSendProgress = byBWSendProgress + 1
            BWSendMode.ReportProgress(byBWSendProgress)
            CommandText = "S1205=" & iSpType(5).ToString()
            GetCommandString = "G1205"
            CorrectString = "G1205="
            byBWSendRetry = SendParameterNew()
            byBWSendProgress = byBWSendProgress + 1
            BWSendMode.ReportProgress(byBWSendProgress)

            CommandText = "S1304=" & iSpRelay(4).ToString()
            GetCommandString = "G1304"
            CorrectString = "G1304="
            byBWSendRetry = SendParameterNew()
            byBWSendProgress = byBWSendProgress + 1
            BWSendMode.ReportProgress(byBWSendProgress)
            CommandText = "S1305=" & iSpRelay(5).ToString()
            GetCommandString = "G1305"
            CorrectString = "G1305="
            byBWSendRetry = SendParameterNew()
            byBWSendProgress = byBWSendProgress + 1
            BWSendMode.ReportProgress(byBWSendProgress)

            CommandText = "S1604=" & bSpIgnorOver(4).ToString()
            GetCommandString = "G1604"
            CorrectString = "G1604="
            byBWSendRetry = SendParameterNew()
            byBWSendProgress = byBWSendProgress + 1
            BWSendMode.ReportProgress(byBWSendProgress)
            CommandText = "S1605=" & bSpIgnorOver(5).ToString()
            GetCommandString = "G1605"
            CorrectString = "G1605="
            byBWSendRetry = SendParameterNew()
            byBWSendProgress = byBWSendProgress + 1
            BWSendMode.ReportProgress(byBWSendProgress)

            CommandText = "S1404=" & dSpValue(4).ToString(New System.Globalization.CultureInfo("en-US", False)) & unit(iSpUnit(4))
            GetCommandString = "G1404"
            CorrectString = "G1404="
            byBWSendRetry = SendParameterNew()
            byBWSendProgress = byBWSendProgress + 1
            BWSendMode.ReportProgress(byBWSendProgress)
            CommandText = "S1405=" & dSpValue(5).ToString(New System.Globalization.CultureInfo("en-US", False)) & unit(iSpUnit(5))
            GetCommandString = "G1405"
            CorrectString = "G1405="
            byBWSendRetry = SendParameterNew()
            byBWSendProgress = byBWSendProgress + 1
            BWSendMode.ReportProgress(byBWSendProgress)

            If ((iSpType(4) = 3) Or (iSpType(4) = 4)) Then
                CommandText = "S1504=" & dSpValue_2(4).ToString(New System.Globalization.CultureInfo("en-US", False)) & unit(iSpUnit(4))
                GetCommandString = "G1504"
                CorrectString = "G1504="
                byBWSendRetry = SendParameterNew()
                byBWSendProgress = byBWSendProgress + 1
                BWSendMode.ReportProgress(byBWSendProgress)

            End If
            If ((iSpType(5) = 3) Or (iSpType(5) = 4)) Then
                CommandText = "S1505=" & dSpValue_2(5).ToString(New System.Globalization.CultureInfo("en-US", False)) & unit(iSpUnit(5))
                GetCommandString = "G1505"
                CorrectString = "G1505="
                byBWSendRetry = SendParameterNew()
                ' The last step reports a fixed 36 instead of adding one. With all six setpoints
                ' at type 3 or 4, the counter reaches 35 before this step (20 + 4 + 10 + 1), so 36
                ' is the full total. When this block is skipped, the last report is 34 or 35.
                byBWSendProgress = 36
                BWSendMode.ReportProgress(byBWSendProgress)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Reads the system settings from the instrument one at a time. Each read sets CommandText,
    ''' calls GetParameterNew and parses the reply left in sLastString. The value starts at
    ''' character 7 (Mid counts from 1), which is just past a six-character prefix such as "G2500=".
    ''' A nonzero return, a parse error or an out-of-range value all leave the field at 0.
    ''' </summary>
    Private Sub BWLoadSystemSetup()
 
        Dim byBWRetry As Byte
        Dim byBWProgress As Byte = 0

        ' Each read advances the progress count by one, so a full load reports 1 through 6.
        CommandText = "G2500"
        byBWRetry = GetParameterNew()
        byBWProgress = byBWProgress + 1
        BWSendMode.ReportProgress(byBWProgress)
        ' Only a zero return is treated as a usable reply. Any other value skips parsing and uses
        ' 0.
        If (byBWRetry = 0) Then
            Try
                ' One character is taken as the language. For example, reply "G2500=3" gives 3,
                ' while "G2500=9" fails the 0 to 7 check and the thrown exception routes it to the
                ' fallback of 0.
                iLanguage = Convert.ToByte(Mid(sLastString, 7, 1))
                If ((iLanguage < 0) Or (iLanguage > 7)) Then Throw New System.Exception
            Catch ex As Exception
                iLanguage = 0
            End Try
        Else
            iLanguage = 0
        End If

        CommandText = "G0100"
        byBWRetry = GetParameterNew()
        byBWProgress = byBWProgress + 1
        BWSendMode.ReportProgress(byBWProgress)
        If (byBWRetry = 0) Then
            Try
                ' Five characters are taken as the password. For example, "G0100=01234" gives
                ' 1234. A reply that is short or non-numeric makes Convert throw, and the value
                ' falls back to 0.
                iPassword = Convert.ToInt32(Mid(sLastString, 7, 5))
                If ((iPassword < 0) Or (iPassword > 99999)) Then Throw New System.Exception
            Catch ex As Exception
                iPassword = 0
            End Try
        Else
            iPassword = 0
        End If

        CommandText = "G0101"
        byBWRetry = GetParameterNew()
        byBWProgress = byBWProgress + 1
        BWSendMode.ReportProgress(byBWProgress)
        If (byBWRetry = 0) Then
            Try
                ' The second password uses the same five-character parse and the same 0 to 99999
                ' check as the first.
                iPassword_1 = Convert.ToInt32(Mid(sLastString, 7, 5))
                If ((iPassword_1 < 0) Or (iPassword_1 > 99999)) Then Throw New System.Exception
            Catch ex As Exception
                iPassword_1 = 0
            End Try
        Else
            iPassword_1 = 0
        End If


        CommandText = "G4B00"
        byBWRetry = GetParameterNew()
        byBWProgress = byBWProgress + 1
        BWSendMode.ReportProgress(byBWProgress)
        If (byBWRetry = 0) Then
            Try
                ' Only 0 or 1 passes here. Any other digit is forced to 0 through the thrown
                ' exception.
                iCalMenuOffOn = Convert.ToByte(Mid(sLastString, 7, 1))
                If ((iCalMenuOffOn < 0) Or (iCalMenuOffOn > 1)) Then Throw New System.Exception
            Catch ex As Exception
                iCalMenuOffOn = 0
            End Try
        Else
            iCalMenuOffOn = 0
        End If


        CommandText = "G2800"
        byBWRetry = GetParameterNew()
        byBWProgress = byBWProgress + 1
        BWSendMode.ReportProgress(byBWProgress)
        If (byBWRetry = 0) Then
            Try
                ' Lockout is read as a single 0 or 1 flag in the same way as the calibration menu
                ' setting.
                iLockoutStates = Convert.ToByte(Mid(sLastString, 7, 1))
                If ((iLockoutStates < 0) Or (iLockoutStates > 1)) Then Throw New System.Exception
            Catch ex As Exception
                iLockoutStates = 0
            End Try
        Else
            iLockoutStates = 0
        End If

        CommandText = "G5300"
        byBWRetry = GetParameterNew()
        byBWProgress = byBWProgress + 1
        BWSendMode.ReportProgress(byBWProgress)
        If (byBWRetry = 0) Then
            Try
                ' Six consecutive characters, at positions 7 to 12, are read as separate flags.
                ' For example, "G5300=101100" gives bCalKey 1, bQuickSetup 0, bConfigMenu 1,
                ' bSystemMenu 1, bPIDMenu 0 and bServiceMenu 0. There is no range check, so any
                ' single digit is kept.
                bCalKey = Convert.ToByte(Mid(sLastString, 7, 1))
                bQuickSetup = Convert.ToByte(Mid(sLastString, 8, 1))
                bConfigMenu = Convert.ToByte(Mid(sLastString, 9, 1))
                bSystemMenu = Convert.ToByte(Mid(sLastString, 10, 1))
                bPIDMenu = Convert.ToByte(Mid(sLastString, 11, 1))
                bServiceMenu = Convert.ToByte(Mid(sLastString, 12, 1))
            Catch ex As Exception
                ' If any one character fails to convert, for instance because a short reply makes
                ' Mid return an empty string, all six flags are reset to 0, including the ones
                ' already parsed.
                bCalKey = 0
                bQuickSetup = 0
                bConfigMenu = 0
                bSystemMenu = 0
                bPIDMenu = 0
                bServiceMenu = 0
            End Try
        Else
            bCalKey = 0
            bQuickSetup = 0
            bConfigMenu = 0
            bSystemMenu = 0
            bPIDMenu = 0
            bServiceMenu = 0
        End If

    End Sub
    ''' <summary>
    ''' Copies the system page controls into the same fields that BWLoadSystemSetup fills. Empty
    ''' selections get defaults, and the password boxes are rewritten as five-digit text.
    ''' </summary>
    Private Sub CheckSystemSetupData()

        If language.SelectedIndex < 0 Then language.SelectedIndex = 0
        iLanguage = language.SelectedIndex
        ' With no selection, the calibration menu control defaults to index 1, whereas a failed
        ' load sets iCalMenuOffOn to 0.
        If caloffon.SelectedIndex < 0 Then caloffon.SelectedIndex = 1
        iCalMenuOffOn = caloffon.SelectedIndex
        If lockout.SelectedIndex < 0 Then lockout.SelectedIndex = 0
        iLockoutStates = lockout.SelectedIndex
        If masterpass.Text = "" Then masterpass.Text = "00000"
        ' Non-numeric text, such as "12a", gives 0. No 0 to 99999 check is applied here, unlike in
        ' the load path.
        Try
            iPassword = Convert.ToInt32(masterpass.Text)
        Catch ex As Exception
            iPassword = 0
        End Try
        ' D5 pads to at least five digits. For example, 42 shows as "00042" and 0 shows as
        ' "00000", while a longer number keeps all its digits.
        masterpass.Text = iPassword.ToString("D5")
        If userpass.Text = "" Then userpass.Text = "00000"
        Try
            iPassword_1 = Convert.ToInt32(userpass.Text)
        Catch ex As Exception
            iPassword_1 = 0
        End Try
        userpass.Text = iPassword_1.ToString("D5")


        ' Each checkbox becomes a 1 or 0 flag, matching the one-digit form these flags take in the
        ' G5300 reply parsed by the load routine.
        If Me.calkey.Checked = True Then
            bCalKey = 1
        Else
            bCalKey = 0
        End If
        If Me.quicksetup.Checked = True Then
            bQuickSetup = 1
        Else
            bQuickSetup = 0
        End If
        If Me.configmenu.Checked = True Then
            bConfigMenu = 1
        Else
            bConfigMenu = 0
        End If
        If Me.systemmenu.Checked = True Then
            bSystemMenu = 1
        Else
            bSystemMenu = 0
        End If
        If Me.pidmenu.Checked = True Then
            bPIDMenu = 1
        Else
            bPIDMenu = 0
        End If
        If Me.servicemenu.Checked = True Then
            bServiceMenu = 1
        Else
            bServiceMenu = 0
        End If

    End Sub

End Class
