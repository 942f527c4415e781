' Copies the flow display settings from the form's controls into shared fields and then writes
' them to the meter one parameter at a time. CheckFlowDisplaySetupData must run before
' SendFlowDisplaySetupData, because the send reads only the fields that the check fills:
' iDisplayOnMeasurement, sName through sName_3, iBackLihgt and iErrorDisplay. Each send step loads
' CommandText, GetCommandString and CorrectString, then calls SendParameterNew, which reads them.
' iMeterModelNumber = 5 selects eight display lines and four names, and any other value selects
' four lines and two names. The event handlers enable or disable dependent inputs based on a combo
' box's current selection.
Imports System.Threading.Thread
Imports System.ComponentModel
Partial Public Class C300
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each combo box with no selection (SelectedIndex -1) is forced to 0 and written back to the
    ''' control before CByte runs, because CByte(-1) would throw an OverflowException. For model 5,
    ''' the four fline*p boxes fill slots 0-3 and the four fline*s boxes fill slots 4-7.
    ''' </summary>
    Private Sub CheckFlowDisplaySetupData()
        If iMeterModelNumber = 5 Then
            If fline1p.SelectedIndex < 0 Then
                fline1p.SelectedIndex = 0
            End If
            iDisplayOnMeasurement(0) = CByte(fline1p.SelectedIndex)
            If fline2p.SelectedIndex < 0 Then
                fline2p.SelectedIndex = 0
            End If
            iDisplayOnMeasurement(1) = CByte(fline2p.SelectedIndex)
            If fline3p.SelectedIndex < 0 Then
                fline3p.SelectedIndex = 0
            End If
            iDisplayOnMeasurement(2) = CByte(fline3p.SelectedIndex)
            If fline4p.SelectedIndex < 0 Then
                fline4p.SelectedIndex = 0
            End If
            iDisplayOnMeasurement(3) = CByte(fline4p.SelectedIndex)
            If fline1s.SelectedIndex < 0 Then
                fline1s.SelectedIndex = 0
            End If
            iDisplayOnMeasurement(4) = CByte(fline1s.SelectedIndex)
            If fline2s.SelectedIndex < 0 Then
                fline2s.SelectedIndex = 0
            End If
            iDisplayOnMeasurement(5) = CByte(fline2s.SelectedIndex)
            If fline3s.SelectedIndex < 0 Then
                fline3s.SelectedIndex = 0
            End If
            iDisplayOnMeasurement(6) = CByte(fline3s.SelectedIndex)
            If fline4s.SelectedIndex < 0 Then
                fline4s.SelectedIndex = 0
            End If
            iDisplayOnMeasurement(7) = CByte(fline4s.SelectedIndex)
        Else
            ' For models other than 5, the fline*s boxes go into slots 0-3 rather than 4-7, so a
            ' slot's meaning depends on the model. Slots 4-7 keep whatever values they held
            ' before.
            If fline1s.SelectedIndex < 0 Then
                fline1s.SelectedIndex = 0
            End If
            iDisplayOnMeasurement(0) = CByte(fline1s.SelectedIndex)
            If fline2s.SelectedIndex < 0 Then
                fline2s.SelectedIndex = 0
            End If
            iDisplayOnMeasurement(1) = CByte(fline2s.SelectedIndex)
            If fline3s.SelectedIndex < 0 Then
                fline3s.SelectedIndex = 0
            End If
            iDisplayOnMeasurement(2) = CByte(fline3s.SelectedIndex)
            If fline4s.SelectedIndex < 0 Then
                fline4s.SelectedIndex = 0
            End If
            iDisplayOnMeasurement(3) = CByte(fline4s.SelectedIndex)
        End If
        If iMeterModelNumber = 5 Then
            ' An empty name is replaced in the textbox by four spaces. Each name is then
            ' upper-cased and padded on the right to at least four characters, so "ab" becomes "AB
            ' ". A name longer than four characters is not cut.
            If fname1.Text = "" Then
                fname1.Text = "    "
            End If
            sName = fname1.Text.ToUpper
            sName = sName.PadRight(4)

            If fname2.Text = "" Then
                fname2.Text = "    "
            End If
            sName_1 = fname2.Text.ToUpper
            sName_1 = sName_1.PadRight(4)

            If fname3.Text = "" Then
                fname3.Text = "    "
            End If
            sName_2 = fname3.Text.ToUpper
            sName_2 = sName_2.PadRight(4)

            If fname4.Text = "" Then
                fname4.Text = "    "
            End If
            sName_3 = fname4.Text.ToUpper
            sName_3 = sName_3.PadRight(4)
        Else
            ' Only two names are read for models other than 5, so sName_2 and sName_3 keep their
            ' earlier values. This is harmless, because the send step writes them only for model
            ' 5.
            If fname1.Text = "" Then
                fname1.Text = "    "
            End If
            sName = fname1.Text.ToUpper
            sName = sName.PadRight(4)

            If fname2.Text = "" Then
                fname2.Text = "    "
            End If
            sName_1 = fname2.Text.ToUpper
            sName_1 = sName_1.PadRight(4)
        End If


        ' The backlight and error display selections use the same rule: with no selection they
        ' become 0, and the index itself is the value that gets sent.
        If fbacklight.SelectedIndex < 0 Then
            fbacklight.SelectedIndex = 0
        End If
        iBackLihgt = CByte(fbacklight.SelectedIndex)

        If ferrordisplay.SelectedIndex < 0 Then
            ferrordisplay.SelectedIndex = 0
        End If
        iErrorDisplay = CByte(ferrordisplay.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Sends the values that CheckFlowDisplaySetupData prepared. Each step follows the same
    ''' pattern: set the command text, the matching get command and the expected reply, call
    ''' SendParameterNew, then report the running count. Model 5 reports 14 steps (8 lines, 4 names,
    ''' error display, backlight), and other models report 8 (4 lines, 2 names, 2 settings).
    ''' </summary>
    Private Sub SendFlowDisplaySetupData()
        Dim SendStatus As Byte
        Dim count As Byte = 0

        ' DisMeasurementFlag is set to True before the first command is sent.
        DisMeasurementFlag = True
        If iMeterModelNumber = 5 Then
            ' Slot i is sent as parameter S4F0i, with the byte formatted as plain decimal. A slot
            ' holding 2, for example, produces "S4F00=2", and the expected reply starts with
            ' "G4F00=".
            CommandText = "S4F00=" + iDisplayOnMeasurement(0).ToString
            GetCommandString = "G4F00"
            CorrectString = "G4F00="
            SendStatus = SendParameterNew()

            count += 1
            BWSendMode.ReportProgress(count)

            CommandText = "S4F01=" + iDisplayOnMeasurement(1).ToString
            GetCommandString = "G4F01"
            CorrectString = "G4F01="
            SendStatus = SendParameterNew()

            count += 1
            BWSendMode.ReportProgress(count)

            CommandText = "S4F02=" + iDisplayOnMeasurement(2).ToString
            GetCommandString = "G4F02"
            CorrectString = "G4F02="
            SendStatus = SendParameterNew()

            count += 1
            BWSendMode.ReportProgress(count)

            CommandText = "S4F03=" + iDisplayOnMeasurement(3).ToString
            GetCommandString = "G4F03"
            CorrectString = "G4F03="
            SendStatus = SendParameterNew()

            count += 1
            BWSendMode.ReportProgress(count)

            CommandText = "S4F04=" + iDisplayOnMeasurement(4).ToString
            GetCommandString = "G4F04"
            CorrectString = "G4F04="
            SendStatus = SendParameterNew()

            count += 1
            BWSendMode.ReportProgress(count)

            CommandText = "S4F05=" + iDisplayOnMeasurement(5).ToString
            GetCommandString = "G4F05"
            CorrectString = "G4F05="
            SendStatus = SendParameterNew()

            count += 1
            BWSendMode.ReportProgress(count)

            CommandText = "S4F06=" + iDisplayOnMeasurement(6).ToString
            GetCommandString = "G4F06"
            CorrectString = "G4F06="
            SendStatus = SendParameterNew()

            count += 1
            BWSendMode.ReportProgress(count)

            CommandText = "S4F07=" + iDisplayOnMeasurement(7).ToString
            GetCommandString = "G4F07"
            CorrectString = "G4F07="
            SendStatus = SendParameterNew()

            count += 1
            BWSendMode.ReportProgress(count)
        Else
            ' Only S4F00 through S4F03 are sent here. For these models, slots 0-3 hold the fline*s
            ' selections.
            CommandText = "S4F00=" + iDisplayOnMeasurement(0).ToString
            GetCommandString = "G4F00"
            CorrectString = "G4F00="
            SendStatus = SendParameterNew()

            count += 1
            BWSendMode.ReportProgress(count)

            CommandText = "S4F01=" + iDisplayOnMeasurement(1).ToString
            GetCommandString = "G4F01"
            CorrectString = "G4F01="
            SendStatus = SendParameterNew()

            count += 1
            BWSendMode.ReportProgress(count)

            CommandText = "S4F02=" + iDisplayOnMeasurement(2).ToString
            GetCommandString = "G4F02"
            CorrectString = "G4F02="
            SendStatus = SendParameterNew()

            count += 1
            BWSendMode.ReportProgress(count)

            CommandText = "S4F03=" + iDisplayOnMeasurement(3).ToString
            GetCommandString = "G4F03"
            CorrectString = "G4F03="
            SendStatus = SendParameterNew()

            count += 1
            BWSendMode.ReportProgress(count)
        End If

        ' For name writes, CorrectString is "OK" instead of the "Gxxxx=" echo prefix used for
        ' numeric parameters. A name of "FLOW" is sent as "S5200=FLOW".
        CommandText = "S5200" + "=" + sName
        GetCommandString = "G5200"
        CorrectString = "OK"
        SendStatus = SendParameterNew()

        count += 1
        BWSendMode.ReportProgress(count)

        ' Sleep comes from the imported System.Threading.Thread, so each pause blocks the thread
        ' running this method for 200 ms. The pauses separate the name writes from the commands
        ' that follow.
        Sleep(200)

        CommandText = "S5201" + "=" + sName_1
        GetCommandString = "G5201"
        CorrectString = "OK"
        SendStatus = SendParameterNew()

        count += 1
        BWSendMode.ReportProgress(count)

        ' Only model 5 has third and fourth names, which are sent as S5202 and S5203, each after a
        ' 200 ms pause.
        If iMeterModelNumber = 5 Then

            Sleep(200)
            CommandText = "S5202" + "=" + sName_2
            GetCommandString = "G5202"
            CorrectString = "OK"
            SendStatus = SendParameterNew()

            count += 1
            BWSendMode.ReportProgress(count)

            Sleep(200)
            CommandText = "S5203" + "=" + sName_3
            GetCommandString = "G5203"
            CorrectString = "OK"
            SendStatus = SendParameterNew()

            count += 1
            BWSendMode.ReportProgress(count)

        End If

        Sleep(200)
        ' The error display and backlight settings are sent last for every model, as S5000 and
        ' S5100, and each reply is checked against its own get prefix.
        CommandText = "S5000=" + iErrorDisplay.ToString
        GetCommandString = "G5000"
        CorrectString = "G5000="
        SendStatus = SendParameterNew()

        count += 1
        BWSendMode.ReportProgress(count)

        Sleep(200)
        ' iBackLihgt is sent under S5100. Its value is the backlight index captured in
        ' CheckFlowDisplaySetupData.
        CommandText = "S5100=" + iBackLihgt.ToString
        GetCommandString = "G5100"
        CorrectString = "G5100="
        SendStatus = SendParameterNew()

        count += 1
        BWSendMode.ReportProgress(count)

    End Sub

    ''' <summary>
    ''' Index 3 swaps a1mid out for a1decade, and index 0 disables both. Indexes 1 and 2, and -1
    ''' when nothing is selected, enable a1mid and disable a1decade.
    ''' </summary>
    Private Sub a1type_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles a1type.SelectedIndexChanged
        If (a1type.SelectedIndex = 0 OrElse a1type.SelectedIndex = 3) Then
            a1mid.Enabled = False
        Else
            a1mid.Enabled = True
        End If
        If a1type.SelectedIndex = 3 Then
            a1decade.Enabled = True
        Else
            a1decade.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' This follows the same rule as channel 1: a2mid is off for index 0 or 3, and a2decade is on
    ''' only for index 3.
    ''' </summary>
    Private Sub a2type_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles a2type.SelectedIndexChanged
        If (a2type.SelectedIndex = 0 OrElse a2type.SelectedIndex = 3) Then
            a2mid.Enabled = False
        Else
            a2mid.Enabled = True
        End If
        If a2type.SelectedIndex = 3 Then
            a2decade.Enabled = True
        Else
            a2decade.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' This follows the same rule for channel 3: index 0 disables both inputs, index 3 enables only
    ''' a3decade, and any other index enables only a3mid.
    ''' </summary>
    Private Sub a3type_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles a3type.SelectedIndexChanged
        If (a3type.SelectedIndex = 0 OrElse a3type.SelectedIndex = 3) Then
            a3mid.Enabled = False
        Else
            a3mid.Enabled = True
        End If
        If a3type.SelectedIndex = 3 Then
            a3decade.Enabled = True
        Else
            a3decade.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' This follows the same rule for channel 4, applied to a4mid and a4decade.
    ''' </summary>
    Private Sub a4type_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles a4type.SelectedIndexChanged
        If (a4type.SelectedIndex = 0 OrElse a4type.SelectedIndex = 3) Then
            a4mid.Enabled = False
        Else
            a4mid.Enabled = True
        End If
        If a4type.SelectedIndex = 3 Then
            a4decade.Enabled = True
        Else
            a4decade.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' a1fixedvalue is disabled only at index 0. Any other index, including -1 when nothing is
    ''' selected, enables it.
    ''' </summary>
    Private Sub a1hold_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles a1hold.SelectedIndexChanged
        If a1hold.SelectedIndex = 0 Then
            a1fixedvalue.Enabled = False
        Else
            a1fixedvalue.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This follows the same rule for a2fixedvalue: it is disabled only when a2hold is at index 0.
    ''' </summary>
    Private Sub a2hold_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles a2hold.SelectedIndexChanged
        If a2hold.SelectedIndex = 0 Then
            a2fixedvalue.Enabled = False
        Else
            a2fixedvalue.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This follows the same rule for a3fixedvalue, driven by a3hold.
    ''' </summary>
    Private Sub a3hold_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles a3hold.SelectedIndexChanged
        If a3hold.SelectedIndex = 0 Then
            a3fixedvalue.Enabled = False
        Else
            a3fixedvalue.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This follows the same rule for a4fixedvalue, driven by a4hold.
    ''' </summary>
    Private Sub a4hold_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles a4hold.SelectedIndexChanged
        If a4hold.SelectedIndex = 0 Then
            a4fixedvalue.Enabled = False
        Else
            a4fixedvalue.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The second value input sp1v2 is enabled only when the type index is 3 or 4. Every other
    ''' index, including -1, disables it.
    ''' </summary>
    Private Sub sp1tp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sp1tp.SelectedIndexChanged
        If (sp1tp.SelectedIndex = 3 OrElse sp1tp.SelectedIndex = 4) Then
            sp1v2.Enabled = True
        Else
            sp1v2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' This is the same 3-or-4 rule, applied to sp2v2.
    ''' </summary>
    Private Sub sp2tp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sp2tp.SelectedIndexChanged
        If (sp2tp.SelectedIndex = 3 OrElse sp2tp.SelectedIndex = 4) Then
            sp2v2.Enabled = True
        Else
            sp2v2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' This is the same 3-or-4 rule, applied to sp3v2.
    ''' </summary>
    Private Sub sp3tp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sp3tp.SelectedIndexChanged
        If (sp3tp.SelectedIndex = 3 OrElse sp3tp.SelectedIndex = 4) Then
            sp3v2.Enabled = True
        Else
            sp3v2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' This is the same 3-or-4 rule, applied to sp4v2.
    ''' </summary>
    Private Sub sp4tp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sp4tp.SelectedIndexChanged
        If (sp4tp.SelectedIndex = 3 OrElse sp4tp.SelectedIndex = 4) Then
            sp4v2.Enabled = True
        Else
            sp4v2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' This is the same 3-or-4 rule, applied to sp5v2.
    ''' </summary>
    Private Sub sp5tp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sp5tp.SelectedIndexChanged
        If (sp5tp.SelectedIndex = 3 OrElse sp5tp.SelectedIndex = 4) Then
            sp5v2.Enabled = True
        Else
            sp5v2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' This is the same 3-or-4 rule, applied to sp6v2.
    ''' </summary>
    Private Sub sp6tp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sp6tp.SelectedIndexChanged
        If (sp6tp.SelectedIndex = 3 OrElse sp6tp.SelectedIndex = 4) Then
            sp6v2.Enabled = True
        Else
            sp6v2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' This is the same 3-or-4 rule, applied to sp7v2.
    ''' </summary>
    Private Sub sp7tp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sp7tp.SelectedIndexChanged
        If (sp7tp.SelectedIndex = 3 OrElse sp7tp.SelectedIndex = 4) Then
            sp7v2.Enabled = True
        Else
            sp7v2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' This is the same 3-or-4 rule, applied to sp8v2, the last of the eight set points.
    ''' </summary>
    Private Sub sp8tp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sp8tp.SelectedIndexChanged
        If (sp8tp.SelectedIndex = 3 OrElse sp8tp.SelectedIndex = 4) Then
            sp8v2.Enabled = True
        Else
            sp8v2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Exactly one of pidmoderelay and pidmodeanalog is enabled at any time. Index 0 selects the
    ''' relay input, and any other index, including -1, selects the analog input.
    ''' </summary>
    Private Sub pidmode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pidmode.SelectedIndexChanged
        If pidmode.SelectedIndex = 0 Then
            pidmoderelay.Enabled = True
            pidmodeanalog.Enabled = False


        Else
            pidmoderelay.Enabled = False
            pidmodeanalog.Enabled = True

        End If

    End Sub

End Class
