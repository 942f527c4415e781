' Copies the setpoint, relay and PID settings held in form-level arrays and fields into the form's
' combo boxes and text boxes. It enables or disables the controls for setpoints 5 to 8 and relays
' 5 and 6 according to iMeterModelNumber. The display routines only read that shared state, so it
' must already hold the meter's values when they run. The file also reads up to ten fault messages
' from the meter by sending F0 to F9 through SendandReadNew and checking sLastString, and clears
' them with Fc. Printing shows a preview whose PrintPage handler emits two pages, tracked by a
' static counter kept across calls.
Option Strict Off
Option Explicit On

Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Imaging

Partial Public Class C300
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The signal and type lists are rebuilt before any SelectedIndex is set, because each stored
    ''' value is used as an index into the list built here. The relay, error and unit combos are not
    ''' refilled, so their items must already be in place and cover every stored value.
    ''' </summary>
    Private Sub DisplaySetpointSetup()
        sp1sig.Items.Clear()
        sp2sig.Items.Clear()
        sp3sig.Items.Clear()
        sp4sig.Items.Clear()
        sp5sig.Items.Clear()
        sp6sig.Items.Clear()


        ' Model 5 gets a nine-entry signal list, with a blank entry plus upper- and lowercase
        ' letters. Every other model gets five entries, a blank plus lowercase letters. The same
        ' stored number therefore names a different letter depending on the model.
        If iMeterModelNumber = 5 Then
            sp1sig.Items.AddRange(New Object() {"", "A", "a", "B", "b", "C", "c", "D", "d"})
            sp2sig.Items.AddRange(New Object() {"", "A", "a", "B", "b", "C", "c", "D", "d"})
            sp3sig.Items.AddRange(New Object() {"", "A", "a", "B", "b", "C", "c", "D", "d"})
            sp4sig.Items.AddRange(New Object() {"", "A", "a", "B", "b", "C", "c", "D", "d"})
            sp5sig.Items.AddRange(New Object() {"", "A", "a", "B", "b", "C", "c", "D", "d"})
            sp6sig.Items.AddRange(New Object() {"", "A", "a", "B", "b", "C", "c", "D", "d"})
        Else
            sp1sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
            sp2sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
            sp3sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
            sp4sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
            sp5sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
            sp6sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
        End If


        sp1tp.Items.Clear()
        sp2tp.Items.Clear()
        sp3tp.Items.Clear()
        sp4tp.Items.Clear()
        sp5tp.Items.Clear()
        sp6tp.Items.Clear()

        ' Models 4 and 5 have "Total Flow" at index 5. All other models have three percentage
        ' types at indices 5 to 7, so an iSpType of 5 shows different text per model, and a value
        ' of 6 or 7 is only in range outside models 4 and 5.
        If iMeterModelNumber = 5 Or iMeterModelNumber = 4 Then
            sp1tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between", "Total Flow"})
            sp2tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between", "Total Flow"})
            sp3tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between", "Total Flow"})
            sp4tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between", "Total Flow"})
            sp5tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between", "Total Flow"})
            sp6tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between", "Total Flow"})
        Else
            sp1tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between", "%USP", "%EP PW", "%EPWFI"})
            sp2tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between", "%USP", "%EP PW", "%EPWFI"})
            sp3tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between", "%USP", "%EP PW", "%EPWFI"})
            sp4tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between", "%USP", "%EP PW", "%EPWFI"})
            sp5tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between", "%USP", "%EP PW", "%EPWFI"})
            sp6tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between", "%USP", "%EP PW", "%EPWFI"})
        End If

        ' Within this group, models other than 5 disable setpoints 7 and 8. For model 5 their
        ' enabled state is not changed by this method.
        If iMeterModelNumber = 5 Or iMeterModelNumber = 1 Or iMeterModelNumber = 2 Or iMeterModelNumber = 7 Or iMeterModelNumber = 8 Or iMeterModelNumber = 15 Then
            sp5sig.Enabled = True
            sp6sig.Enabled = True
            sp5tp.Enabled = True
            sp6tp.Enabled = True
            sp5r.Enabled = True
            sp6r.Enabled = True
            sp5error.Enabled = True
            sp6error.Enabled = True
            sp5v.Enabled = True
            sp6v.Enabled = True
            sp5_unit.Enabled = True
            sp6_unit.Enabled = True
            If iMeterModelNumber <> 5 Then
                sp7sig.Enabled = False
                sp8sig.Enabled = False
                sp7tp.Enabled = False
                sp8tp.Enabled = False
                sp7r.Enabled = False
                sp8r.Enabled = False
                sp7error.Enabled = False
                sp8error.Enabled = False
                sp7v.Enabled = False
                sp8v.Enabled = False
                sp7v2.Enabled = False
                sp8v2.Enabled = False
                sp7_unit.Enabled = False
                sp8_unit.Enabled = False
            End If

        Else
            ' All remaining models lose setpoints 5 to 8 entirely, including the second-value
            ' boxes.
            sp5sig.Enabled = False
            sp6sig.Enabled = False
            sp7sig.Enabled = False
            sp8sig.Enabled = False
            sp5tp.Enabled = False
            sp6tp.Enabled = False
            sp7tp.Enabled = False
            sp8tp.Enabled = False
            sp5r.Enabled = False
            sp6r.Enabled = False
            sp7r.Enabled = False
            sp8r.Enabled = False
            sp5error.Enabled = False
            sp6error.Enabled = False
            sp7error.Enabled = False
            sp8error.Enabled = False
            sp5v.Enabled = False
            sp6v.Enabled = False
            sp7v.Enabled = False
            sp8v.Enabled = False
            sp5v2.Enabled = False
            sp6v2.Enabled = False
            sp7v2.Enabled = False
            sp8v2.Enabled = False
            sp5_unit.Enabled = False
            sp6_unit.Enabled = False
            sp7_unit.Enabled = False
            sp8_unit.Enabled = False
        End If


        'Display Setpoint 1 to 4 
        If iMeterModelNumber = 5 Then
            ' A stored signal of 8 selects the blank entry at index 0, and any other value n
            ' selects index n+1. For example, iSpSignal(0)=2 gives index 3, which is "B" in the
            ' nine-entry list.
            If iSpSignal(0) = 8 Then '8-> d
                sp1sig.SelectedIndex = 0
            Else
                sp1sig.SelectedIndex = iSpSignal(0) + 1
            End If
            If iSpSignal(1) = 8 Then
                sp2sig.SelectedIndex = 0
            Else
                sp2sig.SelectedIndex = iSpSignal(1) + 1
            End If
            If iSpSignal(2) = 8 Then
                sp3sig.SelectedIndex = 0
            Else
                sp3sig.SelectedIndex = iSpSignal(2) + 1
            End If
            If iSpSignal(3) = 8 Then
                sp4sig.SelectedIndex = 0
            Else
                sp4sig.SelectedIndex = iSpSignal(3) + 1
            End If

        Else
            ' For the five-entry list, 4 selects the blank entry, and n selects n+1. For example,
            ' iSpSignal(0)=2 gives index 3, which is "c".
            If iSpSignal(0) = 4 Then '4-> d
                sp1sig.SelectedIndex = 0
            Else
                sp1sig.SelectedIndex = iSpSignal(0) + 1
            End If
            If iSpSignal(1) = 4 Then
                sp2sig.SelectedIndex = 0
            Else
                sp2sig.SelectedIndex = iSpSignal(1) + 1
            End If
            If iSpSignal(2) = 4 Then
                sp3sig.SelectedIndex = 0
            Else
                sp3sig.SelectedIndex = iSpSignal(2) + 1
            End If
            If iSpSignal(3) = 4 Then
                sp4sig.SelectedIndex = 0
            Else
                sp4sig.SelectedIndex = iSpSignal(3) + 1
            End If

        End If


        ' Type, relay, ignore/over and unit values go straight in as list indices. A value outside
        ' a combo's item range makes setting SelectedIndex throw ArgumentOutOfRangeException, and
        ' nothing here catches it.
        sp1tp.SelectedIndex = iSpType(0)
        sp2tp.SelectedIndex = iSpType(1)
        sp3tp.SelectedIndex = iSpType(2)
        sp4tp.SelectedIndex = iSpType(3)

        sp1r.SelectedIndex = iSpRelay(0)
        sp2r.SelectedIndex = iSpRelay(1)
        sp3r.SelectedIndex = iSpRelay(2)
        sp4r.SelectedIndex = iSpRelay(3)

        sp1error.SelectedIndex = bSpIgnorOver(0)
        sp2error.SelectedIndex = bSpIgnorOver(1)
        sp3error.SelectedIndex = bSpIgnorOver(2)
        sp4error.SelectedIndex = bSpIgnorOver(3)

        sp1_unit.SelectedIndex = iSpUnit(0)
        sp2_unit.SelectedIndex = iSpUnit(1)
        sp3_unit.SelectedIndex = iSpUnit(2)
        sp4_unit.SelectedIndex = iSpUnit(3)

        ' Both setpoint values are shown with four decimals whatever the type, so 12.5 appears as
        ' "12.5000". The second value is filled even when the selected type may not use it.
        sp1v.Text = dSpValue(0).ToString("f4")
        sp2v.Text = dSpValue(1).ToString("f4")
        sp3v.Text = dSpValue(2).ToString("f4")
        sp4v.Text = dSpValue(3).ToString("f4")

        sp1v2.Text = dSpValue_2(0).ToString("f4")
        sp2v2.Text = dSpValue_2(1).ToString("f4")
        sp3v2.Text = dSpValue_2(2).ToString("f4")
        sp4v2.Text = dSpValue_2(3).ToString("f4")

        'Display Setpoint 5 to 6 or 7 to 8
        If iMeterModelNumber = 5 Or iMeterModelNumber = 2 Or iMeterModelNumber = 8 Or iMeterModelNumber = 1 Or iMeterModelNumber = 7 Or iMeterModelNumber = 15 Then
            ' The model list here matches the one that enabled setpoints 5 and 6 above. Controls
            ' left disabled for other models keep whatever text and selection they already had.
            If iMeterModelNumber = 5 Then
                If iSpSignal(4) = 8 Then
                    sp5sig.SelectedIndex = 0
                Else
                    sp5sig.SelectedIndex = iSpSignal(4) + 1
                End If
                If iSpSignal(5) = 8 Then
                    sp6sig.SelectedIndex = 0
                Else
                    sp6sig.SelectedIndex = iSpSignal(5) + 1
                End If
            Else
                If iSpSignal(4) = 4 Then
                    sp5sig.SelectedIndex = 0
                Else
                    sp5sig.SelectedIndex = iSpSignal(4) + 1
                End If
                If iSpSignal(5) = 4 Then
                    sp6sig.SelectedIndex = 0
                Else
                    sp6sig.SelectedIndex = iSpSignal(5) + 1
                End If
            End If


            sp5tp.SelectedIndex = iSpType(4)
            sp6tp.SelectedIndex = iSpType(5)

            sp5r.SelectedIndex = iSpRelay(4)
            sp6r.SelectedIndex = iSpRelay(5)

            sp5error.SelectedIndex = bSpIgnorOver(4)
            sp6error.SelectedIndex = bSpIgnorOver(5)

            sp5_unit.SelectedIndex = iSpUnit(4)
            sp6_unit.SelectedIndex = iSpUnit(5)

            sp5v.Text = dSpValue(4).ToString("f4")
            sp6v.Text = dSpValue(5).ToString("f4")

            sp5v2.Text = dSpValue_2(4).ToString("f4")
            sp6v2.Text = dSpValue_2(5).ToString("f4")

        End If

        ' Only model 5 carries setpoints 7 and 8, read from array slots 6 and 7.
        If iMeterModelNumber = 5 Then
            If iSpSignal(6) = 8 Then
                sp7sig.SelectedIndex = 0
            Else
                sp7sig.SelectedIndex = iSpSignal(6) + 1
            End If
            If iSpSignal(7) = 8 Then
                sp8sig.SelectedIndex = 0
            Else
                sp8sig.SelectedIndex = iSpSignal(7) + 1
            End If

            sp7tp.SelectedIndex = iSpType(6)
            sp8tp.SelectedIndex = iSpType(7)

            sp7r.SelectedIndex = iSpRelay(6)
            sp8r.SelectedIndex = iSpRelay(7)

            sp7error.SelectedIndex = bSpIgnorOver(6)
            sp8error.SelectedIndex = bSpIgnorOver(7)

            sp7_unit.SelectedIndex = iSpUnit(6)
            sp8_unit.SelectedIndex = iSpUnit(7)

            sp7v.Text = dSpValue(6).ToString("f4")
            sp8v.Text = dSpValue(7).ToString("f4")

            sp7v2.Text = dSpValue_2(6).ToString("f4")
            sp8v2.Text = dSpValue_2(7).ToString("f4")
        End If
    End Sub
    ''' <summary>
    ''' Relays 5 and 6 are available for models 1, 2, 7, 8 and 15. Model 5 is not in this list,
    ''' although it is in the setpoint list.
    ''' </summary>
    Private Sub DisplayRelaySetup()
        If iMeterModelNumber = 1 _
            Or iMeterModelNumber = 2 _
            Or iMeterModelNumber = 7 _
            Or iMeterModelNumber = 8 _
            Or iMeterModelNumber = 15 Then
            r5delay.Enabled = True
            r6delay.Enabled = True
            r5h.Enabled = True
            r6h.Enabled = True
            r5state.Enabled = True
            r6state.Enabled = True
            r5hold.Enabled = True
            r6hold.Enabled = True
        Else
            r5delay.Enabled = False
            r6delay.Enabled = False
            r5h.Enabled = False
            r6h.Enabled = False
            r5state.Enabled = False
            r6state.Enabled = False
            r5hold.Enabled = False
            r6hold.Enabled = False
        End If


        ' "d3" pads the delay to three digits, so 5 becomes "005".
        r1delay.Text = iRDelay(0).ToString("d3")
        r2delay.Text = iRDelay(1).ToString("d3")
        r3delay.Text = iRDelay(2).ToString("d3")
        r4delay.Text = iRDelay(3).ToString("d3")

        ' The flag chooses between the integer hysteresis and the decimal one. With flag 0, 7
        ' shows as "07" (two digits). Otherwise 0.5 shows as "0.50" (two decimals).
        If iRHysterFlag(0) = 0 Then
            r1h.Text = iRHyster(0).ToString("d2")
        Else
            r1h.Text = iRHysterDecimal(0).ToString("f2")
        End If
        If iRHysterFlag(1) = 0 Then
            r2h.Text = iRHyster(1).ToString("d2")
        Else
            r2h.Text = iRHysterDecimal(1).ToString("f2")
        End If
        If iRHysterFlag(2) = 0 Then
            r3h.Text = iRHyster(2).ToString("d2")
        Else
            r3h.Text = iRHysterDecimal(2).ToString("f2")
        End If
        If iRHysterFlag(3) = 0 Then
            r4h.Text = iRHyster(3).ToString("d2")
        Else
            r4h.Text = iRHysterDecimal(3).ToString("f2")
        End If

        ' Hold and normal-state values are used directly as list indices, so they must lie within
        ' the items those combos already hold.
        r1hold.SelectedIndex = iRelayHold(0)
        r2hold.SelectedIndex = iRelayHold(1)
        r3hold.SelectedIndex = iRelayHold(2)
        r4hold.SelectedIndex = iRelayHold(3)


        r1state.SelectedIndex = iRNormal(0)
        r2state.SelectedIndex = iRNormal(1)
        r3state.SelectedIndex = iRNormal(2)
        r4state.SelectedIndex = iRNormal(3)

        ' This uses the same model test as the enable step above, so relays 5 and 6 are only
        ' filled when their controls are enabled.
        If iMeterModelNumber = 1 _
            Or iMeterModelNumber = 2 _
            Or iMeterModelNumber = 7 _
            Or iMeterModelNumber = 8 _
            Or iMeterModelNumber = 15 Then
            r5delay.Text = iRDelay(4).ToString("d3")
            r6delay.Text = iRDelay(5).ToString("d3")

            If iRHysterFlag(4) = 0 Then
                r5h.Text = iRHyster(4).ToString("d2")
            Else
                r5h.Text = iRHysterDecimal(4).ToString("f2")
            End If
            If iRHysterFlag(5) = 0 Then
                r6h.Text = iRHyster(5).ToString("d2")
            Else
                r6h.Text = iRHysterDecimal(5).ToString("f2")
            End If

            r5hold.SelectedIndex = iRelayHold(4)
            r6hold.SelectedIndex = iRelayHold(5)


            r5state.SelectedIndex = iRNormal(4)
            r6state.SelectedIndex = iRNormal(5)
        End If

    End Sub
    Private Sub DisplayPIDSetup()
        autoormanual.SelectedIndex = iPIDAutoOrManual
        piddisplay.SelectedIndex = iPIDDisplay

        ' The same signal mapping as the setpoints applies. The value 8 on model 5, or 4 on other
        ' models, selects the blank entry, and any other value n selects index n+1.
        If iMeterModelNumber = 5 Then
            If iPIDSig = 8 Then '8-> d 
                pidsig.SelectedIndex = 0
            Else
                pidsig.SelectedIndex = iPIDSig + 1
            End If
        Else
            If iPIDSig = 4 Then '4-> d 
                pidsig.SelectedIndex = 0
            Else
                pidsig.SelectedIndex = iPIDSig + 1
            End If
        End If


        ' Gain, derivative and reset times, the setpoint and the band and corner values all use
        ' four decimals. For example, 0.25 becomes "0.2500".
        pidgain.Text = dPIDGain.ToString("f4")
        pidtd.Text = dPIDTd.ToString("f4")
        pidtr.Text = dPIDTr.ToString("f4")

        pidspunit.SelectedIndex = iPIDUnit
        pidspvalue.Text = dPIDSPValue.ToString("f4")
        piddeadband.Text = dPIDDeadBand.ToString("f4")
        pidproplow.Text = dPIDPorgLow.ToString("f4")
        pidprophigh.Text = dPIDPorgHigh.ToString("f4")
        pidconerlowx.Text = dPIDCornerLowx.ToString("f4")
        pidconerlowy.Text = dPIDCornerLowy.ToString("f4")
        pidconerhighx.Text = dPIDCornerHighx.ToString("f4")
        pidconerhighy.Text = dPIDCornerHighy.ToString("f4")

        pidmode.SelectedIndex = iPIDMode
        relaymode.SelectedIndex = iPIDRelayMode

        ' The stored relay numbers 0 to 4 are collapsed into a position in a two- or three-entry
        ' list. In two-relay mode, a first relay of 3 gives index 1, and a second relay of 4 gives
        ' index 1, while every other value in 0 to 4 gives 0. A value outside 0 to 4 leaves the
        ' current selection unchanged. When iPIDMode is not 0, neither relay combo is touched.
        If iPIDMode = 0 And iPIDRelayMode = 1 Then 'pwm and 2 relay
            Select Case iPIDFirstRelay
                Case 0, 1, 2, 4
                    firstrelay.SelectedIndex = 0        'r1
                Case 3
                    firstrelay.SelectedIndex = 1        'r2
            End Select
            Select Case iPIDSecondRelay
                Case 0, 1, 2, 3
                    secondrelay.SelectedIndex = 0        'r1                
                Case 4
                    secondrelay.SelectedIndex = 1        'r2
            End Select
        ElseIf iPIDMode = 0 And iPIDRelayMode = 0 Then 'pwm and 3 relay
            ' In three-relay mode, first relay 1 maps to index 1 and 3 maps to index 2. Second
            ' relay 2 maps to index 1 and 4 maps to index 2. The remaining values in 0 to 4 map to
            ' index 0.
            Select Case iPIDFirstRelay
                Case 0, 2, 4
                    firstrelay.SelectedIndex = 0        'r1
                Case 1
                    firstrelay.SelectedIndex = 1        'r2
                Case 3
                    firstrelay.SelectedIndex = 2        'r3
            End Select
            Select Case iPIDSecondRelay
                Case 0, 1, 3
                    secondrelay.SelectedIndex = 0        'r1
                Case 2
                    secondrelay.SelectedIndex = 1        'r2
                Case 4
                    secondrelay.SelectedIndex = 2        'r3
            End Select
        End If

        firstaout.SelectedIndex = iPIDFirstAout
        secondaout.SelectedIndex = iPIDSecondAout

        ' Pulse length and frequency use default ToString with no padding or fixed decimals.
        pulselength.Text = iPIDPulseLength.ToString()
        pulsefrequency.Text = iPIDPulseFrequency.ToString()
        pidrelayHold.SelectedIndex = iPIDRelayHold
        pidaHold.SelectedIndex = iPIDAoutHold

    End Sub
    ''' <summary>
    ''' The handler returns at once while BWSendMode is busy, so these commands are not sent in the
    ''' middle of a background send. The message box is cleared first, so only this read's replies
    ''' remain.
    ''' </summary>
    Private Sub readmessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles readmessage.Click
        If BWSendMode.IsBusy = True Then
            Return
        End If

        messages.Text = ""

        ' i is a Byte from 0 to 9, so "d1" always yields one digit and the commands run F0 through
        ' F9.
        For i As Byte = 0 To 9
            CommandText = "F" + i.ToString("d1")
            Dim ss1 As String = "F" + i.ToString("d1") + "="
            SendandReadNew()
            Dim s2 As String
            ' A reply is only used if it starts with the echoed command and "=", as in "F3=". Mid
            ' is 1-based, so the text begins at position 4 and at most 50 characters are appended
            ' on a new line. Replies that do not match are skipped silently, and the loop moves
            ' on.
            If (Mid(sLastString, 1, 3) = ss1) Then
                s2 = ControlChars.NewLine + Mid(sLastString, 4, 50)
                messages.AppendText(s2)
                messages.ScrollToCaret()
                ' "No problems reported" is exactly 20 characters. A reply carrying it ends the
                ' loop early, so later commands are not sent.
                If Mid(sLastString, 4, 20) = "No problems reported" Then
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' This is also ignored while BWSendMode is busy. The message box is emptied after the Fc
    ''' command whatever the reply contains.
    ''' </summary>
    Private Sub clearmessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearmessage.Click
        If BWSendMode.IsBusy = True Then
            Return
        End If

        CommandText = "Fc"
        SendandReadNew()
        messages.Text = ""
    End Sub


    Private Sub print_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Printing is refused while bLoadingAndSending is set.
        If bLoadingAndSending Then
            MsgBox("Upload in progress. Please wait.")
            Exit Sub
        End If

        ' CreateSetupString runs before the preview opens, and the preview's PrintPage handler
        ' draws sMeterSetup and sMeterSetup_Page2. An exception from either step is reported in a
        ' message box rather than propagated.
        Try
            CreateSetupString()
            PPreviewDialog1.Document = PrintDocument1
            PPreviewDialog1.ShowDialog()

        Catch ex As Exception
            MsgBox("The printing operation failed" & vbCrLf & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' iSetupPrintPageNumber is Static, so it survives between PrintPage events. The first call
    ''' draws page 1 and requests another page, and the second draws page 2 and resets the counter
    ''' to 0. The reset makes the next preview or print run start again at page 1.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Static iSetupPrintPageNumber As Integer

        Dim bottomMargin As Integer
        Dim leftMargin As Integer
        Dim rightMargin As Integer
        Dim topMargin As Integer

        ' The report borrows the font of the acellm control.
        Dim drawFont As Font = acellm.Font


        Try
            ' The margins come from the document's DefaultPageSettings rather than from
            ' e.MarginBounds. Each page is drawn as one string anchored at the top-left margin.
            With PrintDocument1.DefaultPageSettings.Margins
                leftMargin = .Left
                rightMargin = .Right
                topMargin = .Top
                bottomMargin = .Bottom
            End With
            With PrintDocument1.DefaultPageSettings
                Dim printHeight As Integer = .PaperSize.Height - .Margins.Top - .Margins.Bottom
                Dim printWidth As Integer = .PaperSize.Width - .Margins.Left - .Margins.Right
            End With

            If iSetupPrintPageNumber = 0 Then
                e.Graphics.DrawString(sMeterSetup, drawFont, Brushes.Black, leftMargin, topMargin)
                iSetupPrintPageNumber = iSetupPrintPageNumber + 1
                e.HasMorePages = True
            Else
                e.Graphics.DrawString(sMeterSetup_Page2, drawFont, Brushes.Black, leftMargin, topMargin)
                e.HasMorePages = False
                iSetupPrintPageNumber = 0
            End If


        Catch ex As Exception

            MsgBox("The printing operation failed" & vbCrLf & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Magnitudes of 10 or more get two decimals, and smaller ones get four. For example, 123.456
    ''' gives "123.46", 3.14159 gives "3.1416", and -10 gives "-10.00".
    ''' </summary>
    Private Function FormatFloatDigits(ByVal fNumber As Double) As String
        If fNumber >= 10 Or fNumber <= -10 Then
            FormatFloatDigits = fNumber.ToString("f2")
        Else
            FormatFloatDigits = fNumber.ToString("f4")
        End If

    End Function
    ''' <summary>
    ''' Surrounding whitespace is trimmed, then the string is padded on the right to 29 characters,
    ''' so "Gain " becomes "Gain" followed by 25 spaces. A string longer than 29 after trimming is
    ''' returned at its full length.
    ''' </summary>
    Private Function FormatThisString(ByVal s As String) As String
        Return s.Trim().PadRight(29)
    End Function

End Class
