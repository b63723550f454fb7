' Keeps each configuration value's NumericUpDown and TrackBar in step: cranking, pump limits, tank
' and consumption, the _Colr, _Htr, _Cnpy and _Amb on/off thresholds, service intervals, J1939
' limits, and the two GnNomVlt and GnNomFrq settings. Every handler does nothing unless the shared
' flag AllEvntEnb is True. A user Scroll writes the NumericUpDown, and that control's ValueChanged
' writes the TrackBar back. WinForms raises Scroll only for user moves, not for a Value set from
' code, so the echo stops there. Values with one decimal are held on the TrackBar as tenths (×10),
' and paired thresholds are pushed one unit apart. The nominal voltage handlers also derive the
' PhPh value and refresh the limit labels.
Imports System.Drawing.Printing
Imports System.Management
Imports System.IO.Ports
Imports System.Array
Imports D9001D.Language
Imports D9001D.MTU

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    Private Sub TrckBr_Cnfg_Vlt_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Vlt_CrnkCt.Scroll
        ' When AllEvntEnb is False, a change to either control updates nothing else; the same
        ' guard opens every handler below.
        If AllEvntEnb = True Then
            ' NumericUpDown.Value throws ArgumentOutOfRangeException outside Minimum..Maximum, so
            ' the TrackBar's range must fit inside the numeric control's range. RfrshDisplydVal
            ' runs only after the new value is stored.
            NumUpDwn_Cnfg_Vlt_CrnkCt.Value = TrckBr_Cnfg_Vlt_CrnkCt.Value
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Frq_CrnkCt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Frq_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            ' Setting TrackBar.Value from code does not raise Scroll, so this cannot call back
            ' into the Scroll handler. The TrackBar's range must cover the numeric control's range
            ' or the assignment throws.
            TrckBr_Cnfg_Frq_CrnkCt.Value = NumUpDwn_Cnfg_Frq_CrnkCt.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Frq_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Frq_CrnkCt.Scroll
        If AllEvntEnb = True Then
            ' This assignment raises the numeric control's ValueChanged if the value differs. That
            ' handler writes the same number back to this TrackBar, which changes nothing.
            NumUpDwn_Cnfg_Frq_CrnkCt.Value = TrckBr_Cnfg_Frq_CrnkCt.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm_CrnkCt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Rpm_CrnkCt.Value = NumUpDwn_Cnfg_Rpm_CrnkCt.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Rpm_CrnkCt.Value = TrckBr_Cnfg_Rpm_CrnkCt.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_ChrgVlt_CrnkCt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ChrgVlt_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            ' The TrackBar holds tenths because it is Integer-only. For example, 13.5 becomes 135,
            ' so the TrackBar's Maximum must be ten times the numeric control's Maximum.
            TrckBr_Cnfg_ChrgVlt_CrnkCt.Value = NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ChrgVlt_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ChrgVlt_CrnkCt.Scroll
        If AllEvntEnb = True Then
            ' Dividing by the Decimal 10D keeps the result Decimal, so 135 becomes exactly 13.5
            ' and never passes through Double.
            NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value = TrckBr_Cnfg_ChrgVlt_CrnkCt.Value / 10D
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Tmr_Crnk_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Tmr_Crnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value
            ' The same value is copied to NumUpDwn_Cnfg_Crnk_Tmr, so that control must accept
            ' every value this one can hold.
            NumUpDwn_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Tmr_Crnk_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Tmr_Crnk.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Tmr_Crnk.Value
            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Tmr_Crnk.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_RestTmr_Crnk_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RestTmr_Crnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value
            ' This handler mirrors the value into NumUpDwn_Cnfg_WtSqCrnk_Tmr as well as into the
            ' TrackBar.
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RestTmr_Crnk_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RestTmr_Crnk.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_RestTmr_Crnk.Value
            ' The Scroll path writes NumUpDwn_Cnfg_WtSqCrnk_Tmr here directly. It also reaches the
            ' same control again through the numeric control's ValueChanged.
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_RestTmr_Crnk.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_DlyOilPrs_CrnkC_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_DlyOilPrs_CrnkC.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_DlyOilPrs_CrnkC.Value = NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_DlyOilPrs_CrnkC_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_DlyOilPrs_CrnkC.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value = TrckBr_Cnfg_DlyOilPrs_CrnkC.Value
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both pump limit controls and picks the branch by the sender's Name
    ''' string. If a control is renamed in the designer, its Case never matches and its TrackBar and
    ''' partner stop updating. The low limit is kept strictly below the high limit.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PmpLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LLim_Pmp.ValueChanged, NumUpDwn_Cnfg_HLim_Pmp.ValueChanged
        If AllEvntEnb = True Then
            Dim NumUpDwn_Cnfg As NumericUpDown
            NumUpDwn_Cnfg = CType(sender, NumericUpDown)
            ' The Decimal value is carried as Double and converted back on each assignment.
            Dim Valdbl As Double = NumUpDwn_Cnfg.Value
            Select Case NumUpDwn_Cnfg.Name
                Case "NumUpDwn_Cnfg_LLim_Pmp"
                    TrckBr_Cnfg_LLim_Pmp.Value = Valdbl
                    ' Example: the high limit is 50 and the low limit is set to 50, so the high
                    ' limit becomes 51. That assignment re-enters this handler for the high
                    ' control, where 51 <= 50 is false, so the cascade stops after one step.
                    ' Valdbl + 1 must lie within the high control's Minimum..Maximum.
                    If Valdbl >= NumUpDwn_Cnfg_HLim_Pmp.Value Then
                        NumUpDwn_Cnfg_HLim_Pmp.Value = Valdbl + 1
                    End If
                Case "NumUpDwn_Cnfg_HLim_Pmp"
                    TrckBr_Cnfg_HLim_Pmp.Value = Valdbl
                    ' This mirrors the rule above. If the low limit is 20 and the high limit is
                    ' set to 20, the low limit becomes 19, which must be at or above the low
                    ' control's Minimum.
                    If Valdbl <= NumUpDwn_Cnfg_LLim_Pmp.Value Then
                        NumUpDwn_Cnfg_LLim_Pmp.Value = Valdbl - 1
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The Scroll handler only copies into the numeric control. The ordering rule is enforced by
    ''' the ValueChanged handler that this assignment raises.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PmpLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LLim_Pmp.Scroll, TrckBr_Cnfg_HLim_Pmp.Scroll
        If AllEvntEnb = True Then
            Dim TrckBr_Cnfg As TrackBar
            TrckBr_Cnfg = CType(sender, TrackBar)
            Dim Valdbl As Double = TrckBr_Cnfg.Value
            Select Case TrckBr_Cnfg.Name
                Case "TrckBr_Cnfg_LLim_Pmp"
                    NumUpDwn_Cnfg_LLim_Pmp.Value = Valdbl
                Case "TrckBr_Cnfg_HLim_Pmp"
                    NumUpDwn_Cnfg_HLim_Pmp.Value = Valdbl
            End Select
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Vlm_Tnk_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlm_Tnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Vlm_Tnk.Value = NumUpDwn_Cnfg_Vlm_Tnk.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Vlm_Tnk_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Vlm_Tnk.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Vlm_Tnk.Value = TrckBr_Cnfg_Vlm_Tnk.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Hrly_Cnsmp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Hrly_Cnsmp.ValueChanged
        If AllEvntEnb = True Then
            ' Consumption is stored in tenths on the TrackBar. For example, 2.5 becomes 25.
            TrckBr_Cnfg_Hrly_Cnsmp.Value = NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Hrly_Cnsmp_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Hrly_Cnsmp.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Hrly_Cnsmp.Value = TrckBr_Cnfg_Hrly_Cnsmp.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' For the _Colr pair, TOn is kept strictly above TOf, which is the reverse of the pump pair's
    ''' naming order. Example: TOn is 80 and TOf is 75; setting TOn to 74 pushes TOf to 73.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColrOnOff_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_TOn_Colr.ValueChanged, NumUpDwn_Cnfg_TOf_Colr.ValueChanged
        If AllEvntEnb = True Then
            Dim NumUpDwn_Cnfg As NumericUpDown = CType(sender, NumericUpDown)
            Dim Valdbl As Double = NumUpDwn_Cnfg.Value
            Select Case NumUpDwn_Cnfg.Name
                Case "NumUpDwn_Cnfg_TOn_Colr"
                    TrckBr_Cnfg_TOn_Colr.Value = Valdbl
                    If Valdbl <= NumUpDwn_Cnfg_TOf_Colr.Value Then
                        NumUpDwn_Cnfg_TOf_Colr.Value = Valdbl - 1
                    End If
                Case "NumUpDwn_Cnfg_TOf_Colr"
                    TrckBr_Cnfg_TOf_Colr.Value = Valdbl
                    ' Raising TOf to TOn or higher lifts TOn one above it. Example: TOf set to 80
                    ' while TOn is 80 makes TOn 81.
                    If Valdbl >= NumUpDwn_Cnfg_TOn_Colr.Value Then
                        NumUpDwn_Cnfg_TOn_Colr.Value = Valdbl + 1
                    End If
            End Select
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ColrOnOff_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_TOn_Colr.Scroll, TrckBr_Cnfg_TOf_Colr.Scroll
        If AllEvntEnb = True Then
            Dim TrckBr_Cnfg As TrackBar = CType(sender, TrackBar)
            Dim Valdbl As Double = TrckBr_Cnfg.Value
            Select Case TrckBr_Cnfg.Name
                Case "TrckBr_Cnfg_TOn_Colr"
                    NumUpDwn_Cnfg_TOn_Colr.Value = Valdbl
                Case "TrckBr_Cnfg_TOf_Colr"
                    NumUpDwn_Cnfg_TOf_Colr.Value = Valdbl
            End Select
        End If
    End Sub

    ''' <summary>
    ''' For the _Htr pair the order is the reverse of _Colr: TOn is kept strictly below TOf.
    ''' Example: TOn is 40 and TOf is 45; setting TOn to 45 pushes TOf to 46.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HtrOnOff_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_TOn_Htr.ValueChanged, NumUpDwn_Cnfg_TOf_Htr.ValueChanged
        If AllEvntEnb = True Then
            Dim NumUpDwn_Cnfg As NumericUpDown = CType(sender, NumericUpDown)
            Dim Valdbl As Double = NumUpDwn_Cnfg.Value
            Select Case NumUpDwn_Cnfg.Name
                Case "NumUpDwn_Cnfg_TOn_Htr"
                    TrckBr_Cnfg_TOn_Htr.Value = Valdbl
                    If Valdbl >= NumUpDwn_Cnfg_TOf_Htr.Value Then
                        NumUpDwn_Cnfg_TOf_Htr.Value = Valdbl + 1
                    End If
                Case "NumUpDwn_Cnfg_TOf_Htr"
                    TrckBr_Cnfg_TOf_Htr.Value = Valdbl
                    ' Lowering TOf to TOn or below drops TOn to TOf - 1. Example: TOf set to 40
                    ' while TOn is 40 makes TOn 39.
                    If Valdbl <= NumUpDwn_Cnfg_TOn_Htr.Value Then
                        NumUpDwn_Cnfg_TOn_Htr.Value = Valdbl - 1
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Ordering for the _Htr pair comes only from the ValueChanged handler above, which these
    ''' assignments raise.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HtrOnOff_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_TOn_Htr.Scroll, TrckBr_Cnfg_TOf_Htr.Scroll
        If AllEvntEnb = True Then
            Dim TrckBr_Cnfg As TrackBar = CType(sender, TrackBar)
            Dim Valdbl As Double = TrckBr_Cnfg.Value
            Select Case TrckBr_Cnfg.Name
                Case "TrckBr_Cnfg_TOn_Htr"
                    NumUpDwn_Cnfg_TOn_Htr.Value = Valdbl
                Case "TrckBr_Cnfg_TOf_Htr"
                    NumUpDwn_Cnfg_TOf_Htr.Value = Valdbl
            End Select
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_OvrRnTmr_Fan_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrRnTmr_Fan.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
            ' The overrun value is also copied into NumUpDwn_Cnfg_ColFnOvrRn_Tmr, whose range must
            ' accept it.
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_OvrRnTmr_Fan_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_OvrRnTmr_Fan.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub

    ''' <summary>
    ''' The _Cnpy fan pair follows the same rule as _Colr: FnTOn stays one or more above FnTOf. Each
    ''' correction re-enters this handler once for the partner control and then stops.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Cnpy_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Cnpy.ValueChanged, NumUpDwn_Cnfg_FnTOf_Cnpy.ValueChanged
        If AllEvntEnb = True Then
            Dim NumUpDwn_Cnfg As NumericUpDown = CType(sender, NumericUpDown)
            Dim Valdbl As Double = NumUpDwn_Cnfg.Value
            Select Case NumUpDwn_Cnfg.Name
                Case "NumUpDwn_Cnfg_FnTOn_Cnpy"
                    TrckBr_Cnfg_FnTOn_Cnpy.Value = Valdbl
                    If Valdbl <= NumUpDwn_Cnfg_FnTOf_Cnpy.Value Then
                        NumUpDwn_Cnfg_FnTOf_Cnpy.Value = Valdbl - 1
                    End If
                Case "NumUpDwn_Cnfg_FnTOf_Cnpy"
                    TrckBr_Cnfg_FnTOf_Cnpy.Value = Valdbl
                    If Valdbl >= NumUpDwn_Cnfg_FnTOn_Cnpy.Value Then
                        NumUpDwn_Cnfg_FnTOn_Cnpy.Value = Valdbl + 1
                    End If
            End Select
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FnOnOff_Cnpy_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FnTOn_Cnpy.Scroll, TrckBr_Cnfg_FnTOf_Cnpy.Scroll
        If AllEvntEnb = True Then
            Dim TrckBr_Cnfg As TrackBar = CType(sender, TrackBar)
            Dim Valdbl As Double = TrckBr_Cnfg.Value
            Select Case TrckBr_Cnfg.Name
                Case "TrckBr_Cnfg_FnTOn_Cnpy"
                    NumUpDwn_Cnfg_FnTOn_Cnpy.Value = Valdbl
                Case "TrckBr_Cnfg_FnTOf_Cnpy"
                    NumUpDwn_Cnfg_FnTOf_Cnpy.Value = Valdbl
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The _Amb fan pair uses the same FnTOn-above-FnTOf rule and the same one-step cascade as the
    ''' _Cnpy pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Amb_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Amb.ValueChanged, NumUpDwn_Cnfg_FnTOf_Amb.ValueChanged
        If AllEvntEnb = True Then
            Dim NumUpDwn_Cnfg As NumericUpDown = CType(sender, NumericUpDown)
            Dim Valdbl As Double = NumUpDwn_Cnfg.Value
            Select Case NumUpDwn_Cnfg.Name
                Case "NumUpDwn_Cnfg_FnTOn_Amb"
                    TrckBr_Cnfg_FnTOn_Amb.Value = Valdbl
                    If Valdbl <= NumUpDwn_Cnfg_FnTOf_Amb.Value Then
                        NumUpDwn_Cnfg_FnTOf_Amb.Value = Valdbl - 1
                    End If
                Case "NumUpDwn_Cnfg_FnTOf_Amb"
                    TrckBr_Cnfg_FnTOf_Amb.Value = Valdbl
                    If Valdbl >= NumUpDwn_Cnfg_FnTOn_Amb.Value Then
                        NumUpDwn_Cnfg_FnTOn_Amb.Value = Valdbl + 1
                    End If
            End Select
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FnOnOff_Amb_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FnTOn_Amb.Scroll, TrckBr_Cnfg_FnTOf_Amb.Scroll
        If AllEvntEnb = True Then
            Dim TrckBr_Cnfg As TrackBar = CType(sender, TrackBar)
            Dim Valdbl As Double = TrckBr_Cnfg.Value
            Select Case TrckBr_Cnfg.Name
                Case "TrckBr_Cnfg_FnTOn_Amb"
                    NumUpDwn_Cnfg_FnTOn_Amb.Value = Valdbl
                Case "TrckBr_Cnfg_FnTOf_Amb"
                    NumUpDwn_Cnfg_FnTOf_Amb.Value = Valdbl
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The service hour and minute pairs are plain one-to-one mirrors. They have no scaling and no
    ''' check between hours and minutes or between the three services.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HrTSrvc1.Value = NumUpDwn_Cnfg_HrTSrvc1.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HrTSrvc1.Value = TrckBr_Cnfg_HrTSrvc1.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MtTSrvc1.Value = NumUpDwn_Cnfg_MtTSrvc1.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MtTSrvc1.Value = TrckBr_Cnfg_MtTSrvc1.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_HrTSrvc2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HrTSrvc2.Value = NumUpDwn_Cnfg_HrTSrvc2.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HrTSrvc2.Value = TrckBr_Cnfg_HrTSrvc2.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MtTSrvc2.Value = NumUpDwn_Cnfg_MtTSrvc2.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MtTSrvc2.Value = TrckBr_Cnfg_MtTSrvc2.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_HrTSrvc3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc3.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HrTSrvc3.Value = NumUpDwn_Cnfg_HrTSrvc3.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc3.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HrTSrvc3.Value = TrckBr_Cnfg_HrTSrvc3.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc3.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MtTSrvc3.Value = NumUpDwn_Cnfg_MtTSrvc3.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc3.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MtTSrvc3.Value = TrckBr_Cnfg_MtTSrvc3.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SpdAdj_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SpdAdj_J1939.ValueChanged
        If AllEvntEnb = True Then
            ' The speed adjustment is stored in tenths on the TrackBar. For example, 1.5 becomes
            ' 15.
            TrckBr_Cnfg_SpdAdj_J1939.Value = NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SpdAdj_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SpdAdj_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_SpdAdj_J1939.Value = TrckBr_Cnfg_SpdAdj_J1939.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' HAirWrn and HAirShd are edited independently here; nothing in this file keeps the warning
    ''' and shutdown values in any order.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HAirWrn_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HAirWrn_J1939.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HAirWrn_J1939.Value = NumUpDwn_Cnfg_HAirWrn_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HAirWrn_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HAirWrn_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HAirWrn_J1939.Value = TrckBr_Cnfg_HAirWrn_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_HAirShd_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HAirShd_J1939.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HAirShd_J1939.Value = NumUpDwn_Cnfg_HAirShd_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HAirShd_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HAirShd_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HAirShd_J1939.Value = TrckBr_Cnfg_HAirShd_J1939.Value
        End If
    End Sub

    ''' <summary>
    ''' The Handles clause refers to TrckBr_Cnfg_LColWrn_J1939, while the method names carry a
    ''' double underscore. The Handles targets must match the designer's control names.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColWrn_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LColWrn_J1939.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_LColWrn_J1939.Value = NumUpDwn_Cnfg_LColWrn_J1939.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg__LColWrn_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LColWrn_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_LColWrn_J1939.Value = TrckBr_Cnfg_LColWrn_J1939.Value / 10D
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg__LColShd_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LColShd_J1939.ValueChanged
        If AllEvntEnb = True Then
            ' The shutdown TrackBar is named TrckBr_Cnfg__LColShd_J1939 with two underscores. It
            ' holds tenths, as the warning TrackBar does.
            TrckBr_Cnfg__LColShd_J1939.Value = NumUpDwn_Cnfg_LColShd_J1939.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg__LColShd_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg__LColShd_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_LColShd_J1939.Value = TrckBr_Cnfg__LColShd_J1939.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' First the tenths TrackBar is set, then the PhPh value is derived, and only then are the
    ''' labels and displayed values refreshed. The PhPh assignment raises that control's handler,
    ''' which divides by 1.732 and writes back into this control. NumericUpDown raises ValueChanged
    ''' only when the value differs, so this nested pass ends once the recomputed value equals the
    ''' stored one.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomVlt1.Value = NumUpDwn_Cnfg_GnNomVlt1.Value * 10
            ' Example: with a CoefPhNTPhPh of 1.732, 230 becomes 398.36, and 398.36 / 1.732 gives
            ' 230 back. The PhPh control's Maximum must accept the product.
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = NumUpDwn_Cnfg_GnNomVlt1.Value * CoefPhNTPhPh
            ' Both the generator and the mains voltage labels are refreshed, because both depend
            ' on this nominal value. The argument 255 is passed unchanged to both.
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomVlt1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt1.Scroll
        If AllEvntEnb = True Then
            ' Setting the numeric control raises its ValueChanged, which already updates PhPh and
            ' runs the three refresh calls. They run a second time here.
            NumUpDwn_Cnfg_GnNomVlt1.Value = TrckBr_Cnfg_GnNomVlt1.Value / 10D
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' The PhPh TrackBar holds tenths. The per-phase value is recomputed by dividing by 1.732,
    ''' which is √3 rounded to three places.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomVltPhPh1.Value = NumUpDwn_Cnfg_GnNomVltPhPh1.Value * 10
            ' The division is Decimal. For example, 400 / 1.732 gives 230.946… and the TrackBar
            ' receives 4000.
            Dim Nvld As Decimal = NumUpDwn_Cnfg_GnNomVltPhPh1.Value / 1.732D
            ' The quotient is clamped because assigning a value outside GnNomVlt1's
            ' Minimum..Maximum would throw. After clamping, GnNomVlt1's own handler rewrites PhPh
            ' from the clamped value whenever the value actually changes.
            If Nvld < NumUpDwn_Cnfg_GnNomVlt1.Minimum Then
                Nvld = NumUpDwn_Cnfg_GnNomVlt1.Minimum
            End If
            If Nvld > NumUpDwn_Cnfg_GnNomVlt1.Maximum Then
                Nvld = NumUpDwn_Cnfg_GnNomVlt1.Maximum
            End If
            ' This raises GnNomVlt1's ValueChanged only if Nvld differs from its current value.
            ' That handler recomputes PhPh and refreshes the voltage labels.
            NumUpDwn_Cnfg_GnNomVlt1.Value = Nvld
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomVltPhPh1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh1.Scroll
        If AllEvntEnb = True Then
            ' PhPh is stored in tenths, so 4000 becomes 400.0 in the numeric control.
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = TrckBr_Cnfg_GnNomVltPhPh1.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' Frequency is stored in tenths on the TrackBar. For example, 50.0 becomes 500. Both the
    ''' generator and the mains frequency labels are refreshed.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomFrq1.Value = NumUpDwn_Cnfg_GnNomFrq1.Value * 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomFrq1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq1.Scroll
        If AllEvntEnb = True Then
            ' The numeric control's ValueChanged already refreshes both frequency labels, so these
            ' two calls repeat them.
            NumUpDwn_Cnfg_GnNomFrq1.Value = TrckBr_Cnfg_GnNomFrq1.Value / 10D
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' The second nominal voltage set works the same way as the first: GnNomVlt2 feeds
    ''' GnNomVltPhPh2 through CoefPhNTPhPh, and the labels and displayed values are refreshed
    ''' afterwards.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomVlt2.Value = NumUpDwn_Cnfg_GnNomVlt2.Value * 10
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = NumUpDwn_Cnfg_GnNomVlt2.Value * CoefPhNTPhPh
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomVlt2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt2.Scroll
        If AllEvntEnb = True Then
            ' The numeric control's ValueChanged also runs the PhPh update and the refresh calls,
            ' so they run twice on a Scroll.
            NumUpDwn_Cnfg_GnNomVlt2.Value = TrckBr_Cnfg_GnNomVlt2.Value / 10D
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomVltPhPh2.Value = NumUpDwn_Cnfg_GnNomVltPhPh2.Value * 10
            ' The clamp is made against GnNomVlt2's own range, not GnNomVlt1's. For example, 415 /
            ' 1.732 gives about 239.6.
            Dim Nvld As Decimal = NumUpDwn_Cnfg_GnNomVltPhPh2.Value / 1.732D
            If Nvld < NumUpDwn_Cnfg_GnNomVlt2.Minimum Then
                Nvld = NumUpDwn_Cnfg_GnNomVlt2.Minimum
            End If
            If Nvld > NumUpDwn_Cnfg_GnNomVlt2.Maximum Then
                Nvld = NumUpDwn_Cnfg_GnNomVlt2.Maximum
            End If
            NumUpDwn_Cnfg_GnNomVlt2.Value = Nvld
        End If
    End Sub

End Class
End Namespace
