Option Strict Off
Option Explicit On

Partial Public Class C300
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Loads a saved settings file into the form's fields by reading one value per Deserialize call
	''' in a fixed order, and calls each Display routine once its group is read. The read order must
	''' match the order the values were written: one extra or missing read shifts every later value
	''' into the wrong field. Several blocks depend on iMeterModelNumber, so files are only usable
	''' with the model they were saved for.
	''' </summary>
	Private Sub ReadDatFile(ByRef input As System.IO.FileStream)

        Dim i As Short
		Dim format As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
		' The binder is set before the first Deserialize call, so it governs every read below,
		' including the model number.
		format.Binder = New M200.SettingsFileBinder()
		' Cleared up front so the caller sees only this file's outcome; it is set again only on a
		' model mismatch.
		bReadFileError = False

        Dim index As Byte

		Dim iTemp As Integer
		' The model number is always the first stored value. Option Strict Off lets the Object
		' returned by Deserialize be converted implicitly to Integer, as it is for every field
		' below.
		iTemp = format.Deserialize(input)
		' On a mismatch, no other field is changed: the stream is closed and the method returns
		' before any setting is read.
		If (iTemp <> iMeterModelNumber) Then
			bReadFileError = True
			input.Close()
			Exit Sub
		End If
        iMeterModelNumber = iTemp

		' Models 5 and 4 use the flow layout. Every other model uses the input and amperometric
		' layout in the Else branch.
		If iMeterModelNumber = 5 OrElse iMeterModelNumber = 4 Then
			' The channel count is index + 1, so model 5 reads four channels (0 to 3) and model 4
			' reads one.
			If iMeterModelNumber = 5 Then
				index = 3
			Else
				index = 0
			End If

			' Each channel stores these 20 values in this order. Reordering them would break files
			' already written.
			For i = 0 To index
				iSensorType(i) = format.Deserialize(input)
				dCellMultiplier(i) = format.Deserialize(input)
				dCellAdder(i) = format.Deserialize(input)
				bExtResetType(i) = format.Deserialize(input)
				bExtReset(i) = format.Deserialize(input)
				dPipeIDUnit(i) = format.Deserialize(input)
				dPipeID(i) = format.Deserialize(input)
				dFlowType2M(i) = format.Deserialize(input)
				dFlowK1(i) = format.Deserialize(input)
				dFlowF1(i) = format.Deserialize(input)
				dFlowK2(i) = format.Deserialize(input)
				dFlowF2(i) = format.Deserialize(input)
				dFlowK3(i) = format.Deserialize(input)
				dFlowF3(i) = format.Deserialize(input)
				dFlowK4(i) = format.Deserialize(input)
				dFlowF4(i) = format.Deserialize(input)
				dFlowK5(i) = format.Deserialize(input)
				dFlowF5(i) = format.Deserialize(input)
				dFlowK6(i) = format.Deserialize(input)
				dFlowF6(i) = format.Deserialize(input)
			Next i
			DisplayFlowMeterChannelSetup()
			If iMeterModelNumber = 5 Then
				index = 7
				' Model 5 reads eight measurement entries, 0 to 7.
				For i = 0 To index
					iModes(i) = format.Deserialize(input)
					iRanges(i) = format.Deserialize(input)
					iAvgMode(i) = format.Deserialize(input)
					iDisplayResolution(i) = format.Deserialize(input)
				Next i
			Else
				index = 7
				' Model 4 reads only the odd entries 1, 3, 5 and 7, which is four in all. Even
				' entries keep whatever values they had before the load.
				For i = 1 To index Step 2
					iModes(i) = format.Deserialize(input)
					iRanges(i) = format.Deserialize(input)
					iAvgMode(i) = format.Deserialize(input)
					iDisplayResolution(i) = format.Deserialize(input)
				Next i
			End If
			DisplayFlowMeasurementSetup()
			'------------------------------------------------------
			iAlarmRelay = format.Deserialize(input)
			iPowerFailure = format.Deserialize(input)
			iSoftwareFailure = format.Deserialize(input)
			DisplayAlarmCleanSetup()
			' Model 5 stores eight display entries and four names. Model 4 stores four entries and
			' two names.
			If iMeterModelNumber = 5 Then
				index = 7
				For i = 0 To index
					iDisplayOnMeasurement(i) = format.Deserialize(input)
				Next i
				sName = format.Deserialize(input)
				sName_1 = format.Deserialize(input)
				sName_2 = format.Deserialize(input)
				sName_3 = format.Deserialize(input)
			Else
				index = 3
				For i = 0 To index
					iDisplayOnMeasurement(i) = format.Deserialize(input)
				Next i
				sName = format.Deserialize(input)
				sName_1 = format.Deserialize(input)
			End If

			iBackLihgt = format.Deserialize(input)
			iErrorDisplay = format.Deserialize(input)
			DisplayFlowDisplaySetup()

			iCalHold = format.Deserialize(input)
			iUSB = format.Deserialize(input)
			iHold = format.Deserialize(input)
			iDigitalLine1 = format.Deserialize(input)
			' In the flow layout, only model 5 stores a second digital line. Model 4 leaves
			' iDigitalLine2 unchanged.
			If iMeterModelNumber = 5 Then
				iDigitalLine2 = format.Deserialize(input)
			End If
			DisplayHoldSetup()
			' The language, lockout, password and menu flags follow the same order in both
			' layouts.
			iLanguage = format.Deserialize(input)
			iCalMenuOffOn = format.Deserialize(input)
			iLockoutStates = format.Deserialize(input)
			iPassword = format.Deserialize(input)
			iPassword_1 = format.Deserialize(input)
			bCalKey = format.Deserialize(input)
			bQuickSetup = format.Deserialize(input)
			bConfigMenu = format.Deserialize(input)
			bSystemMenu = format.Deserialize(input)
			bPIDMenu = format.Deserialize(input)
			bServiceMenu = format.Deserialize(input)
			DisplaySystemSetup()

		Else    ' input and amperometric

            '---------------------------------------------------------
            '---------------------------------------------------------
			If iMeterModelNumber = 1 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 15 Then
				' Models 1, 2, 7, 8 and 15 store two channels (index 1). The rest store one.
				index = 1
			Else
				index = 0
			End If

			For i = 0 To index
				iSensorType(i) = format.Deserialize(input)
				dCellMultiplier(i) = format.Deserialize(input)
				dCellTempMultipliter(i) = format.Deserialize(input)
				dCellAdder(i) = format.Deserialize(input)
				dCellTempAdder(i) = format.Deserialize(input)
				bManTempState(i) = format.Deserialize(input)
				dManTemp(i) = format.Deserialize(input)
			Next
			DisplayChannelSetup()
			' The pH block reuses the channel index. It therefore holds two entries for models 2,
			' 8 and 15 and one entry for models 3, 9 and 14.
			If iMeterModelNumber = 2 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 3 OrElse iMeterModelNumber = 9 OrElse iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then
                '--------------------------------------------------------------------------------
				For i = 0 To index
					dIP(i) = format.Deserialize(input)
					dSTC(i) = format.Deserialize(input)
					iPHBuffer(i) = format.Deserialize(input)
					iPHDrift(i) = format.Deserialize(input)
					iPHManualTState(i) = format.Deserialize(input)
					dIPManualTemp(i) = format.Deserialize(input)
				Next
				DisplayPHSetup()
			End If

            '----------------------------------------------------------------------------------------
            If iMeterModelNumber = 2 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 12 OrElse iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then

				' This block is present only for models 2, 8, 12, 14 and 15, again one entry per
				' channel. Each entry has six values, and dProPressure sits between the
				' atmospheric pressure and its unit.
				For i = 0 To index
					dSalinity(i) = format.Deserialize(input)
					dHumidity(i) = format.Deserialize(input)
					dAtmPressure(i) = format.Deserialize(input)
					' added
					dProPressure(i) = format.Deserialize(input)
					iAtmUnit(i) = format.Deserialize(input)
					iProUnit(i) = format.Deserialize(input)
				Next
				DisplayDOSetup()
			End If
            '-------------------------------------------------------------------------
            index = 3
			' The measurement block always holds four entries, whatever the channel count.
			For i = 0 To index
				iMeasurementOnChannel(i) = format.Deserialize(input)
				iModes(i) = format.Deserialize(input)
				iRanges(i) = format.Deserialize(input)
				iCompMode(i) = format.Deserialize(input)
				dCompLinearValue(i) = format.Deserialize(input)
				iAvgMode(i) = format.Deserialize(input)
				iDisplayResolution(i) = format.Deserialize(input)
			Next i
			DisplayMeasurementSetup()
			'----------------------------------------------------------------------------------------------------
			iAlarmRelay = format.Deserialize(input)
			iPowerFailure = format.Deserialize(input)
			iSoftwareFailure = format.Deserialize(input)
			iCleanRelay = format.Deserialize(input)
			dCleanInterval = format.Deserialize(input)
			dCleanTime = format.Deserialize(input)
			' The two diagnostic failure values are stored only for the same model list as the pH
			' block at the top of this branch.
			If iMeterModelNumber = 2 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 3 OrElse iMeterModelNumber = 9 OrElse iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then
				iRgDiagFailure = format.Deserialize(input)
				iRrDiagFailure = format.Deserialize(input)
			End If
			'----------------------------------------------------------------------------------------
			iDisplayOnMeasurement(0) = format.Deserialize(input)
			iDisplayOnMeasurement(1) = format.Deserialize(input)
			iDisplayOnMeasurement(2) = format.Deserialize(input)
			iDisplayOnMeasurement(3) = format.Deserialize(input)
			sName = format.Deserialize(input)
			sName_1 = format.Deserialize(input)
            '-------------------------------------------------------------------------
            '----------------------------------------------------------------------------------------------
            iBackLihgt = format.Deserialize(input)
			iErrorDisplay = format.Deserialize(input)
			DisplayDisplaySetup()
			'---------------------------------------------------------------------------------------
			iCalHold = format.Deserialize(input)
			iUSB = format.Deserialize(input)
			iHold = format.Deserialize(input)
			iDigitalLine1 = format.Deserialize(input)
			iDigitalLine2 = format.Deserialize(input)
			DisplayHoldSetup()
			iLanguage = format.Deserialize(input)
			iCalMenuOffOn = format.Deserialize(input)
			iLockoutStates = format.Deserialize(input)
			iPassword = format.Deserialize(input)
			iPassword_1 = format.Deserialize(input)
			bCalKey = format.Deserialize(input)
			bQuickSetup = format.Deserialize(input)
			bConfigMenu = format.Deserialize(input)
			bSystemMenu = format.Deserialize(input)
			bPIDMenu = format.Deserialize(input)
			bServiceMenu = format.Deserialize(input)
			DisplaySystemSetup()
		End If

		'-------------------------------------------------------------------
		'-------------------------------------------------------------
		If iMeterModelNumber = 2 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 1 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 5 OrElse iMeterModelNumber = 15 Then
			' This block is shared by both layouts, so model 5 appears in this list. Four analog
			' outputs are read for models 1, 2, 5, 7, 8 and 15, and two for every other model,
			' including 4.
			index = 3
		Else
			index = 1
		End If
		For i = 0 To index
            iAoutSignal(i) = format.Deserialize(input)
            bAoutErr(i) = format.Deserialize(input)
            ' math
			bAoutType(i) = format.Deserialize(input)
			' math
			bAoutRange(i) = format.Deserialize(input)
			iAoutUnit(i) = format.Deserialize(input)
			dAoutMin(i) = format.Deserialize(input)
			dAoutMid(i) = format.Deserialize(input)
			dAoutMax(i) = format.Deserialize(input)
			bAoutDecade(i) = format.Deserialize(input)
			bAoutHoldType(i) = format.Deserialize(input)
			dAoutHoldOnFixedValue(i) = format.Deserialize(input)
		Next i
		DisplayAnalogSetup()
        '------------------------------------------------------------------------------------------------------------------
        '------------------------------------------------------------------------------------------------------------------------------------------------

        If iMeterModelNumber = 5 Then
			' Set points: eight for model 5, six for models 1, 2, 7, 8 and 15, and four otherwise.
			' For example, model 4 reads entries 0 to 3.
			index = 7
		Else
			If iMeterModelNumber = 2 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 1 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 15 Then
				index = 5
			Else
				index = 3
			End If
		End If
		For i = 0 To index
			iSpSignal(i) = format.Deserialize(input)
			iSpType(i) = format.Deserialize(input)
			iSpRelay(i) = format.Deserialize(input)
			bSpIgnorOver(i) = format.Deserialize(input)
			iSpUnit(i) = format.Deserialize(input)
			dSpValue(i) = format.Deserialize(input)
			dSpValue_2(i) = format.Deserialize(input)
		Next i
		DisplaySetpointSetup()
        '-------------------------------------------------------------------------------------
        If iMeterModelNumber = 1 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 15 Then
			' Relays: six for models 1, 2, 7, 8 and 15, and four for all others, including models
			' 4 and 5.
			index = 5
		Else
			index = 3
		End If

		For i = 0 To index
			iRDelay(i) = format.Deserialize(input)
			iRHyster(i) = format.Deserialize(input)
			iRelayHold(i) = format.Deserialize(input)
			iRNormal(i) = format.Deserialize(input)
		Next i
		' The 23 PID values are stored in the same order for every model. Here iPIDRelayMode
		' follows the two analog output codes.
		iPIDAutoOrManual = format.Deserialize(input)
		iPIDDisplay = format.Deserialize(input)
		iPIDSig = format.Deserialize(input)
		dPIDGain = format.Deserialize(input)
		dPIDTr = format.Deserialize(input)
		dPIDTd = format.Deserialize(input)
		iPIDUnit = format.Deserialize(input)
		dPIDSPValue = format.Deserialize(input)
		dPIDDeadBand = format.Deserialize(input)
		dPIDPorgLow = format.Deserialize(input)
		dPIDPorgHigh = format.Deserialize(input)
		dPIDCornerLowx = format.Deserialize(input)
		dPIDCornerLowy = format.Deserialize(input)
		dPIDCornerHighx = format.Deserialize(input)
		dPIDCornerHighy = format.Deserialize(input)
		iPIDMode = format.Deserialize(input)
		iPIDFirstRelay = format.Deserialize(input)
		iPIDSecondRelay = format.Deserialize(input)
		iPIDFirstAout = format.Deserialize(input)
		iPIDSecondAout = format.Deserialize(input)
		iPIDRelayMode = format.Deserialize(input)
		iPIDPulseLength = format.Deserialize(input)
		iPIDPulseFrequency = format.Deserialize(input)

		' These four values sit at the end of the PID block inside a Try. A file that ends before
		' them still loads, and any value not reached keeps its current setting. The exception is
		' swallowed, so bReadFileError stays False.
		Try	'exception added for version .15
			iCellOpenFailure = format.Deserialize(input)
			iCellShortFailure = format.Deserialize(input)
			iPIDRelayHold = format.Deserialize(input)
			iPIDAoutHold = format.Deserialize(input)
		Catch excpt As Exception
		End Try
		' This runs after the cell failure values are read, so for both layouts it sees either the
		' file's values or the previous ones.
		DisplayAlarmCleanSetup()
		DisplayPIDSetup()
        '------------------------------------------------------------------------------------------
        If iMeterModelNumber <> 5 AndAlso iMeterModelNumber <> 4 Then
			' Hysteresis flags and decimals are stored only for non-flow models: six relays for
			' models 1, 2, 7, 8 and 15, otherwise four.
			If iMeterModelNumber = 2 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 1 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 15 Then
				index = 5
			Else
				index = 3
			End If
			Try
				For i = 0 To index
					' The flag is zeroed before its read. If that read throws, this entry ends up
					' 0 and not its old value. Later entries are never reached and keep their old
					' flags and decimals.
					iRHysterFlag(i) = 0
					iRHysterFlag(i) = format.Deserialize(input)
					iRHysterDecimal(i) = format.Deserialize(input)
				Next i
			Catch excpt As Exception

			End Try
		End If
		' This is called for every model after the hysteresis values, so the relay screen reflects
		' whatever the file supplied.
		DisplayRelaySetup()
		'--------------------------------------------------------------------------------
		input.Close()
	End Sub
End Class
