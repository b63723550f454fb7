' Keeps each setting on this configuration form shown twice and in step, as a NumericUpDown and a
' TrackBar, by copying every user edit from one control to its partner. Where a setting carries
' one decimal, its TrackBar holds the value times ten so the integer slider can still step by
' tenths. Each handler does nothing unless the form-wide flag AllEvntEnb is True, so other code
' can fill the controls without these copies running. The Bat, Chrg, Pmp, Colr and Htr groups also
' keep their limits in order by pushing a neighbour past the edited value, and several timers are
' copied into a second NumericUpDown.
Option Explicit On
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the four Rpm limit NumericUpDowns. The sender's Name picks which TrackBar receives
    ''' the scaled value and which index goes to EngRpmLimLblSet: 0 for ShtDwnLLim, 1 for WrnLLim, 2
    ''' for WrnHLim and 3 for ShtDwnHLim. No ordering between the four limits is enforced in this
    ''' handler, unlike the Bat group further down.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_ShtDwnHLim_Rpm.ValueChanged, _
        NumUpDwn_Cnfg_WrnHLim_Rpm.ValueChanged, _
        NumUpDwn_Cnfg_WrnLLim_Rpm.ValueChanged, _
        NumUpDwn_Cnfg_ShtDwnLLim_Rpm.ValueChanged
        ' When AllEvntEnb is False the whole body is skipped, so values loaded by code are neither
        ' mirrored nor passed on to EngRpmLimLblSet.
        If AllEvntEnb = True Then
            Dim tNumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim tVal As Double = Convert.ToDouble(tNumUpDwn.Value)
            ' Dispatch is on the Name string, so a control renamed in the designer matches no Case
            ' and is silently neither mirrored nor labelled.
            Select Case tNumUpDwn.Name
                Case "NumUpDwn_Cnfg_ShtDwnLLim_Rpm"
                    ' Tenths scale: 1500.5 becomes 15005 on the TrackBar. CInt rounds halves to
                    ' even, and a product outside the TrackBar's Minimum..Maximum makes the Value
                    ' setter throw ArgumentOutOfRangeException.
                    TrckBr_Cnfg_ShtDwnLLim_Rpm.Value = CInt(tVal * 10)
                    Call EngRpmLimLblSet(0)
                Case "NumUpDwn_Cnfg_WrnLLim_Rpm"
                    TrckBr_Cnfg_WrnLLim_Rpm.Value = CInt(tVal * 10)
                    Call EngRpmLimLblSet(1)
                Case "NumUpDwn_Cnfg_WrnHLim_Rpm"
                    TrckBr_Cnfg_WrnHLim_Rpm.Value = CInt(tVal * 10)
                    Call EngRpmLimLblSet(2)
                Case "NumUpDwn_Cnfg_ShtDwnHLim_Rpm"
                    TrckBr_Cnfg_ShtDwnHLim_Rpm.Value = CInt(tVal * 10)
                    Call EngRpmLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' This is the reverse direction of the Rpm mirror. Scroll is raised only by user moves, so the
    ''' NumericUpDown write here raises ValueChanged, and the handler above writes the same number
    ''' back to the TrackBar. Setting TrackBar.Value in code does not raise Scroll, so the round
    ''' trip stops there.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RpmLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_ShtDwnHLim_Rpm.Scroll, _
        TrckBr_Cnfg_WrnHLim_Rpm.Scroll, _
        TrckBr_Cnfg_WrnLLim_Rpm.Scroll, _
        TrckBr_Cnfg_ShtDwnLLim_Rpm.Scroll
        If AllEvntEnb = True Then
            Dim tTrckBr As TrackBar = DirectCast(sender, TrackBar)
            ' TrackBar.Value is an Integer. Widening it to Double lets the division by 10 below
            ' produce tenths before CDec converts the result.
            Dim tVal As Double = tTrckBr.Value
            Select Case tTrckBr.Name
                Case "TrckBr_Cnfg_ShtDwnLLim_Rpm"
                    ' 15005 / 10 gives 1500.5. The result must lie within the NumericUpDown's
                    ' Minimum..Maximum, or the setter throws.
                    NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value = CDec(tVal / 10)
                    Call EngRpmLimLblSet(0)
                Case "TrckBr_Cnfg_WrnLLim_Rpm"
                    NumUpDwn_Cnfg_WrnLLim_Rpm.Value = CDec(tVal / 10)
                    Call EngRpmLimLblSet(1)
                Case "TrckBr_Cnfg_WrnHLim_Rpm"
                    NumUpDwn_Cnfg_WrnHLim_Rpm.Value = CDec(tVal / 10)
                    Call EngRpmLimLblSet(2)
                Case "TrckBr_Cnfg_ShtDwnHLim_Rpm"
                    NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value = CDec(tVal / 10)
                    Call EngRpmLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Besides mirroring to the TrackBar 1:1 in whole units, this copies the timer into
    ''' NumUpDwn_Cnfg_RpmFail_Tmr so both NumericUpDowns carry one value. Convert.ToInt32 rounds any
    ''' fractional entry to the nearest integer, with halves going to even.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlTmr_Rpm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _
        NumUpDwn_Cnfg_FlTmr_Rpm.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_FlTmr_Rpm.Value = Convert.ToInt32(NumUpDwn_Cnfg_FlTmr_Rpm.Value)
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub

    ''' <summary>
    ''' Writes both NumericUpDowns. The first write re-enters the ValueChanged handler above, which
    ''' already copies the value into RpmFail_Tmr, so the second assignment finds it unchanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FlTmr_Rpm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_FlTmr_Rpm.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub

    ''' <summary>
    ''' One-decimal setting with no dependants: 12.3 on the NumericUpDown is stored as 123 on the
    ''' TrackBar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.ValueChanged
        If AllEvntEnb = True Then _
            TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value = Convert.ToInt32(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10)
    End Sub

    Private Sub TrckBr_Cnfg_OvrSpdOvrSht_Rpm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Scroll
        ' CDec is applied before dividing, so the division runs in Decimal and 123 gives exactly
        ' 12.3. The Rpm handler instead divides in Double and converts afterwards.
        If AllEvntEnb = True Then _
            NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value = CDec(TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value) / 10
    End Sub

    ''' <summary>
    ''' Plain 1:1 pair in the same units, so only whole values survive a trip through the TrackBar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LosSgnlDly_Mpu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_LosSgnlDly_Mpu.ValueChanged
        If AllEvntEnb = True Then _
            TrckBr_Cnfg_LosSgnlDly_Mpu.Value = Convert.ToInt32(NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value)
    End Sub

    Private Sub TrckBr_Cnfg_LosSgnlDly_Mpu_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_LosSgnlDly_Mpu.Scroll
        If AllEvntEnb = True Then _
            NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value = TrckBr_Cnfg_LosSgnlDly_Mpu.Value
    End Sub

    ''' <summary>
    ''' Same 1:1 pattern as LosSgnlDly_Mpu, with no side effects on other controls.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CrnkThtCnt_Mpu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_CrnkThtCnt_Mpu.ValueChanged
        If AllEvntEnb = True Then _
            TrckBr_Cnfg_CrnkThtCnt_Mpu.Value = Convert.ToInt32(NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value)
    End Sub

    Private Sub TrckBr_Cnfg_CrnkThtCnt_Mpu_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_CrnkThtCnt_Mpu.Scroll
        If AllEvntEnb = True Then _
            NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value = TrckBr_Cnfg_CrnkThtCnt_Mpu.Value
    End Sub

    ''' <summary>
    ''' Keeps the four Bat limits strictly ordered: ShtDwnLV &lt; WrnLV &lt; WrnHV &lt; ShtDwnHV.
    ''' When one limit is edited, any other limit it has reached or crossed is set to the edited
    ''' value plus or minus 0.1 for each position of separation, which restores the order with 0.1
    ''' gaps.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.ValueChanged, _
        NumUpDwn_Cnfg_WrnHVLim_Bat.ValueChanged, _
        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.ValueChanged, _
        NumUpDwn_Cnfg_WrnLVLim_Bat.ValueChanged

        'Programt ändras värden. Detta är infinity loop
        If AllEvntEnb = True Then
            Dim tNumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim tVal As Double = Convert.ToDouble(tNumUpDwn.Value)
            Select Case tNumUpDwn.Name
                ' Lowest limit edited. Example: WrnLV 11.8, WrnHV 14.0, ShtDwnHV 15.0, and
                ' ShtDwnLV set to 12.0. The TrackBar gets 120 and WrnLV becomes 12.1. The two
                ' upper limits are left alone because 12.0 is below both.
                Case "NumUpDwn_Cnfg_ShtDwnLVLim_Bat"
                    TrckBr_Cnfg_ShtDwnLVLim_Bat.Value = CInt(tVal * 10)
                    ' Each push is itself a NumericUpDown write, so it raises ValueChanged again
                    ' and that control's own Case re-checks its neighbours. The chain ends once no
                    ' pushed value still meets another limit. A pushed value must stay within that
                    ' control's Minimum..Maximum, or the assignment throws.
                    If tVal >= Convert.ToDouble(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = _
                        CDec(tVal + 0.1)
                    If tVal >= Convert.ToDouble(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = _
                        CDec(tVal + 0.2)
                    If tVal >= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then _
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = CDec(tVal + 0.3)
                ' Second limit edited: the two upper limits are pushed up by 0.1 and 0.2 so WrnHV
                ' still ends below ShtDwnHV, and ShtDwnLV is pushed down.
                Case "NumUpDwn_Cnfg_WrnLVLim_Bat"
                    TrckBr_Cnfg_WrnLVLim_Bat.Value = CInt(tVal * 10)
                    If tVal >= Convert.ToDouble(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = _
                        CDec(tVal + 0.1)
                    If tVal >= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then _
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = CDec(tVal + 0.2)
                    ' The test uses <=, so equality also counts as a crossing. For example, WrnLV
                    ' 11.0 against ShtDwnLV 11.0 moves ShtDwnLV to 10.9.
                    If tVal <= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then _
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = CDec(tVal - 0.1)
                ' Third limit edited: ShtDwnHV is pushed up by 0.1, while WrnLV and ShtDwnLV are
                ' pushed down by 0.1 and 0.2 so they stay in order beneath it.
                Case "NumUpDwn_Cnfg_WrnHVLim_Bat"
                    TrckBr_Cnfg_WrnHVLim_Bat.Value = CInt(tVal * 10)
                    If tVal >= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then _
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = CDec(tVal + 0.1)
                    If tVal <= Convert.ToDouble(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = _
                        CDec(tVal - 0.1)
                    If tVal <= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then _
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = CDec(tVal - 0.2)
                ' Top limit lowered: the three lower limits are pushed down by 0.1, 0.2 and 0.3.
                ' Example: ShtDwnHV set to 13.0 while WrnHV is 14.0 makes WrnHV 12.9, and WrnLV
                ' becomes 12.8 only if it is at or above 13.0.
                Case "NumUpDwn_Cnfg_ShtDwnHVLim_Bat"
                    TrckBr_Cnfg_ShtDwnHVLim_Bat.Value = CInt(tVal * 10)
                    If tVal <= Convert.ToDouble(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = _
                        CDec(tVal - 0.1)
                    If tVal <= Convert.ToDouble(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = _
                        CDec(tVal - 0.2)
                    If tVal <= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then _
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = CDec(tVal - 0.3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The TrackBar side of the Bat limits only copies the scaled value. The ordering pushes happen
    ''' when that copy raises the NumericUpDown's ValueChanged, which also writes the same number
    ''' back to this TrackBar.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_ShtDwnHVLim_Bat.Scroll, _
        TrckBr_Cnfg_WrnHVLim_Bat.Scroll, _
        TrckBr_Cnfg_ShtDwnLVLim_Bat.Scroll, _
        TrckBr_Cnfg_WrnLVLim_Bat.Scroll

        If AllEvntEnb = True Then
            Dim tTrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim tVal As Double = tTrckBr.Value
            Select Case tTrckBr.Name
                Case "TrckBr_Cnfg_ShtDwnLVLim_Bat"
                    NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = CDec(tVal / 10)
                Case "TrckBr_Cnfg_WrnLVLim_Bat"
                    NumUpDwn_Cnfg_WrnLVLim_Bat.Value = CDec(tVal / 10)
                Case "TrckBr_Cnfg_WrnHVLim_Bat"
                    NumUpDwn_Cnfg_WrnHVLim_Bat.Value = CDec(tVal / 10)
                Case "TrckBr_Cnfg_ShtDwnHVLim_Bat"
                    NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = CDec(tVal / 10)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Works like the Rpm fail timer: 1:1 with its TrackBar, and also copied into
    ''' NumUpDwn_Cnfg_BatVltFail_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlTmr_Bat_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_VFlTmr_Bat.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_VFlTmr_Bat.Value = Convert.ToInt32(NumUpDwn_Cnfg_VFlTmr_Bat.Value)
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_VFlTmr_Bat_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_VFlTmr_Bat.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub

    ''' <summary>
    ''' Keeps the two Chrg limits ordered VFlShtDwn &lt; VFlWrn with a 0.1 gap, stored in tenths on
    ''' the TrackBars.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgFl_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_VFlShtDwn_Chrg.ValueChanged, _
        NumUpDwn_Cnfg_VFlWrn_Chrg.ValueChanged
        If AllEvntEnb = True Then
            Dim tNumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim tVal As Double = Convert.ToDouble(tNumUpDwn.Value)
            'Programt ändras värden. Detta är infinity loop
            Select Case tNumUpDwn.Name
                Case "NumUpDwn_Cnfg_VFlShtDwn_Chrg"
                    TrckBr_Cnfg_VFlShtDwn_Chrg.Value = CInt(tVal * 10)
                    ' Example: VFlShtDwn set to 10.0 while VFlWrn is 9.8 moves VFlWrn to 10.1.
                    ' VFlWrn's own ValueChanged then finds 10.1 above 10.0 and pushes nothing
                    ' further.
                    If tVal >= Convert.ToDouble(NumUpDwn_Cnfg_VFlWrn_Chrg.Value) Then NumUpDwn_Cnfg_VFlWrn_Chrg.Value = _
                        CDec(tVal + 0.1)
                Case "NumUpDwn_Cnfg_VFlWrn_Chrg"
                    TrckBr_Cnfg_VFlWrn_Chrg.Value = CInt(tVal * 10)
                    ' Same rule from the other side: lowering VFlWrn to or below VFlShtDwn sets
                    ' VFlShtDwn to 0.1 under it.
                    If tVal <= Convert.ToDouble(NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value) Then _
                        NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = CDec(tVal - 0.1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Copies only. Ordering between the Chrg limits is applied by the NumericUpDown handler when
    ''' this write raises ValueChanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ChrgFl_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_VFlShtDwn_Chrg.Scroll, _
        TrckBr_Cnfg_VFlWrn_Chrg.Scroll
        If AllEvntEnb = True Then
            Dim tTrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim tVal As Double = tTrckBr.Value
            Select Case tTrckBr.Name
                Case "TrckBr_Cnfg_VFlShtDwn_Chrg"
                    NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = CDec(tVal / 10)
                Case "TrckBr_Cnfg_VFlWrn_Chrg"
                    NumUpDwn_Cnfg_VFlWrn_Chrg.Value = CDec(tVal / 10)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Whole-unit 1:1 pair with no side effects.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlDly_Chrg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_VFlDly_Chrg.ValueChanged
        If AllEvntEnb = True Then _
            TrckBr_Cnfg_VFlDly_Chrg.Value = Convert.ToInt32(NumUpDwn_Cnfg_VFlDly_Chrg.Value)
    End Sub

    Private Sub TrckBr_Cnfg_VFlDly_Chrg_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_VFlDly_Chrg.Scroll
        If AllEvntEnb = True Then _
            NumUpDwn_Cnfg_VFlDly_Chrg.Value = TrckBr_Cnfg_VFlDly_Chrg.Value
    End Sub

    ''' <summary>
    ''' Only this pair calls RfrshDisplydVal, and it does so after the TrackBar holds the new value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Vlt_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_Vlt_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Vlt_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Vlt_CrnkCt.Value)
            Call RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Vlt_CrnkCt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_Vlt_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Vlt_CrnkCt.Value = TrckBr_Cnfg_Vlt_CrnkCt.Value
            ' A TrackBar move reaches RfrshDisplydVal twice: once through the NumericUpDown's
            ' ValueChanged raised by the write above, and once here.
            Call RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Whole-unit 1:1 pair for Frq_CrnkCt.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Frq_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_Frq_CrnkCt.ValueChanged
        If AllEvntEnb = True Then _
            TrckBr_Cnfg_Frq_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Frq_CrnkCt.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Frq_CrnkCt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_Frq_CrnkCt.Scroll
        If AllEvntEnb = True Then _
            NumUpDwn_Cnfg_Frq_CrnkCt.Value = TrckBr_Cnfg_Frq_CrnkCt.Value
    End Sub

    ''' <summary>
    ''' Same 1:1 pattern for Rpm_CrnkCt. Nothing here compares it with the Rpm limit controls.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_Rpm_CrnkCt.ValueChanged
        If AllEvntEnb = True Then _
            TrckBr_Cnfg_Rpm_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Rpm_CrnkCt.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Rpm_CrnkCt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_Rpm_CrnkCt.Scroll
        If AllEvntEnb = True Then _
            NumUpDwn_Cnfg_Rpm_CrnkCt.Value = TrckBr_Cnfg_Rpm_CrnkCt.Value
    End Sub

    ''' <summary>
    ''' ChrgVlt_CrnkCt keeps tenths: 9.5 is stored as 95 on the TrackBar. Convert.ToInt32 on the
    ''' Decimal product rounds halves to even.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgVlt_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_ChrgVlt_CrnkCt.ValueChanged
        If AllEvntEnb = True Then _
            TrckBr_Cnfg_ChrgVlt_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10)
    End Sub

    Private Sub TrckBr_Cnfg_ChrgVlt_CrnkCt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_ChrgVlt_CrnkCt.Scroll
        If AllEvntEnb = True Then _
            NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value = CDec(TrckBr_Cnfg_ChrgVlt_CrnkCt.Value) / 10
    End Sub

    ''' <summary>
    ''' The Crnk timer is also copied into NumUpDwn_Cnfg_Crnk_Tmr, so both NumericUpDowns show one
    ''' value whichever control was moved.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Tmr_Crnk_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_Tmr_Crnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Tmr_Crnk.Value = Convert.ToInt32(NumUpDwn_Cnfg_Tmr_Crnk.Value)
            NumUpDwn_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Tmr_Crnk_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_Tmr_Crnk.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Tmr_Crnk.Value
            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Tmr_Crnk.Value
        End If
    End Sub

    ''' <summary>
    ''' RestTmr_Crnk is copied into NumUpDwn_Cnfg_WtSqCrnk_Tmr in the same way as the other mirrored
    ''' timers.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RestTmr_Crnk_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_RestTmr_Crnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_RestTmr_Crnk.Value = Convert.ToInt32(NumUpDwn_Cnfg_RestTmr_Crnk.Value)
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RestTmr_Crnk_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_RestTmr_Crnk.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_RestTmr_Crnk.Value
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_RestTmr_Crnk.Value
        End If
    End Sub

    ''' <summary>
    ''' Whole-unit 1:1 pair with no side effects.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_DlyOilPrs_CrnkC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_DlyOilPrs_CrnkC.ValueChanged
        If AllEvntEnb = True Then _
            TrckBr_Cnfg_DlyOilPrs_CrnkC.Value = Convert.ToInt32(NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value)
    End Sub

    Private Sub TrckBr_Cnfg_DlyOilPrs_CrnkC_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_DlyOilPrs_CrnkC.Scroll
        If AllEvntEnb = True Then _
            NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value = TrckBr_Cnfg_DlyOilPrs_CrnkC.Value
    End Sub

    ''' <summary>
    ''' Keeps the Pmp limits ordered LLim &lt; HLim with a gap of 1. There is no tenths scaling, so
    ''' CInt rounds any fractional entry to the nearest integer, with halves going to even.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PmpLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_HLim_Pmp.ValueChanged, _
        NumUpDwn_Cnfg_LLim_Pmp.ValueChanged
        If AllEvntEnb = True Then
            Dim tNumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim tVal As Double = Convert.ToDouble(tNumUpDwn.Value)
            'Programt ändras värden. Detta är infinity loop
            Select Case tNumUpDwn.Name
                ' Example: LLim set to 60 while HLim is 55 moves HLim to 61. HLim's own
                ' ValueChanged then sees 61 above 60 and stops.
                Case "NumUpDwn_Cnfg_LLim_Pmp"
                    TrckBr_Cnfg_LLim_Pmp.Value = CInt(tVal)
                    If tVal >= Convert.ToDouble(NumUpDwn_Cnfg_HLim_Pmp.Value) Then NumUpDwn_Cnfg_HLim_Pmp.Value = CDec(tVal + 1)
                Case "NumUpDwn_Cnfg_HLim_Pmp"
                    TrckBr_Cnfg_HLim_Pmp.Value = CInt(tVal)
                    ' Lowering HLim to or below LLim pushes LLim to one under it. The new value
                    ' must still be within LLim's Minimum, or the setter throws.
                    If tVal <= Convert.ToDouble(NumUpDwn_Cnfg_LLim_Pmp.Value) Then NumUpDwn_Cnfg_LLim_Pmp.Value = CDec(tVal - 1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Copies only. The Pmp ordering runs when this write raises the NumericUpDown's ValueChanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PmpLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_HLim_Pmp.Scroll, _
        TrckBr_Cnfg_LLim_Pmp.Scroll
        If AllEvntEnb = True Then
            Dim tTrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim tVal As Double = tTrckBr.Value
            Select Case tTrckBr.Name
                Case "TrckBr_Cnfg_LLim_Pmp"
                    NumUpDwn_Cnfg_LLim_Pmp.Value = CDec(tVal)
                Case "TrckBr_Cnfg_HLim_Pmp"
                    NumUpDwn_Cnfg_HLim_Pmp.Value = CDec(tVal)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Whole-unit 1:1 pair with no side effects.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Vlm_Tnk_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_Vlm_Tnk.ValueChanged
        If AllEvntEnb = True Then _
            TrckBr_Cnfg_Vlm_Tnk.Value = Convert.ToInt32(NumUpDwn_Cnfg_Vlm_Tnk.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Vlm_Tnk_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_Vlm_Tnk.Scroll
        If AllEvntEnb = True Then _
            NumUpDwn_Cnfg_Vlm_Tnk.Value = TrckBr_Cnfg_Vlm_Tnk.Value
    End Sub

    ''' <summary>
    ''' Hrly_Cnsmp keeps tenths: 2.5 maps to 25 on the TrackBar and back through Decimal division.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Hrly_Cnsmp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_Hrly_Cnsmp.ValueChanged
        If AllEvntEnb = True Then _
            TrckBr_Cnfg_Hrly_Cnsmp.Value = Convert.ToInt32(NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10)
    End Sub

    Private Sub TrckBr_Cnfg_Hrly_Cnsmp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_Hrly_Cnsmp.Scroll
        If AllEvntEnb = True Then _
            NumUpDwn_Cnfg_Hrly_Cnsmp.Value = CDec(TrckBr_Cnfg_Hrly_Cnsmp.Value) / 10
    End Sub

    ''' <summary>
    ''' Keeps the Colr pair ordered TOf &lt; TOn, 1 apart. This is the reverse of the Htr pair
    ''' below.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColrOnOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_TOf_Colr.ValueChanged, _
        NumUpDwn_Cnfg_TOn_Colr.ValueChanged
        If AllEvntEnb = True Then
            Dim tNumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim tVal As Double = Convert.ToDouble(tNumUpDwn.Value)
            'Programt ändras värden. Detta är infinity loop
            Select Case tNumUpDwn.Name
                ' Example: TOn lowered to 80 while TOf is 85 moves TOf to 79.
                Case "NumUpDwn_Cnfg_TOn_Colr"
                    TrckBr_Cnfg_TOn_Colr.Value = CInt(tVal)
                    If tVal <= Convert.ToDouble(NumUpDwn_Cnfg_TOf_Colr.Value) Then NumUpDwn_Cnfg_TOf_Colr.Value = CDec(tVal - 1)
                Case "NumUpDwn_Cnfg_TOf_Colr"
                    TrckBr_Cnfg_TOf_Colr.Value = CInt(tVal)
                    ' Raising TOf to meet or pass TOn pushes TOn to TOf + 1. That push raises
                    ' TOn's own ValueChanged, which finds TOf already below it.
                    If tVal >= Convert.ToDouble(NumUpDwn_Cnfg_TOn_Colr.Value) Then NumUpDwn_Cnfg_TOn_Colr.Value = CDec(tVal + 1)
            End Select
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ColrOnOff_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_TOn_Colr.Scroll, _
        TrckBr_Cnfg_TOf_Colr.Scroll
        If AllEvntEnb = True Then
            Dim tTrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim tVal As Double = tTrckBr.Value
            Select Case tTrckBr.Name
                Case "TrckBr_Cnfg_TOn_Colr"
                    NumUpDwn_Cnfg_TOn_Colr.Value = CDec(tVal)
                Case "TrckBr_Cnfg_TOf_Colr"
                    NumUpDwn_Cnfg_TOf_Colr.Value = CDec(tVal)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Keeps the Htr pair ordered TOn &lt; TOf, 1 apart. The comparisons are the mirror image of
    ''' the Colr handler, so code copied between the two needs its directions swapped.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HtrOnOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_TOn_Htr.ValueChanged, _
        NumUpDwn_Cnfg_TOf_Htr.ValueChanged
        If AllEvntEnb = True Then
            Dim tNumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim tVal As Double = Convert.ToDouble(tNumUpDwn.Value)
            'Programt ändras värden. Detta är infinity loop
            Select Case tNumUpDwn.Name
                Case "NumUpDwn_Cnfg_TOn_Htr"
                    TrckBr_Cnfg_TOn_Htr.Value = CInt(tVal)
                    If tVal >= Convert.ToDouble(NumUpDwn_Cnfg_TOf_Htr.Value) Then NumUpDwn_Cnfg_TOf_Htr.Value = CDec(tVal + 1)
                Case "NumUpDwn_Cnfg_TOf_Htr"
                    TrckBr_Cnfg_TOf_Htr.Value = CInt(tVal)
                    ' Example: TOf lowered to 10 while TOn is 12 moves TOn to 9.
                    If tVal <= Convert.ToDouble(NumUpDwn_Cnfg_TOn_Htr.Value) Then NumUpDwn_Cnfg_TOn_Htr.Value = CDec(tVal - 1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Copies only. The Htr ordering is applied through the NumericUpDown's ValueChanged that this
    ''' write raises.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HtrOnOff_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_TOn_Htr.Scroll, _
        TrckBr_Cnfg_TOf_Htr.Scroll
        If AllEvntEnb = True Then
            Dim tTrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim tVal As Double = tTrckBr.Value
            Select Case tTrckBr.Name
                Case "TrckBr_Cnfg_TOn_Htr"
                    NumUpDwn_Cnfg_TOn_Htr.Value = CDec(tVal)
                Case "TrckBr_Cnfg_TOf_Htr"
                    NumUpDwn_Cnfg_TOf_Htr.Value = CDec(tVal)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The Fan overrun timer is also copied into NumUpDwn_Cnfg_ColFnOvrRn_Tmr, so both
    ''' NumericUpDowns carry one value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrRnTmr_Fan_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_OvrRnTmr_Fan.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_OvrRnTmr_Fan.Value = Convert.ToInt32(NumUpDwn_Cnfg_OvrRnTmr_Fan.Value)
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub

    ''' <summary>
    ''' Writes both NumericUpDowns directly. The first write re-enters the handler above, which
    ''' already copies into ColFnOvrRn_Tmr, so the second assignment repeats an unchanged value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_OvrRnTmr_Fan_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_OvrRnTmr_Fan.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub
End Class
End Namespace
