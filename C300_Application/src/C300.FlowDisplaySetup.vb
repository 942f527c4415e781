' Reads the meter's display settings into form-level fields and starts background jobs that load
' or send the flow display and PID setups. Each query follows the same sequence: set CommandText,
' call GetParameterNew, and if it returns 0, parse sLastString from character 7 onward. Any failed
' query, unparsable reply or out-of-range reply falls back to 0, or to a single space for names.
' Every query adds one to a local counter and reports it through BWSendMode. The click handlers
' share the bLoadingAndSending guard and choose the background job by setting BWID just before
' RunWorkerAsync.
Option Strict Off
Option Explicit On
Imports System
Imports System.ComponentModel

Partial Public Class C300
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region 

    ''' <summary>
    ''' Fills eight display slots, indices 0 to 7, from the queries G4F00 to G4F07, accepting digits
    ''' 0 to 7. It matches the model-5 branch of LoadFlowDisplaySetup but reads no names, backlight
    ''' or error setting, so it reports only 8 progress steps.
    ''' </summary>
    Private Sub LoadDisplayOnMeasurementModel2()
        Dim i As Byte
        Dim ires As Byte
        i = 0

        ' Set before the first query and never cleared in this method.
        DisMeasurementFlag = True
        ' CommandText must be assigned before GetParameterNew, because that call takes no argument
        ' and works from this shared field; the reply is then read from sLastString.
        CommandText = "G4F00"
        ires = GetParameterNew()
        i = i + 1
        ' The counter is a Byte and only ever reaches single digits here, so it cannot overflow.
        BWSendMode.ReportProgress(i)
        If ires = 0 Then
            Try
                ' Mid is 1-based, so this takes the single seventh character; for example, a reply
                ' whose seventh character is "5" stores 5. A reply shorter than seven characters
                ' gives an empty string, and Convert.ToByte then throws, which the Catch turns
                ' into 0.
                iDisplayOnMeasurement(0) = Convert.ToByte(Mid(sLastString, 7, 1))

                ' An in-range digit that is too large, such as "9", is rejected here and reset to
                ' 0 by the Catch below, so the slot always holds 0 to 7 afterwards.
                If iDisplayOnMeasurement(0) < 0 Or iDisplayOnMeasurement(0) > 7 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iDisplayOnMeasurement(0) = 0
            End Try
        Else
            ' A non-zero result from GetParameterNew means the reply is not used at all, and the
            ' slot defaults to 0.
            iDisplayOnMeasurement(0) = 0
        End If

        CommandText = "G4F01"
        ires = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If ires = 0 Then
            Try
                iDisplayOnMeasurement(1) = Convert.ToByte(Mid(sLastString, 7, 1))

                If iDisplayOnMeasurement(1) < 0 Or iDisplayOnMeasurement(1) > 7 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iDisplayOnMeasurement(1) = 0
            End Try
        Else
            iDisplayOnMeasurement(1) = 0
        End If

        CommandText = "G4F02"
        ires = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If ires = 0 Then
            Try
                iDisplayOnMeasurement(2) = Convert.ToByte(Mid(sLastString, 7, 1))

                If iDisplayOnMeasurement(2) < 0 Or iDisplayOnMeasurement(2) > 7 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iDisplayOnMeasurement(2) = 0
            End Try
        Else
            iDisplayOnMeasurement(2) = 0
        End If
        CommandText = "G4F03"
        ires = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If ires = 0 Then
            Try
                iDisplayOnMeasurement(3) = Convert.ToByte(Mid(sLastString, 7, 1))

                If iDisplayOnMeasurement(3) < 0 Or iDisplayOnMeasurement(3) > 7 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iDisplayOnMeasurement(3) = 0
            End Try
        Else
            iDisplayOnMeasurement(3) = 0
        End If

        CommandText = "G4F04"
        ires = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If ires = 0 Then
            Try
                iDisplayOnMeasurement(4) = Convert.ToByte(Mid(sLastString, 7, 1))

                If iDisplayOnMeasurement(4) < 0 Or iDisplayOnMeasurement(4) > 7 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iDisplayOnMeasurement(4) = 0
            End Try
        Else
            iDisplayOnMeasurement(4) = 0
        End If

        CommandText = "G4F05"
        ires = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If ires = 0 Then
            Try
                iDisplayOnMeasurement(5) = Convert.ToByte(Mid(sLastString, 7, 1))

                If iDisplayOnMeasurement(5) < 0 Or iDisplayOnMeasurement(5) > 7 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iDisplayOnMeasurement(5) = 0
            End Try
        Else
            iDisplayOnMeasurement(5) = 0
        End If
        CommandText = "G4F06"
        ires = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If ires = 0 Then
            Try
                iDisplayOnMeasurement(6) = Convert.ToByte(Mid(sLastString, 7, 1))

                If iDisplayOnMeasurement(6) < 0 Or iDisplayOnMeasurement(6) > 7 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iDisplayOnMeasurement(6) = 0
            End Try
        Else
            iDisplayOnMeasurement(6) = 0
        End If

        CommandText = "G4F07"
        ires = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If ires = 0 Then
            Try
                iDisplayOnMeasurement(7) = Convert.ToByte(Mid(sLastString, 7, 1))

                If iDisplayOnMeasurement(7) < 0 Or iDisplayOnMeasurement(7) > 7 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iDisplayOnMeasurement(7) = 0
            End Try
        Else
            iDisplayOnMeasurement(7) = 0
        End If

    End Sub

    ''' <summary>
    ''' Four-slot variant covering indices 0 to 3, with values limited to 0 to 3. Slots 4 to 7 of
    ''' iDisplayOnMeasurement are left as they were, so stale values from an earlier eight-slot load
    ''' can remain.
    ''' </summary>
    Private Sub LoadDisplayOnMeasurementModel1()
        Dim i As Byte
        Dim ires As Byte
        i = 0
        DisMeasurementFlag = True
        CommandText = "G4F00"
        ires = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If ires = 0 Then
            Try
                iDisplayOnMeasurement(0) = Convert.ToByte(Mid(sLastString, 7, 1))

                ' The bound is 3 here instead of 7, so a reply of "5" that the eight-slot loader
                ' would keep is reset to 0.
                If iDisplayOnMeasurement(0) < 0 Or iDisplayOnMeasurement(0) > 3 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iDisplayOnMeasurement(0) = 0
            End Try
        Else
            iDisplayOnMeasurement(0) = 0
        End If

        CommandText = "G4F01"
        ires = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If ires = 0 Then
            Try
                iDisplayOnMeasurement(1) = Convert.ToByte(Mid(sLastString, 7, 1))

                If iDisplayOnMeasurement(1) < 0 Or iDisplayOnMeasurement(1) > 3 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iDisplayOnMeasurement(1) = 0
            End Try
        Else
            iDisplayOnMeasurement(1) = 0
        End If

        CommandText = "G4F02"
        ires = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If ires = 0 Then
            Try
                iDisplayOnMeasurement(2) = Convert.ToByte(Mid(sLastString, 7, 1))

                If iDisplayOnMeasurement(2) < 0 Or iDisplayOnMeasurement(2) > 3 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iDisplayOnMeasurement(2) = 0
            End Try
        Else
            iDisplayOnMeasurement(2) = 0
        End If

        CommandText = "G4F03"
        ires = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If ires = 0 Then
            Try
                iDisplayOnMeasurement(3) = Convert.ToByte(Mid(sLastString, 7, 1))

                If iDisplayOnMeasurement(3) < 0 Or iDisplayOnMeasurement(3) > 3 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iDisplayOnMeasurement(3) = 0
            End Try
        Else
            iDisplayOnMeasurement(3) = 0
        End If

    End Sub
    ''' <summary>
    ''' Full load of the flow display setup: the measurement slots, the line names, the backlight
    ''' and the error display setting. With iMeterModelNumber = 5 it makes 8 + 4 + 2 = 14 queries
    ''' and progress reports; any other model makes 4 + 2 + 2 = 8.
    ''' </summary>
    Private Sub LoadFlowDisplaySetup()
        Dim i As Byte
        Dim ires As Byte
        i = 0
        DisMeasurementFlag = True
        ' Model 5 takes the eight-slot path with values 0 to 7. Every other model number takes the
        ' four-slot path with values 0 to 3, the same rules as LoadDisplayOnMeasurementModel2 and
        ' LoadDisplayOnMeasurementModel1.
        If iMeterModelNumber = 5 Then
            CommandText = "G4F00"
            ires = GetParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)
            If ires = 0 Then
                Try
                    iDisplayOnMeasurement(0) = Convert.ToByte(Mid(sLastString, 7, 1))

                    If iDisplayOnMeasurement(0) < 0 Or iDisplayOnMeasurement(0) > 7 Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iDisplayOnMeasurement(0) = 0
                End Try
            Else
                iDisplayOnMeasurement(0) = 0
            End If

            CommandText = "G4F01"
            ires = GetParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)
            If ires = 0 Then
                Try
                    iDisplayOnMeasurement(1) = Convert.ToByte(Mid(sLastString, 7, 1))

                    If iDisplayOnMeasurement(1) < 0 Or iDisplayOnMeasurement(1) > 7 Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iDisplayOnMeasurement(1) = 0
                End Try
            Else
                iDisplayOnMeasurement(1) = 0
            End If

            CommandText = "G4F02"
            ires = GetParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)
            If ires = 0 Then
                Try
                    iDisplayOnMeasurement(2) = Convert.ToByte(Mid(sLastString, 7, 1))

                    If iDisplayOnMeasurement(2) < 0 Or iDisplayOnMeasurement(2) > 7 Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iDisplayOnMeasurement(2) = 0
                End Try
            Else
                iDisplayOnMeasurement(2) = 0
            End If
            CommandText = "G4F03"
            ires = GetParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)
            If ires = 0 Then
                Try
                    iDisplayOnMeasurement(3) = Convert.ToByte(Mid(sLastString, 7, 1))

                    If iDisplayOnMeasurement(3) < 0 Or iDisplayOnMeasurement(3) > 7 Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iDisplayOnMeasurement(3) = 0
                End Try
            Else
                iDisplayOnMeasurement(3) = 0
            End If

            CommandText = "G4F04"
            ires = GetParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)
            If ires = 0 Then
                Try
                    iDisplayOnMeasurement(4) = Convert.ToByte(Mid(sLastString, 7, 1))

                    If iDisplayOnMeasurement(4) < 0 Or iDisplayOnMeasurement(4) > 7 Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iDisplayOnMeasurement(4) = 0
                End Try
            Else
                iDisplayOnMeasurement(4) = 0
            End If

            CommandText = "G4F05"
            ires = GetParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)
            If ires = 0 Then
                Try
                    iDisplayOnMeasurement(5) = Convert.ToByte(Mid(sLastString, 7, 1))

                    If iDisplayOnMeasurement(5) < 0 Or iDisplayOnMeasurement(5) > 7 Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iDisplayOnMeasurement(5) = 0
                End Try
            Else
                iDisplayOnMeasurement(5) = 0
            End If

            CommandText = "G4F06"
            ires = GetParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)
            If ires = 0 Then
                Try
                    iDisplayOnMeasurement(6) = Convert.ToByte(Mid(sLastString, 7, 1))

                    If iDisplayOnMeasurement(6) < 0 Or iDisplayOnMeasurement(6) > 7 Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iDisplayOnMeasurement(6) = 0
                End Try
            Else
                iDisplayOnMeasurement(6) = 0
            End If

            CommandText = "G4F07"
            ires = GetParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)
            If ires = 0 Then
                Try
                    iDisplayOnMeasurement(7) = Convert.ToByte(Mid(sLastString, 7, 1))

                    If iDisplayOnMeasurement(7) < 0 Or iDisplayOnMeasurement(7) > 7 Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iDisplayOnMeasurement(7) = 0
                End Try
            Else
                iDisplayOnMeasurement(7) = 0
            End If

        Else

            ' Non-model-5 branch; only slots 0 to 3 are refreshed.
            CommandText = "G4F00"
            ires = GetParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)
            If ires = 0 Then
                Try
                    iDisplayOnMeasurement(0) = Convert.ToByte(Mid(sLastString, 7, 1))

                    If iDisplayOnMeasurement(0) < 0 Or iDisplayOnMeasurement(0) > 3 Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iDisplayOnMeasurement(0) = 0
                End Try
            Else
                iDisplayOnMeasurement(0) = 0
            End If

            CommandText = "G4F01"
            ires = GetParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)
            If ires = 0 Then
                Try
                    iDisplayOnMeasurement(1) = Convert.ToByte(Mid(sLastString, 7, 1))

                    If iDisplayOnMeasurement(1) < 0 Or iDisplayOnMeasurement(1) > 3 Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iDisplayOnMeasurement(1) = 0
                End Try
            Else
                iDisplayOnMeasurement(1) = 0
            End If

            CommandText = "G4F02"
            ires = GetParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)
            If ires = 0 Then
                Try
                    iDisplayOnMeasurement(2) = Convert.ToByte(Mid(sLastString, 7, 1))

                    If iDisplayOnMeasurement(2) < 0 Or iDisplayOnMeasurement(2) > 3 Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iDisplayOnMeasurement(2) = 0
                End Try
            Else
                iDisplayOnMeasurement(2) = 0
            End If

            CommandText = "G4F03"
            ires = GetParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)
            If ires = 0 Then
                Try
                    iDisplayOnMeasurement(3) = Convert.ToByte(Mid(sLastString, 7, 1))

                    If iDisplayOnMeasurement(3) < 0 Or iDisplayOnMeasurement(3) > 3 Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iDisplayOnMeasurement(3) = 0
                End Try
            Else
                iDisplayOnMeasurement(3) = 0
            End If

        End If


        ' Name queries take up to four characters starting at position 7. A shorter reply gives a
        ' shorter name, and a failed query stores a single space, not an empty string.
        CommandText = "G5200"
        ires = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If ires = 0 Then
            sName = Mid(sLastString, 7, 4)
        Else
            sName = " "
        End If
        CommandText = "G5201"
        ires = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If ires = 0 Then
            sName_1 = Mid(sLastString, 7, 4)
        Else
            sName_1 = " "
        End If
        ' Only model 5 queries the third and fourth names, so for other models sName_2 and sName_3
        ' keep whatever they held before.
        If iMeterModelNumber = 5 Then
            CommandText = "G5202"
            ires = GetParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)
            If ires = 0 Then
                sName_2 = Mid(sLastString, 7, 4)
            Else
                sName_2 = " "
            End If
            CommandText = "G5203"
            ires = GetParameterNew()
            i = i + 1
            BWSendMode.ReportProgress(i)
            If ires = 0 Then
                sName_3 = Mid(sLastString, 7, 4)
            Else
                sName_3 = " "
            End If
        End If


        ' The backlight reply is parsed as a number from a four-character slice rather than a
        ' single digit; Convert.ToByte tolerates surrounding whitespace, so "2   " gives 2.
        CommandText = "G5100"
        ires = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If ires = 0 Then
            Try
                iBackLihgt = Convert.ToByte(Mid(sLastString, 7, 4))

                ' The backlight is limited to 0 to 2; a value such as "0003" parses but is
                ' rejected here and becomes 0, as does a non-numeric or negative slice.
                If iBackLihgt < 0 Or iBackLihgt > 2 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iBackLihgt = 0
            End Try
        Else
            iBackLihgt = 0
        End If
        CommandText = "G5000"
        ires = GetParameterNew()
        i = i + 1
        BWSendMode.ReportProgress(i)
        If ires = 0 Then
            Try
                ' The same four-character parse as the backlight, but only 0 or 1 is accepted, and
                ' anything else falls back to 0.
                iErrorDisplay = Convert.ToByte(Mid(sLastString, 7, 4))

                If iErrorDisplay < 0 Or iErrorDisplay > 1 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iErrorDisplay = 0
            End Try
        Else
            iErrorDisplay = 0
        End If
    End Sub


    ''' <summary>
    ''' Starts background job 37 to send the flow display setup, using the same guard and
    ''' progress-bar pattern as the other handlers here.
    ''' </summary>
    Private Sub fdisplaysend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fdisplaysend.Click
        ' Both guards exit silently: no device means there is nothing to talk to, and a set
        ' bLoadingAndSending means another load or send already owns the worker. RunWorkerAsync
        ' would throw if the worker were still busy.
        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending = True Then Exit Sub
        ' Claimed before any other work so that a second click during this handler or the job is
        ' ignored; this handler never clears it.
        bLoadingAndSending = True
		fdisplaysend.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
		' Runs on the UI thread before the worker starts, so anything it prepares is in place when
		' the job begins.
		CheckFlowDisplaySetupData()
		NewProgressBar.Visible = True
		NewProgressBar.Value = 0
		' The bar maximum depends on the model: 10 for model 4 and 14 for every other model.
		If iMeterModelNumber = 4 Then
			NewProgressBar.Maximum = 10
		Else
			NewProgressBar.Maximum = 14
		End If
		' BWID is a shared field selecting the job, so it must be assigned before RunWorkerAsync.
		BWID = 37
		BWSendMode.RunWorkerAsync()
		StatusBarPanel1.Text = "Send Flow Display Setup"
	End Sub

	''' <summary>
	''' Clears the flow display controls and starts background job 32 to read the setup from the
	''' meter.
	''' </summary>
	Private Sub fdisplayget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fdisplayget.Click
        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending = True Then Exit Sub
		fdisplayget.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
		bLoadingAndSending = True
		' Controls are blanked before the read begins, so a failed or partial read leaves empty
		' fields rather than the previous meter's values.
		ClearFlowDisplayControl()
		NewProgressBar.Visible = True
		NewProgressBar.Value = 0
		BWID = 32
		' Setting the bar maximum after starting the worker is still in time. Progress events
		' reach the UI thread, which is busy in this handler until it returns.
		BWSendMode.RunWorkerAsync()
		StatusBarPanel1.Text = "Get Display Setup"
		If iMeterModelNumber = 4 Then
			NewProgressBar.Maximum = 10
		Else
			NewProgressBar.Maximum = 14
		End If
	End Sub
	''' <summary>
	''' Resets every flow display control to an empty state. For the combo boxes, SelectedIndex = -1
	''' removes the selection, and clearing Text also removes any typed entry the list does not
	''' contain.
	''' </summary>
	Private Sub ClearFlowDisplayControl()
		fline1s.SelectedIndex = - (1)
		fline1s.Text = ""
		fline2s.SelectedIndex = - (1)
		fline2s.Text = ""
		fline3s.SelectedIndex = - (1)
		fline3s.Text = ""
		fline4s.SelectedIndex = - (1)
		fline4s.Text = ""
		
		fline1p.SelectedIndex = - (1)
		fline1p.Text = ""
		fline2p.SelectedIndex = - (1)
		fline2p.Text = ""
		fline3p.SelectedIndex = - (1)
		fline3p.Text = ""
		fline4p.SelectedIndex = - (1)
		fline4p.Text = ""
		
		' The name fields are text boxes, so only their Text is cleared.
		fname1.Text = ""
		fname2.Text = ""
		fname3.Text = ""
		fname4.Text = ""
		
		' Backlight and error display are reset by index only, with no Text clear.
		fbacklight.SelectedIndex = - (1)
		ferrordisplay.SelectedIndex = - (1)
	End Sub

	''' <summary>
	''' chapht is usable only while chaphmt is itself enabled and its second entry (index 1) is
	''' chosen. Any other index, or -1 for no selection, disables it.
	''' </summary>
	Private Sub chaphmt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chaphmt.SelectedIndexChanged
		If chaphmt.SelectedIndex = 1 AndAlso chaphmt.Enabled = True Then
			chapht.Enabled = True
		Else
			
			' Because this runs only on a selection change, enabling or disabling chaphmt later
			' does not re-evaluate chapht by itself.
			chapht.Enabled = False
			
		End If
	End Sub
	
	''' <summary>
	''' Same dependency as the handler above, linking chbphmt and chbpht.
	''' </summary>
	Private Sub chbphmt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbphmt.SelectedIndexChanged
		If chbphmt.SelectedIndex = 1 AndAlso chbphmt.Enabled = True Then
			chbpht.Enabled = True
		Else
			
			chbpht.Enabled = False
		End If
	End Sub


	
	''' <summary>
	''' Starts background job 24 to send the PID setup, with the bar sized for 21 progress steps.
	''' </summary>
	Private Sub pidsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pidsend.Click
		
		If MyDeviceDetected = False Then Exit Sub
		If bLoadingAndSending = True Then Exit Sub
		bLoadingAndSending = True
		pidsend.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
		' Forces an immediate repaint so the button's new color shows before CheckPIDSetupData
		' runs and blocks the UI thread.
		Me.Update()
		
		CheckPIDSetupData()
		
		NewProgressBar.Visible = True
		NewProgressBar.Maximum = 21
		NewProgressBar.Value = 0
		
		BWID = 24
		
		
		BWSendMode.RunWorkerAsync()
		
		
		StatusBarPanel1.Text = "Send PID Setup"
		
	End Sub
	
	''' <summary>
	''' Clears the PID controls and starts background job 25 to read the PID setup, with the bar
	''' sized for 21 steps.
	''' </summary>
	Private Sub pidget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pidget.Click
		
		' Unlike the other handlers, this also checks the worker directly. If it is still busy,
		' RunWorkerAsync would throw InvalidOperationException.
		If BWSendMode.IsBusy = True Then Exit Sub
		If MyDeviceDetected = False Then Exit Sub
		If bLoadingAndSending = True Then Exit Sub
		
		pidget.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
		
		bLoadingAndSending = True
		ClearPIDControl()
		NewProgressBar.Visible = True
		NewProgressBar.Maximum = 21
		NewProgressBar.Value = 0
		BWID = 25
		BWSendMode.RunWorkerAsync()
		
		StatusBarPanel1.Text = "Get PID Setup"
	End Sub

End Class
