' Keeps pairs of configuration controls in step. Each numeric box has a slider that holds the same
' setting as an Integer, scaled by 10 for one-decimal values, by 2 for half steps, or not at all.
' Every handler acts only while the shared flag AllEvntEnb is True, so code that fills the
' controls with the flag cleared leaves each pair exactly as it was set. A slider Scroll writes
' its box, and that box's ValueChanged writes the same value back to the slider; a programmatic
' slider change raises no Scroll, so the round trip ends there. Some boxes also copy their value
' into a second numeric box, and the limit groups push neighbouring limits so that their order
' stays strict.
Imports System.IO.Ports
Imports System.Threading.Thread
Imports System.Globalization.CultureInfo
Imports System.Math
Imports System.Convert
Imports System.Array
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Data.Odbc
Imports AquaGauge
Imports System.Drawing.Color

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Slider positions here are tenths, so position 25 becomes 2.5 in the box; dividing a Decimal
    ''' keeps the result exact.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnCntcClPls_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcClPls_Tmr.Scroll
        ' The gate comes before any write, so nothing propagates while the flag is False,
        ' including the echo writes that other handlers make.
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcClPls_Tmr.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcOpPls_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpPls_Tmr.ValueChanged 'TrckBr_Cnfg_GnCntcOpPls_Tmr has scroll change event
        If (AllEvntEnb = True) Then
            ' Multiplying by 10 turns a one-decimal value into a whole slider position, e.g. 1.3
            ' gives 13; CInt rounds a half to even, so a box value with a second decimal would
            ' snap, 0.25 giving 2.
            TrckBr_Cnfg_GnCntcOpPls_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcOpPls_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpPls_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcOpPls_Tmr.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcUVCoil_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcUVCoil_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcUVCoil_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcOpClFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            ' This pair works in half steps: a box value of 3.5 becomes slider position 7, so the
            ' slider's range must be twice the box's range, or the assignment throws
            ' ArgumentOutOfRangeException.
            TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcOpClFl_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpClFl_Tmr.Scroll
        If (AllEvntEnb = True) Then
            ' The 0.5D literal keeps the product in Decimal, so position 7 gives exactly 3.5 with
            ' no floating-point residue.
            NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value = TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value * 0.5D
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnRevPow_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRevPow_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            ' Unscaled pair; the Decimal box value is narrowed implicitly to the slider's Integer,
            ' so any fractional value would be rounded.
            TrckBr_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
            ' NumUpDwn_Cnfg_GnRvPwTmr is kept equal to this box; writing it raises that box's
            ' ValueChanged whenever the value actually differs.
            NumUpDwn_Cnfg_GnRvPwTmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnRevPow_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRevPow_Tmr.Scroll
        If (AllEvntEnb = True) Then
            ' The first write re-enters the ValueChanged handler above, which copies the same
            ' value to the second box again before the next line repeats it, so both boxes end
            ' equal whichever control the user moved.
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrLd_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLd_Tmr.ValueChanged 'TrckBr_Cnfg_GnOvrLd_Tmr has scroll change event
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
            ' NumUpDwn_Cnfg_GnOvrLdTmr mirrors this box, and the slider's Scroll path below keeps
            ' it in step the same way.
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLd_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLd_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLnWait_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLnWait_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            ' Plain one-to-one pair with no second box to update.
            TrckBr_Cnfg_GnLnWait_Tmr.Value = NumUpDwn_Cnfg_GnLnWait_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLnWait_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLnWait_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_GnLnWait_Tmr.Value = TrckBr_Cnfg_GnLnWait_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdAd_Dly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAd_Dly.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
            NumUpDwn_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdAd_Dly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAd_Dly.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdAdSb_Dly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAdSb_Dly.ValueChanged
        If (AllEvntEnb = True) Then
            ' Half-step delay: 1.5 in the box maps to slider position 3, while the second box
            ' receives the unscaled value.
            TrckBr_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value * 2
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdAdSb_Dly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAdSb_Dly.Scroll
        If (AllEvntEnb = True) Then
            ' The position is halved for both boxes, so position 5 gives 2.5 in each.
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = CDec(TrckBr_Cnfg_GnLdAdSb_Dly.Value) / 2
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = CDec(TrckBr_Cnfg_GnLdAdSb_Dly.Value) / 2
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four speed limits and picks its branch by the sender's control Name
    ''' string, so a renamed control matches no Case and changes nothing. Unlike the battery limits,
    ''' this handler enforces no ordering between the four limits.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnHLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnHLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnLLim_Rpm.ValueChanged, NumUpDwn_Cnfg_ShtDwnLLim_Rpm.ValueChanged
        If (AllEvntEnb = True) Then
            Select Case DirectCast(sender, NumericUpDown).Name
                Case "NumUpDwn_Cnfg_ShtDwnLLim_Rpm"
                    ' The slider holds tenths, e.g. 15.5 becomes 155; the Double product is
                    ' narrowed to Integer on assignment, rounding any residue.
                    TrckBr_Cnfg_ShtDwnLLim_Rpm.Value = CDbl(NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) * 10
                    ' The index passed to EngRpmLimLblSet is 0 for ShtDwnLLim, 1 for WrnLLim, 2
                    ' for WrnHLim and 3 for ShtDwnHLim, and the Scroll handler below uses the same
                    ' numbering.
                    EngRpmLimLblSet(0)
                Case "NumUpDwn_Cnfg_WrnLLim_Rpm"
                    TrckBr_Cnfg_WrnLLim_Rpm.Value = CDbl(NumUpDwn_Cnfg_WrnLLim_Rpm.Value) * 10
                    EngRpmLimLblSet(1)
                Case "NumUpDwn_Cnfg_WrnHLim_Rpm"
                    TrckBr_Cnfg_WrnHLim_Rpm.Value = CDbl(NumUpDwn_Cnfg_WrnHLim_Rpm.Value) * 10
                    EngRpmLimLblSet(2)
                Case "NumUpDwn_Cnfg_ShtDwnHLim_Rpm"
                    TrckBr_Cnfg_ShtDwnHLim_Rpm.Value = CDbl(NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) * 10
                    EngRpmLimLblSet(3)
            End Select
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RpmLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnLLim_Rpm.Scroll, TrckBr_Cnfg_WrnLLim_Rpm.Scroll, TrckBr_Cnfg_WrnHLim_Rpm.Scroll, TrckBr_Cnfg_ShtDwnHLim_Rpm.Scroll
        If (AllEvntEnb = True) Then
            ' Scroll uses the same Name dispatch. Each branch first writes the box, which fires
            ' the ValueChanged handler above and its EngRpmLimLblSet call, then calls it again
            ' here, so a moved slider reaches EngRpmLimLblSet twice for the same index.
            Select Case DirectCast(sender, TrackBar).Name
                Case "TrckBr_Cnfg_ShtDwnLLim_Rpm"
                    ' Dividing the position by 10 as a Double and assigning it to the Decimal
                    ' Value gives, for example, 155 to 15.5.
                    NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value = CDbl(TrckBr_Cnfg_ShtDwnLLim_Rpm.Value) / 10
                    EngRpmLimLblSet(0)
                Case "TrckBr_Cnfg_WrnLLim_Rpm"
                    NumUpDwn_Cnfg_WrnLLim_Rpm.Value = CDbl(TrckBr_Cnfg_WrnLLim_Rpm.Value) / 10
                    EngRpmLimLblSet(1)
                Case "TrckBr_Cnfg_WrnHLim_Rpm"
                    NumUpDwn_Cnfg_WrnHLim_Rpm.Value = CDbl(TrckBr_Cnfg_WrnHLim_Rpm.Value) / 10
                    EngRpmLimLblSet(2)
                Case "TrckBr_Cnfg_ShtDwnHLim_Rpm"
                    NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value = CDbl(TrckBr_Cnfg_ShtDwnHLim_Rpm.Value) / 10
                    EngRpmLimLblSet(3)
            End Select
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FlTmr_Rpm_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlTmr_Rpm.ValueChanged 'TrckBr_Cnfg_FlTmr_Rpm has scroll change event
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
            ' NumUpDwn_Cnfg_RpmFail_Tmr mirrors this box so both show one value.
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FlTmr_Rpm_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlTmr_Rpm.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.ValueChanged 'TrckBr_Cnfg_OvrSpdOvrSht_Rpm has scroll event
        If (AllEvntEnb = True) Then
            ' Tenth-scaled like the contactor timers, so 2.4 in the box and position 24 on the
            ' slider are the same setting.
            TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value = CInt(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_OvrSpdOvrSht_Rpm_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value = CDec(TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_LosSgnlDly_Mpu_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LosSgnlDly_Mpu.ValueChanged 'TrckBr_Cnfg_LosSgnlDly_Mpu has scroll change event
        If (AllEvntEnb = True) Then
            ' Unscaled pair; the Decimal value is narrowed to Integer on assignment.
            TrckBr_Cnfg_LosSgnlDly_Mpu.Value = NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_LosSgnlDly_Mpu_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LosSgnlDly_Mpu.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value = TrckBr_Cnfg_LosSgnlDly_Mpu.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_CrnkThtCnt_Mpu_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CrnkThtCnt_Mpu.ValueChanged
        If (AllEvntEnb = True) Then
            ' Copied unscaled; a fractional box value would be rounded to the nearest Integer
            ' position.
            TrckBr_Cnfg_CrnkThtCnt_Mpu.Value = NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_CrnkThtCnt_Mpu_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CrnkThtCnt_Mpu.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value = TrckBr_Cnfg_CrnkThtCnt_Mpu.Value
        End If
    End Sub

    ''' <summary>
    ''' Keeps the four battery limits strictly ordered ShtDwnLVLim &lt; WrnLVLim &lt; WrnHVLim &lt;
    ''' ShtDwnHVLim, at least 0.1 apart. When the edited limit meets or passes another, that limit
    ''' is pushed to the edited value plus or minus 0.1 for each step between them, so limits in
    ''' between keep their own gap.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnHVLim_Bat.ValueChanged, NumUpDwn_Cnfg_WrnHVLim_Bat.ValueChanged, NumUpDwn_Cnfg_ShtDwnLVLim_Bat.ValueChanged, NumUpDwn_Cnfg_WrnLVLim_Bat.ValueChanged
        If (AllEvntEnb = True) Then
            Select Case DirectCast(sender, NumericUpDown).Name
                Case "NumUpDwn_Cnfg_ShtDwnLVLim_Bat"
                    ' The slider holds tenths, so 10.5 becomes position 105.
                    TrckBr_Cnfg_ShtDwnLVLim_Bat.Value = CDbl(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) * 10
                    If CDbl(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) >= CDbl(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then
                        ' Each push assigns to another box and re-enters this handler through that
                        ' box's ValueChanged. That nested call runs its own branch, updates its
                        ' slider and may push further limits before control returns here.
                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = CDbl(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) + 0.1
                    End If
                    ' In that case these later checks often find the order already settled:
                    ' raising ShtDwnLVLim to 15.0 with the others at 11.0, 14.0, 15.0 sets
                    ' WrnLVLim to 15.1, whose branch pushes WrnHVLim to 15.2, whose branch pushes
                    ' ShtDwnHVLim to 15.3, so both tests here are false.
                    If CDbl(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) >= CDbl(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then
                        ' A pushed value outside the target box's Minimum to Maximum range makes
                        ' the assignment throw ArgumentOutOfRangeException, so the boxes' ranges
                        ' need room for these offsets.
                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = CDbl(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) + 0.2
                    End If
                    If CDbl(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) >= CDbl(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = CDbl(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) + 0.3
                    End If
                ' Moving a middle limit pushes limits on both sides: those above it move up, and
                ' ShtDwnLVLim moves down when it is met or passed.
                Case "NumUpDwn_Cnfg_WrnLVLim_Bat"
                    TrckBr_Cnfg_WrnLVLim_Bat.Value = CDbl(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) * 10
                    If CDbl(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) >= CDbl(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = CDbl(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) + 0.1
                    End If
                    If CDbl(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) >= CDbl(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = CDbl(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) + 0.2
                    End If
                    ' The <= test with a 0.1 step down keeps ShtDwnLVLim strictly below, e.g.
                    ' lowering WrnLVLim to 9.5 over a ShtDwnLVLim of 10.0 sets that limit to 9.4.
                    If CDbl(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) <= CDbl(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = CDbl(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) - 0.1
                    End If
                Case "NumUpDwn_Cnfg_WrnHVLim_Bat"
                    TrckBr_Cnfg_WrnHVLim_Bat.Value = CDbl(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) * 10
                    If CDbl(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) >= CDbl(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = CDbl(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) + 0.1
                    End If
                    ' Lowering WrnHVLim onto or below WrnLVLim pushes it down by 0.1, and that
                    ' box's nested branch pushes ShtDwnLVLim further if needed.
                    If CDbl(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) <= CDbl(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = CDbl(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) - 0.1
                    End If
                    If CDbl(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) <= CDbl(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = CDbl(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) - 0.2
                    End If
                ' Mirror of the ShtDwnLVLim branch: lowering the top limit onto or below the
                ' others pushes them down by 0.1, 0.2 and 0.3 respectively.
                Case "NumUpDwn_Cnfg_ShtDwnHVLim_Bat"
                    TrckBr_Cnfg_ShtDwnHVLim_Bat.Value = CDbl(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) * 10
                    If CDbl(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) <= CDbl(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = CDbl(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) - 0.1
                    End If
                    If CDbl(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) <= CDbl(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = CDbl(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) - 0.2
                    End If
                    If CDbl(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) <= CDbl(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = CDbl(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) - 0.3
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sliders only rescale into their box. The ordering rules, the pushes and the pushed limits'
    ''' sliders are all handled by the ValueChanged handler above, which the box write triggers.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnHVLim_Bat.Scroll, TrckBr_Cnfg_WrnHVLim_Bat.Scroll, TrckBr_Cnfg_ShtDwnLVLim_Bat.Scroll, TrckBr_Cnfg_WrnLVLim_Bat.Scroll
        If (AllEvntEnb = True) Then
            Select Case DirectCast(sender, TrackBar).Name
                Case "TrckBr_Cnfg_ShtDwnLVLim_Bat"
                    ' Position 105 gives 10.5.
                    NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = CDbl(TrckBr_Cnfg_ShtDwnLVLim_Bat.Value) / 10
                Case "TrckBr_Cnfg_WrnLVLim_Bat"
                    NumUpDwn_Cnfg_WrnLVLim_Bat.Value = CDbl(TrckBr_Cnfg_WrnLVLim_Bat.Value) / 10
                Case "TrckBr_Cnfg_WrnHVLim_Bat"
                    NumUpDwn_Cnfg_WrnHVLim_Bat.Value = CDbl(TrckBr_Cnfg_WrnHVLim_Bat.Value) / 10
                Case "TrckBr_Cnfg_ShtDwnHVLim_Bat"
                    NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = CDbl(TrckBr_Cnfg_ShtDwnHVLim_Bat.Value) / 10
            End Select
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_VFlTmr_Bat_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlTmr_Bat.ValueChanged 'TrckBr_Cnfg_VFlTmr_Bat has scroll change event
        If (AllEvntEnb = True) Then
            ' Unscaled timer; CInt rounds any fraction for the slider.
            TrckBr_Cnfg_VFlTmr_Bat.Value = CInt(NumUpDwn_Cnfg_VFlTmr_Bat.Value)
            ' NumUpDwn_Cnfg_BatVltFail_Tmr receives the box value itself, not the rounded slider
            ' position.
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_VFlTmr_Bat_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlTmr_Bat.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = CDec(TrckBr_Cnfg_VFlTmr_Bat.Value)
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = CDec(TrckBr_Cnfg_VFlTmr_Bat.Value)
        End If
    End Sub

    ''' <summary>
    ''' Two limits kept in the order VFlShtDwn_Chrg &lt; VFlWrn_Chrg with a 0.1 gap, using the same
    ''' push-and-re-enter scheme as the battery limits.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgFl_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlWrn_Chrg.ValueChanged, NumUpDwn_Cnfg_VFlShtDwn_Chrg.ValueChanged
        If (AllEvntEnb = True) Then
            Select Case DirectCast(sender, NumericUpDown).Name
                Case "NumUpDwn_Cnfg_VFlShtDwn_Chrg"
                    TrckBr_Cnfg_VFlShtDwn_Chrg.Value = CDbl(NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value) * 10
                    ' E.g. raising VFlShtDwn_Chrg to 8.0 while VFlWrn_Chrg is 8.0 sets the latter
                    ' to 8.1; its ValueChanged then updates its slider and finds the order already
                    ' holds.
                    If CDbl(NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value) >= CDbl(NumUpDwn_Cnfg_VFlWrn_Chrg.Value) Then : NumUpDwn_Cnfg_VFlWrn_Chrg.Value = CDbl(NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value) + 0.1 : End If
                Case "NumUpDwn_Cnfg_VFlWrn_Chrg"
                    TrckBr_Cnfg_VFlWrn_Chrg.Value = CDbl(NumUpDwn_Cnfg_VFlWrn_Chrg.Value) * 10
                    ' The <= test makes equal values count as out of order, so the other limit
                    ' always ends 0.1 below.
                    If CDbl(NumUpDwn_Cnfg_VFlWrn_Chrg.Value) <= CDbl(NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value) Then : NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = CDbl(NumUpDwn_Cnfg_VFlWrn_Chrg.Value) - 0.1 : End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The slider path only rescales by 10; ordering is left to the ValueChanged handler that the
    ''' box write triggers.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ChrgFl_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlWrn_Chrg.Scroll, TrckBr_Cnfg_VFlShtDwn_Chrg.Scroll
        If (AllEvntEnb = True) Then
            Select Case DirectCast(sender, TrackBar).Name
                Case "TrckBr_Cnfg_VFlShtDwn_Chrg"
                    NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = CDbl(TrckBr_Cnfg_VFlShtDwn_Chrg.Value) / 10
                Case "TrckBr_Cnfg_VFlWrn_Chrg"
                    NumUpDwn_Cnfg_VFlWrn_Chrg.Value = CDbl(TrckBr_Cnfg_VFlWrn_Chrg.Value) / 10
            End Select
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_VFlDly_Chrg_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlDly_Chrg.ValueChanged 'TrckBr_Cnfg_VFlDly_Chrg has scroll change event
        If (AllEvntEnb = True) Then
            ' Unscaled; CInt rounds any fractional box value to the nearest position.
            TrckBr_Cnfg_VFlDly_Chrg.Value = CInt(NumUpDwn_Cnfg_VFlDly_Chrg.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_VFlDly_Chrg_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlDly_Chrg.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_VFlDly_Chrg.Value = CDec(TrckBr_Cnfg_VFlDly_Chrg.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Vlt_CrnkCt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlt_CrnkCt.ValueChanged 'TrckBr_Cnfg_Vlt_CrnkCt has scroll change event
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Vlt_CrnkCt.Value = CInt(NumUpDwn_Cnfg_Vlt_CrnkCt.Value)
            ' RfrshDisplydVal runs on both paths. A slider Scroll reaches it twice when the value
            ' changes: once through the box's ValueChanged and once on the next line of the Scroll
            ' handler.
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Vlt_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Vlt_CrnkCt.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Vlt_CrnkCt.Value = CDec(TrckBr_Cnfg_Vlt_CrnkCt.Value)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Frq_CrnkCt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Frq_CrnkCt.ValueChanged
        If (AllEvntEnb = True) Then
            ' Unscaled pair, with CInt rounding any fraction.
            TrckBr_Cnfg_Frq_CrnkCt.Value = CInt(NumUpDwn_Cnfg_Frq_CrnkCt.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Frq_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Frq_CrnkCt.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Frq_CrnkCt.Value = CDec(TrckBr_Cnfg_Frq_CrnkCt.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm_CrnkCt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm_CrnkCt.ValueChanged
        If (AllEvntEnb = True) Then
            ' Unscaled; the Decimal value is narrowed implicitly to the Integer position.
            TrckBr_Cnfg_Rpm_CrnkCt.Value = NumUpDwn_Cnfg_Rpm_CrnkCt.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm_CrnkCt.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Rpm_CrnkCt.Value = TrckBr_Cnfg_Rpm_CrnkCt.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_ChrgVlt_CrnkCt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ChrgVlt_CrnkCt.ValueChanged
        If (AllEvntEnb = True) Then
            ' Tenth-scaled: 13.8 gives position 138, and the Scroll handler divides back.
            TrckBr_Cnfg_ChrgVlt_CrnkCt.Value = CInt(NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ChrgVlt_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ChrgVlt_CrnkCt.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value = CDec(TrckBr_Cnfg_ChrgVlt_CrnkCt.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Tmr_Crnk_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Tmr_Crnk.ValueChanged 'TrckBr_Cnfg_Tmr_Crnk has scroll change event
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Tmr_Crnk.Value = CInt(NumUpDwn_Cnfg_Tmr_Crnk.Value)
            ' NumUpDwn_Cnfg_Crnk_Tmr mirrors this box; the Scroll path below writes it as well.
            NumUpDwn_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Tmr_Crnk_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Tmr_Crnk.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Tmr_Crnk.Value
            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Tmr_Crnk.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_RestTmr_Crnk_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RestTmr_Crnk.ValueChanged 'TrckBr_Cnfg_RestTmr_Crnk has scroll change event
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_RestTmr_Crnk.Value = CInt(NumUpDwn_Cnfg_RestTmr_Crnk.Value)
            ' NumUpDwn_Cnfg_WtSqCrnk_Tmr mirrors this box; the Scroll path below writes it as
            ' well.
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RestTmr_Crnk_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RestTmr_Crnk.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_RestTmr_Crnk.Value
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_RestTmr_Crnk.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_DlyOilPrs_CrnkC_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_DlyOilPrs_CrnkC.ValueChanged 'TrckBr_Cnfg_DlyOilPrs_CrnkC has scroll change event
        If (AllEvntEnb = True) Then
            ' Unscaled; CInt rounds any fraction for the slider.
            TrckBr_Cnfg_DlyOilPrs_CrnkC.Value = CInt(NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_DlyOilPrs_CrnkC_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_DlyOilPrs_CrnkC.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value = TrckBr_Cnfg_DlyOilPrs_CrnkC.Value
        End If
    End Sub

    ''' <summary>
    ''' Two whole-step limits kept with LLim below HLim and at least 1 apart; sliders are written
    ''' unscaled.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PmpLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HLim_Pmp.ValueChanged, NumUpDwn_Cnfg_LLim_Pmp.ValueChanged
        If (AllEvntEnb = True) Then
            Select Case DirectCast(sender, NumericUpDown).Name
                Case "NumUpDwn_Cnfg_LLim_Pmp"
                    TrckBr_Cnfg_LLim_Pmp.Value = CDbl(NumUpDwn_Cnfg_LLim_Pmp.Value)
                    ' E.g. raising LLim to 50 while HLim is 50 sets HLim to 51; HLim's own branch
                    ' then updates its slider and finds 51 above 50.
                    If CDbl(NumUpDwn_Cnfg_LLim_Pmp.Value) >= CDbl(NumUpDwn_Cnfg_HLim_Pmp.Value) Then : NumUpDwn_Cnfg_HLim_Pmp.Value = CDbl(NumUpDwn_Cnfg_LLim_Pmp.Value) + 1 : End If
                Case "NumUpDwn_Cnfg_HLim_Pmp"
                    TrckBr_Cnfg_HLim_Pmp.Value = CDbl(NumUpDwn_Cnfg_HLim_Pmp.Value)
                    ' The <= test makes equal values count as out of order, so LLim ends exactly 1
                    ' below HLim.
                    If CDbl(NumUpDwn_Cnfg_HLim_Pmp.Value) <= CDbl(NumUpDwn_Cnfg_LLim_Pmp.Value) Then : NumUpDwn_Cnfg_LLim_Pmp.Value = CDbl(NumUpDwn_Cnfg_HLim_Pmp.Value) - 1 : End If
            End Select
        End If
    End Sub

End Class
End Namespace
