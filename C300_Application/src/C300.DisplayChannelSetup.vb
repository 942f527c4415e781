' Fills the instrument setup form from values already held in the class's per-channel arrays and
' from the latest command response. Array slot 0 always drives the channel A controls, and slots 1
' to 3 drive channels B, C and D. iMeterModelNumber decides which extra channels are enabled,
' filled or left as they were. The two header-parsing routines copy sCommandResponse into
' sLastString, run CheckPartNumber, then cut version and serial text out of fixed positions. Two
' converters translate between device sensor codes and combo indexes per model, and DisplayPHSetup
' reads the sensor combos that the channel and measurement routines set, so its result depends on
' which of them ran before it.
#Region " Option Statements "

Option Explicit On
Option Strict On

#End Region

Partial Public Class C300
    Inherits System.Windows.Forms.Form

#Region " Methods "

#Region " Public "

#Region " Display "

    ''' <summary>
    ''' Displays the Channel Configuration information on the screen
    ''' </summary>
    Private Sub DisplayFlowMeterChannelSetup()

        'Keep a copy of the response for other functions
        sLastString = sCommandResponse

        ' Called before PARTNUMBERTEXT is indexed, so the lookup on the next line uses
        ' iM300PartNumberIndex as it stands after this call; an index outside that array's bounds
        ' throws IndexOutOfRangeException.
        CheckPartNumber()

        'Parse the response for M300 revision information
        flowPartNumber.Text = PARTNUMBERTEXT(iM300PartNumberIndex)
        ' Mid is 1-based, so characters 14 to 21 of the response become the version and characters
        ' 26 to 37 the serial number. If the response is shorter, Mid returns only the characters
        ' that exist, or an empty string when the start lies past the end, instead of throwing.
        flowVersion.Text = Mid(sCommandResponse, 14, 8)
        flowSerialNumber.Text = Mid(sCommandResponse, 26, 12)

        ' Only model 5 enables the B, C and D channel controls, and every other model disables
        ' them. Channel A controls are not touched by either branch, so their enabled state comes
        ' from elsewhere.
        If iMeterModelNumber = 5 Then
            fchbtype.Enabled = True
            fchctype.Enabled = True
            fchdtype.Enabled = True

            fbm.Enabled = True
            fcm.Enabled = True
            fdm.Enabled = True

            fba.Enabled = True
            fca.Enabled = True
            fda.Enabled = True

            fbpipe.Enabled = True
            bpipeunit.Enabled = True
            fcpipe.Enabled = True
            cpipeunit.Enabled = True
            fdpipe.Enabled = True
            dpipeunit.Enabled = True

            fbexreset.Enabled = True
            fcexreset.Enabled = True
            fdexreset.Enabled = True

            fbreset.Enabled = True
            fcreset.Enabled = True
            fdreset.Enabled = True

            ' Each of channels B, C and D has six K/F text box pairs (k1 to k6 with f1 to f6), and
            ' all of them follow the same model-5 rule.
            bk1.Enabled = True
            bf1.Enabled = True
            bk2.Enabled = True
            bf2.Enabled = True
            bk3.Enabled = True
            bf3.Enabled = True
            bk4.Enabled = True
            bf4.Enabled = True
            bf4.Enabled = True
            bk5.Enabled = True
            bf5.Enabled = True
            bk6.Enabled = True
            bf6.Enabled = True
            ck1.Enabled = True
            cf1.Enabled = True
            ck2.Enabled = True
            cf2.Enabled = True
            ck3.Enabled = True
            cf3.Enabled = True
            ck4.Enabled = True
            cf4.Enabled = True
            cf4.Enabled = True
            ck5.Enabled = True
            cf5.Enabled = True
            ck6.Enabled = True
            cf6.Enabled = True
            dk1.Enabled = True
            df1.Enabled = True
            dk2.Enabled = True
            df2.Enabled = True
            dk3.Enabled = True
            df3.Enabled = True
            dk4.Enabled = True
            df4.Enabled = True
            df4.Enabled = True
            dk5.Enabled = True
            df5.Enabled = True
            dk6.Enabled = True
            df6.Enabled = True

            ' The type-2 multiplier boxes for channels B to D are switched together with their K/F
            ' pairs.
            t2bm.Enabled = True
            t2cm.Enabled = True
            t2dm.Enabled = True

        Else

            ' For meters other than model 5 the B to D controls are disabled but not cleared. The
            ' value blocks below also skip those channels, so the boxes keep whatever text they
            ' showed before.
            fchbtype.Enabled = False
            fchctype.Enabled = False
            fchdtype.Enabled = False

            fbm.Enabled = False
            fcm.Enabled = False
            fdm.Enabled = False

            fba.Enabled = False
            fca.Enabled = False
            fda.Enabled = False

            fbpipe.Enabled = False
            bpipeunit.Enabled = False
            fcpipe.Enabled = False
            cpipeunit.Enabled = False
            fdpipe.Enabled = False
            dpipeunit.Enabled = False

            fbexreset.Enabled = False
            fcexreset.Enabled = False
            fdexreset.Enabled = False

            fbreset.Enabled = False
            fcreset.Enabled = False
            fdreset.Enabled = False

            bk1.Enabled = False
            bf1.Enabled = False
            bk2.Enabled = False
            bf2.Enabled = False
            bk3.Enabled = False
            bf3.Enabled = False
            bk4.Enabled = False
            bf4.Enabled = False
            bf4.Enabled = False
            bk5.Enabled = False
            bf5.Enabled = False
            bk6.Enabled = False
            bf6.Enabled = False
            ck1.Enabled = False
            cf1.Enabled = False
            ck2.Enabled = False
            cf2.Enabled = False
            ck3.Enabled = False
            cf3.Enabled = False
            ck4.Enabled = False
            cf4.Enabled = False
            cf4.Enabled = False
            ck5.Enabled = False
            cf5.Enabled = False
            ck6.Enabled = False
            cf6.Enabled = False
            dk1.Enabled = False
            df1.Enabled = False
            dk2.Enabled = False
            df2.Enabled = False
            dk3.Enabled = False
            df3.Enabled = False
            dk4.Enabled = False
            df4.Enabled = False
            df4.Enabled = False
            dk5.Enabled = False
            df5.Enabled = False
            dk6.Enabled = False
            df6.Enabled = False

            t2bm.Enabled = False
            t2cm.Enabled = False
            t2dm.Enabled = False

        End If

        'Parse out the Channel Configuration Information and display in its edit box
        fchatype.SelectedIndex = iSensorType(0)
        ' The "f4" format gives fixed-point text with four decimals in the current culture, so a
        ' multiplier of 2.5 is shown as "2.5000".
        fam.Text = dCellMultiplier(0).ToString("f4")
        faa.Text = dCellAdder(0).ToString("f4")
        ' Stored codes go straight into SelectedIndex. A value outside a combo's item range throws
        ' ArgumentOutOfRangeException, so each stored code must lie within its list.
        faexreset.SelectedIndex = bExtResetType(0)
        fareset.SelectedIndex = bExtReset(0)
        ' Under Option Strict On this assignment compiles only if dPipeIDUnit has an integral
        ' element type that widens to Integer, whatever its prefix suggests.
        apipeunit.SelectedIndex = dPipeIDUnit(0)
        fapipe.Text = dPipeID(0).ToString("f4")

        ' Slots 1 to 3 are shown only for model 5, which matches the enable rule above.
        If iMeterModelNumber = 5 Then

            fchbtype.SelectedIndex = iSensorType(1)
            fchctype.SelectedIndex = iSensorType(2)
            fchdtype.SelectedIndex = iSensorType(3)
            fbm.Text = dCellMultiplier(1).ToString("f4")
            fcm.Text = dCellMultiplier(2).ToString("f4")
            fdm.Text = dCellMultiplier(3).ToString("f4")
            fba.Text = dCellAdder(1).ToString("f4")
            fca.Text = dCellAdder(2).ToString("f4")
            fda.Text = dCellAdder(3).ToString("f4")

            fbexreset.SelectedIndex = bExtResetType(1)
            fbreset.SelectedIndex = bExtReset(1)
            fcexreset.SelectedIndex = bExtResetType(2)
            fcreset.SelectedIndex = bExtReset(2)
            fdexreset.SelectedIndex = bExtResetType(3)
            fdreset.SelectedIndex = bExtReset(3)

            bpipeunit.SelectedIndex = dPipeIDUnit(1)
            cpipeunit.SelectedIndex = dPipeIDUnit(2)
            dpipeunit.SelectedIndex = dPipeIDUnit(3)

            fbpipe.Text = dPipeID(1).ToString("f4")
            fcpipe.Text = dPipeID(2).ToString("f4")
            fdpipe.Text = dPipeID(3).ToString("f4")

        End If

        ' The type-2 multiplier and K/F constants for channel A are written for every model. This
        ' same block appears again in DisplayFlowMeterKFSetup.
        t2am.Text = dFlowType2M(0).ToString("f4")
        ak1.Text = dFlowK1(0).ToString("f4")
        af1.Text = dFlowF1(0).ToString("f4")
        ak2.Text = dFlowK2(0).ToString("f4")
        af2.Text = dFlowF2(0).ToString("f4")
        ak3.Text = dFlowK3(0).ToString("f4")
        af3.Text = dFlowF3(0).ToString("f4")
        ak4.Text = dFlowK4(0).ToString("f4")
        af4.Text = dFlowF4(0).ToString("f4")
        ak5.Text = dFlowK5(0).ToString("f4")
        af5.Text = dFlowF5(0).ToString("f4")
        ak6.Text = dFlowK6(0).ToString("f4")
        af6.Text = dFlowF6(0).ToString("f4")

        If iMeterModelNumber = 5 Then

            t2bm.Text = dFlowType2M(1).ToString("f4")
            bk1.Text = dFlowK1(1).ToString("f4")
            bf1.Text = dFlowF1(1).ToString("f4")
            bk2.Text = dFlowK2(1).ToString("f4")
            bf2.Text = dFlowF2(1).ToString("f4")
            bk3.Text = dFlowK3(1).ToString("f4")
            bf3.Text = dFlowF3(1).ToString("f4")
            bk4.Text = dFlowK4(1).ToString("f4")
            bf4.Text = dFlowF4(1).ToString("f4")
            bk5.Text = dFlowK5(1).ToString("f4")
            bf5.Text = dFlowF5(1).ToString("f4")
            bk6.Text = dFlowK6(1).ToString("f4")
            bf6.Text = dFlowF6(1).ToString("f4")

            t2cm.Text = dFlowType2M(2).ToString("f4")
            ck1.Text = dFlowK1(2).ToString("f4")
            cf1.Text = dFlowF1(2).ToString("f4")
            ck2.Text = dFlowK2(2).ToString("f4")
            cf2.Text = dFlowF2(2).ToString("f4")
            ck3.Text = dFlowK3(2).ToString("f4")
            cf3.Text = dFlowF3(2).ToString("f4")
            ck4.Text = dFlowK4(2).ToString("f4")
            cf4.Text = dFlowF4(2).ToString("f4")
            ck5.Text = dFlowK5(2).ToString("f4")
            cf5.Text = dFlowF5(2).ToString("f4")
            ck6.Text = dFlowK6(2).ToString("f4")
            cf6.Text = dFlowF6(2).ToString("f4")

            t2dm.Text = dFlowType2M(3).ToString("f4")
            dk1.Text = dFlowK1(3).ToString("f4")
            df1.Text = dFlowF1(3).ToString("f4")
            dk2.Text = dFlowK2(3).ToString("f4")
            df2.Text = dFlowF2(3).ToString("f4")
            dk3.Text = dFlowK3(3).ToString("f4")
            df3.Text = dFlowF3(3).ToString("f4")
            dk4.Text = dFlowK4(3).ToString("f4")
            df4.Text = dFlowF4(3).ToString("f4")
            dk5.Text = dFlowK5(3).ToString("f4")
            df5.Text = dFlowF5(3).ToString("f4")
            dk6.Text = dFlowK6(3).ToString("f4")
            df6.Text = dFlowF6(3).ToString("f4")

        End If

    End Sub

    ''' <summary>
    ''' Displays the KF constants
    ''' </summary>
    Private Sub DisplayFlowMeterKFSetup()

        ' Applies the same model-5 rule as DisplayFlowMeterChannelSetup, but only to the K/F and
        ' type-2 multiplier controls. Sensor type, cell, pipe and reset controls are left as they
        ' are. Unlike that method, this one neither copies sCommandResponse nor refreshes the part
        ' number, version and serial fields.
        If iMeterModelNumber = 5 Then

            bk1.Enabled = True
            bf1.Enabled = True
            bk2.Enabled = True
            bf2.Enabled = True
            bk3.Enabled = True
            bf3.Enabled = True
            bk4.Enabled = True
            bf4.Enabled = True
            bf4.Enabled = True
            bk5.Enabled = True
            bf5.Enabled = True
            bk6.Enabled = True
            bf6.Enabled = True
            ck1.Enabled = True
            cf1.Enabled = True
            ck2.Enabled = True
            cf2.Enabled = True
            ck3.Enabled = True
            cf3.Enabled = True
            ck4.Enabled = True
            cf4.Enabled = True
            cf4.Enabled = True
            ck5.Enabled = True
            cf5.Enabled = True
            ck6.Enabled = True
            cf6.Enabled = True
            dk1.Enabled = True
            df1.Enabled = True
            dk2.Enabled = True
            df2.Enabled = True
            dk3.Enabled = True
            df3.Enabled = True
            dk4.Enabled = True
            df4.Enabled = True
            df4.Enabled = True
            dk5.Enabled = True
            df5.Enabled = True
            dk6.Enabled = True
            df6.Enabled = True

            t2bm.Enabled = True
            t2cm.Enabled = True
            t2dm.Enabled = True

        Else

            bk1.Enabled = False
            bf1.Enabled = False
            bk2.Enabled = False
            bf2.Enabled = False
            bk3.Enabled = False
            bf3.Enabled = False
            bk4.Enabled = False
            bf4.Enabled = False
            bf4.Enabled = False
            bk5.Enabled = False
            bf5.Enabled = False
            bk6.Enabled = False
            bf6.Enabled = False
            ck1.Enabled = False
            cf1.Enabled = False
            ck2.Enabled = False
            cf2.Enabled = False
            ck3.Enabled = False
            cf3.Enabled = False
            ck4.Enabled = False
            cf4.Enabled = False
            cf4.Enabled = False
            ck5.Enabled = False
            cf5.Enabled = False
            ck6.Enabled = False
            cf6.Enabled = False
            dk1.Enabled = False
            df1.Enabled = False
            dk2.Enabled = False
            df2.Enabled = False
            dk3.Enabled = False
            df3.Enabled = False
            dk4.Enabled = False
            df4.Enabled = False
            df4.Enabled = False
            dk5.Enabled = False
            df5.Enabled = False
            dk6.Enabled = False
            df6.Enabled = False

            t2bm.Enabled = False
            t2cm.Enabled = False
            t2dm.Enabled = False

        End If


        ' Channel A is always refreshed, and channels B to D only for model 5 below. On other
        ' models the disabled B to D boxes therefore keep their earlier text.
        t2am.Text = dFlowType2M(0).ToString("f4")
        ak1.Text = dFlowK1(0).ToString("f4")
        af1.Text = dFlowF1(0).ToString("f4")
        ak2.Text = dFlowK2(0).ToString("f4")
        af2.Text = dFlowF2(0).ToString("f4")
        ak3.Text = dFlowK3(0).ToString("f4")
        af3.Text = dFlowF3(0).ToString("f4")
        ak4.Text = dFlowK4(0).ToString("f4")
        af4.Text = dFlowF4(0).ToString("f4")
        ak5.Text = dFlowK5(0).ToString("f4")
        af5.Text = dFlowF5(0).ToString("f4")
        ak6.Text = dFlowK6(0).ToString("f4")
        af6.Text = dFlowF6(0).ToString("f4")

        If iMeterModelNumber = 5 Then

            t2bm.Text = dFlowType2M(1).ToString("f4")
            bk1.Text = dFlowK1(1).ToString("f4")
            bf1.Text = dFlowF1(1).ToString("f4")
            bk2.Text = dFlowK2(1).ToString("f4")
            bf2.Text = dFlowF2(1).ToString("f4")
            bk3.Text = dFlowK3(1).ToString("f4")
            bf3.Text = dFlowF3(1).ToString("f4")
            bk4.Text = dFlowK4(1).ToString("f4")
            bf4.Text = dFlowF4(1).ToString("f4")
            bk5.Text = dFlowK5(1).ToString("f4")
            bf5.Text = dFlowF5(1).ToString("f4")
            bk6.Text = dFlowK6(1).ToString("f4")
            bf6.Text = dFlowF6(1).ToString("f4")

            t2cm.Text = dFlowType2M(2).ToString("f4")
            ck1.Text = dFlowK1(2).ToString("f4")
            cf1.Text = dFlowF1(2).ToString("f4")
            ck2.Text = dFlowK2(2).ToString("f4")
            cf2.Text = dFlowF2(2).ToString("f4")
            ck3.Text = dFlowK3(2).ToString("f4")
            cf3.Text = dFlowF3(2).ToString("f4")
            ck4.Text = dFlowK4(2).ToString("f4")
            cf4.Text = dFlowF4(2).ToString("f4")
            ck5.Text = dFlowK5(2).ToString("f4")
            cf5.Text = dFlowF5(2).ToString("f4")
            ck6.Text = dFlowK6(2).ToString("f4")
            cf6.Text = dFlowF6(2).ToString("f4")

            t2dm.Text = dFlowType2M(3).ToString("f4")
            dk1.Text = dFlowK1(3).ToString("f4")
            df1.Text = dFlowF1(3).ToString("f4")
            dk2.Text = dFlowK2(3).ToString("f4")
            df2.Text = dFlowF2(3).ToString("f4")
            dk3.Text = dFlowK3(3).ToString("f4")
            df3.Text = dFlowF3(3).ToString("f4")
            dk4.Text = dFlowK4(3).ToString("f4")
            df4.Text = dFlowF4(3).ToString("f4")
            dk5.Text = dFlowK5(3).ToString("f4")
            df5.Text = dFlowF5(3).ToString("f4")
            dk6.Text = dFlowK6(3).ToString("f4")
            df6.Text = dFlowF6(3).ToString("f4")

        End If

    End Sub

    ''' <summary>
    ''' Converts the sensor type number to the sensor type index
    ''' </summary>
    ''' <param name="iSensorType">Given sensor type</param>
    ''' <returns>Corresponding sensor type index</returns>
    Private Function GetSensorTypeIndexFromSensorType(ByVal iSensorType As Byte) As Byte

        ' Maps a device sensor type code to a combo index for the current model. Inside this
        ' function the name iSensorType refers to the Byte parameter, which hides the class-level
        ' array of the same name. A model with no matching Case, such as 5, 14 or 15, falls out of
        ' the Select, and the function then returns Byte's default value, 0.
        Select Case iMeterModelNumber

            Case 2
                Return iSensorType

            ' Model 8 passes codes 0 to 3 through unchanged and folds any higher code to 0, so
            ' code 5 gives index 0.
            Case 8
                If iSensorType < 4 Then
                    Return iSensorType
                Else
                    Return 0
                End If

            ' For these models the list starts at code 1. Code 1 gives index 0 and code 2 gives
            ' index 1, while any other code, including 0, also gives index 0.
            Case 0, 1, 6, 7
                If (iSensorType = 1) Then
                    Return 0
                ElseIf iSensorType = 2 Then
                    Return 1
                Else
                    Return 0
                End If

            ' Models 3, 9 and 12 always select the first list entry, whatever the code.
            Case 3, 9

                Return 0

            Case 12

                Return 0

        End Select

    End Function

    ''' <summary>
    ''' Converts the index in the Channel Setup Forms to the sensor type index
    ''' </summary>
    ''' <param name="index">Index in the Form</param>
    ''' <returns>Corresponding sensor type index</returns>
    Private Function GetSensorTypeFormChannelIndex(ByVal index As SByte) As Byte
        ' Converts a combo index back into a device sensor code, going the opposite way to
        ' GetSensorTypeIndexFromSensorType. A negative index, such as the -1 a combo reports with
        ' no selection, is treated as 0.
        If index < 0 Then index = 0

        Select Case iMeterModelNumber
            Case 2, 8
                ' Models 2 and 8 use the index as the code, so index 2 gives code 2.
                Return CByte(index)
            ' Index 0 becomes code 1 and index 1 becomes code 2. Any other index matches neither
            ' branch, and the function returns Byte's default, 0, as it also does for models with
            ' no Case here.
            Case 0, 1, 6, 7
                If index = 0 Then
                    Return 1
                ElseIf index = 1 Then
                    Return 2
                End If
            Case 3, 9
                Return 0
            Case 12
                ' Model 12 always yields code 3, while the forward mapping always shows this model
                ' at index 0.
                Return 3
            Case 14, 15
                ' For models 14 and 15, list positions 5 and 7 stand for codes 11 and 13,
                ' mirroring the Select in DisplayChannelSetup. For example, index 7 gives code 13
                ' and index 3 gives code 3.
                If index = 5 Then
                    Return 11
                ElseIf index = 7 Then
                    Return 13
                Else
                    Return CByte(index)
                End If
        End Select
    End Function

    ''' <summary>
    ''' Parses the Channel Configuration response and displays it to the user.
    ''' </summary>
    Private Sub DisplayChannelSetup()

        'Keep a copy of the response for other functions
        sLastString = sCommandResponse

        ' Parses the header the same way as DisplayFlowMeterChannelSetup, but writes into the
        ' non-flow part number, version and serial fields.
        CheckPartNumber()

        'Parse the response for M300 revision information
        partnumber.Text = PARTNUMBERTEXT(iM300PartNumberIndex)
        version.Text = Mid(sCommandResponse, 14, 8)
        serialnumber.Text = Mid(sCommandResponse, 26, 12)

        ' Channel B exists for models 1, 2, 7, 8 and 15. For all other models its sensor combo is
        ' cleared to -1 before it is disabled, and DisplayPHSetup later reads that -1 as no pH
        ' sensor on B.
        If iMeterModelNumber = 1 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 15 Then

            chbsensortype.Enabled = True
            bcellm.Enabled = True
            bcella.Enabled = True
            btempm.Enabled = True
            btempa.Enabled = True
            btempsource.Enabled = True
            btemp.Enabled = True

        Else

            chbsensortype.SelectedIndex = -1
            chbsensortype.Enabled = False
            bcellm.Enabled = False
            bcella.Enabled = False
            btempm.Enabled = False
            btempa.Enabled = False
            btempsource.Enabled = False
            btemp.Enabled = False

        End If

        ' This block runs after the enable block, so for model 15 it overrides the btempsource
        ' enable just made. The cell and temperature calibration boxes stay enabled but become
        ' read-only, so their values remain visible without being editable.
        If iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then
            bcellm.ReadOnly = True
            bcella.ReadOnly = True
            btempm.ReadOnly = True
            btempa.ReadOnly = True
            btempsource.Enabled = False

            'M400 only has 1 channel so B is not necessary.
            acellm.ReadOnly = True
            acella.ReadOnly = True
            atempm.ReadOnly = True
            atempa.ReadOnly = True
            atempsource.Enabled = False
        End If

        'Parse out the Channel Configuration Information and display in its edit box
        If iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then

            'M400T only has 1 sensor channel, M400P and M400C has 2
            'Problems with different sensors
            '  - for photometric DR2000 index is 11 and DR2400 index is 13
            '  - the sort index = 6 is for no sensor which is index = 12 in command 164
            Select Case iSensorType(0)
                ' For example, raw code 3 shows as index 3, code 11 as index 5, and any code not
                ' listed, such as 5 or 12, lands on index 6.
                Case 0, 1, 2, 3, 4, 6
                    chasensortype.SelectedIndex = CInt(iSensorType(0))
                Case 11
                    chasensortype.SelectedIndex = 5
                Case 13
                    chasensortype.SelectedIndex = 7
                Case Else
                    chasensortype.SelectedIndex = 6
            End Select
        Else
            ' Other models use the per-model mapping. CByte throws OverflowException if the stored
            ' code lies outside 0 to 255.
            chasensortype.SelectedIndex = GetSensorTypeIndexFromSensorType( _
                CByte(iSensorType(0)))
        End If
        ' Cell and temperature multipliers and adders use four decimals, and the manual
        ' temperature uses three. bManTempState chooses the temperature-source entry and must be a
        ' valid item index.
        acellm.Text = dCellMultiplier(0).ToString("f4")
        atempm.Text = dCellTempMultipliter(0).ToString("f4")
        acella.Text = dCellAdder(0).ToString("f4")
        atempa.Text = dCellTempAdder(0).ToString("f4")
        atempsource.SelectedIndex = CInt(bManTempState(0))
        atemp.Text = dManTemp(0).ToString("f3")


        If iMeterModelNumber = 1 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 15 Then

            ' Model 15 uses the same code-to-index mapping for channel B as for channel A. The
            ' other two-channel models use GetSensorTypeIndexFromSensorType.
            If iMeterModelNumber = 15 Then
                Select Case iSensorType(1)
                    Case 0, 1, 2, 3, 4, 6
                        chbsensortype.SelectedIndex = CInt(iSensorType(1))
                    Case 11
                        chbsensortype.SelectedIndex = 5
                    Case 13
                        chbsensortype.SelectedIndex = 7
                    Case Else
                        chbsensortype.SelectedIndex = 6
                End Select
            Else
                chbsensortype.SelectedIndex = _
                    GetSensorTypeIndexFromSensorType(CByte(iSensorType(1)))
            End If
            bcellm.Text = dCellMultiplier(1).ToString("f4")
            btempm.Text = dCellTempMultipliter(1).ToString("f4")
            bcella.Text = dCellAdder(1).ToString("f4")
            btempa.Text = dCellTempAdder(1).ToString("f4")

            'Check for invalid values
            If btempsource.SelectedIndex < 0 Then btempsource.SelectedIndex = 0

            ' The final source selection comes from bManTempState(1), and an out-of-range value
            ' throws ArgumentOutOfRangeException.
            btempsource.SelectedIndex = CInt(bManTempState(1))
            btemp.Text = dManTemp(1).ToString("f3")

        End If

    End Sub

    ''' <summary>
    ''' Starts device discovery through FindTheHid when the button is clicked. Any exception is
    ''' passed to HandleException with the form's Name instead of escaping the event handler.
    ''' </summary>
    Private Sub cmdFindDevice_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmdFindDevice.Click
        Try
            Call FindTheHid()
        Catch ex As Exception
            HandleException(Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Parses the PH response to the screen
    ''' </summary>
    Private Sub DisplayPHSetup()

        ' Channel A pH fields are enabled only when the model is 2, 3, 8, 9, 14 or 15 and the A
        ' sensor combo shows index 0, 6 or 7. The combo is read as it currently stands, so the
        ' outcome depends on DisplayChannelSetup or DisplayMeasurementSetup having set it first.
        If (iMeterModelNumber = 2 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 3 OrElse iMeterModelNumber = 9 OrElse iMeterModelNumber = 14 OrElse iMeterModelNumber = 15) AndAlso _
            (chasensortype.SelectedIndex = 0 OrElse chasensortype.SelectedIndex = 7 OrElse chasensortype.SelectedIndex = 6) Then
            chaip.Enabled = True
            chastc.Enabled = True
            chaphbuffer.Enabled = True
            chadrift.Enabled = True
            chaphmt.Enabled = True
            chapht.Enabled = True
        Else
            chaip.Enabled = False
            chastc.Enabled = False
            chaphbuffer.Enabled = False
            chadrift.Enabled = False
            chaphmt.Enabled = False
            chapht.Enabled = False
        End If

        ' Channel B uses the same rule without model 14. When DisplayChannelSetup has cleared
        ' chbsensortype to -1, the index test fails, so the B pH fields are disabled even for
        ' models 3 and 9.
        If (iMeterModelNumber = 2 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 3 OrElse iMeterModelNumber = 9 OrElse iMeterModelNumber = 15) AndAlso _
            (chbsensortype.SelectedIndex = 0 OrElse chbsensortype.SelectedIndex = 7 OrElse chbsensortype.SelectedIndex = 6) Then
            chbip.Enabled = True
            chbstc.Enabled = True
            chbphbuffer.Enabled = True
            chbdrift.Enabled = True
            chbphmt.Enabled = True
            chbpht.Enabled = True
        Else
            chbip.Enabled = False
            chbstc.Enabled = False
            chbphbuffer.Enabled = False
            chbdrift.Enabled = False
            chbphmt.Enabled = False
            chbpht.Enabled = False
        End If

        ' Channel A values are always written, with three decimals for the numeric fields. Buffer,
        ' drift and manual-temperature state are combo indexes taken directly from the stored
        ' codes.
        chaip.Text = dIP(0).ToString("f3")
        chastc.Text = dSTC(0).ToString("f3")
        chaphbuffer.SelectedIndex = CInt(iPHBuffer(0))
        chadrift.SelectedIndex = CInt(iPHDrift(0))
        chaphmt.SelectedIndex = CInt(iPHManualTState(0))
        chapht.Text = dIPManualTemp(0).ToString("f3")

        ' Channel B pH values are written only for models 2, 8 and 15.
        If iMeterModelNumber = 2 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 15 Then

            chbip.Text = dIP(1).ToString("f3")
            chbstc.Text = dSTC(1).ToString("f3")
            chbphbuffer.SelectedIndex = CInt(iPHBuffer(1))
            chbdrift.SelectedIndex = CInt(iPHDrift(1))
            chbphmt.SelectedIndex = CInt(iPHManualTState(1))
            chbpht.Text = dIPManualTemp(1).ToString("f3")

        End If

    End Sub

    ''' <summary>
    ''' Parses the parameters for the DO and displays the info to the user.
    ''' </summary>
    Private Sub DisplayDOSetup()

        ' Salinity uses three decimals, humidity none (45.6 shows as "46"), and both pressures
        ' two. The unit codes become combo indexes directly.
        chasalinity.Text = dSalinity(0).ToString("f3")
        chahumidity.Text = dHumidity(0).ToString("f0")
        atmpressure.Text = dAtmPressure(0).ToString("f2")
        propressure.Text = dProPressure(0).ToString("f2")
        aatmunit.SelectedIndex = CInt(iAtmUnit(0))
        aprounit.SelectedIndex = CInt(iProUnit(0))

        ' Only models 2, 8 and 15 get channel B DO values. For other models the B controls are
        ' disabled and their existing text stays in place.
        If iMeterModelNumber = 2 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 15 Then

            chbsalinity.Text = dSalinity(1).ToString("f3")
            chbhumidity.Text = dHumidity(1).ToString("f0")
            btmpressure.Text = dAtmPressure(1).ToString("f2")
            bpropressure.Text = dProPressure(1).ToString("f2")
            batmunit.SelectedIndex = CInt(iAtmUnit(1))
            bprounit.SelectedIndex = CInt(iProUnit(1))

        Else

            chbsalinity.Enabled = False
            chbhumidity.Enabled = False
            btmpressure.Enabled = False
            batmunit.Enabled = False
            bpropressure.Enabled = False
            bprounit.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Parses the Measurement Configuration response
    ''' </summary>
    Private Sub DisplayMeasurementSetup()

        ' Sets the sensor combos with the same mapping as DisplayChannelSetup, so DisplayPHSetup
        ' sees the same indexes whichever of the two ran last.
        If iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then

            'M400T only has 1 sensor channel, M400P and M400C has 2
            Select Case iSensorType(0)
                Case 0, 1, 2, 3, 4, 6
                    chasensortype.SelectedIndex = CInt(iSensorType(0))
                Case 11
                    chasensortype.SelectedIndex = 5
                Case 13
                    chasensortype.SelectedIndex = 7
                Case Else
                    chasensortype.SelectedIndex = 6
            End Select
        Else
            chasensortype.SelectedIndex = GetSensorTypeIndexFromSensorType( _
                CByte(iSensorType(0)))
        End If

        ' The Else branch disables all four measurement-channel combos for single-channel models,
        ' but their indexes are still set below.
        If iMeterModelNumber = 1 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 15 Then
            If iMeterModelNumber = 15 Then
                Select Case iSensorType(1)
                    Case 0, 1, 2, 3, 4, 6
                        chbsensortype.SelectedIndex = CInt(iSensorType(1))
                    Case 11
                        chbsensortype.SelectedIndex = 5
                    Case 13
                        chbsensortype.SelectedIndex = 7
                    Case Else
                        chbsensortype.SelectedIndex = 6
                End Select
            Else
                chbsensortype.SelectedIndex = GetSensorTypeIndexFromSensorType( _
                    CByte(iSensorType(1)))
            End If
        Else
            achannel.Enabled = False
            bchannel.Enabled = False
            cchannel.Enabled = False
            dchannel.Enabled = False
        End If

        ' All four measurement slots are shown regardless of model, so iMeasurementOnChannel must
        ' hold a valid item index for every combo.
        achannel.SelectedIndex = CInt(iMeasurementOnChannel(0))
        bchannel.SelectedIndex = CInt(iMeasurementOnChannel(1))
        cchannel.SelectedIndex = CInt(iMeasurementOnChannel(2))
        dchannel.SelectedIndex = CInt(iMeasurementOnChannel(3))

        'M400 can have different modes for each sensor type... different mode per channel
        If iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then
            ' Each raw mode code passes through a per-channel conversion, with separate ISM
            ' variants for models 14 and 15, and the result becomes the combo index. Ranges use a
            ' single conversion set for every model.
            amode.SelectedIndex = bModeConverttable_aISM(iModes(0))
            bmode.SelectedIndex = bModeConverttable_bISM(iModes(1))
            cmode.SelectedIndex = bModeConverttable_cISM(iModes(2))
            dmode.SelectedIndex = bModeConverttable_dISM(iModes(3))
        Else
            amode.SelectedIndex = bModeConverttable_a(iModes(0))
            bmode.SelectedIndex = bModeConverttable_b(iModes(1))
            cmode.SelectedIndex = bModeConverttable_c(iModes(2))
            dmode.SelectedIndex = bModeConverttable_d(iModes(3))
        End If
        arange.SelectedIndex = bRangeConverttable_a(iRanges(0))
        brange.SelectedIndex = bRangeConverttable_b(iRanges(1))
        crange.SelectedIndex = bRangeConverttable_c(iRanges(2))
        drange.SelectedIndex = bRangeConverttable_d(iRanges(3))
        ' Compensation mode and its linear value (two decimals) are shown only for the listed
        ' models. For models such as 3, 5, 9 and 12, the compensation controls keep their previous
        ' content.
        If iMeterModelNumber = 2 OrElse iMeterModelNumber = 1 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 0 OrElse iMeterModelNumber = 6 OrElse iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then
            acomp.SelectedIndex = iCompMode(0)
            bcomp.SelectedIndex = iCompMode(1)
            ccomp.SelectedIndex = iCompMode(2)
            dcomp.SelectedIndex = iCompMode(3)

            alinear.Text = dCompLinearValue(0).ToString("f2")
            blinear.Text = dCompLinearValue(1).ToString("f2")
            clinear.Text = dCompLinearValue(2).ToString("f2")
            dlinear.Text = dCompLinearValue(3).ToString("f2")
        End If
        ' Averaging mode and the four display-line resolutions are set for every model, using the
        ' stored codes directly as combo indexes.
        aaverage.SelectedIndex = iAvgMode(0)
        baverage.SelectedIndex = iAvgMode(1)
        caverage.SelectedIndex = iAvgMode(2)
        daverage.SelectedIndex = iAvgMode(3)
        line1resolution.SelectedIndex = CInt(iDisplayResolution(0))
        line2resolution.SelectedIndex = CInt(iDisplayResolution(1))
        line3resolution.SelectedIndex = CInt(iDisplayResolution(2))
        line4resolution.SelectedIndex = CInt(iDisplayResolution(3))

    End Sub


#End Region

#End Region

#End Region

End Class
