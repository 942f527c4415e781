' Fills the setup form's controls from the stored analog output, setpoint, relay and PID settings,
' asks the meter for its message list, and prints the meter setup as a two-page document. The
' Display routines only read the shared setting arrays and fields. They turn stored codes into
' combo box indexes and numbers into fixed-decimal text, and use b2ChannelM200 to decide whether
' the channel 3 and 4 controls are enabled and filled. The message buttons put a command in
' CommandText, call SendandReadNew and read the reply from sLastString, and do nothing while
' BWSendMode is busy. Printing needs CreateSetupString to build sMeterSetup and sMeterSetup_Page2
' before the preview asks PrintDocument1 for pages.
Imports System.Drawing.Printing
Partial Public Class M200
    Inherits System.Windows.Forms.Form

   '============analog setup===========

   '============all relay setup==========
   ' ================PID setup============
   '==============

   Private Sub DisplayAnalogSetup()
      ' On a two-channel meter the third and fourth output controls are enabled. Otherwise they
      ' are disabled, and the filling further down skips them, so they keep whatever they last
      ' showed.
      If b2ChannelM200 = True Then
         a3sig.Enabled = True
         a4sig.Enabled = True
         a3err.Enabled = True
         a4err.Enabled = True
         a3range.Enabled = True
         a4range.Enabled = True
         a3hold.Enabled = True
         a4hold.Enabled = True
         a3_unit.Enabled = True
         a4_unit.Enabled = True
         a3min.Enabled = True
         a3max.Enabled = True
         a4min.Enabled = True
         a4max.Enabled = True
      Else
         a3sig.Enabled = False
         a4sig.Enabled = False
         a3err.Enabled = False
         a4err.Enabled = False
         a3type.Enabled = False
         a4type.Enabled = False
         a3range.Enabled = False
         a4range.Enabled = False
         a3decade.Enabled = False
         a4decade.Enabled = False
         a3hold.Enabled = False
         a4hold.Enabled = False
         a3_unit.Enabled = False
         a4_unit.Enabled = False
         a3fixedvalue.Enabled = False
         a4fixedvalue.Enabled = False
         a3min.Enabled = False
         a3max.Enabled = False
         a4min.Enabled = False
         a4max.Enabled = False
         a3mid.Enabled = False
         a4mid.Enabled = False

      End If

      ' Signal code 4 is shown as the first list entry and every other code moves one place down,
      ' so a stored 0 selects index 1 and a stored 2 selects index 3. The setpoint and PID signal
      ' lists below use the same mapping.
      If iAoutSignal(0) = 4 Then
         a1sig.SelectedIndex = 0
      Else
         a1sig.SelectedIndex = iAoutSignal(0) + 1
      End If

      If iAoutSignal(1) = 4 Then
         a2sig.SelectedIndex = 0
      Else
         a2sig.SelectedIndex = iAoutSignal(1) + 1
      End If
      ' These lists take the stored value directly as their index, so each stored code must lie
      ' within its list's item range, or setting SelectedIndex throws.
      a1err.SelectedIndex = bAoutErr(0)
      a2err.SelectedIndex = bAoutErr(1)
      a1type.SelectedIndex = bAoutType(0)
      a2type.SelectedIndex = bAoutType(1)
      a1range.SelectedIndex = bAoutRange(0)
      a2range.SelectedIndex = bAoutRange(1)
      a1_unit.SelectedIndex = iAoutUnit(0)
      a2_unit.SelectedIndex = iAoutUnit(1)
      ' Limits are written with four decimals, e.g. 4 becomes "4.0000", while the hold fixed
      ' values below use two.
      a1min.Text = dAoutMin(0).ToString("f4")
      a2min.Text = dAoutMin(1).ToString("f4")
      a1max.Text = dAoutMax(0).ToString("f4")
      a2max.Text = dAoutMax(1).ToString("f4")
      a1hold.SelectedIndex = bAoutHoldType(0)
      a2hold.SelectedIndex = bAoutHoldType(1)
      a1fixedvalue.Text = dAoutHoldOnFixedValue(0).ToString("f2")
      a2fixedvalue.Text = dAoutHoldOnFixedValue(1).ToString("f2")

      ' Channel 3 and 4 settings are loaded only on two-channel meters, from array slots 2 and 3.
      If b2ChannelM200 = True Then
         If iAoutSignal(2) = 4 Then
            a3sig.SelectedIndex = 0
         Else
            a3sig.SelectedIndex = iAoutSignal(2) + 1
         End If

         If iAoutSignal(3) = 4 Then
            a4sig.SelectedIndex = 0
         Else
            a4sig.SelectedIndex = iAoutSignal(3) + 1
         End If

         a3err.SelectedIndex = bAoutErr(2)
         a4err.SelectedIndex = bAoutErr(3)
         a3type.SelectedIndex = bAoutType(2)
         a4type.SelectedIndex = bAoutType(3)
         a3range.SelectedIndex = bAoutRange(2)
         a4range.SelectedIndex = bAoutRange(3)
         a3_unit.SelectedIndex = iAoutUnit(2)
         a4_unit.SelectedIndex = iAoutUnit(3)
         a3min.Text = dAoutMin(2).ToString("f4")
         a4min.Text = dAoutMin(3).ToString("f4")
         a3max.Text = dAoutMax(2).ToString("f4")
         a4max.Text = dAoutMax(3).ToString("f4")
         a3hold.SelectedIndex = bAoutHoldType(2)
         a4hold.SelectedIndex = bAoutHoldType(3)
         a3fixedvalue.Text = dAoutHoldOnFixedValue(2).ToString("f2")
         a4fixedvalue.Text = dAoutHoldOnFixedValue(3).ToString("f2")
      End If
   End Sub

   ''' <summary>
   ''' Setpoints 1 to 4 are always filled; setpoints 5 and 6 are enabled and filled only on a
   ''' two-channel meter, from array slots 4 and 5.
   ''' </summary>
   Private Sub DisplaySetpointSetup()
      If b2ChannelM200 = True Then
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
      Else

         sp5sig.Enabled = False
         sp6sig.Enabled = False
         sp5tp.Enabled = False
         sp6tp.Enabled = False
         sp5r.Enabled = False
         sp6r.Enabled = False
         sp5error.Enabled = False
         sp6error.Enabled = False
         sp5v.Enabled = False
         sp6v.Enabled = False
         sp5v2.Enabled = False
         sp6v2.Enabled = False
         sp5_unit.Enabled = False
         sp6_unit.Enabled = False
      End If
      If iSpSignal(0) = 4 Then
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

      ' Each setpoint has a first and a second value, both shown with four decimals.
      sp1v.Text = dSpValue(0).ToString("f4")
      sp2v.Text = dSpValue(1).ToString("f4")
      sp3v.Text = dSpValue(2).ToString("f4")
      sp4v.Text = dSpValue(3).ToString("f4")
      sp1v2.Text = dSpValue_2(0).ToString("f4")
      sp2v2.Text = dSpValue_2(1).ToString("f4")
      sp3v2.Text = dSpValue_2(2).ToString("f4")
      sp4v2.Text = dSpValue_2(3).ToString("f4")


      If b2ChannelM200 = True Then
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
   End Sub

   Private Sub DisplayRelaySetup()
      ' Delays are zero-padded to three digits and hysteresis to two, so a delay of 5 reads "005"
      ' and a hysteresis of 7 reads "07"; larger numbers are shown in full.
      r1delay.Text = iRDelay(0).ToString("d3")
      r2delay.Text = iRDelay(1).ToString("d3")
      r1h.Text = iRHyster(0).ToString("d2")
      r2h.Text = iRHyster(1).ToString("d2")
      'set combobox index
      r1hold.SelectedIndex = iRelayHold(0)
      r2hold.SelectedIndex = iRelayHold(1)
      r1state.SelectedIndex = iRNormal(0)
      r2state.SelectedIndex = iRNormal(1)
   End Sub

   Private Sub DisplayPIDSetup()
      autoormanual.SelectedIndex = iPIDAutoOrManual
      piddisplay.SelectedIndex = iPIDDisplay
      ' Same signal mapping as the outputs: code 4 selects index 0, any other code selects code
      ' plus one.
      If iPIDSig = 4 Then
         pidsig.SelectedIndex = 0
      Else
         pidsig.SelectedIndex = iPIDSig + 1
      End If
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
      ' The relay lists hold different entries per relay mode, so the stored relay number is
      ' translated to a list index. With PID mode 0 and relay mode 1, the first list selects index
      ' 1 only for relay 3 and the second only for relay 4; every other listed value selects index
      ' 0.
      If iPIDMode = 0 AndAlso iPIDRelayMode = 1 Then
         Select Case iPIDFirstRelay
            Case 0, 1, 2, 4
               firstrelay.SelectedIndex = 0
            Case 3
               firstrelay.SelectedIndex = 1
         End Select
         Select Case iPIDSecondRelay
            Case 0, 1, 2, 3
               secondrelay.SelectedIndex = 0
            Case 4
               secondrelay.SelectedIndex = 1
         End Select
      ElseIf iPIDMode = 0 AndAlso iPIDRelayMode = 0 Then
         Select Case iPIDFirstRelay
            Case 0, 2, 4
               firstrelay.SelectedIndex = 0
            Case 1
               firstrelay.SelectedIndex = 1
            Case 3
               firstrelay.SelectedIndex = 2
         End Select
         Select Case iPIDSecondRelay
            Case 0, 1, 3
               secondrelay.SelectedIndex = 0
            Case 2
               secondrelay.SelectedIndex = 1
            Case 4
               secondrelay.SelectedIndex = 2
         End Select
      End If
      firstaout.SelectedIndex = iPIDFirstAout
      secondaout.SelectedIndex = iPIDSecondAout
      pulselength.Text = iPIDPulseLength.ToString()
      pulsefrequency.Text = iPIDPulseFrequency.ToString()
      pidrelayHold.SelectedIndex = iPIDRelayHold
      pidaHold.SelectedIndex = iPIDAoutHold

   End Sub


   ''' <summary>
   ''' Reads up to ten message lines by sending F0 through F9 one at a time, each send and read
   ''' finishing before the next command is set. Returns at once while BWSendMode is running.
   ''' </summary>
   Private Sub readmessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles readmessage.Click
      If BWSendMode.IsBusy = True Then
         Exit Sub
      End If

      Dim iloop As Byte
      Dim sCommand, sCommand_Respond As String

      messages.Text = ""

      For iloop = 0 To 9
         CommandText = "F" & iloop.ToString("d1")
         sCommand = "F" & iloop.ToString("d1") & "="
         SendandReadNew()
         ' A reply is used only if it starts with the command and "=", e.g. "F3=" for F3. Mid is
         ' 1-based, so up to 50 characters from position 4 onward are appended on a new line;
         ' replies that do not match are skipped without notice.
         If Mid(sLastString, 1, 3) = sCommand Then
            sCommand_Respond = vbCrLf & Mid(sLastString, 4, 50)
            messages.AppendText(sCommand_Respond)
            messages.ScrollToCaret()
            ' The no-problems text ends the loop early, so no further F commands are sent.
            If Mid(sLastString, 4, 20) = "No problems reported" Then
               Exit For
            End If
         End If
      Next iloop


   End Sub

   Private Sub clearmessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearmessage.Click
      If BWSendMode.IsBusy = True Then
         Exit Sub
      End If

      ' Fc is sent and the box emptied whatever the reply is.
      CommandText = "Fc"
      SendandReadNew()
      messages.Text = ""

   End Sub

   Private Sub print_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      ' Printing is refused while bLoadingAndSending is set.
      If bLoadingAndSending = True Then
         MsgBox("Upload in progress. Please wait.")
         Exit Sub
      End If

      Try
         ' CreateSetupString must run before the preview, because PrintPage draws only the strings
         ' it prepares. Any failure in building the text or showing the preview is reported in a
         ' message box.
         CreateSetupString()
         PPreviewDialog1.Document = PrintDocument1
         PPreviewDialog1.ShowDialog()

      Catch ex As Exception
         MsgBox("The printing operation failed" & vbCrLf & ex.Message)
      End Try
   End Sub

   Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
      ' Static keeps the page counter between calls. The first call draws page one and asks for
      ' another page; the second draws page two and resets the counter to 0, so the next preview
      ' or print starts again at page one.
      Static iPageIndex As Integer
      Dim localprintfont As Font
      Dim iPrintmarginTop, iPrintmarginLeft, iPrintmarginRight, iPrintmarginBottom As Integer
      Dim iHeightPerPage As Integer
      Dim iWidthPerPage As Integer


      ' Text is printed in the same font as the acellm control.
      localprintfont = acellm.Font

      Try

         iPrintmarginLeft = PrintDocument1.DefaultPageSettings.Margins.Left
         iPrintmarginRight = PrintDocument1.DefaultPageSettings.Margins.Right
         iPrintmarginTop = PrintDocument1.DefaultPageSettings.Margins.Top
         iPrintmarginBottom = PrintDocument1.DefaultPageSettings.Margins.Bottom

         iHeightPerPage = PrintDocument1.DefaultPageSettings.PaperSize.Height - PrintDocument1.DefaultPageSettings.Margins.Top - PrintDocument1.DefaultPageSettings.Margins.Bottom
         iWidthPerPage = PrintDocument1.DefaultPageSettings.PaperSize.Width - PrintDocument1.DefaultPageSettings.Margins.Left - PrintDocument1.DefaultPageSettings.Margins.Right
          If iPageIndex = 0 Then   'this is first page
              ' Each page is drawn as a single string placed at the left and top margins.
              e.Graphics.DrawString(sMeterSetup, localprintfont, Brushes.Black, iPrintmarginLeft, iPrintmarginTop)
              iPageIndex += 1
              e.HasMorePages = True
          Else
              e.Graphics.DrawString(sMeterSetup_Page2, localprintfont, Brushes.Black, iPrintmarginLeft, iPrintmarginTop)
              e.HasMorePages = False
              iPageIndex = 0
          End If

      Catch ex As Exception
         MsgBox("The printing operation failed" & vbCrLf & ex.Message)

      End Try

   End Sub
   ''' <summary>
   ''' Numbers of magnitude 10 or more get two decimals and smaller ones four, e.g. 12.34567 gives
   ''' "12.35", -20.9187 gives "-20.92" and 3.14159 gives "3.1416".
   ''' </summary>
   Private Function FormatFloatDigits(ByVal fNumber As Double) As String
      If fNumber >= 10 OrElse fNumber <= -10 Then  'for cases 10.1234 or -20.9187134, and they have 5 digits
         Return fNumber.ToString("f2")
      Else
         Return fNumber.ToString("f4")
      End If
   End Function
    ''' <summary>
    ''' Trims the text, then pads it with spaces to 29 characters, e.g. " pH " becomes "pH" followed
    ''' by 27 spaces; longer text is returned whole, not cut.
    ''' </summary>
    Private Function FormatThisString(ByVal s As String) As String
        Return s.Trim().PadRight(29)
    End Function

End Class
