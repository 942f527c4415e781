Option Strict Off
Option Explicit On
Partial Public Class C300
	Inherits System.Windows.Forms.Form
	'! General

	'Analog And Output Setup

	'ph

	'Flow theory

	''' <summary>
	''' Writes the setup as a flat run of BinaryFormatter records with no field names or counts.
	''' Whatever reads the file must read the same values in the same order and with the same types,
	''' and must work out every loop count from the model number exactly as done here.
	''' </summary>
	Private Sub SaveDatFile(ByVal fileName As String)
		Dim i As Short
		Dim k As Byte
		Dim m_dataReader As System.IO.FileStream
		Dim fileFormatter As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
		fileFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
		m_dataReader = New System.IO.FileStream(fileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)

		' The model number is written first because every later section and loop count depends on
		' it.
		fileFormatter.Serialize(m_dataReader, iMeterModelNumber)
		If iMeterModelNumber = 5 Or iMeterModelNumber = 4 Then
			CheckFlowChannelSetupData()
			CheckFlowKF()

			If iMeterModelNumber = 5 Then
				k = 3
			Else
				k = 0
			End If
			For i = 0 To k
				' Each channel takes 20 records, so model 5 (k = 3, four channels) writes 80 here
				' and model 4 (k = 0) writes 20.
				fileFormatter.Serialize(m_dataReader, iSensorType(i))
				fileFormatter.Serialize(m_dataReader, dCellMultiplier(i))
				fileFormatter.Serialize(m_dataReader, dCellAdder(i))
				fileFormatter.Serialize(m_dataReader, bExtResetType(i))
				fileFormatter.Serialize(m_dataReader, bExtReset(i))
				fileFormatter.Serialize(m_dataReader, dPipeIDUnit(i))
				fileFormatter.Serialize(m_dataReader, dPipeID(i))
				fileFormatter.Serialize(m_dataReader, dFlowType2M(i))
				fileFormatter.Serialize(m_dataReader, dFlowK1(i))
				fileFormatter.Serialize(m_dataReader, dFlowF1(i))
				fileFormatter.Serialize(m_dataReader, dFlowK2(i))
				fileFormatter.Serialize(m_dataReader, dFlowF2(i))
				fileFormatter.Serialize(m_dataReader, dFlowK3(i))
				fileFormatter.Serialize(m_dataReader, dFlowF3(i))
				fileFormatter.Serialize(m_dataReader, dFlowK4(i))
				fileFormatter.Serialize(m_dataReader, dFlowF4(i))
				fileFormatter.Serialize(m_dataReader, dFlowK5(i))
				fileFormatter.Serialize(m_dataReader, dFlowF5(i))
				fileFormatter.Serialize(m_dataReader, dFlowK6(i))
				fileFormatter.Serialize(m_dataReader, dFlowF6(i))
			Next i
			CheckFlowMeasurementSetupData()
			If iMeterModelNumber = 5 Then
				k = 7
				For i = 0 To k
					fileFormatter.Serialize(m_dataReader, iModes(i))
					fileFormatter.Serialize(m_dataReader, iRanges(i))
					fileFormatter.Serialize(m_dataReader, iAvgMode(i))
					fileFormatter.Serialize(m_dataReader, iDisplayResolution(i))
				Next i
			Else
				k = 7
				' Model 4 writes only the odd slots 1, 3, 5 and 7. Its file holds four measurement
				' groups of four values each (16 records), not slots 0 to 3.
				For i = 1 To k Step 2
					fileFormatter.Serialize(m_dataReader, iModes(i))
					fileFormatter.Serialize(m_dataReader, iRanges(i))
					fileFormatter.Serialize(m_dataReader, iAvgMode(i))
					fileFormatter.Serialize(m_dataReader, iDisplayResolution(i))
				Next i
			End If

			CheckAlarmCleanSetupData()
			' The flow path writes only these three alarm values. Clean relay, interval and time
			' are not part of its layout.
			fileFormatter.Serialize(m_dataReader, iAlarmRelay)
			fileFormatter.Serialize(m_dataReader, iPowerFailure)
			fileFormatter.Serialize(m_dataReader, iSoftwareFailure)

			CheckFlowDisplaySetupData()
			If iMeterModelNumber = 5 Then
				k = 7
				For i = 0 To k
					fileFormatter.Serialize(m_dataReader, iDisplayOnMeasurement(i))
				Next i
				' Model 5 stores eight display entries and four names; model 4 stores four entries
				' and two names.
				fileFormatter.Serialize(m_dataReader, sName)
				fileFormatter.Serialize(m_dataReader, sName_1)
				fileFormatter.Serialize(m_dataReader, sName_2)
				fileFormatter.Serialize(m_dataReader, sName_3)
			Else
				k = 3
				For i = 0 To k
					fileFormatter.Serialize(m_dataReader, iDisplayOnMeasurement(i))
				Next i
				fileFormatter.Serialize(m_dataReader, sName)
				fileFormatter.Serialize(m_dataReader, sName_1)
			End If
			fileFormatter.Serialize(m_dataReader, iBackLihgt)
			fileFormatter.Serialize(m_dataReader, iErrorDisplay)

			CheckHoldSetupData()
			fileFormatter.Serialize(m_dataReader, iCalHold)
			fileFormatter.Serialize(m_dataReader, iUSB)
			fileFormatter.Serialize(m_dataReader, iHold)
			fileFormatter.Serialize(m_dataReader, iDigitalLine1)
			' The second digital line is in the flow layout only for model 5. The non-flow path
			' always writes it.
			If iMeterModelNumber = 5 Then
				fileFormatter.Serialize(m_dataReader, iDigitalLine2)
			End If

			CheckSystemSetupData()
			fileFormatter.Serialize(m_dataReader, iLanguage)
			fileFormatter.Serialize(m_dataReader, iCalMenuOffOn)
			fileFormatter.Serialize(m_dataReader, iLockoutStates)
			fileFormatter.Serialize(m_dataReader, iPassword)
			fileFormatter.Serialize(m_dataReader, iPassword_1)
			fileFormatter.Serialize(m_dataReader, bCalKey)
			fileFormatter.Serialize(m_dataReader, bQuickSetup)
			fileFormatter.Serialize(m_dataReader, bConfigMenu)
			fileFormatter.Serialize(m_dataReader, bSystemMenu)
			fileFormatter.Serialize(m_dataReader, bPIDMenu)
			fileFormatter.Serialize(m_dataReader, bServiceMenu)
		Else
			CheckChannelSetupData()
			' Models 1, 2, 7, 8 and 15 write two channels; every other non-flow model writes one.
			If iMeterModelNumber = 1 Or iMeterModelNumber = 2 Or iMeterModelNumber = 7 Or iMeterModelNumber = 8 Or iMeterModelNumber = 15 Then
				k = 1
			Else
				k = 0
			End If
			For i = 0 To k
				fileFormatter.Serialize(m_dataReader, iSensorType(i))
				fileFormatter.Serialize(m_dataReader, dCellMultiplier(i))
				fileFormatter.Serialize(m_dataReader, dCellTempMultipliter(i))
				fileFormatter.Serialize(m_dataReader, dCellAdder(i))
				fileFormatter.Serialize(m_dataReader, dCellTempAdder(i))
				fileFormatter.Serialize(m_dataReader, bManTempState(i))
				fileFormatter.Serialize(m_dataReader, dManTemp(i))
			Next i
			' Only these models carry pH values. The same model list also decides whether the two
			' diagnostic failure flags follow the clean settings.
			If iMeterModelNumber = 2 Or iMeterModelNumber = 8 Or iMeterModelNumber = 3 Or iMeterModelNumber = 9 Or iMeterModelNumber = 14 Or iMeterModelNumber = 15 Then
				CheckpHSetupData()
				' This loop reuses k from the channel loop above, so the pH block covers exactly
				' as many channels as were written there. Changing k between the two loops changes
				' the file layout.
				For i = 0 To k
					fileFormatter.Serialize(m_dataReader, dIP(i))
					fileFormatter.Serialize(m_dataReader, dSTC(i))
					fileFormatter.Serialize(m_dataReader, iPHBuffer(i))
					fileFormatter.Serialize(m_dataReader, iPHDrift(i))
					fileFormatter.Serialize(m_dataReader, iPHManualTState(i))
					fileFormatter.Serialize(m_dataReader, dIPManualTemp(i))
				Next i
			End If
			If iMeterModelNumber = 2 Or iMeterModelNumber = 8 Or iMeterModelNumber = 12 Or iMeterModelNumber = 14 Or iMeterModelNumber = 15 Then
				CheckDOSetupData()
				' Reuses k the same way as the pH block, giving one or two channels of
				' dissolved-oxygen values to match the channel count.
				For i = 0 To k
					fileFormatter.Serialize(m_dataReader, dSalinity(i))
					fileFormatter.Serialize(m_dataReader, dHumidity(i))
					fileFormatter.Serialize(m_dataReader, dAtmPressure(i))
					fileFormatter.Serialize(m_dataReader, dProPressure(i))
					fileFormatter.Serialize(m_dataReader, iAtmUnit(i))
					fileFormatter.Serialize(m_dataReader, iProUnit(i))
				Next i
			End If
			CheckMeasurementSetupData()
			k = 3
			' Four measurements for every non-flow model, whether it has one channel or two.
			For i = 0 To k
				fileFormatter.Serialize(m_dataReader, iMeasurementOnChannel(i))
				fileFormatter.Serialize(m_dataReader, iModes(i))
				fileFormatter.Serialize(m_dataReader, iRanges(i))
				fileFormatter.Serialize(m_dataReader, iCompMode(i))
				fileFormatter.Serialize(m_dataReader, dCompLinearValue(i))
				fileFormatter.Serialize(m_dataReader, iAvgMode(i))
				fileFormatter.Serialize(m_dataReader, iDisplayResolution(i))
			Next i

			CheckAlarmCleanSetupData()
			fileFormatter.Serialize(m_dataReader, iAlarmRelay)
			fileFormatter.Serialize(m_dataReader, iPowerFailure)
			fileFormatter.Serialize(m_dataReader, iSoftwareFailure)
			fileFormatter.Serialize(m_dataReader, iCleanRelay)
			fileFormatter.Serialize(m_dataReader, dCleanInterval)
			fileFormatter.Serialize(m_dataReader, dCleanTime)
			' Same model list as the pH block.
			If iMeterModelNumber = 2 Or iMeterModelNumber = 8 Or iMeterModelNumber = 3 Or iMeterModelNumber = 9 Or iMeterModelNumber = 14 Or iMeterModelNumber = 15 Then
				fileFormatter.Serialize(m_dataReader, iRgDiagFailure)
				fileFormatter.Serialize(m_dataReader, iRrDiagFailure)
			End If

			CheckDisplaySetupData()
			' Non-flow models always write four display entries and two names.
			fileFormatter.Serialize(m_dataReader, iDisplayOnMeasurement(0))
			fileFormatter.Serialize(m_dataReader, iDisplayOnMeasurement(1))
			fileFormatter.Serialize(m_dataReader, iDisplayOnMeasurement(2))
			fileFormatter.Serialize(m_dataReader, iDisplayOnMeasurement(3))
			fileFormatter.Serialize(m_dataReader, sName)
			fileFormatter.Serialize(m_dataReader, sName_1)
			fileFormatter.Serialize(m_dataReader, iBackLihgt)
			fileFormatter.Serialize(m_dataReader, iErrorDisplay)

			CheckHoldSetupData()
			fileFormatter.Serialize(m_dataReader, iCalHold)
			fileFormatter.Serialize(m_dataReader, iUSB)
			fileFormatter.Serialize(m_dataReader, iHold)
			fileFormatter.Serialize(m_dataReader, iDigitalLine1)
			fileFormatter.Serialize(m_dataReader, iDigitalLine2)

			CheckSystemSetupData()
			fileFormatter.Serialize(m_dataReader, iLanguage)
			fileFormatter.Serialize(m_dataReader, iCalMenuOffOn)
			fileFormatter.Serialize(m_dataReader, iLockoutStates)
			fileFormatter.Serialize(m_dataReader, iPassword)
			fileFormatter.Serialize(m_dataReader, iPassword_1)
			fileFormatter.Serialize(m_dataReader, bCalKey)
			fileFormatter.Serialize(m_dataReader, bQuickSetup)
			fileFormatter.Serialize(m_dataReader, bConfigMenu)
			fileFormatter.Serialize(m_dataReader, bSystemMenu)
			fileFormatter.Serialize(m_dataReader, bPIDMenu)
			fileFormatter.Serialize(m_dataReader, bServiceMenu)
		End If

		' Four analog outputs for these models, two for the rest.
		If iMeterModelNumber = 2 Or iMeterModelNumber = 8 Or iMeterModelNumber = 1 Or iMeterModelNumber = 7 Or iMeterModelNumber = 5 Or iMeterModelNumber = 15 Then
			k = 3
		Else
			k = 1
		End If

		CheckAnalogSetupData()
		For i = 0 To k
			fileFormatter.Serialize(m_dataReader, iAoutSignal(i))
			fileFormatter.Serialize(m_dataReader, bAoutErr(i))
			fileFormatter.Serialize(m_dataReader, bAoutType(i))
			fileFormatter.Serialize(m_dataReader, bAoutRange(i))
			fileFormatter.Serialize(m_dataReader, iAoutUnit(i))
			fileFormatter.Serialize(m_dataReader, dAoutMin(i))
			fileFormatter.Serialize(m_dataReader, dAoutMid(i))
			fileFormatter.Serialize(m_dataReader, dAoutMax(i))
			fileFormatter.Serialize(m_dataReader, bAoutDecade(i))
			fileFormatter.Serialize(m_dataReader, bAoutHoldType(i))
			fileFormatter.Serialize(m_dataReader, dAoutHoldOnFixedValue(i))
		Next i

		CheckSetpointSetupData()
		' Setpoint count is 8 for model 5, 6 for models 1, 2, 7, 8 and 15, and 4 otherwise.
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
			fileFormatter.Serialize(m_dataReader, iSpSignal(i))
			fileFormatter.Serialize(m_dataReader, iSpType(i))
			fileFormatter.Serialize(m_dataReader, iSpRelay(i))
			fileFormatter.Serialize(m_dataReader, bSpIgnorOver(i))
			fileFormatter.Serialize(m_dataReader, iSpUnit(i))
			fileFormatter.Serialize(m_dataReader, dSpValue(i))
			fileFormatter.Serialize(m_dataReader, dSpValue_2(i))
		Next i

		' Six relays or four. Model 5 is not in this list, so it writes four relays even though it
		' writes eight setpoints.
		If iMeterModelNumber = 1 Or iMeterModelNumber = 2 Or iMeterModelNumber = 7 Or iMeterModelNumber = 8 Or iMeterModelNumber = 15 Then
			k = 5
		Else
			k = 3
		End If
		CheckRelaySetupData()
		For i = 0 To k
			fileFormatter.Serialize(m_dataReader, iRDelay(i))
			fileFormatter.Serialize(m_dataReader, iRHyster(i))
			fileFormatter.Serialize(m_dataReader, iRelayHold(i))
			fileFormatter.Serialize(m_dataReader, iRNormal(i))
		Next i

		CheckPIDSetupData()
		fileFormatter.Serialize(m_dataReader, iPIDAutoOrManual)
		fileFormatter.Serialize(m_dataReader, iPIDDisplay)
		fileFormatter.Serialize(m_dataReader, iPIDSig)
		fileFormatter.Serialize(m_dataReader, dPIDGain)
		fileFormatter.Serialize(m_dataReader, dPIDTr)
		fileFormatter.Serialize(m_dataReader, dPIDTd)
		fileFormatter.Serialize(m_dataReader, iPIDUnit)
		fileFormatter.Serialize(m_dataReader, dPIDSPValue)
		fileFormatter.Serialize(m_dataReader, dPIDDeadBand)
		fileFormatter.Serialize(m_dataReader, dPIDPorgLow)
		fileFormatter.Serialize(m_dataReader, dPIDPorgHigh)
		fileFormatter.Serialize(m_dataReader, dPIDCornerLowx)
		fileFormatter.Serialize(m_dataReader, dPIDCornerLowy)
		fileFormatter.Serialize(m_dataReader, dPIDCornerHighx)
		fileFormatter.Serialize(m_dataReader, dPIDCornerHighy)
		fileFormatter.Serialize(m_dataReader, iPIDMode)
		fileFormatter.Serialize(m_dataReader, iPIDFirstRelay)
		fileFormatter.Serialize(m_dataReader, iPIDSecondRelay)
		fileFormatter.Serialize(m_dataReader, iPIDFirstAout)
		fileFormatter.Serialize(m_dataReader, iPIDSecondAout)
		fileFormatter.Serialize(m_dataReader, iPIDRelayMode)
		fileFormatter.Serialize(m_dataReader, iPIDPulseLength)
		fileFormatter.Serialize(m_dataReader, iPIDPulseFrequency)
		' The cell open and short failure flags sit inside the PID block in the file, so they move
		' with it, not with the alarm values.
		fileFormatter.Serialize(m_dataReader, iCellOpenFailure)
		fileFormatter.Serialize(m_dataReader, iCellShortFailure)
		fileFormatter.Serialize(m_dataReader, iPIDRelayHold)
		fileFormatter.Serialize(m_dataReader, iPIDAoutHold)
		' Hysteresis flags and decimals are the last records and are written only for non-flow
		' models, with the same six-or-four count as the relay block.
		If Not ((iMeterModelNumber = 4) Or (iMeterModelNumber = 5)) Then
			If iMeterModelNumber = 2 Or iMeterModelNumber = 8 Or iMeterModelNumber = 1 Or iMeterModelNumber = 7 Or iMeterModelNumber = 15 Then
				k = 5
			Else
				k = 3
			End If
			For i = 0 To k
				fileFormatter.Serialize(m_dataReader, iRHysterFlag(i))
				fileFormatter.Serialize(m_dataReader, iRHysterDecimal(i))
			Next i
		End If
		m_dataReader.Close()
	End Sub
End Class
