' Writes the meter configuration held in the form's fields to a file as one BinaryFormatter record
' per value. The model number goes first, and it decides which sections follow and how many
' channel, measurement, analog output, setpoint and relay entries each section holds. Before each
' section a matching Check routine is called, and then that section's fields are serialized.
' Nothing in the stream labels a value except its position, so a reader has to deserialize in
' exactly this order and follow the same model branches.
Option Strict Off
Option Explicit On
Partial Public Class C300
	Inherits System.Windows.Forms.Form
	'! General

	'Analog And Output Setup

	'ph

	'Flow theory

	Private Sub SaveDatFile(ByVal fileName As String)
		' i is the index for every loop. k is the upper bound of the current loop; each section
		' sets it again before its loop runs.
		Dim i As Short
		Dim k As Byte
		Dim m_dataWriter As System.IO.FileStream
		Dim fileFormatter As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
		fileFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
		' FileMode.Create makes a new file or truncates an existing one, so each save replaces the
		' whole file. The stream stays open until the Close at the end.
		m_dataWriter = New System.IO.FileStream(fileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)

		' The model number is written first so that a reader can choose the same branches before
		' it reads anything else.
		fileFormatter.Serialize(m_dataWriter, iMeterModelNumber)
		' Models 4 and 5 take this flow layout. Every other model number takes the Else layout.
		If iMeterModelNumber = 5 Or iMeterModelNumber = 4 Then
			CheckFlowChannelSetupData()
			CheckFlowKF()

			' Model 5 writes four channels (indices 0 to 3). Model 4 writes one channel (index 0).
			If iMeterModelNumber = 5 Then
				k = 3
			Else
				k = 0
			End If
			' Each channel adds 20 values in fixed order. For example, model 5 writes 4 × 20 = 80
			' records here.
			For i = 0 To k
				fileFormatter.Serialize(m_dataWriter, iSensorType(i))
				fileFormatter.Serialize(m_dataWriter, dCellMultiplier(i))
				fileFormatter.Serialize(m_dataWriter, dCellAdder(i))
				fileFormatter.Serialize(m_dataWriter, bExtResetType(i))
				fileFormatter.Serialize(m_dataWriter, bExtReset(i))
				fileFormatter.Serialize(m_dataWriter, dPipeIDUnit(i))
				fileFormatter.Serialize(m_dataWriter, dPipeID(i))
				fileFormatter.Serialize(m_dataWriter, dFlowType2M(i))
				fileFormatter.Serialize(m_dataWriter, dFlowK1(i))
				fileFormatter.Serialize(m_dataWriter, dFlowF1(i))
				fileFormatter.Serialize(m_dataWriter, dFlowK2(i))
				fileFormatter.Serialize(m_dataWriter, dFlowF2(i))
				fileFormatter.Serialize(m_dataWriter, dFlowK3(i))
				fileFormatter.Serialize(m_dataWriter, dFlowF3(i))
				fileFormatter.Serialize(m_dataWriter, dFlowK4(i))
				fileFormatter.Serialize(m_dataWriter, dFlowF4(i))
				fileFormatter.Serialize(m_dataWriter, dFlowK5(i))
				fileFormatter.Serialize(m_dataWriter, dFlowF5(i))
				fileFormatter.Serialize(m_dataWriter, dFlowK6(i))
				fileFormatter.Serialize(m_dataWriter, dFlowF6(i))
			Next i
			CheckFlowMeasurementSetupData()
			' Model 5 writes all eight measurement entries, indices 0 to 7.
			If iMeterModelNumber = 5 Then
				k = 7
				For i = 0 To k
					fileFormatter.Serialize(m_dataWriter, iModes(i))
					fileFormatter.Serialize(m_dataWriter, iRanges(i))
					fileFormatter.Serialize(m_dataWriter, iAvgMode(i))
					fileFormatter.Serialize(m_dataWriter, iDisplayResolution(i))
				Next i
			Else
				k = 7
				' Model 4 writes only the odd indices, 1, 3, 5 and 7, so it gets four entries of
				' four values each. A reader must put them back at those same odd slots.
				For i = 1 To k Step 2
					fileFormatter.Serialize(m_dataWriter, iModes(i))
					fileFormatter.Serialize(m_dataWriter, iRanges(i))
					fileFormatter.Serialize(m_dataWriter, iAvgMode(i))
					fileFormatter.Serialize(m_dataWriter, iDisplayResolution(i))
				Next i
			End If

			CheckAlarmCleanSetupData()
			fileFormatter.Serialize(m_dataWriter, iAlarmRelay)
			fileFormatter.Serialize(m_dataWriter, iPowerFailure)
			fileFormatter.Serialize(m_dataWriter, iSoftwareFailure)

			CheckFlowDisplaySetupData()
			' Model 5 writes eight display entries and four names. Model 4 writes four entries and
			' two names.
			If iMeterModelNumber = 5 Then
				k = 7
				For i = 0 To k
					fileFormatter.Serialize(m_dataWriter, iDisplayOnMeasurement(i))
				Next i
				fileFormatter.Serialize(m_dataWriter, sName)
				fileFormatter.Serialize(m_dataWriter, sName_1)
				fileFormatter.Serialize(m_dataWriter, sName_2)
				fileFormatter.Serialize(m_dataWriter, sName_3)
			Else
				k = 3
				For i = 0 To k
					fileFormatter.Serialize(m_dataWriter, iDisplayOnMeasurement(i))
				Next i
				fileFormatter.Serialize(m_dataWriter, sName)
				fileFormatter.Serialize(m_dataWriter, sName_1)
			End If
			fileFormatter.Serialize(m_dataWriter, iBackLihgt)
			fileFormatter.Serialize(m_dataWriter, iErrorDisplay)

			CheckHoldSetupData()
			fileFormatter.Serialize(m_dataWriter, iCalHold)
			fileFormatter.Serialize(m_dataWriter, iUSB)
			fileFormatter.Serialize(m_dataWriter, iHold)
			fileFormatter.Serialize(m_dataWriter, iDigitalLine1)
			' In the flow layout, the second digital line is written only for model 5. The
			' non-flow layout always writes it.
			If iMeterModelNumber = 5 Then
				fileFormatter.Serialize(m_dataWriter, iDigitalLine2)
			End If

			CheckSystemSetupData()
			fileFormatter.Serialize(m_dataWriter, iLanguage)
			fileFormatter.Serialize(m_dataWriter, iCalMenuOffOn)
			fileFormatter.Serialize(m_dataWriter, iLockoutStates)
			fileFormatter.Serialize(m_dataWriter, iPassword)
			fileFormatter.Serialize(m_dataWriter, iPassword_1)
			fileFormatter.Serialize(m_dataWriter, bCalKey)
			fileFormatter.Serialize(m_dataWriter, bQuickSetup)
			fileFormatter.Serialize(m_dataWriter, bConfigMenu)
			fileFormatter.Serialize(m_dataWriter, bSystemMenu)
			fileFormatter.Serialize(m_dataWriter, bPIDMenu)
			fileFormatter.Serialize(m_dataWriter, bServiceMenu)
		Else
			CheckChannelSetupData()
			' Models 1, 2, 7, 8 and 15 write two channels. All other non-flow models write one.
			' This k is reused by the pH and DO loops below.
			If iMeterModelNumber = 1 Or iMeterModelNumber = 2 Or iMeterModelNumber = 7 Or iMeterModelNumber = 8 Or iMeterModelNumber = 15 Then
				k = 1
			Else
				k = 0
			End If
			For i = 0 To k
				fileFormatter.Serialize(m_dataWriter, iSensorType(i))
				fileFormatter.Serialize(m_dataWriter, dCellMultiplier(i))
				fileFormatter.Serialize(m_dataWriter, dCellTempMultipliter(i))
				fileFormatter.Serialize(m_dataWriter, dCellAdder(i))
				fileFormatter.Serialize(m_dataWriter, dCellTempAdder(i))
				fileFormatter.Serialize(m_dataWriter, bManTempState(i))
				fileFormatter.Serialize(m_dataWriter, dManTemp(i))
			Next i
			' The pH section is written only for models 2, 3, 8, 9, 14 and 15, with the channel
			' count set above. For example, model 3 has k = 0 and gets one entry, while model 2
			' has k = 1 and gets two.
			If iMeterModelNumber = 2 Or iMeterModelNumber = 8 Or iMeterModelNumber = 3 Or iMeterModelNumber = 9 Or iMeterModelNumber = 14 Or iMeterModelNumber = 15 Then
				CheckpHSetupData()
				For i = 0 To k
					fileFormatter.Serialize(m_dataWriter, dIP(i))
					fileFormatter.Serialize(m_dataWriter, dSTC(i))
					fileFormatter.Serialize(m_dataWriter, iPHBuffer(i))
					fileFormatter.Serialize(m_dataWriter, iPHDrift(i))
					fileFormatter.Serialize(m_dataWriter, iPHManualTState(i))
					fileFormatter.Serialize(m_dataWriter, dIPManualTemp(i))
				Next i
			End If
			' The DO section has its own set of models (2, 8, 12, 14 and 15) and reuses the same
			' channel count. Models 2, 8, 14 and 15 therefore write both the pH block and the DO
			' block, pH first.
			If iMeterModelNumber = 2 Or iMeterModelNumber = 8 Or iMeterModelNumber = 12 Or iMeterModelNumber = 14 Or iMeterModelNumber = 15 Then
				CheckDOSetupData()
				For i = 0 To k
					fileFormatter.Serialize(m_dataWriter, dSalinity(i))
					fileFormatter.Serialize(m_dataWriter, dHumidity(i))
					fileFormatter.Serialize(m_dataWriter, dAtmPressure(i))
					fileFormatter.Serialize(m_dataWriter, dProPressure(i))
					fileFormatter.Serialize(m_dataWriter, iAtmUnit(i))
					fileFormatter.Serialize(m_dataWriter, iProUnit(i))
				Next i
			End If
			CheckMeasurementSetupData()
			' The measurement section always writes four entries in this layout, whatever the
			' channel count is.
			k = 3
			For i = 0 To k
				fileFormatter.Serialize(m_dataWriter, iMeasurementOnChannel(i))
				fileFormatter.Serialize(m_dataWriter, iModes(i))
				fileFormatter.Serialize(m_dataWriter, iRanges(i))
				fileFormatter.Serialize(m_dataWriter, iCompMode(i))
				fileFormatter.Serialize(m_dataWriter, dCompLinearValue(i))
				fileFormatter.Serialize(m_dataWriter, iAvgMode(i))
				fileFormatter.Serialize(m_dataWriter, iDisplayResolution(i))
			Next i

			CheckAlarmCleanSetupData()
			fileFormatter.Serialize(m_dataWriter, iAlarmRelay)
			fileFormatter.Serialize(m_dataWriter, iPowerFailure)
			fileFormatter.Serialize(m_dataWriter, iSoftwareFailure)
			fileFormatter.Serialize(m_dataWriter, iCleanRelay)
			fileFormatter.Serialize(m_dataWriter, dCleanInterval)
			fileFormatter.Serialize(m_dataWriter, dCleanTime)
			' The two diagnostic failure values are written only for the same models that have the
			' pH section.
			If iMeterModelNumber = 2 Or iMeterModelNumber = 8 Or iMeterModelNumber = 3 Or iMeterModelNumber = 9 Or iMeterModelNumber = 14 Or iMeterModelNumber = 15 Then
				fileFormatter.Serialize(m_dataWriter, iRgDiagFailure)
				fileFormatter.Serialize(m_dataWriter, iRrDiagFailure)
			End If

			CheckDisplaySetupData()
			fileFormatter.Serialize(m_dataWriter, iDisplayOnMeasurement(0))
			fileFormatter.Serialize(m_dataWriter, iDisplayOnMeasurement(1))
			fileFormatter.Serialize(m_dataWriter, iDisplayOnMeasurement(2))
			fileFormatter.Serialize(m_dataWriter, iDisplayOnMeasurement(3))
			fileFormatter.Serialize(m_dataWriter, sName)
			fileFormatter.Serialize(m_dataWriter, sName_1)
			fileFormatter.Serialize(m_dataWriter, iBackLihgt)
			fileFormatter.Serialize(m_dataWriter, iErrorDisplay)

			CheckHoldSetupData()
			fileFormatter.Serialize(m_dataWriter, iCalHold)
			fileFormatter.Serialize(m_dataWriter, iUSB)
			fileFormatter.Serialize(m_dataWriter, iHold)
			fileFormatter.Serialize(m_dataWriter, iDigitalLine1)
			fileFormatter.Serialize(m_dataWriter, iDigitalLine2)

			CheckSystemSetupData()
			fileFormatter.Serialize(m_dataWriter, iLanguage)
			fileFormatter.Serialize(m_dataWriter, iCalMenuOffOn)
			fileFormatter.Serialize(m_dataWriter, iLockoutStates)
			fileFormatter.Serialize(m_dataWriter, iPassword)
			fileFormatter.Serialize(m_dataWriter, iPassword_1)
			fileFormatter.Serialize(m_dataWriter, bCalKey)
			fileFormatter.Serialize(m_dataWriter, bQuickSetup)
			fileFormatter.Serialize(m_dataWriter, bConfigMenu)
			fileFormatter.Serialize(m_dataWriter, bSystemMenu)
			fileFormatter.Serialize(m_dataWriter, bPIDMenu)
			fileFormatter.Serialize(m_dataWriter, bServiceMenu)
		End If

		' This applies to every model. Models 1, 2, 5, 7, 8 and 15 write four analog outputs; all
		' others write two. For example, model 4 writes two and model 5 writes four.
		If iMeterModelNumber = 2 Or iMeterModelNumber = 8 Or iMeterModelNumber = 1 Or iMeterModelNumber = 7 Or iMeterModelNumber = 5 Or iMeterModelNumber = 15 Then
			k = 3
		Else
			k = 1
		End If

		' Each analog output adds eleven values. The Check call comes after k is chosen and does
		' not change k in this method.
		CheckAnalogSetupData()
		For i = 0 To k
			fileFormatter.Serialize(m_dataWriter, iAoutSignal(i))
			fileFormatter.Serialize(m_dataWriter, bAoutErr(i))
			fileFormatter.Serialize(m_dataWriter, bAoutType(i))
			fileFormatter.Serialize(m_dataWriter, bAoutRange(i))
			fileFormatter.Serialize(m_dataWriter, iAoutUnit(i))
			fileFormatter.Serialize(m_dataWriter, dAoutMin(i))
			fileFormatter.Serialize(m_dataWriter, dAoutMid(i))
			fileFormatter.Serialize(m_dataWriter, dAoutMax(i))
			fileFormatter.Serialize(m_dataWriter, bAoutDecade(i))
			fileFormatter.Serialize(m_dataWriter, bAoutHoldType(i))
			fileFormatter.Serialize(m_dataWriter, dAoutHoldOnFixedValue(i))
		Next i

		CheckSetpointSetupData()
		' Setpoint count: model 5 has eight (k = 7), models 1, 2, 7, 8 and 15 have six, and every
		' other model has four.
		If iMeterModelNumber = 5 Then
			k = 7
		Else
			If iMeterModelNumber = 2 Or iMeterModelNumber = 8 Or iMeterModelNumber = 1 Or iMeterModelNumber = 7 Or iMeterModelNumber = 15 Then
				k = 5
			Else
				k = 3
			End If
		End If
		For i = 0 To k
			fileFormatter.Serialize(m_dataWriter, iSpSignal(i))
			fileFormatter.Serialize(m_dataWriter, iSpType(i))
			fileFormatter.Serialize(m_dataWriter, iSpRelay(i))
			fileFormatter.Serialize(m_dataWriter, bSpIgnorOver(i))
			fileFormatter.Serialize(m_dataWriter, iSpUnit(i))
			fileFormatter.Serialize(m_dataWriter, dSpValue(i))
			fileFormatter.Serialize(m_dataWriter, dSpValue_2(i))
		Next i

		' Relay count: six for models 1, 2, 7, 8 and 15, four for all others, including the flow
		' models 4 and 5.
		If iMeterModelNumber = 1 Or iMeterModelNumber = 2 Or iMeterModelNumber = 7 Or iMeterModelNumber = 8 Or iMeterModelNumber = 15 Then
			k = 5
		Else
			k = 3
		End If
		CheckRelaySetupData()
		For i = 0 To k
			' Each relay adds four values, in the order delay, hysteresis, hold and normal state.
			fileFormatter.Serialize(m_dataWriter, iRDelay(i))
			fileFormatter.Serialize(m_dataWriter, iRHyster(i))
			fileFormatter.Serialize(m_dataWriter, iRelayHold(i))
			fileFormatter.Serialize(m_dataWriter, iRNormal(i))
		Next i

		' The PID block is written for every model as a fixed list of scalars with no per-model
		' branch. Its order must match on read.
		CheckPIDSetupData()
		fileFormatter.Serialize(m_dataWriter, iPIDAutoOrManual)
		fileFormatter.Serialize(m_dataWriter, iPIDDisplay)
		fileFormatter.Serialize(m_dataWriter, iPIDSig)
		fileFormatter.Serialize(m_dataWriter, dPIDGain)
		fileFormatter.Serialize(m_dataWriter, dPIDTr)
		fileFormatter.Serialize(m_dataWriter, dPIDTd)
		fileFormatter.Serialize(m_dataWriter, iPIDUnit)
		fileFormatter.Serialize(m_dataWriter, dPIDSPValue)
		fileFormatter.Serialize(m_dataWriter, dPIDDeadBand)
		fileFormatter.Serialize(m_dataWriter, dPIDPorgLow)
		fileFormatter.Serialize(m_dataWriter, dPIDPorgHigh)
		fileFormatter.Serialize(m_dataWriter, dPIDCornerLowx)
		fileFormatter.Serialize(m_dataWriter, dPIDCornerLowy)
		fileFormatter.Serialize(m_dataWriter, dPIDCornerHighx)
		fileFormatter.Serialize(m_dataWriter, dPIDCornerHighy)
		fileFormatter.Serialize(m_dataWriter, iPIDMode)
		fileFormatter.Serialize(m_dataWriter, iPIDFirstRelay)
		fileFormatter.Serialize(m_dataWriter, iPIDSecondRelay)
		fileFormatter.Serialize(m_dataWriter, iPIDFirstAout)
		fileFormatter.Serialize(m_dataWriter, iPIDSecondAout)
		fileFormatter.Serialize(m_dataWriter, iPIDRelayMode)
		fileFormatter.Serialize(m_dataWriter, iPIDPulseLength)
		fileFormatter.Serialize(m_dataWriter, iPIDPulseFrequency)
		fileFormatter.Serialize(m_dataWriter, iCellOpenFailure)
		fileFormatter.Serialize(m_dataWriter, iCellShortFailure)
		fileFormatter.Serialize(m_dataWriter, iPIDRelayHold)
		fileFormatter.Serialize(m_dataWriter, iPIDAoutHold)
		' Relay hysteresis flags and decimals are written only for non-flow models. The count uses
		' the same model test as the relay section, so each relay written above gets one pair
		' here.
		If Not ((iMeterModelNumber = 4) Or (iMeterModelNumber = 5)) Then
			If iMeterModelNumber = 2 Or iMeterModelNumber = 8 Or iMeterModelNumber = 1 Or iMeterModelNumber = 7 Or iMeterModelNumber = 15 Then
				k = 5
			Else
				k = 3
			End If
			For i = 0 To k
				fileFormatter.Serialize(m_dataWriter, iRHysterFlag(i))
				fileFormatter.Serialize(m_dataWriter, iRHysterDecimal(i))
			Next i
		End If
		' Close flushes the stream and releases the file. It has to come after the last Serialize,
		' or the trailing records could be lost.
		m_dataWriter.Close()
	End Sub
End Class
