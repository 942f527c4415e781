' Normalises the flow calibration inputs on the C300 form. Each Type2_M, K and F text box is
' converted to a double, stored in the matching dFlow array slot, and written back in four-decimal
' form, so the screen shows exactly the stored number. An empty box gets default text first, and
' text that will not convert or is not above zero is replaced by a fixed fallback. Slot 0 (t2am
' and the a boxes) is always processed; slots 1 to 3 (the b, c and d boxes) are handled only when
' constants.iMeterModelNumber is 5. Code that reads these arrays should run after this method.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class C300
	Inherits System.Windows.Forms.Form
	
	Private Sub CheckFlowKF()
		'Type2_M numbers
		
		If t2am.Text = "" Then
			t2am.Text = "60.0"
		End If
		
		Try 'if value not a number
			' Example: "45" converts to 45 and is kept. "-3" converts but is rejected by the <= 0
			' test, so the slot becomes 60. "abc" fails to convert and also ends at 60.
			dFlowType2M(0) = Convert.ToDouble(t2am.Text)
			If dFlowType2M(0) <= 0 Then
				Throw New Exception()
			End If
		Catch exp As Exception
			dFlowType2M(0) = 60
		End Try
		' Writing the stored value back keeps box and array in step: 45 is shown as "45.0000", and
		' a rejected entry as "60.0000".
		t2am.Text = dFlowType2M(0).ToString("f4")
		
		
		'K values
		If ak1.Text = "" Then
			' The default text "100.0" converts and passes the positive test, so an empty K box
			' ends at 100 without entering the Catch. HUNDRED is reached only for text that is
			' invalid or not above zero.
			ak1.Text = "100.0"
		End If
		
		Try 'if value not number
			dFlowK1(0) = Convert.ToDouble(ak1.Text)
			If dFlowK1(0) <= 0 Then
				Throw New Exception()
			End If
		Catch exp As Exception
			' The K fallback comes from the HUNDRED constant, while the Type2_M fallback above is
			' the literal 60.
			dFlowK1(0) = HUNDRED
		End Try
		ak1.Text = dFlowK1(0).ToString("f4")
		
		If af1.Text = "" Then
			' The F default "0.0" converts to zero, and the check below rejects zero, so every
			' empty F box goes through the Catch. It still ends at 0.0 because that is also the F
			' fallback.
			af1.Text = "0.0"
		End If
		
		Try 'if value not number
			dFlowF1(0) = Convert.ToDouble(af1.Text)
			' For F values the net rule is: positive entries are kept, while zero, negatives and
			' unreadable text all become 0. For example, "1.25" is shown as "1.2500" and "-2.5" as
			' "0.0000".
			If dFlowF1(0) <= 0 Then
				Throw New Exception()
			End If
		Catch exp As Exception
			dFlowF1(0) = 0.0#
		End Try
		' F is the only kind of field whose stored value may be zero after this method. Type2_M
		' and K always end above zero.
		af1.Text = dFlowF1(0).ToString("f4")
		
		' Pairs 2 to 6 repeat the K and F rules above, each writing slot 0 of its own dFlowK and
		' dFlowF array and reformatting its own box.
		If ak2.Text = "" Then
			ak2.Text = "100.0"
		End If
		
		Try 'if value not number
			dFlowK2(0) = Convert.ToDouble(ak2.Text)
			If dFlowK2(0) <= 0 Then
				Throw New Exception()
			End If
		Catch exp As Exception
			dFlowK2(0) = HUNDRED
		End Try
		ak2.Text = dFlowK2(0).ToString("f4")
		
		If af2.Text = "" Then
			af2.Text = "0.0"
		End If
		
		Try 'if value not numberF
			dFlowF2(0) = Convert.ToDouble(af2.Text)
			If dFlowF2(0) <= 0 Then
				Throw New Exception()
			End If
		Catch exp As Exception
			dFlowF2(0) = 0.0#
		End Try
		af2.Text = dFlowF2(0).ToString("f4")
		
		If ak3.Text = "" Then
			ak3.Text = "100.0"
		End If
		
		Try 'if value not numberF
			dFlowK3(0) = Convert.ToDouble(ak3.Text)
			If dFlowK3(0) <= 0 Then
				Throw New Exception()
			End If
		Catch exp As Exception
			dFlowK3(0) = HUNDRED
		End Try
		ak3.Text = dFlowK3(0).ToString("f4")
		
		If af3.Text = "" Then
			af3.Text = "0.0"
		End If
		
		Try 'if value not numberF
			dFlowF3(0) = Convert.ToDouble(af3.Text)
			If dFlowF3(0) <= 0 Then
				Throw New Exception()
			End If
		Catch exp As Exception
			dFlowF3(0) = 0.0#
		End Try
		' Each box is read, stored and rewritten before the next box is touched. A failure in one
		' field therefore only resets that field.
		af3.Text = dFlowF3(0).ToString("f4")
		
		If ak4.Text = "" Then
			ak4.Text = "100.0"
		End If
		
		Try 'if value not numberF
			dFlowK4(0) = Convert.ToDouble(ak4.Text)
			If dFlowK4(0) <= 0 Then
				Throw New Exception()
			End If
		Catch exp As Exception
			dFlowK4(0) = HUNDRED
		End Try
		ak4.Text = dFlowK4(0).ToString("f4")
		
		If af4.Text = "" Then
			af4.Text = "0.0"
		End If
		
		Try 'if value not numberF
			dFlowF4(0) = Convert.ToDouble(af4.Text)
			If dFlowF4(0) <= 0 Then
				Throw New Exception()
			End If
		Catch exp As Exception
			dFlowF4(0) = 0.0#
		End Try
		af4.Text = dFlowF4(0).ToString("f4")
		
		If ak5.Text = "" Then
			ak5.Text = "100.0"
		End If
		
		Try 'if value not numberF
			dFlowK5(0) = Convert.ToDouble(ak5.Text)
			If dFlowK5(0) <= 0 Then
				Throw New Exception()
			End If
		Catch exp As Exception
			dFlowK5(0) = HUNDRED
		End Try
		ak5.Text = dFlowK5(0).ToString("f4")
		
		If af5.Text = "" Then
			af5.Text = "0.0"
		End If
		
		Try 'if value not numberF
			dFlowF5(0) = Convert.ToDouble(af5.Text)
			If dFlowF5(0) <= 0 Then
				Throw New Exception()
			End If
		Catch exp As Exception
			dFlowF5(0) = 0.0#
		End Try
		af5.Text = dFlowF5(0).ToString("f4")
		
		If ak6.Text = "" Then
			ak6.Text = "100.0"
		End If
		
		Try 'if value not numberF
			dFlowK6(0) = Convert.ToDouble(ak6.Text)
			If dFlowK6(0) <= 0 Then
				Throw New Exception()
			End If
		Catch exp As Exception
			dFlowK6(0) = HUNDRED
		End Try
		ak6.Text = dFlowK6(0).ToString("f4")
		
		If af6.Text = "" Then
			af6.Text = "0.0"
		End If
		
		Try 'if value not numberF
			dFlowF6(0) = Convert.ToDouble(af6.Text)
			If dFlowF6(0) <= 0 Then
				Throw New Exception()
			End If
		Catch exp As Exception
			dFlowF6(0) = 0.0#
		End Try
		' This is the last field of set 0. From here on, every write targets slots 1 to 3.
		af6.Text = dFlowF6(0).ToString("f4")
		
		'-----------------
		'type2 M second
		If constants.iMeterModelNumber = 5 Then
			' This block runs only for meter model 5. For any other model, the b, c and d boxes
			' are neither read nor reformatted, and slots 1 to 3 of every dFlow array keep
			' whatever they held before the call.
			If t2bm.Text = "" Then
				t2bm.Text = "60.0"
			End If
			
			Try 'if value not number
				' The b boxes map to index 1 of each array, with the same defaults and fallbacks
				' as set 0. For example, an empty t2bm ends as 60 and shows "60.0000".
				dFlowType2M(1) = Convert.ToDouble(t2bm.Text)
				If dFlowType2M(1) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowType2M(1) = 60
			End Try
			t2bm.Text = dFlowType2M(1).ToString("f4")
			
			'K values
			If bk1.Text = "" Then
				bk1.Text = "100.0"
			End If
			
			Try 'if value not number
				' The box prefix and the array index must change together. A block that read ck1
				' but wrote dFlowK1(1) would overwrite the b value and leave slot 2 stale.
				dFlowK1(1) = Convert.ToDouble(bk1.Text)
				If dFlowK1(1) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowK1(1) = HUNDRED
			End Try
			bk1.Text = dFlowK1(1).ToString("f4")
			
			If bf1.Text = "" Then
				bf1.Text = "0.0"
			End If
			
			Try 'if value not number
				dFlowF1(1) = Convert.ToDouble(bf1.Text)
				If dFlowF1(1) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowF1(1) = 0.0#
			End Try
			bf1.Text = dFlowF1(1).ToString("f4")
			
			If bk2.Text = "" Then
				bk2.Text = "100.0"
			End If
			
			Try 'if value not number
				dFlowK2(1) = Convert.ToDouble(bk2.Text)
				If dFlowK2(1) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowK2(1) = HUNDRED
			End Try
			' The Try blocks are independent. Invalid text in bk2 resets only dFlowK2(1), and the
			' loop of blocks carries on with bf2.
			bk2.Text = dFlowK2(1).ToString("f4")
			
			If bf2.Text = "" Then
				bf2.Text = "0.0"
			End If
			
			Try 'if value not numberF
				dFlowF2(1) = Convert.ToDouble(bf2.Text)
				If dFlowF2(1) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowF2(1) = 0.0#
			End Try
			bf2.Text = dFlowF2(1).ToString("f4")
			
			If bk3.Text = "" Then
				bk3.Text = "100.0"
			End If
			
			Try 'if value not numberF
				dFlowK3(1) = Convert.ToDouble(bk3.Text)
				If dFlowK3(1) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowK3(1) = HUNDRED
			End Try
			bk3.Text = dFlowK3(1).ToString("f4")
			
			If bf3.Text = "" Then
				bf3.Text = "0.0"
			End If
			
			Try 'if value not numberF
				dFlowF3(1) = Convert.ToDouble(bf3.Text)
				If dFlowF3(1) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowF3(1) = 0.0#
			End Try
			bf3.Text = dFlowF3(1).ToString("f4")
			
			If bk4.Text = "" Then
				bk4.Text = "100.0"
			End If
			
			Try 'if value not numberF
				dFlowK4(1) = Convert.ToDouble(bk4.Text)
				If dFlowK4(1) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowK4(1) = HUNDRED
			End Try
			bk4.Text = dFlowK4(1).ToString("f4")
			
			If bf4.Text = "" Then
				bf4.Text = "0.0"
			End If
			
			Try 'if value not numberF
				dFlowF4(1) = Convert.ToDouble(bf4.Text)
				If dFlowF4(1) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowF4(1) = 0.0#
			End Try
			bf4.Text = dFlowF4(1).ToString("f4")
			
			If bk5.Text = "" Then
				bk5.Text = "100.0"
			End If
			
			Try 'if value not numberF
				dFlowK5(1) = Convert.ToDouble(bk5.Text)
				If dFlowK5(1) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowK5(1) = HUNDRED
			End Try
			bk5.Text = dFlowK5(1).ToString("f4")
			
			If bf5.Text = "" Then
				bf5.Text = "0.0"
			End If
			
			Try 'if value not numberF
				dFlowF5(1) = Convert.ToDouble(bf5.Text)
				If dFlowF5(1) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowF5(1) = 0.0#
			End Try
			bf5.Text = dFlowF5(1).ToString("f4")
			
			If bk6.Text = "" Then
				bk6.Text = "100.0"
			End If
			
			Try 'if value not numberF
				dFlowK6(1) = Convert.ToDouble(bk6.Text)
				If dFlowK6(1) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowK6(1) = HUNDRED
			End Try
			bk6.Text = dFlowK6(1).ToString("f4")
			
			If bf6.Text = "" Then
				bf6.Text = "0.0"
			End If
			
			Try 'if value not numberF
				dFlowF6(1) = Convert.ToDouble(bf6.Text)
				If dFlowF6(1) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowF6(1) = 0.0#
			End Try
			bf6.Text = dFlowF6(1).ToString("f4")
			
			'----------------------------------------
			' Type2_M set3
			If t2cm.Text = "" Then
				' Set c uses index 2 with the t2cm and c boxes. Its rules match sets 0 and 1
				' exactly, so an invalid t2cm also falls back to 60.
				t2cm.Text = "60.0"
			End If
			
			Try 'if value not number
				dFlowType2M(2) = Convert.ToDouble(t2cm.Text)
				If dFlowType2M(2) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowType2M(2) = 60
			End Try
			t2cm.Text = dFlowType2M(2).ToString("f4")
			
			
			'K values
			If ck1.Text = "" Then
				ck1.Text = "100.0"
			End If
			
			Try 'if value not number
				dFlowK1(2) = Convert.ToDouble(ck1.Text)
				If dFlowK1(2) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowK1(2) = HUNDRED
			End Try
			ck1.Text = dFlowK1(2).ToString("f4")
			
			If cf1.Text = "" Then
				cf1.Text = "0.0"
			End If
			
			Try 'if value not numberF
				' As in the other sets, a zero typed into cf1 is stored as 0.0, the same result as
				' leaving it empty.
				dFlowF1(2) = Convert.ToDouble(cf1.Text)
				If dFlowF1(2) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowF1(2) = 0.0#
			End Try
			cf1.Text = dFlowF1(2).ToString("f4")
			
			If ck2.Text = "" Then
				ck2.Text = "100.0"
			End If
			
			Try 'if value not numberF
				dFlowK2(2) = Convert.ToDouble(ck2.Text)
				If dFlowK2(2) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowK2(2) = HUNDRED
			End Try
			ck2.Text = dFlowK2(2).ToString("f4")
			
			If cf2.Text = "" Then
				cf2.Text = "0.0"
			End If
			
			Try 'if value not numberF
				dFlowF2(2) = Convert.ToDouble(cf2.Text)
				If dFlowF2(2) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowF2(2) = 0.0#
			End Try
			cf2.Text = dFlowF2(2).ToString("f4")
			
			If ck3.Text = "" Then
				ck3.Text = "100.0"
			End If
			
			Try 'if value not numberF
				dFlowK3(2) = Convert.ToDouble(ck3.Text)
				If dFlowK3(2) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowK3(2) = HUNDRED
			End Try
			ck3.Text = dFlowK3(2).ToString("f4")
			
			If cf3.Text = "" Then
				cf3.Text = "0.0"
			End If
			
			Try 'if value not numberF
				dFlowF3(2) = Convert.ToDouble(cf3.Text)
				If dFlowF3(2) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowF3(2) = 0.0#
			End Try
			
			cf3.Text = dFlowF3(2).ToString("f4")
			' The c set continues here with pair 4. Each pair in a set is still read K first, then
			' F.
			If ck4.Text = "" Then
				ck4.Text = "100.0"
			End If
			
			Try 'if value not numberF
				dFlowK4(2) = Convert.ToDouble(ck4.Text)
				If dFlowK4(2) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowK4(2) = HUNDRED
			End Try
			ck4.Text = dFlowK4(2).ToString("f4")
			
			If cf4.Text = "" Then
				cf4.Text = "0.0"
			End If
			
			Try 'if value not numberF
				dFlowF4(2) = Convert.ToDouble(cf4.Text)
				If dFlowF4(2) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowF4(2) = 0.0#
			End Try
			cf4.Text = dFlowF4(2).ToString("f4")
			
			If ck5.Text = "" Then
				ck5.Text = "100.0"
			End If
			
			Try 'if value not numberF
				dFlowK5(2) = Convert.ToDouble(ck5.Text)
				If dFlowK5(2) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowK5(2) = HUNDRED
			End Try
			ck5.Text = dFlowK5(2).ToString("f4")
			
			If cf5.Text = "" Then
				cf5.Text = "0.0"
			End If
			
			Try 'if value not numberF
				dFlowF5(2) = Convert.ToDouble(cf5.Text)
				If dFlowF5(2) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowF5(2) = 0.0#
			End Try
			cf5.Text = dFlowF5(2).ToString("f4")
			
			If ck6.Text = "" Then
				ck6.Text = "100.0"
			End If
			
			Try 'if value not numberF
				dFlowK6(2) = Convert.ToDouble(ck6.Text)
				If dFlowK6(2) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowK6(2) = HUNDRED
			End Try
			ck6.Text = dFlowK6(2).ToString("f4")
			
			If cf6.Text = "" Then
				cf6.Text = "0.0"
			End If
			
			Try 'if value not numberF
				dFlowF6(2) = Convert.ToDouble(cf6.Text)
				If dFlowF6(2) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowF6(2) = 0.0#
			End Try
			cf6.Text = dFlowF6(2).ToString("f4")
			
			'----------------------------------------
			'type2 M set4
			'------------------
			If t2dm.Text = "" Then
				' Set d uses index 3, the highest slot this method touches. Each dFlow array
				' therefore needs at least four elements for model 5. If one is shorter, the Catch
				' writes the same missing slot again, and the exception escapes this method.
				t2dm.Text = "60.0"
			End If
			
			Try 'if value not number
				dFlowType2M(3) = Convert.ToDouble(t2dm.Text)
				If dFlowType2M(3) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowType2M(3) = 60
			End Try
			t2dm.Text = dFlowType2M(3).ToString("f4")
			
			
			'K values
			If dk1.Text = "" Then
				dk1.Text = "100.0"
			End If
			
			Try 'if value not number
				' For example, "250.5" in dk1 is stored as 250.5 and redisplayed as "250.5000". A
				' comma-decimal entry is read according to the current culture's separator.
				dFlowK1(3) = Convert.ToDouble(dk1.Text)
				If dFlowK1(3) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowK1(3) = HUNDRED
			End Try
			dk1.Text = dFlowK1(3).ToString("f4")
			
			If df1.Text = "" Then
				df1.Text = "0.0"
			End If
			
			Try 'if value not numberF
				dFlowF1(3) = Convert.ToDouble(df1.Text)
				If dFlowF1(3) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowF1(3) = 0.0#
			End Try
			df1.Text = dFlowF1(3).ToString("f4")
			
			If dk2.Text = "" Then
				dk2.Text = "100.0"
			End If
			
			Try 'if value not numberF
				dFlowK2(3) = Convert.ToDouble(dk2.Text)
				If dFlowK2(3) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowK2(3) = HUNDRED
			End Try
			dk2.Text = dFlowK2(3).ToString("f4")
			
			If df2.Text = "" Then
				df2.Text = "0.0"
			End If
			
			Try 'if value not numberF
				' Rejected or empty F values in the d set, as in the others, store 0.0 rather than
				' keeping any earlier array contents.
				dFlowF2(3) = Convert.ToDouble(df2.Text)
				If dFlowF2(3) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowF2(3) = 0.0#
			End Try
			df2.Text = dFlowF2(3).ToString("f4")
			
			If dk3.Text = "" Then
				dk3.Text = "100.0"
			End If
			
			Try 'if value not numberF
				dFlowK3(3) = Convert.ToDouble(dk3.Text)
				If dFlowK3(3) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowK3(3) = HUNDRED
			End Try
			dk3.Text = dFlowK3(3).ToString("f4")
			
			If df3.Text = "" Then
				df3.Text = "0.0"
			End If
			
			Try 'if value not numberF
				dFlowF3(3) = Convert.ToDouble(df3.Text)
				If dFlowF3(3) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowF3(3) = 0.0#
			End Try
			df3.Text = dFlowF3(3).ToString("f4")
			
			If dk4.Text = "" Then
				dk4.Text = "100.0"
			End If
			
			Try 'if value not numberF
				dFlowK4(3) = Convert.ToDouble(dk4.Text)
				If dFlowK4(3) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowK4(3) = HUNDRED
			End Try
			dk4.Text = dFlowK4(3).ToString("f4")
			
			If df4.Text = "" Then
				df4.Text = "0.0"
			End If
			
			Try 'if value not numberF
				dFlowF4(3) = Convert.ToDouble(df4.Text)
				If dFlowF4(3) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowF4(3) = 0.0#
			End Try
			df4.Text = dFlowF4(3).ToString("f4")
			
			If dk5.Text = "" Then
				dk5.Text = "100.0"
			End If
			
			Try 'if value not numberF
				' K values in slot 3 obey the same rule as the other slots. A non-positive or
				' unreadable entry is replaced by HUNDRED, and the box then shows that value.
				dFlowK5(3) = Convert.ToDouble(dk5.Text)
				If dFlowK5(3) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowK5(3) = HUNDRED
			End Try
			dk5.Text = dFlowK5(3).ToString("f4")
			
			If df5.Text = "" Then
				df5.Text = "0.0"
			End If
			
			Try 'if value not numberF
				dFlowF5(3) = Convert.ToDouble(df5.Text)
				If dFlowF5(3) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowF5(3) = 0.0#
			End Try
			df5.Text = dFlowF5(3).ToString("f4")
			
			If dk6.Text = "" Then
				dk6.Text = "100.0"
			End If
			
			Try 'if value not numberF
				dFlowK6(3) = Convert.ToDouble(dk6.Text)
				If dFlowK6(3) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowK6(3) = HUNDRED
			End Try
			dk6.Text = dFlowK6(3).ToString("f4")
			
			If df6.Text = "" Then
				df6.Text = "0.0"
			End If
			
			Try 'if value not numberF
				dFlowF6(3) = Convert.ToDouble(df6.Text)
				If dFlowF6(3) <= 0 Then
					Throw New Exception()
				End If
			Catch exp As Exception
				dFlowF6(3) = 0.0#
			End Try
			' After this final write on a model 5 meter, all four sets hold checked values. Each
			' Type2_M and K value is above zero, each F value is zero or above, and every box
			' shows four decimals.
			df6.Text = dFlowF6(3).ToString("f4")
		End If
	End Sub
End Class
