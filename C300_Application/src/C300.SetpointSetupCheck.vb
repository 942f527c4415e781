' Validates the setpoint setup controls on this form and copies them into the setpoint arrays,
' filling in defaults where a control is blank or unparsable. For each setpoint, its signal, type,
' relay, error and unit lists are read as indices, and its two value text boxes are parsed as
' doubles. The controls are rewritten too: lists get a selected index and numbers are shown with
' four decimals, so a second call finds the same data. Setpoints 1 to 4 are always handled, 5 and
' 6 only for model numbers 1, 2, 5, 7, 8 and 15, and 7 and 8 only for model 5, so the arrays must
' reach index 7 for model 5.
Partial Public Class C300
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each setpoint follows the same steps: signal, type, relay, error, unit, then the two values.
    ''' Every list with no selection (index -1) is first given a default index, so no array entry is
    ''' ever -1.
    ''' </summary>
    Private Sub CheckSetpointSetupData()
        'make sure we don't think that if no selections were made that everything was selected
        If sp1sig.SelectedIndex < 0 Then sp1sig.SelectedIndex = 0
        ' Signal mapping: list index 0 stores 8 on model 5 and 4 on any other model, and every
        ' other index is shifted down by one. For example, on model 3 index 0 gives 4 and index 1
        ' gives 0; on model 5 index 0 gives 8 and index 3 gives 2. And is not short-circuiting,
        ' but both operands are plain comparisons, so evaluating both has no side effect.
        If constants.iMeterModelNumber = 5 And _
            sp1sig.SelectedIndex = 0 Then
            iSpSignal(0) = 8
        ElseIf constants.iMeterModelNumber <> 5 And _
            sp1sig.SelectedIndex = 0 Then
            iSpSignal(0) = 4
        Else
            iSpSignal(0) = sp1sig.SelectedIndex - 1
        End If

        If sp2sig.SelectedIndex < 0 Then sp2sig.SelectedIndex = 0
        ' Same signal mapping for the second setpoint, stored at array position 1.
        If constants.iMeterModelNumber = 5 And _
            sp2sig.SelectedIndex = 0 Then
            iSpSignal(1) = 8
        ElseIf constants.iMeterModelNumber <> 5 And _
            sp2sig.SelectedIndex = 0 Then
            iSpSignal(1) = 4
        Else
            iSpSignal(1) = sp2sig.SelectedIndex - 1
        End If

        If sp3sig.SelectedIndex < 0 Then sp3sig.SelectedIndex = 0
        ' Same signal mapping for the third setpoint, stored at array position 2.
        If constants.iMeterModelNumber = 5 And _
            sp3sig.SelectedIndex = 0 Then
            iSpSignal(2) = 8
        ElseIf constants.iMeterModelNumber <> 5 And _
            sp3sig.SelectedIndex = 0 Then
            iSpSignal(2) = 4
        Else
            iSpSignal(2) = sp3sig.SelectedIndex - 1
        End If

        If sp4sig.SelectedIndex < 0 Then sp4sig.SelectedIndex = 0
        ' Same signal mapping for the fourth setpoint, stored at array position 3.
        If constants.iMeterModelNumber = 5 And _
            sp4sig.SelectedIndex = 0 Then
            iSpSignal(3) = 8
        ElseIf constants.iMeterModelNumber <> 5 And _
            sp4sig.SelectedIndex = 0 Then
            iSpSignal(3) = 4
        Else
            iSpSignal(3) = sp4sig.SelectedIndex - 1
        End If

        'reconstruct sp1tp instead of just using .selectedindex
        If sp1tp.SelectedIndex < 0 Then sp1tp.SelectedIndex = 0
        ' The type index is stored unchanged. The blank case has already been set to 0, so it
        ' stores the first entry.
        iSpType(0) = sp1tp.SelectedIndex

        If sp2tp.SelectedIndex < 0 Then sp2tp.SelectedIndex = 0
        iSpType(1) = sp2tp.SelectedIndex

        If sp3tp.SelectedIndex < 0 Then sp3tp.SelectedIndex = 0
        iSpType(2) = sp3tp.SelectedIndex

        If sp4tp.SelectedIndex < 0 Then sp4tp.SelectedIndex = 0
        iSpType(3) = sp4tp.SelectedIndex

        'reconstruct sp1r instead of just using .selectedindex
        If sp1r.SelectedIndex < 0 Then sp1r.SelectedIndex = 0
        ' The relay index is stored as is. A blank relay list defaults to index 0, just as the
        ' type list does.
        iSpRelay(0) = sp1r.SelectedIndex

        If sp2r.SelectedIndex < 0 Then sp2r.SelectedIndex = 0
        iSpRelay(1) = sp2r.SelectedIndex

        If sp3r.SelectedIndex < 0 Then sp3r.SelectedIndex = 0
        iSpRelay(2) = sp3r.SelectedIndex

        If sp4r.SelectedIndex < 0 Then sp4r.SelectedIndex = 0
        iSpRelay(3) = sp4r.SelectedIndex

        'reconstruct the sp1error instead of just using .selectedindex
        If sp1error.SelectedIndex < 0 Then sp1error.SelectedIndex = 0
        ' The error list index goes unchanged into bSpIgnorOver, with 0 as the default when
        ' nothing was selected.
        bSpIgnorOver(0) = sp1error.SelectedIndex

        If sp2error.SelectedIndex < 0 Then sp2error.SelectedIndex = 0
        bSpIgnorOver(1) = sp2error.SelectedIndex

        If sp3error.SelectedIndex < 0 Then sp3error.SelectedIndex = 0
        bSpIgnorOver(2) = sp3error.SelectedIndex

        If sp4error.SelectedIndex < 0 Then sp4error.SelectedIndex = 0
        bSpIgnorOver(3) = sp4error.SelectedIndex

        'reconstruct sp1_unit instead of directly using .selectedindex
        If sp1_unit.SelectedIndex < 0 Then sp1_unit.SelectedIndex = 2
        ' Unlike the other lists, a blank unit list defaults to index 2, the third entry, and not
        ' 0.
        iSpUnit(0) = sp1_unit.SelectedIndex

        If sp2_unit.SelectedIndex < 0 Then sp2_unit.SelectedIndex = 2
        iSpUnit(1) = sp2_unit.SelectedIndex

        If sp3_unit.SelectedIndex < 0 Then sp3_unit.SelectedIndex = 2
        iSpUnit(2) = sp3_unit.SelectedIndex

        If sp4_unit.SelectedIndex < 0 Then sp4_unit.SelectedIndex = 2
        iSpUnit(3) = sp4_unit.SelectedIndex

        'reconstruct sp1v instead of directly using .text
        If sp1v.Text = "" Then sp1v.Text = "0.0"
        Try
            dSpValue(0) = Convert.ToDouble(sp1v.Text)
        Catch myException As Exception
            dSpValue(0) = 0.0
        End Try
        ' The box is rewritten in fixed-point with four decimals, so "12.5" becomes "12.5000" and
        ' "1.23456" becomes "1.2346". The array keeps the full parsed value, but the next call
        ' reparses the rounded text, so values with more than four decimals are rounded then.
        sp1v.Text = dSpValue(0).ToString("f4")

        If sp2v.Text = "" Then sp2v.Text = "0.0"
        Try
            dSpValue(1) = Convert.ToDouble(sp2v.Text)
        Catch myException As Exception
            dSpValue(1) = 0.0
        End Try
        sp2v.Text = dSpValue(1).ToString("f4")

        If sp3v.Text = "" Then sp3v.Text = "0.0"
        Try
            dSpValue(2) = Convert.ToDouble(sp3v.Text)
        Catch myException As Exception
            dSpValue(2) = 0.0
        End Try
        sp3v.Text = dSpValue(2).ToString("f4")

        If sp4v.Text = "" Then sp4v.Text = "0.0"
        Try
            dSpValue(3) = Convert.ToDouble(sp4v.Text)
        Catch myException As Exception
            dSpValue(3) = 0.0
        End Try
        sp4v.Text = dSpValue(3).ToString("f4")

        ' The second value of each setpoint goes into dSpValue_2 at the same index, with the same
        ' empty-text default, parse fallback and four-decimal rewrite.
        If sp1v2.Text = "" Then sp1v2.Text = "0.0"
        Try
            dSpValue_2(0) = Convert.ToDouble(sp1v2.Text)
        Catch myException As Exception
            dSpValue_2(0) = 0.0
        End Try
        sp1v2.Text = dSpValue_2(0).ToString("f4")

        If sp2v2.Text = "" Then sp2v2.Text = "0.0"
        Try
            dSpValue_2(1) = Convert.ToDouble(sp2v2.Text)
        Catch myException As Exception
            dSpValue_2(1) = 0.0
        End Try
        sp2v2.Text = dSpValue_2(1).ToString("f4")

        If sp3v2.Text = "" Then sp3v2.Text = "0.0"
        Try
            dSpValue_2(2) = Convert.ToDouble(sp3v2.Text)
        Catch myException As Exception
            dSpValue_2(2) = 0.0
        End Try
        sp3v2.Text = dSpValue_2(2).ToString("f4")

        If sp4v2.Text = "" Then sp4v2.Text = "0.0"
        Try
            dSpValue_2(3) = Convert.ToDouble(sp4v2.Text)
        Catch myException As Exception
            dSpValue_2(3) = 0.0
        End Try
        sp4v2.Text = dSpValue_2(3).ToString("f4")

        ' Only these six model numbers have setpoints 5 and 6. For other models, array positions 4
        ' and 5 and their controls are left as they were.
        If constants.iMeterModelNumber = 5 _
            OrElse constants.iMeterModelNumber = 2 _
            OrElse constants.iMeterModelNumber = 8 _
            OrElse constants.iMeterModelNumber = 1 _
            OrElse constants.iMeterModelNumber = 7 _
            OrElse constants.iMeterModelNumber = 15 Then

            'make sure we don't think that if no selections were made that everything was selected
            If sp5sig.SelectedIndex < 0 Then sp5sig.SelectedIndex = 0
            ' Model 5 is still tested here because the branch also admits models 1, 2, 7, 8 and
            ' 15. On those models, index 0 maps to 4.
            If constants.iMeterModelNumber = 5 And _
            sp5sig.SelectedIndex = 0 Then
                iSpSignal(4) = 8
            ElseIf constants.iMeterModelNumber <> 5 And _
                sp5sig.SelectedIndex = 0 Then
                iSpSignal(4) = 4
            Else
                iSpSignal(4) = sp5sig.SelectedIndex - 1
            End If

            If sp6sig.SelectedIndex < 0 Then sp6sig.SelectedIndex = 0
            ' Same mapping for setpoint 6, stored at array position 5.
            If constants.iMeterModelNumber = 5 And _
                sp6sig.SelectedIndex = 0 Then
                iSpSignal(5) = 8
            ElseIf constants.iMeterModelNumber <> 5 And _
                sp6sig.SelectedIndex = 0 Then
                iSpSignal(5) = 4
            Else
                iSpSignal(5) = sp6sig.SelectedIndex - 1
            End If

            'reconstruct sp1tp instead of just using .selectedindex
            If sp5tp.SelectedIndex < 0 Then sp5tp.SelectedIndex = 0
            ' Type, relay, error and unit for setpoints 5 and 6 follow the same defaults as
            ' setpoints 1 to 4.
            iSpType(4) = sp5tp.SelectedIndex

            If sp6tp.SelectedIndex < 0 Then sp6tp.SelectedIndex = 0
            iSpType(5) = sp6tp.SelectedIndex

            'reconstruct sp1r instead of just using .selectedindex
            If sp5r.SelectedIndex < 0 Then sp5r.SelectedIndex = 0
            iSpRelay(4) = sp5r.SelectedIndex

            If sp6r.SelectedIndex < 0 Then sp6r.SelectedIndex = 0
            iSpRelay(5) = sp6r.SelectedIndex

            'reconstruct the sp1error instead of just using .selectedindex
            If sp5error.SelectedIndex < 0 Then sp5error.SelectedIndex = 0
            bSpIgnorOver(4) = sp5error.SelectedIndex

            If sp6error.SelectedIndex < 0 Then sp6error.SelectedIndex = 0
            bSpIgnorOver(5) = sp6error.SelectedIndex

            'reconstruct sp1_unit instead of directly using .selectedindex
            If sp5_unit.SelectedIndex < 0 Then sp5_unit.SelectedIndex = 2
            ' Unit again defaults to index 2 when nothing is selected.
            iSpUnit(4) = sp5_unit.SelectedIndex

            If sp6_unit.SelectedIndex < 0 Then sp6_unit.SelectedIndex = 2
            iSpUnit(5) = sp6_unit.SelectedIndex

            'reconstruct sp1v instead of directly using .text
            If sp5v.Text = "" Then sp5v.Text = "0.0"
            Try
                ' Values for setpoints 5 and 6 use the same parse, zero fallback and "f4" rewrite
                ' as setpoints 1 to 4.
                dSpValue(4) = Convert.ToDouble(sp5v.Text)
            Catch myException As Exception
                dSpValue(4) = 0.0
            End Try
            sp5v.Text = dSpValue(4).ToString("f4")

            If sp6v.Text = "" Then sp6v.Text = "0.0"
            Try
                dSpValue(5) = Convert.ToDouble(sp6v.Text)
            Catch myException As Exception
                dSpValue(5) = 0.0
            End Try
            sp6v.Text = dSpValue(5).ToString("f4")

            If sp5v2.Text = "" Then sp5v2.Text = "0.0"
            Try
                dSpValue_2(4) = Convert.ToDouble(sp5v2.Text)
            Catch myException As Exception
                dSpValue_2(4) = 0.0
            End Try
            sp5v2.Text = dSpValue_2(4).ToString("f4")

            If sp6v2.Text = "" Then sp6v2.Text = "0.0"
            Try
                dSpValue_2(5) = Convert.ToDouble(sp6v2.Text)
            Catch myException As Exception
                dSpValue_2(5) = 0.0
            End Try
            sp6v2.Text = dSpValue_2(5).ToString("f4")
        End If

        ' Setpoints 7 and 8 exist only on model 5. On every other model, array positions 6 and 7
        ' keep whatever they held before this call.
        If constants.iMeterModelNumber = 5 Then

            'make sure we don't think that if no selections were made that everything was selected
            If sp7sig.SelectedIndex < 0 Then sp7sig.SelectedIndex = 0
            ' No model test is needed inside this branch, since it already means model 5, so index
            ' 0 always maps to 8 and index 2 to 1.
            If sp7sig.SelectedIndex = 0 Then
                iSpSignal(6) = 8
            Else
                iSpSignal(6) = sp7sig.SelectedIndex - 1
            End If

            If sp8sig.SelectedIndex < 0 Then sp8sig.SelectedIndex = 0
            If sp8sig.SelectedIndex = 0 Then
                iSpSignal(7) = 8
            Else
                iSpSignal(7) = sp8sig.SelectedIndex - 1
            End If

            'reconstruct sp1tp instead of just using .selectedindex
            If sp7tp.SelectedIndex < 0 Then sp7tp.SelectedIndex = 0
            ' Type, relay, error and unit for setpoints 7 and 8 store their list indices with the
            ' same defaults: 0 for the first three, 2 for unit.
            iSpType(6) = sp7tp.SelectedIndex

            If sp8tp.SelectedIndex < 0 Then sp8tp.SelectedIndex = 0
            iSpType(7) = sp8tp.SelectedIndex

            'reconstruct sp1r instead of just using .selectedindex
            If sp7r.SelectedIndex < 0 Then sp7r.SelectedIndex = 0
            iSpRelay(6) = sp7r.SelectedIndex

            If sp8r.SelectedIndex < 0 Then sp8r.SelectedIndex = 0
            iSpRelay(7) = sp8r.SelectedIndex

            'reconstruct the sp1error instead of just using .selectedindex
            If sp7error.SelectedIndex < 0 Then sp7error.SelectedIndex = 0
            bSpIgnorOver(6) = sp7error.SelectedIndex

            If sp8error.SelectedIndex < 0 Then sp8error.SelectedIndex = 0
            bSpIgnorOver(7) = sp8error.SelectedIndex

            'reconstruct sp1_unit instead of directly using .selectedindex
            If sp7_unit.SelectedIndex < 0 Then sp7_unit.SelectedIndex = 2
            iSpUnit(6) = sp7_unit.SelectedIndex

            If sp8_unit.SelectedIndex < 0 Then sp8_unit.SelectedIndex = 2
            iSpUnit(7) = sp8_unit.SelectedIndex

            'reconstruct sp1v instead of directly using .text
            If sp7v.Text = "" Then sp7v.Text = "0.0"
            Try
                ' Both values of setpoints 7 and 8 go through the same empty-text default,
                ' exception fallback to 0.0 and four-decimal rewrite.
                dSpValue(6) = Convert.ToDouble(sp7v.Text)
            Catch myException As Exception
                dSpValue(6) = 0.0
            End Try
            sp7v.Text = dSpValue(6).ToString("f4")

            If sp8v.Text = "" Then sp8v.Text = "0.0"
            Try
                dSpValue(7) = Convert.ToDouble(sp8v.Text)
            Catch myException As Exception
                dSpValue(7) = 0.0
            End Try
            sp8v.Text = dSpValue(7).ToString("f4")

            If sp7v2.Text = "" Then sp7v2.Text = "0.0"
            Try
                dSpValue_2(6) = Convert.ToDouble(sp7v2.Text)
            Catch myException As Exception
                dSpValue_2(6) = 0.0
            End Try
            sp7v2.Text = dSpValue_2(6).ToString("f4")

            If sp8v2.Text = "" Then sp8v2.Text = "0.0"
            Try
                dSpValue_2(7) = Convert.ToDouble(sp8v2.Text)
            Catch myException As Exception
                dSpValue_2(7) = 0.0
            End Try
            ' This is the last write. Array positions for setpoints the current model lacks are
            ' never reset.
            sp8v2.Text = dSpValue_2(7).ToString("f4")
        End If

    End Sub


End Class
'end namespace
