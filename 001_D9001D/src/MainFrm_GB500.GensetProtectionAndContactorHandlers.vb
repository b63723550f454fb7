' Keeps each numeric up-down box on the configuration screens in step with its track bar, for
' generator protection timers and limits, load-share limits and delays, contactor timers, mains
' fail timers and engine speed settings. Every handler does nothing unless AllEvntEnb is True, and
' otherwise copies the changed control's value to its partner, multiplying by 2 or 10 when the
' track bar stores whole steps for a box that holds halves or tenths. Several settings have a
' second up-down box, and writing to it fires that box's own ValueChanged handler, which updates
' its own track bar. Chains stop because an assignment that leaves the value unchanged raises no
' event.
Imports System.Math
Imports System.Array
Imports System.IO.File
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Management
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.Win32
Imports AxWMPLib

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

#Region " Event Handlers "

#Region "     Txt Box Value Changed Leave "


    ''' <summary>
    ''' A TrackBar raises Scroll only when the user moves it, not when code sets Value, so the
    ''' up-down handlers can write track bars without starting a Scroll loop. Each pair's track bar
    ''' range must match the up-down box's range, scaled the same way, because setting either Value
    ''' outside Minimum..Maximum throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnRvPwLdDmp_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwLdDmp.Scroll
        ' AllEvntEnb is the shared gate for every handler here. While it is False, the up-down
        ' boxes and track bars can be filled from stored settings without copying values between
        ' them, so whoever loads values must set both partners itself.
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnRvPwLdDmp.Value = TrckBr_Cnfg_GnRvPwLdDmp.Value
        End If
    End Sub

    ''' <summary>
    ''' NumUpDwn_Cnfg_GnRvPwTmr and NumUpDwn_Cnfg_GnRevPow_Tmr are two boxes for one value, and each
    ''' one's handler writes to the other. Example: typing 5 here sets TrckBr_Cnfg_GnRvPwTmr to 5
    ''' and NumUpDwn_Cnfg_GnRevPow_Tmr to 5. That second box's handler then sets its own track bar
    ''' and writes 5 back here. Since the value here is already 5, no further ValueChanged fires and
    ''' the chain ends.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnRvPwTmr.Value = NumUpDwn_Cnfg_GnRvPwTmr.Value
            ' A box with a different Minimum or Maximum than this one would throw here, so both
            ' mirrored boxes must share the same range.
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRvPwTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The box is written before its twin, so the twin receives the value twice: once through the
    ''' box's ValueChanged chain and once from the next line. The second write changes nothing and
    ''' raises no event.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnRvPwTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Plain one-to-one pair. The Decimal value is converted to Integer for the track bar, so a
    ''' fractional entry in the box would be rounded.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdLDmp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdLDmp.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrLdLDmp.Value = NumUpDwn_Cnfg_GnOvrLdLDmp.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdLDmp_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdLDmp.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrLdLDmp.Value = TrckBr_Cnfg_GnOvrLdLDmp.Value
        End If
    End Sub

    ''' <summary>
    ''' Mirrors into NumUpDwn_Cnfg_GnOvrLd_Tmr, whose handler mirrors back into this box. The loop
    ''' stops once both boxes hold the same value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrLdTmr.Value = NumUpDwn_Cnfg_GnOvrLdTmr.Value
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' No mirrored box: only the track bar follows this value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdWarnLimit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdWarnLimit.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrLdWarnLimit.Value = NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdWarnLimit_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdWarnLimit.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value = TrckBr_Cnfg_GnOvrLdWarnLimit.Value
        End If
    End Sub

    ''' <summary>
    ''' The low load-share limit is linked only to its own track bar. Nothing here checks that it
    ''' stays below the high limit.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShLLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShLLim.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLdShLLim.Value = NumUpDwn_Cnfg_GnLdShLLim.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShLLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShLLim.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdShLLim.Value = TrckBr_Cnfg_GnLdShLLim.Value
        End If
    End Sub

    ''' <summary>
    ''' The high limit has the same one-to-one link, with no check against the low limit.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShHLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShHLim.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLdShHLim.Value = NumUpDwn_Cnfg_GnLdShHLim.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShHLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShHLim.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdShHLim.Value = TrckBr_Cnfg_GnLdShHLim.Value
        End If
    End Sub

    ''' <summary>
    ''' The load-add delay is shown twice, and this box is mirrored with NumUpDwn_Cnfg_GnLdAd_Dly in
    ''' both directions.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdDly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdDly.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShAdDly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShAdDly.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
        End If
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the box, so a typed value is adjusted only after editing ends, not on
    ''' every keystroke.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.Leave
        If AllEvntEnb = True Then
            ' Passes the current value to ClmpValue with the arguments 0.5 and 1 and writes the
            ' result back. If that changes the value, ValueChanged fires and carries the adjusted
            ' value to the track bar and the mirrored box.
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = (ClmpValue(NumUpDwn_Cnfg_GnLdShAdSbDly.Value, 0.5D, 1))
        End If

    End Sub

    ''' <summary>
    ''' This delay moves in half steps, so the track bar holds twice the value. Example: 2.5 becomes
    ''' 5 on the bar, and bar position 5 becomes 2.5 in the box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.ValueChanged
        If AllEvntEnb = True Then
            ' The product is converted to Integer when it is assigned. A value that is not a
            ' multiple of 0.5, such as 0.75, gives 1.5, which rounds to the even integer 2.
            TrckBr_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShAdSbDly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShAdSbDly.Scroll
        If AllEvntEnb = True Then
            ' CDec makes this a Decimal division, so 5 / 2 gives exactly 2.5. Without it the
            ' result would be a Double and then be converted again.
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = CDec(TrckBr_Cnfg_GnLdShAdSbDly.Value) / 2
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = CDec(TrckBr_Cnfg_GnLdShAdSbDly.Value) / 2
        End If
    End Sub

    ''' <summary>
    ''' The mains voltage fail timer is copied into NumUpDwn_Cnfg_MnVltFl. This file has no handler
    ''' for that box, so the link is one-way here.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
            NumUpDwn_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltFl_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The mains frequency fail timer is copied one-way into NumUpDwn_Cnfg_FrqFlTmr, as with the
    ''' voltage timer above.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqFl_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnFrqFl_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnFrqFl_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnFrqFl_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Contactor timers move in tenths, so the track bar holds ten times the box value. Example:
    ''' 2.3 sets the bar to 23.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcTrns_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcTrns_Tmr2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CntcTrns_Tmr2.Value = NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_CntcTrns_Tmr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcTrns_Tmr2.Scroll
        If AllEvntEnb = True Then
            ' Bar position 23 gives exactly 2.3 through Decimal division. Integer division without
            ' CDec would give a Double.
            NumUpDwn_Cnfg_CntcTrns_Tmr2.Value = CDec(TrckBr_Cnfg_CntcTrns_Tmr2.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcClsPls_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcClsPls_Tmr2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CntcClsPls_Tmr2.Value = NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_CntcClsPls_Tmr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcClsPls_Tmr2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value = CDec(TrckBr_Cnfg_CntcClsPls_Tmr2.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcOpnPls_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnPls_Tmr2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CntcOpnPls_Tmr2.Value = NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_CntcOpnPls_Tmr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnPls_Tmr2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value = CDec(TrckBr_Cnfg_CntcOpnPls_Tmr2.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcUVCoil_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcUVCoil_Tmr2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CntcUVCoil_Tmr2.Value = NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_CntcUVCoil_Tmr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcUVCoil_Tmr2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value = CDec(TrckBr_Cnfg_CntcUVCoil_Tmr2.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other contactor timers, this one moves in halves, so the scale factor is 2, not
    ''' 10.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value = NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2
        End If
    End Sub

    Private Sub TrckBr_Cnfg_CntcOpnClsFl_Tmr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value = CDec(TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value) / 2
        End If
    End Sub

    ''' <summary>
    ''' Hysteresis is the only setting in this file that refreshes other displayed values when it
    ''' changes.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltHys_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltHys.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnVltHys.Value = NumUpDwn_Cnfg_GnVltHys.Value
            ' RfrshDisplydVal runs after the track bar is updated, so both controls hold the new
            ' hysteresis when it runs.
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltHys_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltHys.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnVltHys.Value = TrckBr_Cnfg_GnVltHys.Value
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' The generator voltage fail timer is copied into NumUpDwn_Cnfg_GnVltFlTmr. This file has no
    ''' handler for that box, so nothing comes back.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFl_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFl_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
            NumUpDwn_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltFl_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltFl_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Same one-way copy for the generator frequency fail timer into NumUpDwn_Cnfg_GnFrqFlTmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFl_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnFrqFl_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnFrqFl_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnFrqFl_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Generator contactor timers use the same tenth-step scaling as the contactor timers above:
    ''' 1.5 becomes bar position 15.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcTrns_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcTrns_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnCntcTrns_Tmr.Value = NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcTrns_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcTrns_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcTrns_Tmr.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcClPls_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcClPls_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnCntcClPls_Tmr.Value = NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcClPls_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcClPls_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcClPls_Tmr.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcOpPls_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpPls_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnCntcOpPls_Tmr.Value = NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcOpPls_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpPls_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcOpPls_Tmr.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcUVCoil_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value = NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcUVCoil_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcUVCoil_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Half-step timer for the generator contactor open/close fail. CInt converts explicitly here,
    ''' and other handlers rely on implicit conversion.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcOpClFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcOpClFl_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpClFl_Tmr.Scroll
        If AllEvntEnb = True Then
            ' Multiplying by 0.5D gives the same Decimal result as dividing by 2: bar position 7
            ' gives 3.5.
            NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value) * 0.5D
        End If
    End Sub

    ''' <summary>
    ''' Twin of NumUpDwn_Cnfg_GnRvPwTmr on another page. Editing either box updates both boxes and
    ''' both track bars.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRevPow_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRevPow_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
            NumUpDwn_Cnfg_GnRvPwTmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnRevPow_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRevPow_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Twin of NumUpDwn_Cnfg_GnOvrLdTmr, kept in step the same two-way way.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLd_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLd_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' No scaling and no mirrored box: the wait timer and its track bar hold the same whole number.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLnWait_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLnWait_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLnWait_Tmr.Value = NumUpDwn_Cnfg_GnLnWait_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLnWait_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLnWait_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLnWait_Tmr.Value = TrckBr_Cnfg_GnLnWait_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Twin of NumUpDwn_Cnfg_GnLdShAdDly. Writing here fires that box's handler, which writes the
    ''' same value back and stops there.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd_Dly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAd_Dly.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
            NumUpDwn_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdAd_Dly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAd_Dly.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub

    ''' <summary>
    ''' Twin of NumUpDwn_Cnfg_GnLdShAdSbDly, with the same half-step scaling. Only the other box has
    ''' a Leave handler that passes its value through ClmpValue.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAdSb_Dly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAdSb_Dly.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value * 2
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdAdSb_Dly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAdSb_Dly.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = CDec(TrckBr_Cnfg_GnLdAdSb_Dly.Value) / 2
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = CDec(TrckBr_Cnfg_GnLdAdSb_Dly.Value) / 2
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four engine speed limit boxes and picks the track bar and label index
    ''' from the sender's Name. Renaming a control in the designer without changing the matching
    ''' Case string would silently skip it.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnHLim_Rpm.ValueChanged, _
        NumUpDwn_Cnfg_WrnHLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnLLim_Rpm.ValueChanged, NumUpDwn_Cnfg_ShtDwnLLim_Rpm.ValueChanged
        ' The Decimal value goes through a Double before it is scaled and converted to Integer for
        ' the track bar.
        Dim n As Double

        If AllEvntEnb Then
            With DirectCast(sender, NumericUpDown)
                n = .Value
                Select Case .Name
                    Case "NumUpDwn_Cnfg_ShtDwnLLim_Rpm"
                        ' Speed limits move in tenths: 150.5 becomes bar position 1505. A value
                        ' with more decimals is rounded when it is converted to Integer.
                        TrckBr_Cnfg_ShtDwnLLim_Rpm.Value = n * 10
                        ' The index passed to EngRpmLimLblSet follows the order low shutdown 0,
                        ' low warning 1, high warning 2, high shutdown 3. The other handler uses
                        ' the same mapping.
                        EngRpmLimLblSet(0)
                    Case "NumUpDwn_Cnfg_WrnLLim_Rpm"
                        TrckBr_Cnfg_WrnLLim_Rpm.Value = n * 10
                        EngRpmLimLblSet(1)
                    Case "NumUpDwn_Cnfg_WrnHLim_Rpm"
                        TrckBr_Cnfg_WrnHLim_Rpm.Value = n * 10
                        EngRpmLimLblSet(2)
                    Case "NumUpDwn_Cnfg_ShtDwnHLim_Rpm"
                        TrckBr_Cnfg_ShtDwnHLim_Rpm.Value = n * 10
                        EngRpmLimLblSet(3)
                End Select
            End With

        End If
    End Sub
    ''' <summary>
    ''' Reverse of the handler above for the four speed limit track bars. The track bar names must
    ''' match these Case strings exactly.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RpmLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnHLim_Rpm.Scroll, _
        TrckBr_Cnfg_WrnHLim_Rpm.Scroll, TrckBr_Cnfg_WrnLLim_Rpm.Scroll, TrckBr_Cnfg_ShtDwnLLim_Rpm.Scroll
        Dim n As Double

        If AllEvntEnb Then
            With DirectCast(sender, TrackBar)
                n = .Value
                Select Case .Name
                    Case "TrckBr_Cnfg_ShtDwnLLim_Rpm"
                        ' n / 10 is Double division, so 1505 gives 150.5, which is then converted
                        ' to Decimal for the box.
                        NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value = n / 10
                        EngRpmLimLblSet(0)
                    Case "TrckBr_Cnfg_WrnLLim_Rpm"
                        NumUpDwn_Cnfg_WrnLLim_Rpm.Value = n / 10
                        EngRpmLimLblSet(1)
                    Case "TrckBr_Cnfg_WrnHLim_Rpm"
                        NumUpDwn_Cnfg_WrnHLim_Rpm.Value = n / 10
                        EngRpmLimLblSet(2)
                    Case "TrckBr_Cnfg_ShtDwnHLim_Rpm"
                        NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value = n / 10
                        EngRpmLimLblSet(3)
                End Select
            End With

        End If
    End Sub

    ''' <summary>
    ''' The speed fail timer is copied one-way into NumUpDwn_Cnfg_RpmFail_Tmr. That box has no
    ''' handler in this file.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlTmr_Rpm_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlTmr_Rpm.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
        End If

    End Sub
    Private Sub TrckBr_Cnfg_FlTmr_Rpm_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlTmr_Rpm.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
        End If

    End Sub

    ''' <summary>
    ''' The overspeed overshoot setting uses the same tenth-step scaling as the speed limits, but
    ''' with its own dedicated handler.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value = NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10
        End If

    End Sub
    Private Sub TrckBr_Cnfg_OvrSpdOvrSht_Rpm_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Scroll
        If AllEvntEnb Then
            ' Decimal division keeps the tenth exact: bar position 55 gives 5.5.
            NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value = CDec(TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value) / 10
        End If

    End Sub

    ''' <summary>
    ''' The loss-of-signal delay is a whole-number pair with no scaling and no mirrored box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LosSgnlDly_Mpu_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LosSgnlDly_Mpu.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_LosSgnlDly_Mpu.Value = NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value
        End If

    End Sub
    Private Sub TrckBr_Cnfg_LosSgnlDly_Mpu_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LosSgnlDly_Mpu.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value = TrckBr_Cnfg_LosSgnlDly_Mpu.Value
        End If

    End Sub

    ''' <summary>
    ''' The tooth count is a whole number, so the box and the track bar hold the same value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CrnkThtCnt_Mpu_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CrnkThtCnt_Mpu.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_CrnkThtCnt_Mpu.Value = NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value
        End If

    End Sub
    Private Sub TrckBr_Cnfg_CrnkThtCnt_Mpu_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CrnkThtCnt_Mpu.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value = TrckBr_Cnfg_CrnkThtCnt_Mpu.Value
        End If

    End Sub

#End Region

#End Region


End Class
End Namespace
