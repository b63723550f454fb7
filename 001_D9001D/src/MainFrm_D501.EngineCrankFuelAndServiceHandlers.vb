' Keeps each configuration NumericUpDown on MainFrm_D501 in step with its TrackBar. A ValueChanged
' handler writes the spinner value into the slider, and a Scroll handler writes the slider
' position back into the spinner. Sliders hold integers, so pairs whose spinners carry tenths are
' scaled by 10 each way, and the rest are copied one to one. Grouped spinners also keep their
' values in order: when an edit would break the order, the handler pushes a neighbour past the
' edited value, and that push raises the neighbour's own ValueChanged, so the correction can
' cascade. Every handler does nothing unless the form-level flag AllEvntEnb is True, so while it
' is False, setting any of these controls from code leaves its partner, neighbours and mirrors
' untouched.
Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves all four _Bat limit spinners and keeps them strictly ordered ShtDwnLVLim
    ''' &lt; WrnLVLim &lt; WrnHVLim &lt; ShtDwnHVLim, with pushed neighbours spaced 0.1 apart. Each
    ''' push sets a spinner Value, which raises this handler again for that spinner, so the cascade
    ''' settles level by level. Example: with WrnLV 11.0, WrnHV 14.0 and ShtDwnHV 15.0, raising
    ''' ShtDwnLV to 14.5 sets WrnLV to 14.6. The nested call for WrnLV then sets WrnHV to 14.7.
    ''' ShtDwnHV at 15 is left alone, giving 14.5, 14.6, 14.7, 15.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatLim_ValueChanged _
    (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_ShtDwnLVLim_Bat.ValueChanged _
                        , NumUpDwn_Cnfg_WrnLVLim_Bat.ValueChanged _
                        , NumUpDwn_Cnfg_WrnHVLim_Bat.ValueChanged _
                        , NumUpDwn_Cnfg_ShtDwnHVLim_Bat.ValueChanged
        If AllEvntEnb = True Then
            ' The sender is cast to NumericUpDown and matched by its Name string, so a control
            ' renamed in the designer no longer matches any Case below and only loses its links.
            Dim NumUpDwn_Get_Cnfg As NumericUpDown = CType(sender, NumericUpDown)
            ' val is a Double, so each comparison below widens the neighbour's Decimal Value to
            ' Double, and each pushed value val ± offset is converted back to Decimal on
            ' assignment.
            Dim val As Double = Convert.ToDouble(NumUpDwn_Get_Cnfg.Value)
            Select Case (NumUpDwn_Get_Cnfg.Name)
                Case "NumUpDwn_Cnfg_ShtDwnLVLim_Bat"
                    ' The slider stores tenths as an integer: spinner value 11.3 becomes position
                    ' 113. The implicit Integer conversion rounds the Double product, so a product
                    ' slightly off the whole number still lands on it. The result must lie within
                    ' the slider's Minimum..Maximum, which the TrackBar enforces with an
                    ' exception.
                    TrckBr_Cnfg_ShtDwnLVLim_Bat.Value = val * 10
                    ' Every neighbour above must end up above val. The offsets 0.1, 0.2 and 0.3
                    ' keep them stacked in order even when all three are pushed. Nested calls may
                    ' already have moved a neighbour before its own check here runs, so each test
                    ' reads the current Value rather than the value at entry.
                    If val >= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = val + 0.1
                    If val >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = val + 0.2
                    ' The spinners' Minimum and Maximum must leave room for these offsets, since
                    ' NumericUpDown.Value rejects a value outside its range with an exception.
                    If val >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = val + 0.3
                Case "NumUpDwn_Cnfg_WrnLVLim_Bat"
                    TrckBr_Cnfg_WrnLVLim_Bat.Value = val * 10
                    If val >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = val + 0.1
                    If val >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = val + 0.2
                    ' Lower neighbours are compared with <=, so an equal value is pushed down too:
                    ' WrnLV set to 12.0 over ShtDwnLV 12.0 makes ShtDwnLV 11.9.
                    If val <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = val - 0.1
                Case "NumUpDwn_Cnfg_WrnHVLim_Bat"
                    TrckBr_Cnfg_WrnHVLim_Bat.Value = val * 10
                    If val >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = val + 0.1
                    If val <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = val - 0.1
                    If val <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = val - 0.2
                Case "NumUpDwn_Cnfg_ShtDwnHVLim_Bat"
                    TrckBr_Cnfg_ShtDwnHVLim_Bat.Value = val * 10
                    ' The top limit only pushes downward, with each lower spinner landing 0.1
                    ' further below. For example, ShtDwnHV 12.0 over WrnHV 12.5 gives WrnHV 11.9,
                    ' and the nested call for WrnHV then checks the two spinners below it.
                    If val <= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = val - 0.1
                    If val <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = val - 0.2
                    If val <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = val - 0.3
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The _Bat sliders divide their position by 10 and write it to the matching spinner, whose
    ''' ValueChanged then runs the ordering logic above. Setting a TrackBar Value from that handler
    ''' does not raise Scroll, which only mouse or keyboard movement raises, so the two handlers do
    ''' not loop.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatLim_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_ShtDwnLVLim_Bat.Scroll _
                        , TrckBr_Cnfg_WrnLVLim_Bat.Scroll _
                        , TrckBr_Cnfg_WrnHVLim_Bat.Scroll _
                        , TrckBr_Cnfg_ShtDwnHVLim_Bat.Scroll
        If AllEvntEnb = True Then
            Dim TrckBr_Get_Cnfg As TrackBar = CType(sender, TrackBar)
            Dim val As Double = TrckBr_Get_Cnfg.Value
            Select Case (TrckBr_Get_Cnfg.Name)
                ' Position 125 becomes 12.5; the Double quotient is converted to Decimal on
                ' assignment.
                Case "TrckBr_Cnfg_ShtDwnLVLim_Bat" : NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = val / 10
                Case "TrckBr_Cnfg_WrnLVLim_Bat" : NumUpDwn_Cnfg_WrnLVLim_Bat.Value = val / 10
                Case "TrckBr_Cnfg_WrnHVLim_Bat" : NumUpDwn_Cnfg_WrnHVLim_Bat.Value = val / 10
                Case "TrckBr_Cnfg_ShtDwnHVLim_Bat" : NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = val / 10
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Copies _VFlTmr_Bat one unit per slider step. Convert.ToInt32 rounds a fractional Decimal to
    ''' the nearest integer, with ties to even.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlTmr_Bat_ValueChanged _
     (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_VFlTmr_Bat.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_VFlTmr_Bat.Value = Convert.ToInt32(NumUpDwn_Cnfg_VFlTmr_Bat.Value)
            ' The value is mirrored into NumUpDwn_Cnfg_BatVltFail_Tmr, whose range must accept
            ' every value this spinner can hold.
            Me.NumUpDwn_Cnfg_BatVltFail_Tmr.Value = Me.NumUpDwn_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_VFlTmr_Bat_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_VFlTmr_Bat.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = CDec(TrckBr_Cnfg_VFlTmr_Bat.Value)
            ' The mirror is written directly as well as through the spinner's ValueChanged. If the
            ' slider lands on the value the spinner already holds, no ValueChanged is raised, and
            ' this line alone updates NumUpDwn_Cnfg_BatVltFail_Tmr.
            Me.NumUpDwn_Cnfg_BatVltFail_Tmr.Value = CDec(Me.TrckBr_Cnfg_VFlTmr_Bat.Value)
        End If
    End Sub

    ''' <summary>
    ''' The _Chrg pair keeps NumUpDwn_Cnfg_VFlShtDwn_Chrg strictly below NumUpDwn_Cnfg_VFlWrn_Chrg
    ''' with a 0.1 gap, using the same tenths scaling to the sliders as the _Bat group. Example:
    ''' VFlShtDwn raised to 13.0 while VFlWrn is 12.8 sets VFlWrn to 13.1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgFl_ValueChanged _
    (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_VFlShtDwn_Chrg.ValueChanged _
                        , NumUpDwn_Cnfg_VFlWrn_Chrg.ValueChanged
        If AllEvntEnb = True Then
            Dim NumUpDwn_Get_Cnfg As NumericUpDown = CType(sender, NumericUpDown)
            Dim val As Double = Convert.ToDouble(NumUpDwn_Get_Cnfg.Value)
            Select Case (NumUpDwn_Get_Cnfg.Name)
                Case "NumUpDwn_Cnfg_VFlShtDwn_Chrg"
                    TrckBr_Cnfg_VFlShtDwn_Chrg.Value = val * 10
                    If val >= NumUpDwn_Cnfg_VFlWrn_Chrg.Value Then NumUpDwn_Cnfg_VFlWrn_Chrg.Value = val + 0.1
                Case "NumUpDwn_Cnfg_VFlWrn_Chrg"
                    TrckBr_Cnfg_VFlWrn_Chrg.Value = val * 10
                    ' An equal value also triggers the push, so after an edit here the two
                    ' spinners never hold the same number.
                    If val <= NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value Then NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = val - 0.1
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Position / 10 goes to the spinner, whose ValueChanged then enforces the order between the
    ''' two _Chrg spinners.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ChrgFl_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_VFlShtDwn_Chrg.Scroll _
                        , TrckBr_Cnfg_VFlWrn_Chrg.Scroll
        If AllEvntEnb = True Then
            Dim TrckBr_Get_Cnfg As TrackBar = CType(sender, TrackBar)
            Dim val As Double = TrckBr_Get_Cnfg.Value
            Select Case (TrckBr_Get_Cnfg.Name)
                Case "TrckBr_Cnfg_VFlShtDwn_Chrg" : NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = val / 10
                Case "TrckBr_Cnfg_VFlWrn_Chrg" : NumUpDwn_Cnfg_VFlWrn_Chrg.Value = val / 10
            End Select
        End If
    End Sub

    ''' <summary>
    ''' A plain one-to-one pair with no scaling, neighbours or mirror.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlDly_Chrg_ValueChanged _
     (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_VFlDly_Chrg.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_VFlDly_Chrg.Value = Convert.ToInt32(NumUpDwn_Cnfg_VFlDly_Chrg.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_VFlDly_Chrg_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_VFlDly_Chrg.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_VFlDly_Chrg.Value = CDec(TrckBr_Cnfg_VFlDly_Chrg.Value)
    End Sub

    ''' <summary>
    ''' The _Vlt_CrnkCt pair calls RfrshDisplydVal only after the slider and spinner already agree.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Vlt_CrnkCt_ValueChanged _
     (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Vlt_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Vlt_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Vlt_CrnkCt.Value)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Vlt_CrnkCt_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Vlt_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Vlt_CrnkCt.Value = CDec(TrckBr_Cnfg_Vlt_CrnkCt.Value)
            ' Assigning the spinner above already runs its ValueChanged handler, which calls
            ' RfrshDisplydVal. So a scroll that changes the value calls it twice, and a scroll
            ' that lands on the current value calls it once.
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' _Frq_CrnkCt and _Rpm_CrnkCt are one-to-one pairs with the same guarded copy in both
    ''' directions.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Frq_CrnkCt_ValueChanged _
     (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Frq_CrnkCt.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_Frq_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Frq_CrnkCt.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Frq_CrnkCt_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Frq_CrnkCt.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_Frq_CrnkCt.Value = CDec(TrckBr_Cnfg_Frq_CrnkCt.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm_CrnkCt_ValueChanged _
     (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Rpm_CrnkCt.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_Rpm_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Rpm_CrnkCt.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Rpm_CrnkCt_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Rpm_CrnkCt.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_Rpm_CrnkCt.Value = CDec(TrckBr_Cnfg_Rpm_CrnkCt.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg_ChrgVlt_CrnkCt_ValueChanged _
     (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_ChrgVlt_CrnkCt.ValueChanged
        ' This pair is scaled by 10: 13.5 in the spinner gives slider position 135.
        ' Convert.ToInt32 rounds the Decimal product, with ties to even.
        If AllEvntEnb = True Then TrckBr_Cnfg_ChrgVlt_CrnkCt.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10)
    End Sub

    Private Sub TrckBr_Cnfg_ChrgVlt_CrnkCt_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_ChrgVlt_CrnkCt.Scroll
        ' Decimal division keeps the tenths exact: position 137 gives 13.7.
        If AllEvntEnb = True Then NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value = CDec(TrckBr_Cnfg_ChrgVlt_CrnkCt.Value) / 10
    End Sub

    Private Sub NumUpDwn_Cnfg_Tmr_Crnk_ValueChanged _
     (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Tmr_Crnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Tmr_Crnk.Value = Convert.ToInt32(NumUpDwn_Cnfg_Tmr_Crnk.Value)
            ' Mirrors into NumUpDwn_Cnfg_Crnk_Tmr, as the _VFlTmr_Bat pair does. The scroll
            ' handler below also writes the mirror directly, so it is updated even when the
            ' spinner raises no ValueChanged.
            Me.NumUpDwn_Cnfg_Crnk_Tmr.Value = Me.NumUpDwn_Cnfg_Tmr_Crnk.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Tmr_Crnk_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Tmr_Crnk.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Tmr_Crnk.Value = CDec(TrckBr_Cnfg_Tmr_Crnk.Value)
            Me.NumUpDwn_Cnfg_Crnk_Tmr.Value = CDec(Me.TrckBr_Cnfg_Tmr_Crnk.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_RestTmr_Crnk_ValueChanged _
     (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_RestTmr_Crnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_RestTmr_Crnk.Value = Convert.ToInt32(NumUpDwn_Cnfg_RestTmr_Crnk.Value)
            ' This pair's mirror target is NumUpDwn_Cnfg_WtSqCrnk_Tmr, whose range must accept
            ' every value this spinner allows.
            Me.NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RestTmr_Crnk_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_RestTmr_Crnk.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = CDec(TrckBr_Cnfg_RestTmr_Crnk.Value)
            Me.NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = CDec(Me.TrckBr_Cnfg_RestTmr_Crnk.Value)
        End If
    End Sub

    ''' <summary>
    ''' A one-to-one pair with no mirror.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_DlyOilPrs_CrnkC_ValueChanged _
     (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_DlyOilPrs_CrnkC.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_DlyOilPrs_CrnkC.Value = Convert.ToInt32(NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_DlyOilPrs_CrnkC_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_DlyOilPrs_CrnkC.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value = CDec(TrckBr_Cnfg_DlyOilPrs_CrnkC.Value)
    End Sub

    ''' <summary>
    ''' The _Pmp limits are copied to their sliders without scaling, and LLim is kept strictly below
    ''' HLim with a gap of 1. Example: LLim raised to 40 while HLim is 40 sets HLim to 41, and that
    ''' nested call finds LLim already below.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PmpLim_ValueChanged _
    (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_LLim_Pmp.ValueChanged _
                        , NumUpDwn_Cnfg_HLim_Pmp.ValueChanged
        If AllEvntEnb = True Then
            Dim NumUpDwn_Get_Cnfg As NumericUpDown = CType(sender, NumericUpDown)
            Dim val As Double = Convert.ToDouble(NumUpDwn_Get_Cnfg.Value)
            Select Case (NumUpDwn_Get_Cnfg.Name)
                Case "NumUpDwn_Cnfg_LLim_Pmp"
                    ' val is a Double; the implicit conversion to the slider's Integer rounds it,
                    ' which only matters if the spinner allows decimals.
                    TrckBr_Cnfg_LLim_Pmp.Value = val
                    If val >= NumUpDwn_Cnfg_HLim_Pmp.Value Then NumUpDwn_Cnfg_HLim_Pmp.Value = val + 1
                Case "NumUpDwn_Cnfg_HLim_Pmp"
                    TrckBr_Cnfg_HLim_Pmp.Value = val
                    If val <= NumUpDwn_Cnfg_LLim_Pmp.Value Then NumUpDwn_Cnfg_LLim_Pmp.Value = val - 1
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The position goes straight into the spinner, whose ValueChanged then applies the LLim/HLim
    ''' order.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PmpLim_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_LLim_Pmp.Scroll _
                        , TrckBr_Cnfg_HLim_Pmp.Scroll
        If AllEvntEnb = True Then
            Dim TrckBr_Get_Cnfg As TrackBar = CType(sender, TrackBar)
            Dim val As Double = TrckBr_Get_Cnfg.Value
            Select Case (TrckBr_Get_Cnfg.Name)
                Case "TrckBr_Cnfg_LLim_Pmp" : NumUpDwn_Cnfg_LLim_Pmp.Value = val
                Case "TrckBr_Cnfg_HLim_Pmp" : NumUpDwn_Cnfg_HLim_Pmp.Value = val
            End Select
        End If
    End Sub

    ''' <summary>
    ''' A one-to-one pair, like _VFlDly_Chrg.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Vlm_Tnk_ValueChanged _
     (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Vlm_Tnk.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_Vlm_Tnk.Value = Convert.ToInt32(NumUpDwn_Cnfg_Vlm_Tnk.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Vlm_Tnk_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Vlm_Tnk.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_Vlm_Tnk.Value = CDec(TrckBr_Cnfg_Vlm_Tnk.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg_Hrly_Cnsmp_ValueChanged _
     (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Hrly_Cnsmp.ValueChanged
        ' _Hrly_Cnsmp is scaled by 10 like _ChrgVlt_CrnkCt: 2.5 becomes position 25, and the
        ' scroll handler divides it back.
        If AllEvntEnb = True Then TrckBr_Cnfg_Hrly_Cnsmp.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10)
    End Sub

    Private Sub TrckBr_Cnfg_Hrly_Cnsmp_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Hrly_Cnsmp.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_Hrly_Cnsmp.Value = CDec(TrckBr_Cnfg_Hrly_Cnsmp.Value) / 10
    End Sub

    ''' <summary>
    ''' For the _Colr pair the order is TOn above TOf, with a gap of 1. Lowering TOn to 20 while TOf
    ''' is 20 sets TOf to 19. Raising TOf to 30 while TOn is 28 sets TOn to 31.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColrOnOff_ValueChanged _
    (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_TOf_Colr.ValueChanged _
                        , NumUpDwn_Cnfg_TOn_Colr.ValueChanged
        If AllEvntEnb = True Then
            Dim NumUpDwn_Get_Cnfg As NumericUpDown = CType(sender, NumericUpDown)
            Dim val As Double = Convert.ToDouble(NumUpDwn_Get_Cnfg.Value)
            Select Case (NumUpDwn_Get_Cnfg.Name)
                Case "NumUpDwn_Cnfg_TOn_Colr"
                    TrckBr_Cnfg_TOn_Colr.Value = val
                    If val <= NumUpDwn_Cnfg_TOf_Colr.Value Then NumUpDwn_Cnfg_TOf_Colr.Value = val - 1
                Case "NumUpDwn_Cnfg_TOf_Colr"
                    TrckBr_Cnfg_TOf_Colr.Value = val
                    If val >= NumUpDwn_Cnfg_TOn_Colr.Value Then NumUpDwn_Cnfg_TOn_Colr.Value = val + 1
            End Select
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ColrOnOff_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_TOn_Colr.Scroll _
                        , TrckBr_Cnfg_TOf_Colr.Scroll
        If AllEvntEnb = True Then
            Dim TrckBr_Get_Cnfg As TrackBar = CType(sender, TrackBar)
            Dim val As Double = TrckBr_Get_Cnfg.Value
            Select Case (TrckBr_Get_Cnfg.Name)
                Case "TrckBr_Cnfg_TOn_Colr" : NumUpDwn_Cnfg_TOn_Colr.Value = val
                Case "TrckBr_Cnfg_TOf_Colr" : NumUpDwn_Cnfg_TOf_Colr.Value = val
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The _Htr pair uses the reverse order, TOn below TOf. Raising TOn to 10 while TOf is 10 sets
    ''' TOf to 11. Lowering TOf to 5 while TOn is 6 sets TOn to 4.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HtrOnOff_ValueChanged _
    (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_TOf_Htr.ValueChanged _
                        , NumUpDwn_Cnfg_TOn_Htr.ValueChanged
        If AllEvntEnb = True Then
            Dim NumUpDwn_Get_Cnfg As NumericUpDown = CType(sender, NumericUpDown)
            Dim val As Double = Convert.ToDouble(NumUpDwn_Get_Cnfg.Value)
            Select Case (NumUpDwn_Get_Cnfg.Name)
                Case "NumUpDwn_Cnfg_TOn_Htr"
                    TrckBr_Cnfg_TOn_Htr.Value = val
                    If val >= NumUpDwn_Cnfg_TOf_Htr.Value Then NumUpDwn_Cnfg_TOf_Htr.Value = val + 1
                Case "NumUpDwn_Cnfg_TOf_Htr"
                    TrckBr_Cnfg_TOf_Htr.Value = val
                    If val <= NumUpDwn_Cnfg_TOn_Htr.Value Then NumUpDwn_Cnfg_TOn_Htr.Value = val - 1
            End Select
        End If
    End Sub

    ''' <summary>
    ''' As with the other grouped sliders, only the spinner is written here; its ValueChanged
    ''' handler enforces the TOn/TOf order.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HtrOnOff_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_TOn_Htr.Scroll _
                        , TrckBr_Cnfg_TOf_Htr.Scroll
        If AllEvntEnb = True Then
            Dim TrckBr_Get_Cnfg As TrackBar = CType(sender, TrackBar)
            Dim val As Double = TrckBr_Get_Cnfg.Value
            Select Case (TrckBr_Get_Cnfg.Name)
                Case "TrckBr_Cnfg_TOn_Htr" : NumUpDwn_Cnfg_TOn_Htr.Value = val
                Case "TrckBr_Cnfg_TOf_Htr" : NumUpDwn_Cnfg_TOf_Htr.Value = val
            End Select
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_OvrRnTmr_Fan_ValueChanged _
     (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_OvrRnTmr_Fan.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_OvrRnTmr_Fan.Value = Convert.ToInt32(NumUpDwn_Cnfg_OvrRnTmr_Fan.Value)
            ' Mirrored into NumUpDwn_Cnfg_ColFnOvrRn_Tmr. The scroll handler below also writes the
            ' mirror directly, for the case where the spinner value does not change.
            Me.NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = Me.NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_OvrRnTmr_Fan_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_OvrRnTmr_Fan.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = CDec(TrckBr_Cnfg_OvrRnTmr_Fan.Value)
            Me.NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = CDec(Me.TrckBr_Cnfg_OvrRnTmr_Fan.Value)
        End If
    End Sub

    ''' <summary>
    ''' _Cnpy keeps TOn above TOf, matching _Colr rather than _Htr. Raising TOf to 35 while TOn is
    ''' 35 sets TOn to 36.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Cnpy_ValueChanged _
    (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Cnpy.ValueChanged _
                        , NumUpDwn_Cnfg_FnTOf_Cnpy.ValueChanged
        If AllEvntEnb = True Then
            Dim NumUpDwn_Get_Cnfg As NumericUpDown = CType(sender, NumericUpDown)
            Dim val As Double = Convert.ToDouble(NumUpDwn_Get_Cnfg.Value)
            Select Case (NumUpDwn_Get_Cnfg.Name)
                Case "NumUpDwn_Cnfg_FnTOn_Cnpy"
                    TrckBr_Cnfg_FnTOn_Cnpy.Value = val
                    If val <= NumUpDwn_Cnfg_FnTOf_Cnpy.Value Then NumUpDwn_Cnfg_FnTOf_Cnpy.Value = val - 1
                Case "NumUpDwn_Cnfg_FnTOf_Cnpy"
                    TrckBr_Cnfg_FnTOf_Cnpy.Value = val
                    If val >= NumUpDwn_Cnfg_FnTOn_Cnpy.Value Then NumUpDwn_Cnfg_FnTOn_Cnpy.Value = val + 1
            End Select
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FnOnOff_Cnpy_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FnTOn_Cnpy.Scroll _
                        , TrckBr_Cnfg_FnTOf_Cnpy.Scroll
        If AllEvntEnb = True Then
            Dim TrckBr_Get_Cnfg As TrackBar = CType(sender, TrackBar)
            Dim val As Double = TrckBr_Get_Cnfg.Value
            Select Case (TrckBr_Get_Cnfg.Name)
                Case "TrckBr_Cnfg_FnTOn_Cnpy" : NumUpDwn_Cnfg_FnTOn_Cnpy.Value = val
                Case "TrckBr_Cnfg_FnTOf_Cnpy" : NumUpDwn_Cnfg_FnTOf_Cnpy.Value = val
            End Select
        End If
    End Sub

    ''' <summary>
    ''' _Amb follows the same TOn-above-TOf rule and 1-unit gap as _Cnpy, so the two pairs can be
    ''' edited the same way.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Amb_ValueChanged _
    (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FnTOf_Amb.ValueChanged _
                        , NumUpDwn_Cnfg_FnTOn_Amb.ValueChanged
        If AllEvntEnb = True Then
            Dim NumUpDwn_Get_Cnfg As NumericUpDown = CType(sender, NumericUpDown)
            Dim val As Double = Convert.ToDouble(NumUpDwn_Get_Cnfg.Value)
            Select Case (NumUpDwn_Get_Cnfg.Name)
                Case "NumUpDwn_Cnfg_FnTOn_Amb"
                    TrckBr_Cnfg_FnTOn_Amb.Value = val
                    If val <= NumUpDwn_Cnfg_FnTOf_Amb.Value Then NumUpDwn_Cnfg_FnTOf_Amb.Value = val - 1
                Case "NumUpDwn_Cnfg_FnTOf_Amb"
                    TrckBr_Cnfg_FnTOf_Amb.Value = val
                    If val >= NumUpDwn_Cnfg_FnTOn_Amb.Value Then NumUpDwn_Cnfg_FnTOn_Amb.Value = val + 1
            End Select
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FnOnOff_Amb_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FnTOn_Amb.Scroll _
                        , TrckBr_Cnfg_FnTOf_Amb.Scroll
        If AllEvntEnb = True Then
            Dim TrckBr_Get_Cnfg As TrackBar = CType(sender, TrackBar)
            Dim val As Double = TrckBr_Get_Cnfg.Value
            Select Case (TrckBr_Get_Cnfg.Name)
                Case "TrckBr_Cnfg_FnTOn_Amb" : NumUpDwn_Cnfg_FnTOn_Amb.Value = val
                Case "TrckBr_Cnfg_FnTOf_Amb" : NumUpDwn_Cnfg_FnTOf_Amb.Value = val
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The four _TSrvc spinners (HrTSrvc1, MtTSrvc1, HrTSrvc2, MtTSrvc2) each copy one to one into
    ''' their own slider, with no ordering between them.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc1_ValueChanged _
     (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc1.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_HrTSrvc1.Value = Convert.ToInt32(NumUpDwn_Cnfg_HrTSrvc1.Value)
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc1_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HrTSrvc1.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_HrTSrvc1.Value = CDec(TrckBr_Cnfg_HrTSrvc1.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc1_ValueChanged _
     (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc1.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_MtTSrvc1.Value = Convert.ToInt32(NumUpDwn_Cnfg_MtTSrvc1.Value)
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc1_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MtTSrvc1.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_MtTSrvc1.Value = CDec(TrckBr_Cnfg_MtTSrvc1.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg_HrTSrvc2_ValueChanged _
     (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc2.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_HrTSrvc2.Value = Convert.ToInt32(NumUpDwn_Cnfg_HrTSrvc2.Value)
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc2_Scroll _
    (sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HrTSrvc2.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_HrTSrvc2.Value = CDec(TrckBr_Cnfg_HrTSrvc2.Value)
    End Sub

    ''' <summary>
    ''' Convert.ToInt32 rounds ties to even, so a fractional 2.5 would land on position 2;
    ''' whole-number values are copied exactly.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MtTSrvc2_ValueChanged _
     (sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc2.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_MtTSrvc2.Value = Convert.ToInt32(NumUpDwn_Cnfg_MtTSrvc2.Value)
    End Sub

End Class
End Namespace
