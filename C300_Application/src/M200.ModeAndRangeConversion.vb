' Keeps the range drop-downs of outputs b, c and d in step with their chosen measurement mode, and
' turns the form's list positions into the byte codes the meter uses. Each mode handler resolves
' the selected channel's sensor type and mode index into a meter mode through
' ConvertMeasurementaMode, stores it in iModes, refills that output's range list and overwrites
' that output's bRangeConverttable array with the matching lookup table. ConvertRangeForMeter maps
' a stored mode plus a range list's SelectedIndex to a meter range byte, so a mode added to one
' Case list needs matching entries in the others. The tab handler blocks entry to tabs 6 and 7,
' runs SystemTimer only on tab 3 and records the last accepted tab in bCurrentTab.
Partial Public Class M200
    Inherits System.Windows.Forms.Form

#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths


#Enable Warning BC42105 ' Function doesn't return a value on all code paths


    ''' <summary>
    ''' Lookup from a mode-list index to a meter mode for sensor type 3, read only by
    ''' ConvertMeasurementaMode; it must hold an array before that sensor type is chosen, since
    ''' indexing Nothing throws NullReferenceException.
    ''' </summary>
    Private bPCO2IToMeterMode_Valrafen() As Byte


    ''' <summary>
    ''' Rebuilds the range choices for output b whenever its mode changes: the meter mode goes to
    ''' iModes(1), brange gets the range names for that mode and bRangeConverttable_b gets the
    ''' matching lookup values.
    ''' </summary>
    Private Sub bmode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bmode.SelectedIndexChanged


        Dim i As Integer
        ' Without a channel there is no sensor type to resolve, so the handler leaves brange and
        ' the tables untouched.
        If bchannel.SelectedIndex = -1 Then Exit Sub
        Me.brange.Items.Clear()
        'CLEAR THE RANGE COMBO BOX
        If bchannel.SelectedIndex = 0 Then
            ' This exit comes after Clear, so brange stays empty until a sensor type is picked for
            ' channel 0.
            If Me.chasensortype.SelectedIndex = -1 Then Exit Sub
            iModes(1) = Me.ConvertMeasurementaMode(Me.chasensortype.SelectedIndex, Me.bmode.SelectedIndex)
        ElseIf bchannel.SelectedIndex = 1 Then
            If Me.chbsensortype.SelectedIndex = -1 Then Exit Sub
            iModes(1) = Me.ConvertMeasurementaMode(Me.chbsensortype.SelectedIndex, Me.bmode.SelectedIndex)
        Else
            ' Any channel index above 1 bypasses the sensor tables: mode index k gives meter mode
            ' 29 + k, so index 0 gives 29 and index 2 gives 31, both landing in the Auto-only Case
            ' below.
            iModes(1) = 29 + Me.bmode.SelectedIndex
        End If


        ' Each Case fills brange with the range names for the mode and overwrites
        ' bRangeConverttable_b either with a lookup array or with zeros where the mode offers only
        ' one fixed range.
        Select Case iModes(1)

            Case 0 'conductivity					  
                Me.brange.Items.AddRange(New Object() {"auto", "mega", "kilo", "units"})
                For i = 0 To bRangeConverttable_b.Length - 1
                    bRangeConverttable_b(i) = bResRangeConverttable(i)
                Next
            Case 1, 2, 3  'resistivity
                Me.brange.Items.AddRange(New Object() {"auto", "nano", "micro", "milli", "units"})
                For i = 0 To bRangeConverttable_b.Length - 1
                    bRangeConverttable_b(i) = bCondRangeConvertTable(i)
                Next
            Case 4, 5 'tds			 
                Me.brange.Items.AddRange(New Object() {"auto", "ppk", "ppm", "ppb"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_b(i) = bTDSRangeConvertTable(i)
                Next
            Case 6, 7, 8, 9, 10, 12, 13, 14, 24, 25, 26, 33, 35, 37, 44, 45 ' salinity, ntu, tworadii, tss, flash, ammonia rage, ammonia ph volt, nitrate, hypochlorous acid, chlorine, phosphorus 1, manganese, silica,humidity
                ' One item is added so that the selection at index 0 below has something to
                ' select.
                Me.brange.Items.AddRange(New Object() {""})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_b(i) = 0
                Next
            Case 29, 30, 31, 32 '%gas
                Me.brange.Items.AddRange(New Object() {"Auto"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_b(i) = 0
                Next
            Case 11 'turbidity
                Me.brange.Items.AddRange(New Object() {"ppm"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_b(i) = 0
                Next
            Case 15 'pH/voltage
                Me.brange.Items.AddRange(New Object() {"milli", "units"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_b(i) = bVoltPHConvertTable(i)
                Next
            Case 16 'ozone range  , temperature 3				 
                Me.brange.Items.AddRange(New Object() {"micro"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_b(i) = 0
                Next
            Case 17, 18 'ormeter , orp					 
                Me.brange.Items.AddRange(New Object() {"nano"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_b(i) = 0
                Next

            Case 19, 20, 28 'DO glO2 , free chlorine
                Me.brange.Items.AddRange(New Object() {"auto", "micro", "milli"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_b(i) = bglO2RangeConvertTable(i)
                Next

            Case 21, 22, 23 'DO , dls , ncl2 
                Me.brange.Items.AddRange(New Object() {"auto", "ppm", "ppb", "ppt"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_b(i) = bO2RangeConverTtable(i)
                Next

            Case 27 'Ozone 
                Me.brange.Items.AddRange(New Object() {"auto", "ppm", "ppb"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_b(i) = bO3RangeConvertTable(i)
                Next
            Case 34 'ORP
                Me.brange.Items.AddRange(New Object() {"milli", "units"})
                For i = 0 To bRangeConverttable_b.Length - 1
                    bRangeConverttable_b(i) = bORPRangeConvertTable(i)
                Next

        End Select
        ' Relies on the Select having added at least one item; an unmatched mode leaves the list
        ' empty, and WinForms throws ArgumentOutOfRangeException when SelectedIndex is set to 0 on
        ' an empty ComboBox.
        Me.brange.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Does for output c what bmode_SelectedIndexChanged does for b, writing iModes(2), crange and
    ''' bRangeConverttable_c.
    ''' </summary>
    Private Sub cmode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmode.SelectedIndexChanged
        Dim i As Integer
        If cchannel.SelectedIndex = -1 Then Exit Sub
        Me.crange.Items.Clear()

        'CLEAR THE RANGE COMBO BOX
        If cchannel.SelectedIndex = 0 Then
            If Me.chasensortype.SelectedIndex = -1 Then Exit Sub

            iModes(2) = Me.ConvertMeasurementaMode(Me.chasensortype.SelectedIndex, Me.cmode.SelectedIndex)
        Else
            ' Every channel other than 0 reads the second sensor type list; unlike the b and d
            ' handlers there is no 29 + index branch here.
            If Me.chbsensortype.SelectedIndex = -1 Then Exit Sub


            iModes(2) = Me.ConvertMeasurementaMode(Me.chbsensortype.SelectedIndex, Me.cmode.SelectedIndex)
        End If

        Select Case iModes(2)

            Case 0 'conductivity					  
                Me.crange.Items.AddRange(New Object() {"auto", "mega", "kilo", "units"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_c(i) = bResRangeConverttable(i)
                Next
            Case 1, 2, 3  'resistivity
                Me.crange.Items.AddRange(New Object() {"auto", "nano", "micro", "milli", "units"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_c(i) = bCondRangeConvertTable(i)
                Next
            Case 4, 5 'tds			 
                Me.crange.Items.AddRange(New Object() {"auto", "ppk", "ppm", "ppb"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_c(i) = bTDSRangeConvertTable(i)
                Next

            Case 6, 7, 8, 9, 10, 12, 13, 14, 24, 25, 26, 33, 35, 37, 44, 45 ' salinity, ntu, tworadii, tss, flash, ammonia rage, ammonia ph volt, nitrate, hypochlorous acid, chlorine, phosphorus 1, manganese, silica,humidity
                Me.crange.Items.AddRange(New Object() {""})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_c(i) = 0
                Next

            ' This Case covers 29 to 31; the matching Case in the b and d handlers also includes
            ' 32.
            Case 29, 30, 31 '%gas
                Me.crange.Items.AddRange(New Object() {"Auto"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_c(i) = 0
                Next
            Case 11 'turbidity
                Me.crange.Items.AddRange(New Object() {"ppm"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_c(i) = 0
                Next
            Case 15 'pH/voltage
                Me.crange.Items.AddRange(New Object() {"milli", "units"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_c(i) = bVoltPHConvertTable(i)
                Next
            Case 16 'ozone range  , temperature 3				 
                Me.crange.Items.AddRange(New Object() {"micro"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_c(i) = 0
                Next
            Case 17, 18 'ormeter , orp					 
                Me.crange.Items.AddRange(New Object() {"nano"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_c(i) = 0
                Next

            Case 19, 20, 28 'DO glO2 , free chlorine
                Me.crange.Items.AddRange(New Object() {"auto", "micro", "milli"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_c(i) = bglO2RangeConvertTable(i)
                Next

            Case 21, 22, 23 'DO , dls , ncl2 
                Me.crange.Items.AddRange(New Object() {"auto", "ppm", "ppb", "ppt"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_c(i) = bO2RangeConverTtable(i)
                Next

            Case 27 'Ozone 
                Me.crange.Items.AddRange(New Object() {"auto", "ppm", "ppb"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_c(i) = bO3RangeConvertTable(i)
                Next
            Case 34 'ORP
                Me.crange.Items.AddRange(New Object() {"milli", "units"})
                For i = 0 To bRangeConverttable_c.Length - 1
                    bRangeConverttable_c(i) = bORPRangeConvertTable(i)
                Next

        End Select
        Me.crange.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Does for output d what bmode_SelectedIndexChanged does for b, writing iModes(3), drange and
    ''' bRangeConverttable_d, including the 29 + index branch for channels above 1.
    ''' </summary>
    Private Sub dmode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dmode.SelectedIndexChanged
        Dim i As Integer
        If dchannel.SelectedIndex = -1 Then Exit Sub
        Me.drange.Items.Clear()

        'CLEAR THE RANGE COMBO BOX
        If dchannel.SelectedIndex = 0 Then
            If Me.chasensortype.SelectedIndex = -1 Then Exit Sub

            iModes(3) = Me.ConvertMeasurementaMode(Me.chasensortype.SelectedIndex, Me.dmode.SelectedIndex)

        ElseIf dchannel.SelectedIndex = 1 Then
            If Me.chbsensortype.SelectedIndex = -1 Then Exit Sub


            iModes(3) = Me.ConvertMeasurementaMode(Me.chbsensortype.SelectedIndex, Me.dmode.SelectedIndex)
        Else
            ' Mode index 3 here gives 32, which the Auto-only Case below includes.
            iModes(3) = 29 + Me.dmode.SelectedIndex
        End If


        Select Case iModes(3)

            Case 0 'conductivity					  
                Me.drange.Items.AddRange(New Object() {"auto", "mega", "kilo", "units"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = bResRangeConverttable(i)
                Next
            Case 1, 2, 3  'resistivity
                Me.drange.Items.AddRange(New Object() {"auto", "nano", "micro", "milli", "units"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = bCondRangeConvertTable(i)
                Next
            Case 4, 5 'TDS			 
                Me.drange.Items.AddRange(New Object() {"auto", "ppk", "ppm", "ppb"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = bTDSRangeConvertTable(i)
                Next

            Case 6, 7, 8, 9, 10, 12, 13, 14, 24, 25, 26, 33, 35, 37, 44, 45 '  salinity, ntu, tworadii, tss, flash, ammonia rage, ammonia ph volt, nitrate, hypochlorous acid, chlorine, phosphorus 1, manganese, silica,humidity
                Me.drange.Items.AddRange(New Object() {""})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = 0
                Next

            Case 29, 30, 31, 32 '%gas
                Me.drange.Items.AddRange(New Object() {"Auto"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = 0
                Next
            Case 11 'turbidity
                Me.drange.Items.AddRange(New Object() {"ppm"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = 0
                Next
            Case 15 'pH/voltage
                Me.drange.Items.AddRange(New Object() {"milli", "units"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = bVoltPHConvertTable(i)
                Next
            Case 16 'ozone range  , temperature 3				 
                Me.drange.Items.AddRange(New Object() {"micro"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = 0
                Next
            Case 17, 18 'ormeter , orp					 
                Me.drange.Items.AddRange(New Object() {"nano"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = 0
                Next

            Case 19, 20, 28 'DO glO2 , free chlorine
                Me.drange.Items.AddRange(New Object() {"auto", "micro", "milli"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = bglO2RangeConvertTable(i)
                Next

            Case 21, 22, 23 'DO , dls , ncl2 
                Me.drange.Items.AddRange(New Object() {"auto", "ppm", "ppb", "ppt"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = bO2RangeConverTtable(i)
                Next

            Case 27 'Ozone 
                Me.drange.Items.AddRange(New Object() {"auto", "ppm", "ppb"})
                For i = 0 To bRangeConverttable_a.Length - 1
                    bRangeConverttable_d(i) = bO3RangeConvertTable(i)
                Next
            Case 34 'ORP
                Me.drange.Items.AddRange(New Object() {"milli", "units"})
                For i = 0 To bRangeConverttable_d.Length - 1
                    bRangeConverttable_d(i) = bORPRangeConvertTable(i)
                Next
        End Select
        Me.drange.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Picks a per-sensor lookup array by SensorType and indexes it with the mode-list position to
    ''' get the meter's mode number. SensorType values outside 0 to 5 match no Case, so the function
    ''' returns Byte's default of 0, which the handlers' Select puts in its Case 0 group. Callers
    ''' pass Integer SelectedIndex values, which VB narrows to Byte on the call.
    ''' </summary>
    Private Function ConvertMeasurementaMode(ByVal SensorType As Byte, ByVal bModeIndex As Byte) As Byte
        Select Case SensorType
            Case 0  'PH
                Return bPCPHToMeterMode(bModeIndex)
            Case 1, 2 'Cond
                ' The same mode index can give different meter modes depending on b2ChannelM200,
                ' since the flag chooses between two conductivity tables.
                If b2ChannelM200 = False Then
                    Return bPCCONDToMeterMode_Model1(bModeIndex)
                Else
                    Return bPCCONDToMeterMode(bModeIndex)
                End If

            Case 3 'Valrafen
                Return bPCO2IToMeterMode_Valrafen(bModeIndex)

            Case 4  'ORP    
                Return bPCORPToMeterMode(bModeIndex)
            Case 5  'HACH    
                Return bPCAutoToMeterMode(bModeIndex)
        End Select
    End Function

    ''' <summary>
    ''' Maps a meter mode stored in iModes and a range list's current position to the meter's range
    ''' code. Modes with several ranges index a lookup array by sender.SelectedIndex; single-range
    ''' modes return a fixed code without reading sender. Any mode with no Case, 32 included,
    ''' returns the Byte default of 0, the same value the %gas Case gives.
    ''' </summary>
    Private Function ConvertRangeForMeter(ByVal bModeValue As Byte, ByVal sender As Object) As Byte
        Select Case bModeValue
            Case 0 'conductivity					  
                ' sender is typed Object, so SelectedIndex is looked up by late binding at run
                ' time; sender must expose that property and its index must fall inside the chosen
                ' table.
                Return bPCResRangeToMeter(sender.SelectedIndex)
            Case 1, 2, 3  'resistivity
                Return bPCCondRangeToMeter(sender.SelectedIndex)
            Case 4, 5 'tds	

                Return bPCTDSRangeToMeter(sender.SelectedIndex)
            Case 6, 7, 8, 9, 10, 12, 13, 14, 24, 25, 26, 33, 35, 37, 44, 45 ' salinity, ntu, tworadii, tss, flash, ammonia rage, ammonia ph volt, nitrate, hypochlorous acid, chlorine, phosphorus 1, manganese, silica,humidity
                Return 10
            Case 11 'turbidity

                Return 7
            Case 15 'pH/voltage

                ' For example, mode 15 with "units" selected (index 1 in the list built by the
                ' handlers) returns bPCPHVoltToMeter(1).
                Return bPCPHVoltToMeter(sender.SelectedIndex)
            Case 16 'ozone range  , temperature 3	
                Return 2
            Case 17, 18 'ormeter , orp					 
                Return 1
            Case 19, 20, 28 'DO glO2 , free chlorine

                Return bPCglO2RangeToMeter(sender.SelectedIndex)
            Case 21, 22, 23 'DO , dls , ncl2 
                Return bPCO2RangeToMeter(sender.SelectedIndex)
            Case 27 'Ozone

                Return bPCO3RangToMeter(sender.SelectedIndex)
            Case 29, 30, 31 '%gas
                Return 0
            Case 34 'ORP

                Return bPCORPRangToMeter(sender.SelectedIndex)
        End Select
    End Function

    ''' <summary>
    ''' Runs on every tab change, but while a send is in progress, loading is under way or no device
    ''' is detected it returns at once, so the new tab shows while SystemTimer, the status text and
    ''' bCurrentTab keep their earlier state.
    ''' </summary>
    Private Sub TabC300_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabC300.SelectedIndexChanged
        'monitors which tab is currently selected
        'setting up the for different views
        If BWSendMode.IsBusy Then Exit Sub
        If bLoadingAndSending Then Exit Sub     'disable while loading and sending
        If MyDeviceDetected = False Then Exit Sub 'disable while device is not connected


        If Me.TabC300.SelectedIndex() = 7 Or Me.TabC300.SelectedIndex() = 6 Then 'disabling the other tabs if in metron mode
            ' Assigning SelectedIndex raises this handler again for the restored tab; because
            ' bCurrentTab is only stored in the branch below, it is not 6 or 7 there, so the
            ' second pass runs the else branch and reapplies that tab's timer and status settings.
            Me.TabC300.SelectedIndex = bCurrentTab
        Else

            'respond normally if not
            If Me.TabC300.SelectedIndex() = 3 Or Me.TabC300.SelectedIndex() = 7 Then
                ' On tab 3 SystemTimer ticks every 1000 ms; any other accepted tab stops the timer
                ' and blanks StatusBarPanel2.
                SystemTimer.Enabled = True
                SystemTimer.Interval = 1000
            Else
                SystemTimer.Enabled = False
                StatusBarPanel2.Text = ""
            End If
            If Me.TabC300.SelectedIndex() = 4 Then
                command.Text = ""
            End If

            ' Stored after the timer settings so that a later switch to tab 6 or 7 can return to
            ' this tab.
            bCurrentTab = Me.TabC300.SelectedIndex() 'keeps track of which tab is selected

        End If
    End Sub

End Class
