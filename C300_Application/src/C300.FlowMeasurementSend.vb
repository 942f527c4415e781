' Builds the range lists for the flow measurement drop-downs, converts the mode and range picks
' into the codes the meter expects, and sends the whole flow measurement setup to the device as a
' series of set/get command pairs. The send button first runs CheckFlowMeasurementSetupData, which
' fills blank selections with index 0 and copies the picks into the shared arrays iModes, iRanges,
' iAvgMode and iDisplayResolution. It then starts the BWSendMode worker with BWID 36.
' SendFlowMeasurementSetupData reads those arrays and reports its progress through that worker.
' The get button clears every control and starts the same worker with BWID 31. Both buttons do
' nothing while bLoadingAndSending is True, so only one transfer can start from here at a time.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.IO.Ports



Partial Public Class C300
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' fmode and frange have no declared type, so they are late-bound and any control with
    ''' SelectedIndex and Items will work. Modes 1, 3, 5 and 6 get four choices (auto, mega, kilo,
    ''' units). Modes 0, 2, 4, 7, 8 and 10 get only "units", and mode 9 gets one empty entry. A mode
    ''' index of 11 or more adds nothing, so the selection made at the end of this method has no
    ''' item to point at.
    ''' </summary>
    Private Sub LoadRangeOptions(ByVal fmode, ByVal frange)
        Dim tmp As Object
        'load try to the range based on mode
        If fmode.SelectedIndex = -1 Then Exit Sub
        ' The list is cleared first so that switching modes replaces the choices instead of adding
        ' to them.
        frange.Items.Clear()

        ' tmp is an Object, so each comparison below is late-bound against the boxed Integer
        ' index.
        tmp = fmode.SelectedIndex
        If tmp = 0 Then
            '  sets the device to standard units
            frange.Items.AddRange(New Object() {("units")})


        ElseIf tmp = 1 Then 'AC autoranging
            'sets the device to autoranging
            frange.Items.AddRange(New Object() {("auto"), ("mega"), ("kilo"), ("units")})

        ElseIf tmp = 2 Then 'DC16units
            'sets the device to 16 units x 10^-3
            frange.Items.AddRange(New Object() {("units")})

        ElseIf tmp = 3 Then 'DC16auto
            'sets the device to 16 units with autoranging
            frange.Items.AddRange(New Object() {("auto"), ("mega"), ("kilo"), ("units")})

        ElseIf tmp = 4 Then 'DC20units
            'sets the device to 20 units x 10^-3
            frange.Items.AddRange(New Object() {("units")})

        ElseIf tmp = 5 Then 'DCautoM
            'sets the device to 20 units x 10^-3 with autoranging
            frange.Items.AddRange(New Object() {("auto"), ("mega"), ("kilo"), ("units")})

        ElseIf tmp = 6 Then 'DcauoF
            'sets the device to 20 units x 10^-3 with autoranging
            frange.Items.AddRange(New Object() {("auto"), ("mega"), ("kilo"), ("units")})
        ElseIf tmp = 7 OrElse tmp = 10 Then  '10 is act velocity
            'simply are the units in meter/sec
            frange.Items.AddRange(New Object() {("units")})

        ElseIf tmp = 8 Then 'flowinactive =8
            'this displays INACTIVE for flow sensors
            frange.Items.AddRange(New Object() {("units")})
        ElseIf tmp = 9 Then 'fmodeselection functions not available = 9
            'this displays blank for fuction codes not supported by the meter configuration
            frange.Items.AddRange(New Object() {("")})
        End If

        ' The first entry is always selected, so the range is never left blank after a mode
        ' change. For the four-choice modes this picks "auto", and for mode 9 it picks the empty
        ' entry.
        frange.SelectedIndex = 0

    End Sub
    'set the range to a index to the PPT Letect command list, not the drop down list
    Private Function FindRangeFromMode(ByVal fmode, ByVal frange)


        ' Returns a code from the device's range command list, not a position in the drop-down.
        ' Single-range modes 0, 2, 4, 7 and 8 give 0, and mode 9 gives -1. Modes 1, 3, 5 and 6
        ' look up the drop-down position in bFlowRange: for example, mode 3 with "kilo" (position
        ' 2) returns CInt(bFlowRange(2)). Any other mode, including 10, falls through to the final
        ' Return 0. Unlike FindRangeForMeter, single-range modes give 0 here, not 3.
        Select Case fmode
            Case 0
                Return 0
            Case 1
                Return CInt(bFlowRange(frange))
            Case 2
                Return 0
            Case 3
                Return CInt(bFlowRange(frange))
            Case 4
                Return 0
            Case 5
                Return CInt(bFlowRange(frange))
            Case 6
                Return CInt(bFlowRange(frange))
            Case 7
                Return 0
            Case 8
                Return 0
            Case 9
                Return -1


        End Select
        Return 0
    End Function

    'for the Meter, find the actual PTT Letect range code from the index of the range drop down list
    Private Function FindRangeForMeter(ByVal fmode As Integer, ByVal frange As Integer) As Integer

        ' Same mode-to-code mapping as FindRangeFromMode, but with the values the meter uses.
        ' Single-range modes 0, 2, 4, 7, 8 and 10 give 3, and mode 9 gives 4. The autoranging
        ' modes 1, 3, 5 and 6 still pass the drop-down position through bFlowRange. For example,
        ' mode 0 with position 0 returns 3, which CheckFlowMeasurementSetupData stores in iRanges.
        Select Case fmode
            Case 0
                Return 3
            Case 1
                Return CInt(bFlowRange(frange))
            Case 2
                Return 3
            Case 3
                Return CInt(bFlowRange(frange))
            Case 4
                Return 3
            Case 5
                Return CInt(bFlowRange(frange))
            Case 6
                Return CInt(bFlowRange(frange))
            Case 7, 10
                Return 3
            Case 8
                Return 3
            Case 9
                Return 4
        End Select
        ' Reached only for a mode outside 0 to 10, such as -1, which CheckFlowMeasurementSetupData
        ' never passes because it defaults blank modes to 0 first.
        Return 0
    End Function
    Private Sub fmoderangesend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fmoderangesend.Click

        ' Without a detected device there is nothing to talk to, so the click is ignored.
        If MyDeviceDetected = False Then Exit Sub
        ' Starting the worker while a transfer is already running would overlap with it, so a
        ' second click is dropped.
        If bLoadingAndSending = True Then Exit Sub

        ' The busy flag is set before any other work, so a quick second click hits the guard
        ' above.
        bLoadingAndSending = True
        ' The light green tint shows the user that the send is in progress.
        fmoderangesend.BackColor = Color.FromArgb(192, 255, 192)

        ' Must run before the worker starts: it fixes every blank control to index 0 and fills the
        ' arrays that the send sequence reads.
        CheckFlowMeasurementSetupData()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        ' Model 4 gets a maximum of 16 and all others 32. SendFlowMeasurementSetupData reports 12
        ' steps for models other than 5 and 24 for model 5, so the reported value stays within
        ' either maximum.
        If iMeterModelNumber = 4 Then
            NewProgressBar.Maximum = 16
        Else
            NewProgressBar.Maximum = 32
        End If

        ' BWID tells the shared worker which job to run. 36 is used for sending this setup and 31
        ' for reading it back.
        BWID = 36
        ' RunWorkerAsync throws if BWSendMode is already busy, which is why the bLoadingAndSending
        ' guard comes before it.
        BWSendMode.RunWorkerAsync()


        StatusBarPanel1.Text = "Send Flow Measuremnet Setup"

    End Sub
    ''' <summary>
    ''' Reads the flow measurement setup back from the device. It uses the same guards and worker as
    ''' the send button, but with BWID 31.
    ''' </summary>
    Private Sub fmoderangeget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fmoderangeget.Click
        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending = True Then Exit Sub

        fmoderangeget.BackColor = Color.FromArgb(192, 255, 192)
        bLoadingAndSending = True


        ' Blanks every control first, so any control the read does not fill stays visibly empty
        ' instead of showing stale values.
        ClearFlowMeasureControl()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0

        BWID = 31
        BWSendMode.RunWorkerAsync()

        StatusBarPanel1.Text = "Get Mode Rang Setup"

        ' Here the progress maximum is set after the worker has started, while the send button
        ' sets it before starting.
        If iMeterModelNumber = 4 Then
            NewProgressBar.Maximum = 16
        Else
            NewProgressBar.Maximum = 32
        End If

    End Sub
    ''' <summary>
    ''' Sets every mode, range, average and resolution control for all eight slots to no selection
    ''' and empty text. Both are reset because SelectedIndex = -1 alone can leave typed text showing
    ''' in an editable drop-down.
    ''' </summary>
    Private Sub ClearFlowMeasureControl()
        ' sets indexis for mode range and resolution as well as text fields for the streams
        fasmode.SelectedIndex = -1
        faprange.SelectedIndex = -1
        fapmode.Text = ""

        fasrange.Text = ""

        fbsmode.SelectedIndex = -1
        fbsrange.SelectedIndex = -1
        fbsmode.Text = ""
        fbsrange.Text = ""

        fcsmode.SelectedIndex = -1
        fcsrange.SelectedIndex = -1
        fcsmode.Text = ""
        fcsrange.Text = ""

        fdsmode.SelectedIndex = -1
        fdsrange.SelectedIndex = -1
        fdsmode.Text = ""
        fdsrange.Text = ""


        'set Average to none selected
        fasaverage.SelectedIndex = -1
        fbsaverage.SelectedIndex = -1
        fcsaverage.SelectedIndex = -1
        fdsaverage.SelectedIndex = -1


        'set resolution drop down to none selected
        fasresolution.SelectedIndex = -1
        fasresolution.Text = ""
        fbsresolution.SelectedIndex = -1
        fbsresolution.Text = ""
        fcsresolution.SelectedIndex = -1
        fcsresolution.Text = ""
        fdsresolution.SelectedIndex = -1
        fdsresolution.Text = ""

        'sets the drop downs of mode and range to none displayed
        fapmode.SelectedIndex = -1
        fasrange.SelectedIndex = -1
        fapmode.Text = ""
        fasrange.Text = ""

        fbpmode.SelectedIndex = -1
        fbprange.SelectedIndex = -1
        fbpmode.Text = ""
        fbprange.Text = ""

        fcpmode.SelectedIndex = -1
        fcprange.SelectedIndex = -1
        fcpmode.Text = ""
        fcsrange.Text = ""

        fdpmode.SelectedIndex = -1
        fdprange.SelectedIndex = -1
        fdpmode.Text = ""
        fdsrange.Text = ""



        'sets Average to none selected
        fapaverage.SelectedIndex = -1
        fapaverage.Text = ""
        fbpaverage.SelectedIndex = -1
        fbpaverage.Text = ""
        fcpaverage.SelectedIndex = -1
        fcpaverage.Text = ""
        fdpaverage.SelectedIndex = -1
        fdpaverage.Text = ""

        'sets resulution dropdown to none selected
        fapresolution.SelectedIndex = -1
        fapresolution.Text = ""
        fbpresolution.SelectedIndex = -1
        fbpresolution.Text = ""
        fcpresolution.SelectedIndex = -1
        fcpresolution.Text = ""
        fdpresolution.SelectedIndex = -1
        fdpresolution.Text = ""


    End Sub
    ''' <summary>
    ''' For each slot, a control with no selection is forced to index 0 before its value is stored,
    ''' so the arrays never hold -1. The mode is fixed before the range because FindRangeForMeter
    ''' needs both. Modes, averages and resolutions are stored as raw list positions, while ranges
    ''' are converted to meter codes. For example, a blank mode and blank range become 0 and 0,
    ''' giving iModes(1) = 0 and iRanges(1) = FindRangeForMeter(0, 0) = 3.
    ''' </summary>
    Private Sub CheckFlowMeasurementSetupData()

        If fasmode.SelectedIndex < 0 Then
            fasmode.SelectedIndex = 0
        End If

        ' Odd array slots 1, 3, 5 and 7 hold the four controls whose names contain "s". These are
        ' filled for every model.
        iModes(CInt(1)) = fasmode.SelectedIndex
        If fasrange.SelectedIndex < 0 Then
            fasrange.SelectedIndex = 0
        End If

        ' The range code is taken from FindRangeForMeter, not from the list position, so this is
        ' the value the device command carries.
        iRanges(CInt(1)) = CInt(FindRangeForMeter(fasmode.SelectedIndex, fasrange.SelectedIndex))


        If fbsmode.SelectedIndex < 0 Then
            fbsmode.SelectedIndex = 0
        End If
        iModes(CInt(3)) = fbsmode.SelectedIndex
        If fbsrange.SelectedIndex < 0 Then
            fbsrange.SelectedIndex = 0
        End If

        iRanges(CInt(3)) = CInt(FindRangeForMeter(fbsmode.SelectedIndex, fbsrange.SelectedIndex))

        If fcsmode.SelectedIndex < 0 Then
            fcsmode.SelectedIndex = 0
        End If
        iModes(CInt(5)) = fcsmode.SelectedIndex
        If fcsrange.SelectedIndex < 0 Then
            fcsrange.SelectedIndex = 0
        End If


        iRanges(CInt(5)) = CInt(FindRangeForMeter(fcsmode.SelectedIndex, fcsrange.SelectedIndex))

        If fdsmode.SelectedIndex < 0 Then
            fdsmode.SelectedIndex = 0
        End If
        iModes(CInt(7)) = fdsmode.SelectedIndex
        If fdsrange.SelectedIndex < 0 Then
            fdsrange.SelectedIndex = 0
        End If

        iRanges(CInt(7)) = CInt(FindRangeForMeter(fdsmode.SelectedIndex, fdsrange.SelectedIndex))


        ' Averaging picks are stored as list positions with no conversion, and are sent later as
        ' decimal text.
        If fasaverage.SelectedIndex < 0 Then
            fasaverage.SelectedIndex = 0
        End If
        iAvgMode(CInt(1)) = fasaverage.SelectedIndex


        If fbsaverage.SelectedIndex < 0 Then
            fbsaverage.SelectedIndex = 0
        End If
        iAvgMode(CInt(3)) = fbsaverage.SelectedIndex

        If fcsaverage.SelectedIndex < 0 Then
            fcsaverage.SelectedIndex = 0
        End If
        iAvgMode(CInt(5)) = fcsaverage.SelectedIndex


        If fdsaverage.SelectedIndex < 0 Then
            fdsaverage.SelectedIndex = 0
        End If
        iAvgMode(CInt(7)) = fdsaverage.SelectedIndex


        If fasresolution.SelectedIndex < 0 Then
            fasresolution.SelectedIndex = 0
        End If
        ' CByte fits the resolution position into the byte array, which requires the position to
        ' be between 0 and 255.
        iDisplayResolution(1) = CByte(fasresolution.SelectedIndex)
        If fbsresolution.SelectedIndex < 0 Then
            fbsresolution.SelectedIndex = 0
        End If
        iDisplayResolution(3) = CByte(fbsresolution.SelectedIndex)
        If fcsresolution.SelectedIndex < 0 Then
            fcsresolution.SelectedIndex = 0
        End If
        iDisplayResolution(5) = CByte(fcsresolution.SelectedIndex)
        If fdsresolution.SelectedIndex < 0 Then
            fdsresolution.SelectedIndex = 0
        End If
        iDisplayResolution(7) = CByte(fdsresolution.SelectedIndex)

        ' Even array slots 0, 2, 4 and 6 are filled from the controls whose names contain "p", but
        ' only for model 5. For other models these slots keep whatever they held before.
        If iMeterModelNumber = 5 Then
            If fapmode.SelectedIndex < 0 Then
                fapmode.SelectedIndex = 0
            End If
            iModes(0) = fapmode.SelectedIndex
            If faprange.SelectedIndex < 0 Then
                faprange.SelectedIndex = 0
            End If
            iRanges(0) = CInt(FindRangeForMeter(fapmode.SelectedIndex, faprange.SelectedIndex))

            If fbpmode.SelectedIndex < 0 Then
                fbpmode.SelectedIndex = 0
            End If
            iModes(CInt(2)) = fbpmode.SelectedIndex
            If fbprange.SelectedIndex < 0 Then
                fbprange.SelectedIndex = 0
            End If
            iRanges(CInt(2)) = CInt(FindRangeForMeter(fbpmode.SelectedIndex, fbprange.SelectedIndex))

            If fcpmode.SelectedIndex < 0 Then
                fcpmode.SelectedIndex = 0
            End If
            iModes(4) = fcpmode.SelectedIndex
            If fcprange.SelectedIndex < 0 Then
                fcprange.SelectedIndex = 0
            End If
            iRanges(CInt(4)) = CInt(FindRangeForMeter(fcpmode.SelectedIndex, fcprange.SelectedIndex))

            If fdpmode.SelectedIndex < 0 Then
                fdpmode.SelectedIndex = 0
            End If
            iModes(CInt(6)) = fdpmode.SelectedIndex
            If fdprange.SelectedIndex < 0 Then
                fdprange.SelectedIndex = 0
            End If
            iRanges(CInt(6)) = CInt(FindRangeForMeter(fdpmode.SelectedIndex, fdprange.SelectedIndex))


            If fapaverage.SelectedIndex < 0 Then
                fapaverage.SelectedIndex = 0
            End If
            iAvgMode(CInt(0)) = fapaverage.SelectedIndex


            If fbpaverage.SelectedIndex < 0 Then
                fbpaverage.SelectedIndex = 0
            End If
            iAvgMode(CInt(2)) = fbpaverage.SelectedIndex

            If fcpaverage.SelectedIndex < 0 Then
                fcpaverage.SelectedIndex = 0
            End If
            iAvgMode(CInt(4)) = fcpaverage.SelectedIndex


            If fdpaverage.SelectedIndex < 0 Then
                fdpaverage.SelectedIndex = 0
            End If
            iAvgMode(CInt(6)) = fdpaverage.SelectedIndex

            If fapresolution.SelectedIndex < 0 Then
                fapresolution.SelectedIndex = 0
            End If
            iDisplayResolution(CInt(0)) = CByte(fapresolution.SelectedIndex)
            If fbpresolution.SelectedIndex < 0 Then
                fbpresolution.SelectedIndex = 0
            End If
            iDisplayResolution(CInt(2)) = CByte(fbpresolution.SelectedIndex)
            If fcpresolution.SelectedIndex < 0 Then
                fcpresolution.SelectedIndex = 0
            End If
            iDisplayResolution(CInt(4)) = CByte(fcpresolution.SelectedIndex)
            If fdpresolution.SelectedIndex < 0 Then
                fdpresolution.SelectedIndex = 0
            End If
            iDisplayResolution(CInt(6)) = CByte(fdpresolution.SelectedIndex)

        End If

    End Sub
    ''' <summary>
    ''' Sends each parameter by setting three shared fields, then calling SendParameterNew.
    ''' CommandText is the set command, GetCommandString is the read-back command, and CorrectString
    ''' is the expected reply prefix. Parameter groups 04, 05 and 0E carry mode/range, averaging and
    ''' resolution. On model 5, the odd array slots go to odd addresses and the even slots to even
    ''' addresses, 24 parameters in all. Other models send only the odd slots, packed into addresses
    ''' 00 to 03, for 12 parameters.
    ''' </summary>
    Private Sub SendFlowMeasurementSetupData()

        ' The result of each send is stored here but never tested, so every parameter is attempted
        ' in turn whatever happens to the one before.
        Dim finishedflag As Byte
        Dim itemcount As Byte = 0

        DisMeasurementFlag = True
        ' *****************  individual sensor mode, range ************************************
        If iMeterModelNumber = 5 Then
            ' The mode is written as hexadecimal and the range code as decimal, placed side by
            ' side. For example, mode 1 with range code 3 gives "S0401=13", and mode 10 with range
            ' code 3 gives "S0401=A3".
            CommandText = "S0401=" + iModes(CInt(1)).ToString("X") + iRanges(CInt(1)).ToString
            GetCommandString = "G0401"
            CorrectString = "G0401="
        Else
            CommandText = "S0400=" + iModes(CInt(1)).ToString("X") + iRanges(CInt(1)).ToString
            GetCommandString = "G0400"
            CorrectString = "G0400="
        End If
        ' SendParameterNew works from the three fields set just above, so they must all be
        ' assigned before each call.
        finishedflag = SendParameterNew()
        itemcount += CByte(1)
        ' itemcount counts the parameters sent so far and feeds the worker's progress report. It
        ' ends at 12, or at 24 on model 5.
        BWSendMode.ReportProgress(CInt(itemcount))

        ' The second odd slot goes to address 03 on model 5 but to 01 on other models. The same
        ' shift applies to every group below.
        If iMeterModelNumber = 5 Then
            CommandText = "S0403=" + iModes(CInt(3)).ToString("X") + iRanges(CInt(3)).ToString
            GetCommandString = "G0403"
            CorrectString = "G0403="
        Else
            CommandText = "S0401=" + iModes(CInt(3)).ToString("X") + iRanges(CInt(3)).ToString
            GetCommandString = "G0401"
            CorrectString = "G0401="
        End If
        finishedflag = SendParameterNew()
        itemcount += CByte(1)
        BWSendMode.ReportProgress(CInt(itemcount))


        If iMeterModelNumber = 5 Then
            CommandText = "S0405=" + iModes(CInt(5)).ToString("X") + iRanges(CInt(5)).ToString
            GetCommandString = "G0405"
            CorrectString = "G0405="
        Else
            CommandText = "S0402=" + iModes(CInt(5)).ToString("X") + iRanges(CInt(5)).ToString
            GetCommandString = "G0402"
            CorrectString = "G0402="
        End If
        finishedflag = SendParameterNew()
        itemcount += CByte(1)
        BWSendMode.ReportProgress(CInt(itemcount))


        If iMeterModelNumber = 5 Then
            CommandText = "S0407=" + iModes(CInt(7)).ToString("X") + iRanges(CInt(7)).ToString
            GetCommandString = "G0407"
            CorrectString = "G0407="
        Else
            CommandText = "S0403=" + iModes(CInt(7)).ToString("X") + iRanges(CInt(7)).ToString
            GetCommandString = "G0403"
            CorrectString = "G0403="
        End If
        finishedflag = SendParameterNew()
        itemcount += CByte(1)
        BWSendMode.ReportProgress(CInt(itemcount))


        '*********Average Values************************
        If iMeterModelNumber = 5 Then
            ' Averaging uses parameter group 05 and sends the stored list position as plain
            ' decimal text. For example, position 2 gives "S0501=2" on model 5.
            CommandText = "S0501=" + iAvgMode(CInt(1)).ToString
            GetCommandString = "G0501"
            CorrectString = "G0501="
        Else
            CommandText = "S0500=" + iAvgMode(CInt(1)).ToString
            GetCommandString = "G0500"
            CorrectString = "G0500="
        End If
        finishedflag = SendParameterNew()
        itemcount += CByte(1)
        BWSendMode.ReportProgress(CInt(itemcount))


        If iMeterModelNumber = 5 Then
            CommandText = "S0503=" + iAvgMode(CInt(3)).ToString
            GetCommandString = "G0503"
            CorrectString = "G0503="
        Else
            CommandText = "S0501=" + iAvgMode(CInt(3)).ToString
            GetCommandString = "G0501"
            CorrectString = "G0501="
        End If
        finishedflag = SendParameterNew()
        itemcount += CByte(1)
        BWSendMode.ReportProgress(CInt(itemcount))


        If iMeterModelNumber = 5 Then
            CommandText = "S0505=" + iAvgMode(CInt(5)).ToString
            GetCommandString = "G0505"
            CorrectString = "G0505="
        Else
            CommandText = "S0502=" + iAvgMode(CInt(5)).ToString
            GetCommandString = "G0502"
            CorrectString = "G0502="
        End If
        finishedflag = SendParameterNew()
        itemcount += CByte(1)
        BWSendMode.ReportProgress(CInt(itemcount))


        If iMeterModelNumber = 5 Then
            CommandText = "S0507=" + iAvgMode(CInt(7)).ToString
            GetCommandString = "G0507"
            CorrectString = "G0507="
        Else
            CommandText = "S0503=" + iAvgMode(CInt(7)).ToString
            GetCommandString = "G0503"
            CorrectString = "G0503="
        End If
        finishedflag = SendParameterNew()
        itemcount += CByte(1)
        BWSendMode.ReportProgress(CInt(itemcount))

        '*************Resoultion Values****************
        If iMeterModelNumber = 5 Then
            ' Resolution uses group 0E, and the byte value is written as decimal text.
            CommandText = "S0E01=" + iDisplayResolution(CInt(1)).ToString
            GetCommandString = "G0E01"
            CorrectString = "G0E01="
        Else
            CommandText = "S0E00=" + iDisplayResolution(CInt(1)).ToString
            GetCommandString = "G0E00"
            CorrectString = "G0E00="
        End If
        finishedflag = SendParameterNew()
        itemcount += CByte(1)
        BWSendMode.ReportProgress(CInt(itemcount))


        If iMeterModelNumber = 5 Then
            CommandText = "S0E03=" + iDisplayResolution(CInt(3)).ToString
            GetCommandString = "G0E03"
            CorrectString = "G0E03="
        Else
            CommandText = "S0E01=" + iDisplayResolution(CInt(3)).ToString
            GetCommandString = "G0E01"
            CorrectString = "G0E01="
        End If
        finishedflag = SendParameterNew()
        itemcount += CByte(1)
        BWSendMode.ReportProgress(CInt(itemcount))


        If iMeterModelNumber = 5 Then
            CommandText = "S0E05=" + iDisplayResolution(CInt(5)).ToString
            GetCommandString = "G0E05"
            CorrectString = "G0E05="
        Else
            CommandText = "S0E02=" + iDisplayResolution(CInt(5)).ToString
            GetCommandString = "G0E02"
            CorrectString = "G0E02="
        End If
        finishedflag = SendParameterNew()
        itemcount += CByte(1)
        BWSendMode.ReportProgress(CInt(itemcount))


        If iMeterModelNumber = 5 Then
            CommandText = "S0E07=" + iDisplayResolution(CInt(7)).ToString
            GetCommandString = "G0E07"
            CorrectString = "G0E07="
        Else
            CommandText = "S0E03=" + iDisplayResolution(CInt(7)).ToString
            GetCommandString = "G0E03"
            CorrectString = "G0E03="
        End If
        finishedflag = SendParameterNew()
        itemcount += CByte(1)
        BWSendMode.ReportProgress(CInt(itemcount))


        '***************** individual pulse ************************************

        If iMeterModelNumber = 5 Then
            ' Only model 5 has the even slots. They go to the even addresses 00, 02, 04 and 06 of
            ' each group, in the same mode/range, average, resolution order as the odd slots
            ' above.
            CommandText = "S0400=" + iModes(CInt(0)).ToString("X") + iRanges(CInt(0)).ToString
            GetCommandString = "G0400"
            CorrectString = "G0400="
            finishedflag = SendParameterNew()
            itemcount += CByte(1)
            BWSendMode.ReportProgress(CInt(itemcount))

            CommandText = "S0402=" + iModes(CInt(2)).ToString("X") + iRanges(CInt(2)).ToString
            GetCommandString = "G0402"
            CorrectString = "G0402="
            finishedflag = SendParameterNew()
            itemcount += CByte(1)
            BWSendMode.ReportProgress(CInt(itemcount))

            CommandText = "S0404=" + iModes(CInt(4)).ToString("X") + iRanges(CInt(4)).ToString
            GetCommandString = "G0404"
            CorrectString = "G0404="
            finishedflag = SendParameterNew()
            itemcount += CByte(1)
            BWSendMode.ReportProgress(CInt(itemcount))

            CommandText = "S0406=" + iModes(CInt(6)).ToString("X") + iRanges(CInt(6)).ToString
            GetCommandString = "G0406"
            CorrectString = "G0406="
            finishedflag = SendParameterNew()
            itemcount += CByte(1)
            BWSendMode.ReportProgress(CInt(itemcount))


            '*********Average Values************************
            CommandText = "S0500=" + iAvgMode(CInt(0)).ToString
            GetCommandString = "G0500"
            CorrectString = "G0500="
            ' Average for even slot 0, sent to address 00. For models other than 5 that address
            ' already carries odd slot 1.
            finishedflag = SendParameterNew()
            itemcount += CByte(1)
            BWSendMode.ReportProgress(CInt(itemcount))

            CommandText = "S0502=" + iAvgMode(CInt(2)).ToString
            GetCommandString = "G0502"
            CorrectString = "G0502="
            finishedflag = SendParameterNew()
            itemcount += CByte(1)
            BWSendMode.ReportProgress(CInt(itemcount))


            CommandText = "S0504=" + iAvgMode(CInt(4)).ToString
            GetCommandString = "G0504"
            CorrectString = "G0504="
            finishedflag = SendParameterNew()
            itemcount += CByte(1)
            BWSendMode.ReportProgress(CInt(itemcount))

            CommandText = "S0506=" + iAvgMode(CInt(6)).ToString
            GetCommandString = "G0506"
            CorrectString = "G0506="
            finishedflag = SendParameterNew()
            itemcount += CByte(1)
            BWSendMode.ReportProgress(CInt(itemcount))

            '*************Resoultion Values****************
            CommandText = "S0E00=" + iDisplayResolution(CInt(0)).ToString
            GetCommandString = "G0E00"
            CorrectString = "G0E00="
            ' Resolution for even slot 0 at address 00 of group 0E. The remaining three steps
            ' bring itemcount to its final 24.
            finishedflag = SendParameterNew()
            itemcount += CByte(1)
            BWSendMode.ReportProgress(CInt(itemcount))


            CommandText = "S0E02=" + iDisplayResolution(CInt(2)).ToString
            GetCommandString = "G0E02"
            CorrectString = "G0E02="
            finishedflag = SendParameterNew()
            itemcount += CByte(1)
            BWSendMode.ReportProgress(CInt(itemcount))


            CommandText = "S0E04=" + iDisplayResolution(CInt(4)).ToString
            GetCommandString = "G0E04"
            CorrectString = "G0E04="
            finishedflag = SendParameterNew()
            itemcount += CByte(1)
            BWSendMode.ReportProgress(CInt(itemcount))


            CommandText = "S0E06=" + iDisplayResolution(CInt(6)).ToString
            GetCommandString = "G0E06"
            CorrectString = "G0E06="
            finishedflag = SendParameterNew()
            itemcount += CByte(1)
            BWSendMode.ReportProgress(CInt(itemcount))

        End If

    End Sub

End Class
