' Maps an identification string to meter model and part-list indices, and keeps per-channel sensor
' types, control enable states and measurement-mode lists in step with the selectors on the form.
' CheckPartNumberOnly reads fixed character positions of sLastString and sets bIsM300,
' iMeterModelNumberTemp and iM300PartNumberIndex. The two sensor-type handlers store
' channelASensorType or channelBSensorType, enable or disable that channel's control group, then
' reload the mode list of every output selector bound to that input. The four output-selector
' handlers read those stored sensor types, so a selector only loads modes after the matching
' sensor-type selector has a selection.
Imports System
Imports System.Media
Imports Microsoft.VisualBasic.ControlChars
Imports System.ComponentModel
Imports VB = Microsoft.VisualBasic
Imports C300_Application.constants
Partial Public Class C300
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Private b As Integer

#End Region

    ''' <summary>
    ''' Matches the four characters at 1-based positions 9 to 12 of sLastString against pairs of
    ''' codes; both codes of a pair give the same model number, and each code gets its own part-list
    ''' index. For example, "1305" at position 9 gives model 5 and index 17, while "1315" gives
    ''' model 5 and index 19. A string shorter than 12 characters yields a shorter substring from
    ''' VB.Mid, matches nothing and ends in the Else branch.
    ''' </summary>
    Private Sub CheckPartNumberOnly()

        ' Set before testing and cleared only in the final Else, so any matched code leaves it
        ' True. When nothing matches, iMeterModelNumberTemp and iM300PartNumberIndex keep whatever
        ' values they held before.
        bIsM300 = True
        If VB.Mid(sLastString, 9, 4) = "1306" Or VB.Mid(sLastString, 9, 4) = "1316" Then
            iMeterModelNumberTemp = 2
            If VB.Mid(sLastString, 9, 4) = "1306" Then
                iM300PartNumberIndex = 3
            Else
                iM300PartNumberIndex = 7
            End If
        ElseIf VB.Mid(sLastString, 9, 4) = "1293" Or VB.Mid(sLastString, 9, 4) = "1292" Then
            iMeterModelNumberTemp = 8
            If VB.Mid(sLastString, 9, 4) = "1293" Then
                iM300PartNumberIndex = 15
            Else
                iM300PartNumberIndex = 11
            End If
        ElseIf VB.Mid(sLastString, 9, 4) = "1305" Or VB.Mid(sLastString, 9, 4) = "1315" Then
            iMeterModelNumberTemp = 5
            If VB.Mid(sLastString, 9, 4) = "1305" Then
                iM300PartNumberIndex = 17
            Else
                iM300PartNumberIndex = 19
            End If
            ' Only models 5 and 4 take this extra step: they switch TabC300 to page 6, enable
            ' flowdatalogtype and reset it to its first entry.
            TabC300.SelectedIndex = 6
            flowdatalogtype.Enabled = True
            flowdatalogtype.SelectedIndex = 0
        ElseIf VB.Mid(sLastString, 9, 4) = "1304" Or VB.Mid(sLastString, 9, 4) = "1314" Then
            iMeterModelNumberTemp = 1
            If VB.Mid(sLastString, 9, 4) = "1304" Then
                iM300PartNumberIndex = 2
            Else
                iM300PartNumberIndex = 6
            End If
        ElseIf VB.Mid(sLastString, 9, 4) = "1303" Or VB.Mid(sLastString, 9, 4) = "1313" Then
            iMeterModelNumberTemp = 3
            If VB.Mid(sLastString, 9, 4) = "1303" Then
                iM300PartNumberIndex = 1
            Else
                iM300PartNumberIndex = 5
            End If
        ElseIf VB.Mid(sLastString, 9, 4) = "1289" Or VB.Mid(sLastString, 9, 4) = "1286" Then
            iMeterModelNumberTemp = 9
            If VB.Mid(sLastString, 9, 4) = "1289" Then
                iM300PartNumberIndex = 12
            Else
                iM300PartNumberIndex = 8
            End If
        ElseIf VB.Mid(sLastString, 9, 4) = "4302" Or VB.Mid(sLastString, 9, 4) = "4312" Then
            iMeterModelNumberTemp = 4
            If VB.Mid(sLastString, 9, 4) = "4302" Then
                iM300PartNumberIndex = 16
            Else
                iM300PartNumberIndex = 18
            End If
            TabC300.SelectedIndex = 6
            flowdatalogtype.Enabled = True
            flowdatalogtype.SelectedIndex = 0
        ElseIf VB.Mid(sLastString, 9, 4) = "2301" Or VB.Mid(sLastString, 9, 4) = "2311" Then
            iMeterModelNumberTemp = 0
            If VB.Mid(sLastString, 9, 4) = "2301" Then
                iM300PartNumberIndex = 0
            Else
                iM300PartNumberIndex = 4
            End If
        ElseIf VB.Mid(sLastString, 9, 4) = "1291" Or VB.Mid(sLastString, 9, 4) = "1288" Then
            iMeterModelNumberTemp = 6
            If VB.Mid(sLastString, 9, 4) = "1291" Then
                iM300PartNumberIndex = 14
            Else
                iM300PartNumberIndex = 10
            End If
        ElseIf VB.Mid(sLastString, 9, 4) = "1290" Or VB.Mid(sLastString, 9, 4) = "1287" Then
            iMeterModelNumberTemp = 12
            If VB.Mid(sLastString, 9, 4) = "1290" Then
                iM300PartNumberIndex = 13
            Else
                iM300PartNumberIndex = 9
            End If
        ElseIf VB.Mid(sLastString, 9, 4) = "0301" Or VB.Mid(sLastString, 9, 4) = "0311" Then
            iMeterModelNumberTemp = 14
            If VB.Mid(sLastString, 9, 4) = "0301" Then
                iM300PartNumberIndex = 20
            Else
                iM300PartNumberIndex = 22
            End If
        ElseIf VB.Mid(sLastString, 9, 4) = "0302" Or VB.Mid(sLastString, 9, 4) = "0312" Then
            iMeterModelNumberTemp = 15
            If VB.Mid(sLastString, 9, 4) = "0302" Then
                iM300PartNumberIndex = 21
            Else
                iM300PartNumberIndex = 23
            End If

        ElseIf VB.Mid(sLastString, 5, 8) = "52121354" Or VB.Mid(sLastString, 5, 8) = "52121355" Then
            iMeterModelNumberTemp = 14
            ' Models 14 and 15 are shared with the "0301"/"0311" and "0302"/"0312" codes, but only
            ' these branches also reset ISMForQuadalor to 0.
            ISMForQuadalor = 0
            If VB.Mid(sLastString, 9, 4) = "1354" Then
                iM300PartNumberIndex = 24
            Else
                iM300PartNumberIndex = 26
            End If
        ElseIf VB.Mid(sLastString, 5, 8) = "52121356" Or VB.Mid(sLastString, 5, 8) = "52121357" Then
            iMeterModelNumberTemp = 15
            ISMForQuadalor = 0
            If VB.Mid(sLastString, 9, 4) = "1356" Then
                iM300PartNumberIndex = 25
            Else
                iM300PartNumberIndex = 27
            End If
        Else
            bIsM300 = False
        End If
    End Sub


    ''' <summary>
    ''' The body contains only the two early-exit guards, so a click does nothing beyond those
    ''' checks.
    ''' </summary>
    Private Sub TabC300_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If bLoadingAndSending Then Exit Sub
        If Not MyDeviceDetected Then Exit Sub

    End Sub


    ''' <summary>
    ''' Driven by iMeterModelNumber, not iMeterModelNumberTemp. Only model 5 changes anything:
    ''' pidsig is cleared and refilled with nine entries, a blank followed by upper and lower case A
    ''' to D. All other listed cases, and any unlisted model, leave the controls as they are.
    ''' </summary>
    Private Sub LoadFormControls()

        Select Case iMeterModelNumber
            Case 1, 2, 7
            Case 5
                pidsig.Items.Clear()
                pidsig.Items.AddRange(New Object() {"", "A", "a", "B", "b", "C", "c", "D", "d"})
            Case 3
            Case 4
            Case 0
            Case 8
            Case 9
            Case 10
            Case 11
            Case 12
        End Select

    End Sub


    ''' <summary>
    ''' Stores the sensor type for input A, sets which controls apply to it, and refreshes every
    ''' output selector currently bound to input A.
    ''' </summary>
    Private Sub chasensortype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chasensortype.SelectedIndexChanged

        ' For models 14 and 15, list indices 0 to 6 are used directly as the sensor type and index
        ' 7 maps to type 0. Index -1, or any index above 7, matches no case and leaves
        ' channelASensorType unchanged.
        If iMeterModelNumber = 14 Or iMeterModelNumber = 15 Then
            Select Case chasensortype.SelectedIndex
                Case 0
                    channelASensorType = CByte(chasensortype.SelectedIndex)
                Case 1
                    channelASensorType = CByte(chasensortype.SelectedIndex)
                Case 2
                    channelASensorType = CByte(chasensortype.SelectedIndex)
                Case 3
                    channelASensorType = CByte(chasensortype.SelectedIndex)
                Case 4
                    channelASensorType = CByte(chasensortype.SelectedIndex)
                Case 5
                    channelASensorType = CByte(chasensortype.SelectedIndex)
                Case 6
                    channelASensorType = CByte(chasensortype.SelectedIndex)
                Case 7
                    channelASensorType = 0
            End Select

        Else
            ' Other models translate the index through GetSensorTypeFormChannelIndex. CSByte keeps
            ' -1 as -1 and throws OverflowException for an index above 127.
            channelASensorType = GetSensorTypeFormChannelIndex(CSByte(chasensortype.SelectedIndex))
        End If

        ' Controls form two groups of six: the ip/stc/buffer/drift/phmt/pht group and the
        ' salinity/humidity/pressure group. Type 0 enables only the first group, types 1, 2 and 5
        ' disable both, types 3 and 4 enable only the second, and type 6 enables both. Any other
        ' value leaves the enable states as they were.
        Select Case channelASensorType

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

            Case 1, 2, 5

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

            Case 3, 4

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

            Case 6

                chaip.Enabled = True
                chastc.Enabled = True
                chaphbuffer.Enabled = True
                chadrift.Enabled = True
                chaphmt.Enabled = True
                chapht.Enabled = True
                chasalinity.Enabled = True
                chahumidity.Enabled = True
                atmpressure.Enabled = True
                aatmunit.Enabled = True
                propressure.Enabled = True
                aprounit.Enabled = True
        End Select

        ' The refresh below runs only when this selector and all four output selectors have a
        ' selection. While any list is still empty, for instance during setup, the enable states
        ' change but no mode list is reloaded.
        If chasensortype.SelectedIndex = -1 Then Exit Sub
        If achannel.SelectedIndex = -1 Then Exit Sub
        If bchannel.SelectedIndex = -1 Then Exit Sub
        If cchannel.SelectedIndex = -1 Then Exit Sub
        If dchannel.SelectedIndex = -1 Then Exit Sub

        ' An output selector index of 0 means input A, so only outputs currently at index 0 are
        ' reloaded with the new type. Outputs b and d at index 2 or higher also load input A's
        ' type in their own handlers, but this loop does not refresh them.
        If achannel.SelectedIndex = 0 Then LoadMeasurementaMode(channelASensorType)
        If bchannel.SelectedIndex = 0 Then LoadMeasurementbMode(channelASensorType)
        If cchannel.SelectedIndex = 0 Then LoadMeasurementcMode(channelASensorType)
        If dchannel.SelectedIndex = 0 Then LoadMeasurementdMode(channelASensorType)

        ' Cleared only when the refresh above is reached, not on the early exits.
        messages.Text = ""

    End Sub


    ''' <summary>
    ''' Mirrors the channel A handler for input B, with the same index rules, the same
    ''' twelve-control grouping and the same early exits.
    ''' </summary>
    Private Sub chbsensortype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbsensortype.SelectedIndexChanged

        If iMeterModelNumber = 14 Or iMeterModelNumber = 15 Then
            Select Case chbsensortype.SelectedIndex
                Case 0
                    channelBSensorType = CByte(chbsensortype.SelectedIndex)
                Case 1
                    channelBSensorType = CByte(chbsensortype.SelectedIndex)
                Case 2
                    channelBSensorType = CByte(chbsensortype.SelectedIndex)
                Case 3
                    channelBSensorType = CByte(chbsensortype.SelectedIndex)
                Case 4
                    channelBSensorType = CByte(chbsensortype.SelectedIndex)
                Case 5
                    channelBSensorType = CByte(chbsensortype.SelectedIndex)
                Case 6
                    channelBSensorType = CByte(chbsensortype.SelectedIndex)
                ' Index 7 maps to type 0 here as well, so the last entry gives the same enable
                ' state as the first.
                Case 7
                    channelBSensorType = 0
            End Select
        Else
            channelBSensorType = GetSensorTypeFormChannelIndex(CSByte(chbsensortype.SelectedIndex))
        End If

        Select Case channelBSensorType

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

            Case 1, 2, 5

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

            Case 3, 4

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

            Case 6

                chbip.Enabled = True
                chbstc.Enabled = True
                chbphbuffer.Enabled = True
                chbdrift.Enabled = True
                chbphmt.Enabled = True
                chbpht.Enabled = True
                chbsalinity.Enabled = True
                chbhumidity.Enabled = True
                btmpressure.Enabled = True
                batmunit.Enabled = True
                bpropressure.Enabled = True
                bprounit.Enabled = True
        End Select

        If chbsensortype.SelectedIndex = -1 Then Exit Sub
        If achannel.SelectedIndex = -1 Then Exit Sub
        If bchannel.SelectedIndex = -1 Then Exit Sub
        If cchannel.SelectedIndex = -1 Then Exit Sub
        If dchannel.SelectedIndex = -1 Then Exit Sub

        ' Index 1 of an output selector means input B, so only outputs at index 1 are reloaded
        ' here.
        If achannel.SelectedIndex = 1 Then LoadMeasurementaMode(channelBSensorType)
        If bchannel.SelectedIndex = 1 Then LoadMeasurementbMode(channelBSensorType)
        If cchannel.SelectedIndex = 1 Then LoadMeasurementcMode(channelBSensorType)
        If dchannel.SelectedIndex = 1 Then LoadMeasurementdMode(channelBSensorType)

        messages.Text = ""
    End Sub


    ''' <summary>
    ''' Reloads output a's mode list from the stored sensor type of its chosen input: index 0 uses
    ''' input A and any other index uses input B. Nothing loads if that input's sensor-type selector
    ''' has no selection, and the list then stays stale until a handler runs again.
    ''' </summary>
    Private Sub achannel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles achannel.SelectedIndexChanged

        If achannel.SelectedIndex = -1 Then Exit Sub

        If achannel.SelectedIndex = 0 Then
            If chasensortype.SelectedIndex = -1 Then Exit Sub
            LoadMeasurementaMode(channelASensorType)

        Else
            If chbsensortype.SelectedIndex = -1 Then Exit Sub
            LoadMeasurementaMode(channelBSensorType)

        End If
    End Sub

    ''' <summary>
    ''' Three-way choice: index 0 uses input A, index 1 uses input B, and any higher index falls
    ''' back to input A's stored type. That last path skips the check on chasensortype, so it loads
    ''' from channelASensorType whatever its current value.
    ''' </summary>
    Private Sub bchannel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bchannel.SelectedIndexChanged

        If bchannel.SelectedIndex = -1 Then Exit Sub

        If bchannel.SelectedIndex = 0 Then
            If chasensortype.SelectedIndex = -1 Then Exit Sub
            LoadMeasurementbMode(channelASensorType)
        ElseIf bchannel.SelectedIndex = 1 Then
            If chbsensortype.SelectedIndex = -1 Then Exit Sub
            LoadMeasurementbMode(channelBSensorType)
        Else
            LoadMeasurementbMode(channelASensorType)
        End If

    End Sub

    ''' <summary>
    ''' Same two-way rule as output a: index 0 loads input A's type and any other index loads input
    ''' B's, each after checking that the matching sensor selector has a selection.
    ''' </summary>
    Private Sub cchannel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cchannel.SelectedIndexChanged

        If cchannel.SelectedIndex = -1 Then Exit Sub

        If cchannel.SelectedIndex = 0 Then
            If chasensortype.SelectedIndex = -1 Then Exit Sub
            LoadMeasurementcMode(channelASensorType)
        Else
            If chbsensortype.SelectedIndex = -1 Then Exit Sub
            LoadMeasurementcMode(channelBSensorType)
        End If
    End Sub

    ''' <summary>
    ''' Same three-way rule as output b. Index 2 or higher falls back to input A's stored type
    ''' without checking whether chasensortype has a selection.
    ''' </summary>
    Private Sub dchannel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dchannel.SelectedIndexChanged

        If dchannel.SelectedIndex = -1 Then Exit Sub

        If dchannel.SelectedIndex = 0 Then
            If chasensortype.SelectedIndex = -1 Then Exit Sub
            LoadMeasurementdMode(channelASensorType)
        ElseIf dchannel.SelectedIndex = 1 Then
            If chbsensortype.SelectedIndex = -1 Then Exit Sub
            LoadMeasurementdMode(channelBSensorType)
        Else
            LoadMeasurementdMode(channelASensorType)
        End If

    End Sub


End Class
