#Region " Imports "

Imports AquaGauge
Imports System
Imports System.Drawing
Imports System.IO.Ports
Imports System.Net.Mail
Imports System.Net.NetworkInformation
Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports System.Math

#End Region

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

#Region " Event Methods "

    ''' <summary>
    ''' On focus loss the box value is passed through ClmpValue with 5 and 0, and the result is
    ''' written back. The paired track bar counts one tick per 5 units, so the stored value should
    ''' match a tick position.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.Leave
        If AllEvntEnb = True Then NumUpDwn_Cnfg_FlshRlyOn.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOn.Value, 5D, 0)
    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.ValueChanged
        ' The track bar position is the box value divided by 5. Convert.ToInt32 on a Decimal
        ' rounds to the nearest even number on ties, so 13 gives 2.6, which becomes 3, and 12.5
        ' gives 2.5, which becomes 2. TrackBar.Value throws if the result falls outside the bar's
        ' Minimum/Maximum.
        If AllEvntEnb = True Then TrckBr_Cnfg_FlshRlyOn.Value = Convert.ToInt32(NumUpDwn_Cnfg_FlshRlyOn.Value / 5D)
    End Sub

    Private Sub TrckBr_Cnfg_FlshRlyOn_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOn.ValueChanged
        ' NumericUpDown.Value throws when tick × 5 is outside the box's Minimum/Maximum. The two
        ' controls' ranges must therefore agree at a ratio of 5:1.
        If AllEvntEnb = True Then NumUpDwn_Cnfg_FlshRlyOn.Value = (TrckBr_Cnfg_FlshRlyOn.Value * 5)
    End Sub

    ''' <summary>
    ''' This is the same clamp-on-leave rule as the relay-on pair, applied to the off setting.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.Leave
        If AllEvntEnb = True Then NumUpDwn_Cnfg_FlshRlyOff.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOff.Value, 5D, 0)
    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_FlshRlyOff.Value = Convert.ToInt32(NumUpDwn_Cnfg_FlshRlyOff.Value / 5D)
    End Sub

    ''' <summary>
    ''' This is also wired to ValueChanged, so the same 37 → 35 snapping described for the relay-on
    ''' pair happens here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FlshRlyOff_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOff.ValueChanged
        If AllEvntEnb = True Then NumUpDwn_Cnfg_FlshRlyOff.Value = (TrckBr_Cnfg_FlshRlyOff.Value * 5)
    End Sub

    ''' <summary>
    ''' Each change to any of the three RPM settings calls EngRpmLimLblSet with 255 after the bar is
    ''' updated. The label logic therefore always sees the box and bar already in agreement.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm1.ValueChanged
        If AllEvntEnb = True Then
            ' The bar takes the box value rounded to an integer, with ties going to even.
            ' Fractional box values are never stored in the bar.
            TrckBr_Cnfg_Rpm1.Value = Convert.ToInt32(NumUpDwn_Cnfg_Rpm1.Value)
            EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm1.Scroll
        If AllEvntEnb = True Then
            ' CDec converts the integer tick exactly, so the box receives the same whole number
            ' the bar shows.
            NumUpDwn_Cnfg_Rpm1.Value = CDec(TrckBr_Cnfg_Rpm1.Value)
            EngRpmLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' This is the same box/bar/label cycle as the first RPM pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Rpm2.Value = Convert.ToInt32(NumUpDwn_Cnfg_Rpm2.Value)
            EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Rpm2.Value = CDec(TrckBr_Cnfg_Rpm2.Value)
            EngRpmLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' This is the same box/bar/label cycle as the first RPM pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm3.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Rpm3.Value = Convert.ToInt32(NumUpDwn_Cnfg_Rpm3.Value)
            EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm3.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Rpm3.Value = CDec(TrckBr_Cnfg_Rpm3.Value)
            EngRpmLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' This is a one-to-one pair with no scaling: bar position equals the box value rounded to an
    ''' integer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HtTemp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HtTemp.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_HtTemp.Value = Convert.ToInt32(NumUpDwn_Cnfg_HtTemp.Value)
    End Sub

    Private Sub TrckBr_Cnfg_HtTemp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HtTemp.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_HtTemp.Value = CDec(TrckBr_Cnfg_HtTemp.Value)
    End Sub

    ''' <summary>
    ''' This is a one-to-one pair. The box must not allow values outside the bar's range, or the
    ''' setter throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_StrtNum_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtNum.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_StrtNum.Value = Convert.ToInt32(NumUpDwn_Cnfg_StrtNum.Value)
    End Sub

    Private Sub TrckBr_Cnfg_StrtNum_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StrtNum.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_StrtNum.Value = CDec(TrckBr_Cnfg_StrtNum.Value)
    End Sub

    ''' <summary>
    ''' Besides its own bar, this setting is copied into NumUpDwn_Cnfg_VFlTmr_Bat. That second box's
    ''' range must admit every value this one allows.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatVltFail_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BatVltFail_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_BatVltFail_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_BatVltFail_Tmr.Value)
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value 'Ýki format ayný deðer olduðundan
        End If
    End Sub

    ''' <summary>
    ''' A user drag updates both the main box and the mirrored box. The main box's ValueChanged then
    ''' runs as well and rewrites the mirror with the same value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatVltFail_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BatVltFail_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = CDec(TrckBr_Cnfg_BatVltFail_Tmr.Value)
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = CDec(TrckBr_Cnfg_BatVltFail_Tmr.Value) 'Ýki format ayný deðer olduðundan
        End If
    End Sub

    ''' <summary>
    ''' This follows the same mirror pattern as the battery timer, with NumUpDwn_Cnfg_FlTmr_Rpm as
    ''' the second box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmFail_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RpmFail_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_RpmFail_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_RpmFail_Tmr.Value)
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value 'Ýki format ayný deðer olduðundan
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RpmFail_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RpmFail_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = CDec(TrckBr_Cnfg_RpmFail_Tmr.Value)
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = CDec(TrckBr_Cnfg_RpmFail_Tmr.Value) 'Ýki format ayný deðer olduðundan
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FlWait_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlWait_Tmr.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_FlWait_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_FlWait_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_FlWait_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlWait_Tmr.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_FlWait_Tmr.Value = CDec(TrckBr_Cnfg_FlWait_Tmr.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg_Prht_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Prht_Tmr.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_Prht_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_Prht_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Prht_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Prht_Tmr.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_Prht_Tmr.Value = CDec(TrckBr_Cnfg_Prht_Tmr.Value)
    End Sub

    ''' <summary>
    ''' This follows the same mirror pattern, with NumUpDwn_Cnfg_Tmr_Crnk as the second box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Crnk_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Crnk_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_Crnk_Tmr.Value)
            NumUpDwn_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value 'Ýki format ayný deðer olduðundan
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Crnk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Crnk_Tmr.Value = CDec(TrckBr_Cnfg_Crnk_Tmr.Value)
            NumUpDwn_Cnfg_Tmr_Crnk.Value = CDec(TrckBr_Cnfg_Crnk_Tmr.Value) 'Ýki format ayný deðer olduðundan
        End If
    End Sub

    ''' <summary>
    ''' This follows the same mirror pattern, with NumUpDwn_Cnfg_RestTmr_Crnk as the second box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_WtSqCrnk_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_WtSqCrnk_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_WtSqCrnk_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value)
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value 'Ýki format ayný deðer olduðundan
        End If
    End Sub

    Private Sub TrckBr_Cnfg_WtSqCrnk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_WtSqCrnk_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = CDec(TrckBr_Cnfg_WtSqCrnk_Tmr.Value)
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = CDec(TrckBr_Cnfg_WtSqCrnk_Tmr.Value) 'Ýki format ayný deðer olduðundan
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_EngHt_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_EngHt_Tmr.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_EngHt_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_EngHt_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_EngHt_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_EngHt_Tmr.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_EngHt_Tmr.Value = CDec(TrckBr_Cnfg_EngHt_Tmr.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg_ColDwn_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ColDwn_Tmr.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_ColDwn_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_ColDwn_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_ColDwn_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ColDwn_Tmr.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_ColDwn_Tmr.Value = CDec(TrckBr_Cnfg_ColDwn_Tmr.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg_StpSlnd_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StpSlnd_Tmr.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_StpSlnd_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_StpSlnd_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_StpSlnd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StpSlnd_Tmr.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_StpSlnd_Tmr.Value = CDec(TrckBr_Cnfg_StpSlnd_Tmr.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg_Chk_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Chk_Tmr.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_Chk_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_Chk_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Chk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Chk_Tmr.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_Chk_Tmr.Value = CDec(TrckBr_Cnfg_Chk_Tmr.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg_IdlSpd_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpd_Tmr.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_IdlSpd_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_IdlSpd_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_IdlSpd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpd_Tmr.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_IdlSpd_Tmr.Value = CDec(TrckBr_Cnfg_IdlSpd_Tmr.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg_IdlHldOf_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlHldOf_Tmr.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_IdlHldOf_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_IdlHldOf_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_IdlHldOf_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlHldOf_Tmr.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_IdlHldOf_Tmr.Value = CDec(TrckBr_Cnfg_IdlHldOf_Tmr.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg__GsSlnd_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg__GsSlnd_Tmr.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg__GsSlnd_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg__GsSlnd_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg__GsSlnd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg__GsSlnd_Tmr.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg__GsSlnd_Tmr.Value = CDec(TrckBr_Cnfg__GsSlnd_Tmr.Value)
    End Sub

    ''' <summary>
    ''' This follows the same mirror pattern, with NumUpDwn_Cnfg_OvrRnTmr_Fan as the second box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColFnOvrRn_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ColFnOvrRn_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_ColFnOvrRn_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value)
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value  'Ýki format ayný deðer olduðundan
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ColFnOvrRn_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ColFnOvrRn_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = CDec(TrckBr_Cnfg_ColFnOvrRn_Tmr.Value)
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = CDec(TrckBr_Cnfg_ColFnOvrRn_Tmr.Value) 'Ýki format ayný deðer olduðundan
        End If
    End Sub

    ''' <summary>
    ''' This is a plain one-to-one pair, like the other timer pairs in this region.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SNTP_RfrshRt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SNTP_RfrshRt.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_SNTP_RfrshRt.Value = Convert.ToInt32(NumUpDwn_Cnfg_SNTP_RfrshRt.Value)
    End Sub

    Private Sub TrckBr_Cnfg_SNTP_RfrshRt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SNTP_RfrshRt.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_SNTP_RfrshRt.Value = CDec(TrckBr_Cnfg_SNTP_RfrshRt.Value)
    End Sub


    Private Sub NumUpDwn_Cnfg_LclTmZn_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LclTmZn.ValueChanged
        ' The bar position is the box value plus 12, so a box value of -3 puts the bar at 9. A
        ' negative box setting can then sit on a bar position of zero or above.
        If AllEvntEnb = True Then TrckBr_Cnfg_LclTmZn.Value = Convert.ToInt32(NumUpDwn_Cnfg_LclTmZn.Value + 12D)
    End Sub

    Private Sub TrckBr_Cnfg_LclTmZn_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LclTmZn.Scroll
        ' This reverses the +12 offset, so bar position 20 gives a box value of 8.
        If AllEvntEnb = True Then NumUpDwn_Cnfg_LclTmZn.Value = CDec(TrckBr_Cnfg_LclTmZn.Value - 12)
    End Sub

    Private Sub NumUpDwn_Cnfg_StrtReqTmOut_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtReqTmOut_Tmr.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_StrtReqTmOut_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_StrtReqTmOut_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StrtReqTmOut_Tmr.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value = CDec(TrckBr_Cnfg_StrtReqTmOut_Tmr.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg_MsgDly_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MsgDly_J1939.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_MsgDly_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_MsgDly_J1939.Value)
    End Sub

    Private Sub TrckBr_Cnfg_MsgDly_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MsgDly_J1939.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_MsgDly_J1939.Value = CDec(TrckBr_Cnfg_MsgDly_J1939.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg_SpeedAbs_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SpeedAbs_J1939.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_SpeedAbs_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_SpeedAbs_J1939.Value)
    End Sub

    Private Sub TrckBr_Cnfg_SpeedAbs_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SpeedAbs_J1939.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_SpeedAbs_J1939.Value = CDec(TrckBr_Cnfg_SpeedAbs_J1939.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg_Crnk_OilPumpStpPres_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_OilPumpStpPres.ValueChanged
        ' The bar works in tenths of the box unit, so a box value of 2.5 puts the bar at 25.
        If AllEvntEnb = True Then TrckBr_Cnfg_Crnk_OilPumpStpPres.Value = Convert.ToInt32(NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10D)
    End Sub

    Private Sub TrckBr_Cnfg_Crnk_OilPumpStpPres_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_OilPumpStpPres.Scroll
        ' VB's / gives a floating result, so bar position 37 becomes 3.7 in the box. The box's
        ' DecimalPlaces setting decides how that value is shown.
        If AllEvntEnb = True Then Me.NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value = CDec(CType(TrckBr_Cnfg_Crnk_OilPumpStpPres.Value / 10, Double))
    End Sub

    Private Sub NumUpDwn_Cnfg_SPNMask_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SPNMask_J1939.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_SPNMask_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_SPNMask_J1939.Value)
    End Sub

    Private Sub TrckBr_Cnfg_SPNMask_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SPNMask_J1939.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_SPNMask_J1939.Value = CDec(TrckBr_Cnfg_SPNMask_J1939.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg_FMIMask_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FMIMask_J1939.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_FMIMask_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_FMIMask_J1939.Value)
    End Sub

    Private Sub TrckBr_Cnfg_FMIMask_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FMIMask_J1939.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_FMIMask_J1939.Value = CDec(TrckBr_Cnfg_FMIMask_J1939.Value)
    End Sub

#End Region 'Event Methods

#Region " Methods "

    ''' <summary>
    ''' Returns 1 only when the unlock, the register read and all sixteen decoders succeed. After a
    ''' failed unlock or a failed register read, it returns whatever status those calls produced.
    ''' After an exception, it returns 0.
    ''' </summary>
    Public Function GetDeviceCnfgAll() As Byte

        Try

            Dim StatReadReg As Byte = 0
            Dim ix As Integer = 0

            PrmTypInfo(0) = DevTypInfo(0)
            PrmTypInfo(1) = DevTypInfo(1)
            PrmTypInfo(2) = DevTypInfo(2)

            ' Nothing is read unless the read-password unlock reports 1.
            StatReadReg = UnLockDevCnfgRdPassWord()

            If (StatReadReg = 1) Then

                ' The GSM-over-SCADA path passes MBPollTimeMin and HarmChnIxMax to SetMBVars and
                ' the progress bar in place of the fixed 64 and 30. CByte throws an
                ' OverflowException if either exceeds 255, and that exception ends up in the Catch
                ' below.
                If isGSMOverScada Then
                    ' The receive buffer is zeroed first so that registers left over from an
                    ' earlier read cannot be decoded as part of this one.
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(128, CByte(MBPollTimeMin), CByte(HarmChnIxMax))
                    SetPrgrssBrVal(True, MBPollTimeMin, HarmChnIxMax, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ReadSequenceSuccesfullyDone = False
                    StatReadReg = Glb_ReadHoldingRegister()
                Else
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(128, 64, 30)
                    SetPrgrssBrVal(True, 64, 30, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ReadSequenceSuccesfullyDone = False
                    StatReadReg = Glb_ReadHoldingRegister()
                End If

                ' The decoders parse MBRdRegBuf, so they run only after the holding-register read
                ' reports 1.
                If (StatReadReg = 1) Then
                    ix += InitSetCnfgPrgPrm()
                    ix += InitSetCnfgElcPrm()
                    ix += InitSetCnfgEngPrm()
                    ix += InitSetCnfgExtrPrm()
                    ix += InitSetCnfgIOPrm()
                    ix += InitSetCnfgSnd01Prm()
                    ix += InitSetCnfgSnd23Prm()
                    ix += InitSetCnfgSnd45Prm()
                    ix += InitSetCnfgSnd67Prm()
                    ix += InitSetCnfgCommPrm()
                    ix += InitSetCnfgSynPrm()
                    ix += InitSetCnfgInStr1Prm()
                    ix += InitSetCnfgInStr2Prm()
                    ix += InitSetCnfgInStr3Prm()
                    ix += InitSetCnfgInStr4Prm()
                    ix += InitGSMPinNumber()

                    ' A total of exactly 16 is treated as success. Only then do the
                    ' write-to-device and write-to-file buttons become usable, so a partly decoded
                    ' configuration cannot be written out.
                    If (ix = 16) Then
                        Btn_WrToDev.Enabled = True
                        Btn_WrToFile.Enabled = True
                        TlStrp_ReadState.Text = languageDict("ReadDone")
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = True
                    Else
                        Btn_WrToDev.Enabled = False
                        Btn_WrToFile.Enabled = False
                        TlStrp_ReadState.Text = languageDict("ReadFail")
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = False
                        ' The register read succeeded, but the status is forced to 0 so the caller
                        ' sees this decode failure as a failed read.
                        StatReadReg = 0
                    End If
                Else
                    ' If the register read fails, both write buttons are disabled and the
                    ' device-type copy is wiped, so nothing from this attempt is kept.
                    Btn_WrToDev.Enabled = False
                    Btn_WrToFile.Enabled = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    TlStrp_ReadState.Text = languageDict("ReadFail")
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    ReadSequenceSuccesfullyDone = False
                End If

            Else
                ' On password failure only the progress bar, status text and flag are reset. The
                ' buttons and PrmTypInfo keep their previous state.
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                TlStrp_ReadState.Text = languageDict("PasswordFail")
                ReadSequenceSuccesfullyDone = False
            End If

            GetDeviceCnfgAll = StatReadReg

        Catch ex As Exception

            If (False) Then
                MsgBox("GetDeviceCnfgAll() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' Any exception leaves the form in the same state as a failed read: progress bar
            ' stopped, fail text shown, write buttons off and the flag False.
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict("ReadFail")
            Btn_WrToDev.Enabled = False
            Btn_WrToFile.Enabled = False
            ReadSequenceSuccesfullyDone = False

            GetDeviceCnfgAll = 0

        End Try

    End Function

    ''' <summary>
    ''' Decodes one calibration block from MBRdRegBuf. Register 0 holds the block mark, register 1
    ''' the stored checksum, registers 2–17 eight 32-bit values, registers 18–119 the 102
    ''' single-register values, and registers 120–127 the eight bit values. It returns 1 when
    ''' decoded and 0 otherwise.
    ''' </summary>
    Private Function InitSetCnfgCalibPrm() As Byte

        Try

            Dim StatBlckRed As Byte = 0

            Dim ix As Integer = 0
            Dim jx As Integer = 0

            ' The mark and checksum are copied into CnfgCalibPrm before the mark is checked. A
            ' rejected block therefore still overwrites these two fields, while the other fields
            ' keep their old contents.
            CnfgCalibPrm.BlockInitMark = MBRdRegBuf(jx + 0)
            CnfgCalibPrm.BlockChckSum = MBRdRegBuf(jx + 1)

            ' A block whose first register is not 43690 is rejected without decoding anything
            ' further. The stored checksum is kept but not compared with the data here.
            If (CnfgCalibPrm.BlockInitMark <> 43690) Then
                InitSetCnfgCalibPrm = StatBlckRed
                Exit Function
            End If

            For ix = 0 To 7 Step 1

                ' Each 32-bit value is the high register times 65536 plus the low register, with
                ' the high word first. Registers holding 1 and 5 give 65541. The UI suffix makes
                ' the product an unsigned 32-bit value.
                CnfgCalibPrm.DRegParam(ix) = MBRdRegBuf(jx + 2 + (ix * 2)) * 65536UI + MBRdRegBuf(jx + 3 + (ix * 2))

            Next

            For ix = 0 To 101 Step 1

                ' Registers 18 to 119 map one-to-one onto SRegParam indexes 0 to 101.
                CnfgCalibPrm.SRegParam(ix) = MBRdRegBuf(jx + 18 + ix)

            Next

            For ix = 0 To 7 Step 1

                ' The last eight registers, 120 to 127, fill BitParam indexes 0 to 7. Together
                ' with the two header registers, the block uses exactly 128 registers.
                CnfgCalibPrm.BitParam(ix) = MBRdRegBuf(jx + 120 + ix)

            Next

            StatBlckRed = 1

            InitSetCnfgCalibPrm = StatBlckRed

        Catch ex As Exception

            If (False) Then
                MsgBox("InitSetCnfgCalibPrm()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            InitSetCnfgCalibPrm = 0

        End Try

    End Function

    ''' <summary>
    ''' Packs CnfgCalibPrm into MBWrRegBuf using the same 128-register layout that
    ''' InitSetCnfgCalibPrm reads. It leaves the checksum in ChckSumBuf(0) and returns 1 on success
    ''' or 0 on a bad mark or an exception.
    ''' </summary>
    Private Function InitGetCnfgCalibPrm() As Byte

        Try

            Dim ChecksumTot As UShort = 0
            Dim StatBlckWrt As Byte = 0

            Dim ix As Integer = 0
            Dim jx As Integer = 0

            MBWrRegBuf(jx + 0) = CnfgCalibPrm.BlockInitMark
            ' Register 1 is written as 0 in the outgoing buffer. The computed sum is handed over
            ' separately through ChckSumBuf(0).
            MBWrRegBuf(jx + 1) = 0

            ' The mark is written before it is checked. After a rejection, the buffer holds only
            ' the mark and the zeroed checksum slot, and the function returns 0.
            If (CnfgCalibPrm.BlockInitMark <> 43690) Then
                InitGetCnfgCalibPrm = StatBlckWrt
                Exit Function
            End If

            For ix = 0 To 7 Step 1

                MBWrRegBuf(jx + 2 + (ix * 2)) = (CnfgCalibPrm.DRegParam(ix) >> 16) And 65535
                MBWrRegBuf(jx + 3 + (ix * 2)) = CnfgCalibPrm.DRegParam(ix) And 65535

            Next

            For ix = 0 To 101 Step 1

                MBWrRegBuf(jx + 18 + ix) = CnfgCalibPrm.SRegParam(ix)

            Next

            For ix = 0 To 7 Step 1

                MBWrRegBuf(jx + 120 + ix) = CnfgCalibPrm.BitParam(ix)

            Next

            ' The checksum covers registers 2 to 127 and adds each register's low byte and high
            ' byte separately. A register holding 258 contributes 2 + 1 = 3.
            For ix = 2 To 127 Step 1

                ' For 16-bit registers the worst case is 126 × (255 + 255) = 64260, which fits in
                ' the UShort total. VB's checked arithmetic would otherwise throw and send control
                ' to the Catch.
                ChecksumTot = (ChecksumTot + (MBWrRegBuf(jx + ix) And 255) + (MBWrRegBuf(jx + ix) >> 8))

            Next

            ' The checksum goes only into ChckSumBuf(0), so later code must take it from there.
            ChckSumBuf(0) = ChecksumTot

            StatBlckWrt = 1

            InitGetCnfgCalibPrm = StatBlckWrt

        Catch ex As Exception

            If (False) Then
                MsgBox("InitGetCnfgCalibPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            InitGetCnfgCalibPrm = 0

        End Try

    End Function

#End Region 'Methods

End Class
End Namespace
