' Checks and normalises the PID controller settings entered on the form, and reads the same
' settings back from the meter through a sequence of request commands. CheckPIDSetupData copies
' each combo box index and text box number into shared PID fields. It substitutes a default for
' any empty selection or unparsable text, and writes the cleaned value back to the control.
' BWLoadPIDSetup sends fixed "G" commands one after another through GetParameterNew and parses
' sLastString after each into those same fields, reporting a rising step count through BWSendMode.
' Both methods write the same fields, so whichever runs last decides the values other code sees.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System
Imports System.IO.Ports
Partial Public Class C300
	Inherits System.Windows.Forms.Form
	'Variable for PID Selection

	Private Sub CheckPIDSetupData()
		' SelectedIndex is -1 when nothing is chosen. Forcing index 0 also changes the visible
		' selection, so the form and the stored field agree.
		If autoormanual.SelectedIndex < 0 Then
			autoormanual.SelectedIndex = 0
		End If
		iPIDAutoOrManual = autoormanual.SelectedIndex
		'Auto or Manual

		If piddisplay.SelectedIndex < 0 Then
			piddisplay.SelectedIndex = 0
		End If
		iPIDDisplay = piddisplay.SelectedIndex
		'EHO/EHC

		If pidsig.SelectedIndex < 0 Then
			pidsig.SelectedIndex = 0
		End If
		' The first list entry maps to a model-dependent code: 8 when iMeterModelNumber is 5,
		' otherwise 4. Every other entry is shifted down by one, so index 1 gives 0 and index 3
		' gives 2. These are the codes BWLoadPIDSetup accepts (0 to 8) when reading back.
		If (iMeterModelNumber = 5) AndAlso (pidsig.SelectedIndex = 0) Then
			iPIDSig = 8
		ElseIf (iMeterModelNumber <> 5) AndAlso (pidsig.SelectedIndex = 0) Then
			iPIDSig = 4
		Else
			iPIDSig = pidsig.SelectedIndex - 1
		End If
		'PID input source

		If pidgain.Text = "" Then pidgain.Text = "0.0"
		Try
			dPIDGain = Convert.ToDouble(pidgain.Text)
		Catch ex As Exception
			dPIDGain = 0
		End Try
		' The parsed number is written back with four decimals, for example "2.5" becomes
		' "2.5000", so the box shows exactly what was stored.
		pidgain.Text = dPIDGain.ToString("f4")
		'gain

		If pidtr.Text = "" Then pidtr.Text = "0.0"
		Try
			dPIDTr = Convert.ToDouble(pidtr.Text)
		Catch ex As Exception
			dPIDTr = 0
		End Try
		pidtr.Text = dPIDTr.ToString("f4")

		If pidtd.Text = "" Then pidtd.Text = "0.0"
		Try
			dPIDTd = Convert.ToDouble(pidtd.Text)
		Catch ex As Exception
			dPIDTd = 0
		End Try

		pidtd.Text = dPIDTd.ToString("f4")

		' Unlike the other lists, the unit list defaults to index 2 rather than 0.
		If pidspunit.SelectedIndex < 0 Then
			pidspunit.SelectedIndex = 2
		End If
		Try
			iPIDUnit = pidspunit.SelectedIndex
		Catch ex As Exception
			iPIDUnit = 2
		End Try

		If pidspvalue.Text = "" Then pidspvalue.Text = "0.0"
		Try
			dPIDSPValue = Convert.ToDouble(pidspvalue.Text)
		Catch ex As Exception
			dPIDSPValue = 0
		End Try
		pidspvalue.Text = dPIDSPValue.ToString("f4")
		'Setpoint

		If piddeadband.Text = "" Then piddeadband.Text = "0.0"
		Try
			dPIDDeadBand = Convert.ToDouble(piddeadband.Text)
		Catch ex As Exception
			dPIDDeadBand = 0
		End Try
		piddeadband.Text = dPIDDeadBand.ToString("f4")
		'deadband;

		If pidproplow.Text = "" Then pidproplow.Text = "0.0"
		Try
			dPIDPorgLow = Convert.ToDouble(pidproplow.Text)
		Catch ex As Exception
			dPIDPorgLow = 0
		End Try
		pidproplow.Text = dPIDPorgLow.ToString("f4")
		'pidprogch1low;

		If pidprophigh.Text = "" Then pidprophigh.Text = "0.0"
		Try
			dPIDPorgHigh = Convert.ToDouble(pidprophigh.Text)
		Catch ex As Exception
			dPIDPorgHigh = 0
		End Try
		pidprophigh.Text = dPIDPorgHigh.ToString("f4")
		'pidprogch1high;

		If pidconerlowx.Text = "" Then pidconerlowx.Text = "0.0"
		Try
			dPIDCornerLowx = Convert.ToDouble(pidconerlowx.Text)
		Catch ex As Exception
			dPIDCornerLowx = 0
		End Try
		pidconerlowx.Text = dPIDCornerLowx.ToString("f4")
		'pidconer1lowx;

		If pidconerlowy.Text = "" Then pidconerlowy.Text = "0.0"
		Try
			dPIDCornerLowy = Convert.ToDouble(pidconerlowy.Text)
		Catch ex As Exception
			dPIDCornerLowy = 0
		End Try
		pidconerlowy.Text = dPIDCornerLowy.ToString("f4")
		'pidconer1lowy;

		If pidconerhighx.Text = "" Then pidconerhighx.Text = "0.0"
		Try
			dPIDCornerHighx = Convert.ToDouble(pidconerhighx.Text)
		Catch ex As Exception
			dPIDCornerHighx = 0
		End Try
		pidconerhighx.Text = dPIDCornerHighx.ToString("f4")
		'pidconer1highx;

		If pidconerhighy.Text = "" Then pidconerhighy.Text = "0.0"
		Try
			dPIDCornerHighy = Convert.ToDouble(pidconerhighy.Text)
		Catch ex As Exception
			dPIDCornerHighy = 0
		End Try
		pidconerhighy.Text = dPIDCornerHighy.ToString("f4")
		'pidconer1highy;

		If pidmode.SelectedIndex < 0 Then pidmode.SelectedIndex = 0
		iPIDMode = pidmode.SelectedIndex
		'pidmode 0 relayer 1 analog 2 time propotion

		If relaymode.SelectedIndex < 0 Then relaymode.SelectedIndex = 0
		iPIDRelayMode = relaymode.SelectedIndex
		'relay mode

		If iPIDMode = 0 AndAlso iPIDRelayMode = 1 Then
			Select Case firstrelay.SelectedIndex
				Case 0  'none
					iPIDFirstRelay = 0
				Case 1  'off low alarm
					iPIDFirstRelay = 3 'off high alarm
			End Select
			Select Case secondrelay.SelectedIndex
				Case 0  'none
					iPIDSecondRelay = 0
				Case 1  'on low alarm
					iPIDSecondRelay = 4 'on hight alarm
			End Select
		Else
			' In every other combination, first relay indexes 0, 1, 2 become codes 0, 1, 3, and
			' second relay indexes 0, 1, 2 become 0, 2, 4. Indexes outside these also leave the
			' field unchanged.
			Select Case firstrelay.SelectedIndex
				Case 0  'none
					iPIDFirstRelay = 0
				Case 1  'on/off pid controller
					iPIDFirstRelay = 1
				Case 2 'On-off pid Alarms
					iPIDFirstRelay = 3
			End Select
			Select Case secondrelay.SelectedIndex
				Case 0  'none
					iPIDSecondRelay = 0
				Case 1  'switch back differential
					iPIDSecondRelay = 2
				Case 2 'time pulsing differential
					iPIDSecondRelay = 4
			End Select
		End If
		'first/second relay

		If firstaout.SelectedIndex < 0 Then firstaout.SelectedIndex = 0
		' Analog output selections are stored as raw indexes with no code translation.
		iPIDFirstAout = firstaout.SelectedIndex
		'first Aout

		If secondaout.SelectedIndex < 0 Then secondaout.SelectedIndex = 0
		iPIDSecondAout = secondaout.SelectedIndex
		'second Aout

		If pulselength.Text = "" Then pulselength.Text = "0"
		' Convert.ToInt16 accepts only whole numbers from -32768 to 32767. Text like "1.5" or
		' "40000" falls back to 0.
		Try
			iPIDPulseLength = Convert.ToInt16(pulselength.Text)
		Catch ex As Exception
			iPIDPulseLength = 0
		End Try
		pulselength.Text = iPIDPulseLength.ToString
		'pulse length

		If pulsefrequency.Text = "" Then pulsefrequency.Text = "0"
		Try
			iPIDPulseFrequency = Convert.ToInt16(pulsefrequency.Text)
		Catch ex As Exception
			iPIDPulseFrequency = 0
		End Try
		pulsefrequency.Text = iPIDPulseFrequency.ToString
		'pulse frequency

		If pidrelayHold.SelectedIndex < 0 Then
			pidrelayHold.SelectedIndex = 0
		End If
		iPIDRelayHold = pidrelayHold.SelectedIndex
		'relay hold

		If pidaHold.SelectedIndex < 0 Then pidaHold.SelectedIndex = 0
		iPIDAoutHold = pidaHold.SelectedIndex
		'analog hold
	End Sub

	''' <summary>
	''' Reads every PID setting from the meter, one command per setting. Each step follows the same
	''' pattern: set CommandText, call GetParameterNew, report progress, then parse sLastString only
	''' if the call returned 0. A nonzero result, or a reply that fails parsing or range checks,
	''' stores 0.
	''' </summary>
	Private Sub BWLoadPIDSetup()
		' Counts the commands sent, 20 in total, or 21 when the relay mode command is also sent.
		Dim iProgressCount As Byte = 0
		CommandText = "G1100"
		Dim iCom As Byte
		iCom = GetParameterNew()

		iProgressCount = iProgressCount + 1
		BWSendMode.ReportProgress(iProgressCount)
		If iCom = 0 Then
			Try
				' Mid is 1-based, so this reads the single seventh character of the reply. A reply
				' shorter than seven characters yields an empty string, which Convert.ToByte
				' rejects, giving 0.
				iSpSignal(0) = Convert.ToByte(Mid(sLastString, 7, 1))
				' Throwing on an out-of-range digit sends it through the same Catch fallback as a
				' malformed one. For example, a digit 7 here becomes 0.
				If (iSpSignal(0) < 0) Or (iSpSignal(0) > 4) Then Throw New Exception
			Catch ex As Exception
				iSpSignal(0) = 0
			End Try
		Else
			iSpSignal(0) = 0
		End If

		CommandText = "G7400"
		iCom = GetParameterNew()

		iProgressCount = iProgressCount + 1
		BWSendMode.ReportProgress(iProgressCount)
		If iCom = 0 Then
			Try
				iPIDAutoOrManual = Convert.ToByte(Mid(sLastString, 7, 1))
				If (iPIDAutoOrManual < 0) Or (iPIDAutoOrManual > 1) Then Throw New Exception
			Catch ex As Exception
				iPIDAutoOrManual = 0
			End Try
		Else
			iPIDAutoOrManual = 0
		End If

		CommandText = "G7500"
		iCom = GetParameterNew()

		iProgressCount = iProgressCount + 1
		BWSendMode.ReportProgress(iProgressCount)
		If iCom = 0 Then
			Try
				iPIDDisplay = Convert.ToByte(Mid(sLastString, 7, 1))
				If (iPIDDisplay < 0) Or (iPIDDisplay > 1) Then Throw New Exception
			Catch ex As Exception
				iPIDDisplay = 0
			End Try
		Else
			iPIDDisplay = 0
		End If

		CommandText = "G5400"
		iCom = GetParameterNew()

		iProgressCount = iProgressCount + 1
		BWSendMode.ReportProgress(iProgressCount)
		If iCom = 0 Then
			Try
				' The accepted range 0 to 8 covers the codes 4 and 8 that CheckPIDSetupData
				' produces for the first input source entry.
				iPIDSig = Convert.ToByte(Mid(sLastString, 7, 1))
				If (iPIDSig < 0) Or (iPIDSig > 8) Then Throw New Exception
			Catch ex As Exception
				iPIDSig = 0
			End Try
		Else
			iPIDSig = 0
		End If

		CommandText = "G5500"
		iCom = GetParameterNew()

		iProgressCount = iProgressCount + 1
		BWSendMode.ReportProgress(iProgressCount)
		If iCom = 0 Then
			Try
				dPIDGain = ConvertStringToDouble(sLastString)
			Catch ex As Exception
				dPIDGain = 0
			End Try
		Else
			dPIDGain = 0
		End If

		CommandText = "G5600"
		iCom = GetParameterNew()

		iProgressCount = iProgressCount + 1
		BWSendMode.ReportProgress(iProgressCount)
		If iCom = 0 Then
			Try
				dPIDTr = ConvertStringToDouble(sLastString)
			Catch ex As Exception
				dPIDTr = 0
			End Try
		Else
			dPIDTr = 0
		End If

		CommandText = "G5700"
		iCom = GetParameterNew()

		iProgressCount = iProgressCount + 1
		BWSendMode.ReportProgress(iProgressCount)
		If iCom = 0 Then
			Try
				dPIDTd = ConvertStringToDouble(sLastString)
			Catch ex As Exception
				dPIDTd = 0
			End Try
		Else
			dPIDTd = 0
		End If

		CommandText = "G5800"
		iCom = GetParameterNew()

		iProgressCount = iProgressCount + 1
		BWSendMode.ReportProgress(iProgressCount)
		If iCom = 0 Then
			' Unlike its neighbours, this block has no Try, so an exception from these calls
			' leaves the method without reading the remaining settings.
			dPIDSPValue = ConvertStringToDouble(sLastString)
			iPIDUnit = BWCheckUnitForSPValue(sLastString)
			' The raw reading is divided by the factor for the unit found in the reply. For
			' example, a value of 100 with a factor of 10 stores 10.
			dPIDSPValue = dPIDSPValue / unitValue(iPIDUnit)
		Else
			dPIDSPValue = 0
		End If

		CommandText = "G5900"
		iCom = GetParameterNew()

		iProgressCount = iProgressCount + 1
		BWSendMode.ReportProgress(iProgressCount)
		If iCom = 0 Then
			Try
				dPIDDeadBand = ConvertStringToDouble(sLastString)
			Catch ex As Exception
				dPIDDeadBand = 0
			End Try
		Else
			dPIDDeadBand = 0
		End If

		CommandText = "G5A00"
		iCom = GetParameterNew()

		iProgressCount = iProgressCount + 1
		BWSendMode.ReportProgress(iProgressCount)
		If iCom = 0 Then
			Try
				dPIDPorgLow = ConvertStringToDouble(sLastString)
			Catch ex As Exception
				dPIDPorgLow = 0
			End Try
		Else
			dPIDPorgLow = 0
		End If

		CommandText = "G5B00"
		iCom = GetParameterNew()

		iProgressCount = iProgressCount + 1
		BWSendMode.ReportProgress(iProgressCount)
		If iCom = 0 Then
			Try
				dPIDPorgHigh = ConvertStringToDouble(sLastString)
			Catch ex As Exception
				dPIDPorgHigh = 0
			End Try
		Else
			dPIDPorgHigh = 0
		End If

		CommandText = "G5C00"
		iCom = GetParameterNew()

		iProgressCount = iProgressCount + 1
		BWSendMode.ReportProgress(iProgressCount)
		If iCom = 0 Then
			Try
				dPIDCornerLowx = ConvertStringToDouble(sLastString)
			Catch ex As Exception
				dPIDCornerLowx = 0
			End Try
		Else
			dPIDCornerLowx = 0
		End If

		CommandText = "G5D00"
		iCom = GetParameterNew()

		iProgressCount = iProgressCount + 1
		BWSendMode.ReportProgress(iProgressCount)
		If iCom = 0 Then
			Try
				dPIDCornerLowy = ConvertStringToDouble(sLastString)
			Catch ex As Exception
				dPIDCornerLowy = 0
			End Try
		Else
			dPIDCornerLowy = 0
		End If

		CommandText = "G5E00"
		iCom = GetParameterNew()

		iProgressCount = iProgressCount + 1
		BWSendMode.ReportProgress(iProgressCount)
		If iCom = 0 Then
			Try
				dPIDCornerHighx = ConvertStringToDouble(sLastString)
			Catch ex As Exception
				dPIDCornerHighx = 0
			End Try
		Else
			dPIDCornerHighx = 0
		End If

		CommandText = "G5F00"
		iCom = GetParameterNew()

		iProgressCount = iProgressCount + 1
		BWSendMode.ReportProgress(iProgressCount)
		If iCom = 0 Then
			Try
				dPIDCornerHighy = ConvertStringToDouble(sLastString)
			Catch ex As Exception
				dPIDCornerHighy = 0
			End Try
		Else
			dPIDCornerHighy = 0
		End If

		CommandText = "G6000"
		iCom = GetParameterNew()

		iProgressCount = iProgressCount + 1
		BWSendMode.ReportProgress(iProgressCount)
		If iCom = 0 Then
			Try
				' The G6000 reply packs three digits: character 7 is the mode, 8 the first output
				' and 9 the second. Each has its own Try, so one bad digit resets only its own
				' fields.
				iPIDMode = Convert.ToByte(Mid(sLastString, 7, 1))
			Catch ex As Exception
				iPIDMode = 0
			End Try
			Try
				iPIDFirstRelay = Convert.ToByte(Mid(sLastString, 8, 1))
				' The reply does not separate relay and analog assignments, so the same digit
				' fills both the relay and Aout fields.
				iPIDFirstAout = iPIDFirstRelay
			Catch ex As Exception
				iPIDFirstRelay = 0
				iPIDFirstAout = 0
			End Try
			Try
				iPIDSecondRelay = Convert.ToByte(Mid(sLastString, 9, 1))
				iPIDSecondAout = iPIDSecondRelay
			Catch ex As Exception
				iPIDSecondRelay = 0
				iPIDSecondAout = 0
			End Try
		Else
			iPIDMode = 0
			iPIDFirstRelay = 0
			iPIDFirstAout = 0
			iPIDSecondRelay = 0
			iPIDSecondAout = 0
		End If

		' iPIDMode must already be parsed from G6000 above. The relay mode command is only sent in
		' relay mode; otherwise iPIDRelayMode keeps whatever value it had.
		If iPIDMode = 0 Then 'relay
			CommandText = "G6100"
			iCom = GetParameterNew()

			iProgressCount = iProgressCount + 1
			BWSendMode.ReportProgress(iProgressCount)
			If iCom = 0 Then
				Try
					iPIDRelayMode = Convert.ToByte(Mid(sLastString, 7, 1))
					If (iPIDRelayMode < 0) Or (iPIDRelayMode > 1) Then Throw New Exception
				Catch ex As Exception
					iPIDRelayMode = 0
				End Try
			Else
				iPIDRelayMode = 0
			End If
		End If

		CommandText = "G8300"
		iCom = GetParameterNew()

		iProgressCount = iProgressCount + 1
		BWSendMode.ReportProgress(iProgressCount)
		If iCom = 0 Then
			Try
				iPIDRelayHold = Convert.ToByte(Mid(sLastString, 7, 1))
				If (iPIDRelayHold < 0) Or (iPIDRelayHold > 1) Then Throw New Exception
			Catch ex As Exception
				iPIDRelayHold = 0
			End Try
		Else
			iPIDRelayHold = 0
		End If

		CommandText = "G6200"
		iCom = GetParameterNew()

		iProgressCount = iProgressCount + 1
		BWSendMode.ReportProgress(iProgressCount)
		If iCom = 0 Then
			Try
				' Pulse settings use three characters, 7 to 9, so a reply carrying "050" there
				' stores 50. Non-numeric text stores 0.
				iPIDPulseLength = Convert.ToInt16(Mid(sLastString, 7, 3))
			Catch ex As Exception
				iPIDPulseLength = 0
			End Try
		Else
			iPIDPulseLength = 0
		End If

		CommandText = "G6300"
		iCom = GetParameterNew()

		iProgressCount = iProgressCount + 1
		BWSendMode.ReportProgress(iProgressCount)
		If iCom = 0 Then
			Try
				iPIDPulseFrequency = Convert.ToInt16(Mid(sLastString, 7, 3))
			Catch ex As Exception
				iPIDPulseFrequency = 0
			End Try
		Else
			iPIDPulseFrequency = 0
		End If

		CommandText = "G8400"
		iCom = GetParameterNew()

		iProgressCount = iProgressCount + 1
		BWSendMode.ReportProgress(iProgressCount)
		If iCom = 0 Then
			Try
				iPIDAoutHold = Convert.ToByte(Mid(sLastString, 7, 1))
				If (iPIDAoutHold < 0) Or (iPIDAoutHold > 1) Then Throw New Exception
			Catch ex As Exception
				iPIDAoutHold = 0
			End Try
		Else
			iPIDAoutHold = 0
		End If
	End Sub
End Class
