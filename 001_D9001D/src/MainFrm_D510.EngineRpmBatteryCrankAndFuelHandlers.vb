' Keeps pairs of configuration controls on the form in step: each numeric entry box has a track
' bar whose integer position is the box value times a fixed scale of 1, 2 or 10, and each handler
' converts one side into the other. Typing in a box raises ValueChanged, which moves the bar.
' Dragging a bar raises Scroll, which sets the box, and that assignment raises the box's
' ValueChanged again, so the same position is written back to the bar without a further Scroll.
' Several boxes also copy their value into a second numeric control. The grouped limit boxes push
' their neighbours so the limits stay ordered. Every handler does nothing unless the shared
' AllEvntEnb flag is True, so code that fills controls while the flag is off must keep each pair
' in step itself.
Option Explicit On
Option Compare Binary
Option Strict On
Imports MBCore.MBCore
Imports System.Runtime.InteropServices

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    'D2K030F0339 CLOSED

    Private Sub NumUpDwn_Cnfg_GnCntcOpClFl_Tmr_ValueChanged(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.ValueChanged

        ' The bar counts half-units, so a box value of 7.5 becomes position 15. Box value times
        ' two must fall inside the bar's Minimum to Maximum range, or the assignment throws
        ' ArgumentOutOfRangeException.
        If AllEvntEnb = True Then

            'Configuration_ID D1K313K0525 CLOSED
            TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2)

        End If

    End Sub


    ''' <summary>
    ''' Inverse of the handler above, and the only place the half-unit scale is undone.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnCntcOpClFl_Tmr_Scroll(ByVal sender As Object, _
                  ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpClFl_Tmr.Scroll

        ' Multiplying by 0.5D keeps the result Decimal, so odd positions keep their half: position
        ' 15 gives 7.5.
        If AllEvntEnb = True Then

            'Configuration_ID D1K313K0525 CLOSED
            NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value) * 0.5D

        End If

    End Sub


    ''' <summary>
    ''' One-to-one scale between box and bar; the box value is also mirrored into
    ''' NumUpDwn_Cnfg_GnRvPwTmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRevPow_Tmr_ValueChanged(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRevPow_Tmr.ValueChanged

        ' CInt rounds a fractional box value to the nearest whole position, with exact halves
        ' going to the even neighbour, so 2.5 lands on 2.
        If AllEvntEnb = True Then

            'Configuration_ID DAAM0CJ043F CLOSED
            TrckBr_Cnfg_GnRevPow_Tmr.Value = CInt(NumUpDwn_Cnfg_GnRevPow_Tmr.Value)
            ' Copies the value to the second control after the bar, so that control always ends
            ' equal to this box.
            NumUpDwn_Cnfg_GnRvPwTmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value

        End If

    End Sub


    ''' <summary>
    ''' Sets both numeric controls straight from the bar position.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnRevPow_Tmr_Scroll(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRevPow_Tmr.Scroll

        ' Integer to Decimal is a widening conversion, so no explicit cast is needed here under
        ' Option Strict, unlike the CInt in the opposite direction.
        If AllEvntEnb = True Then

            'Configuration_ID DAAM0CJ043F CLOSED
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
            ' The ValueChanged raised by the line above has already mirrored the same value, so
            ' this assignment leaves the control unchanged; both paths give the same result.
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value

        End If

    End Sub


    ''' <summary>
    ''' Same one-to-one pairing as the reverse-power timer, mirrored into NumUpDwn_Cnfg_GnOvrLdTmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLd_Tmr_ValueChanged(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLd_Tmr.ValueChanged

        If AllEvntEnb = True Then

            'Configuration_ID DAAM0CK044F CLOSED
            TrckBr_Cnfg_GnOvrLd_Tmr.Value = CInt(NumUpDwn_Cnfg_GnOvrLd_Tmr.Value)
            ' The mirror must also accept every value this box can hold, or the assignment throws.
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value

        End If

    End Sub


    ''' <summary>
    ''' Bar to box for the overload timer, with the mirror set from the same position.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnOvrLd_Tmr_Scroll(ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLd_Tmr.Scroll

        If AllEvntEnb = True Then

            'Configuration_ID DAAM0CK044F CLOSED
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value

        End If

    End Sub


    ''' <summary>
    ''' Plain one-to-one pair with no mirror control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLnWait_Tmr_ValueChanged(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLnWait_Tmr.ValueChanged

        If AllEvntEnb = True Then

            'Configuration_ID DAAM0CM046F CLOSED
            TrckBr_Cnfg_GnLnWait_Tmr.Value = CInt(NumUpDwn_Cnfg_GnLnWait_Tmr.Value)

        End If

    End Sub


    ''' <summary>
    ''' Position copies directly into the box; the resulting ValueChanged sets the bar to the value
    ''' it already has.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLnWait_Tmr_Scroll(ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLnWait_Tmr.Scroll

        If AllEvntEnb = True Then

            'Configuration_ID DAAM0CM046F CLOSED
            NumUpDwn_Cnfg_GnLnWait_Tmr.Value = TrckBr_Cnfg_GnLnWait_Tmr.Value

        End If

    End Sub


    ''' <summary>
    ''' One-to-one pair whose value is also mirrored into NumUpDwn_Cnfg_GnLdShAdDly.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd_Dly_ValueChanged(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAd_Dly.ValueChanged

        If AllEvntEnb = True Then

            'Configuration_ID DAAM0CN047F CLOSED
            TrckBr_Cnfg_GnLdAd_Dly.Value = CInt(NumUpDwn_Cnfg_GnLdAd_Dly.Value)
            NumUpDwn_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value

        End If

    End Sub


    ''' <summary>
    ''' Bar to box, with the mirror set from the same position.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd_Dly_Scroll(ByVal sender As Object, _
                  ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAd_Dly.Scroll

        If AllEvntEnb = True Then

            'Configuration_ID DAAM0CN047F CLOSED
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value

        End If

    End Sub


    ''' <summary>
    ''' Half-unit pair like the first one in this file, mirrored into NumUpDwn_Cnfg_GnLdShAdSbDly.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAdSb_Dly_ValueChanged(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAdSb_Dly.ValueChanged

        ' Doubling turns 3.5 into position 7; the mirror receives the unscaled box value, not the
        ' bar position.
        If AllEvntEnb = True Then

            'Configuration_ID D1K313K0525 CLOSED
            TrckBr_Cnfg_GnLdAdSb_Dly.Value = CInt(NumUpDwn_Cnfg_GnLdAdSb_Dly.Value * 2)
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value

        End If

    End Sub


    ''' <summary>
    ''' Bar to box for the half-unit pair; both numeric controls get the position halved.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAdSb_Dly_Scroll(ByVal sender As Object, _
                  ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAdSb_Dly.Scroll

        ' Decimal division keeps the half, so position 7 gives 3.5, where integer division would
        ' give 3.
        If AllEvntEnb = True Then

            'Configuration_ID D1K313K0525 CLOSED
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = CDec(TrckBr_Cnfg_GnLdAdSb_Dly.Value) / 2
            ' Halved again from the bar rather than copied from the box, which yields the same
            ' 3.5.
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = CDec(TrckBr_Cnfg_GnLdAdSb_Dly.Value) / 2

        End If

    End Sub


    ''' <summary>
    ''' One handler serves all four rpm limit boxes; the sender tells which box changed.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmLim_ValueChanged(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnLLim_Rpm.ValueChanged, _
                 NumUpDwn_Cnfg_WrnLLim_Rpm.ValueChanged, _
                 NumUpDwn_Cnfg_WrnHLim_Rpm.ValueChanged, NumUpDwn_Cnfg_ShtDwnHLim_Rpm.ValueChanged

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0DN060F CLOSED
            Dim Nd As NumericUpDown = DirectCast(sender, NumericUpDown)
            ' Converting to Double before scaling lets the same code serve all four branches.
            Dim NdVal As Double = Convert.ToDouble(Nd.Value)

            ' The branch is picked by the control's Name string and there is no Case Else, so a
            ' box renamed in the designer without its string here would no longer update its bar
            ' or label.
            Select Case Nd.Name

                Case "NumUpDwn_Cnfg_ShtDwnLLim_Rpm"

                    ' Tenths scale: a box value of 150.5 becomes position 1505.
                    TrckBr_Cnfg_ShtDwnLLim_Rpm.Value = CInt(NdVal * 10)
                    ' The index tells EngRpmLimLblSet which limit changed: 0 for shutdown low, 1
                    ' for warning low, 2 for warning high and 3 for shutdown high, matching the
                    ' branches below.
                    Call EngRpmLimLblSet(0)

                Case "NumUpDwn_Cnfg_WrnLLim_Rpm"

                    TrckBr_Cnfg_WrnLLim_Rpm.Value = CInt(NdVal * 10)
                    Call EngRpmLimLblSet(1)

                Case "NumUpDwn_Cnfg_WrnHLim_Rpm"

                    TrckBr_Cnfg_WrnHLim_Rpm.Value = CInt(NdVal * 10)
                    Call EngRpmLimLblSet(2)

                Case "NumUpDwn_Cnfg_ShtDwnHLim_Rpm"

                    TrckBr_Cnfg_ShtDwnHLim_Rpm.Value = CInt(NdVal * 10)
                    Call EngRpmLimLblSet(3)

            End Select

        End If

    End Sub


    ''' <summary>
    ''' Bar-side counterpart of the rpm handler above, keyed on the track bar's Name.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RpmLim_Scroll(ByVal sender As Object, _
                  ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnLLim_Rpm.Scroll, _
                  TrckBr_Cnfg_WrnLLim_Rpm.Scroll, TrckBr_Cnfg_WrnHLim_Rpm.Scroll, _
                  TrckBr_Cnfg_ShtDwnHLim_Rpm.Scroll

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0DN060F CLOSED
            Dim Trk As TrackBar = DirectCast(sender, TrackBar)
            ' Holding the Integer position as Double makes the division below keep its tenth:
            ' position 1505 gives 150.5.
            Dim NdVal As Double = Trk.Value

            Select Case Trk.Name

                Case "TrckBr_Cnfg_ShtDwnLLim_Rpm"

                    ' When this assignment changes the box, its ValueChanged handler also calls
                    ' EngRpmLimLblSet with the same index, so the label update runs twice for one
                    ' drag step.
                    NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value = CDec(NdVal / 10)
                    Call EngRpmLimLblSet(0)

                Case "TrckBr_Cnfg_WrnLLim_Rpm"

                    NumUpDwn_Cnfg_WrnLLim_Rpm.Value = CDec(NdVal / 10)
                    Call EngRpmLimLblSet(1)

                Case "TrckBr_Cnfg_WrnHLim_Rpm"

                    NumUpDwn_Cnfg_WrnHLim_Rpm.Value = CDec(NdVal / 10)
                    Call EngRpmLimLblSet(2)

                Case "TrckBr_Cnfg_ShtDwnHLim_Rpm"

                    NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value = CDec(NdVal / 10)
                    Call EngRpmLimLblSet(3)

            End Select

        End If

    End Sub


    ''' <summary>
    ''' One-to-one pair, mirrored into NumUpDwn_Cnfg_RpmFail_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlTmr_Rpm_ValueChanged(ByVal sender As Object, _
                  ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlTmr_Rpm.ValueChanged

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0FO070F CLOSED
            TrckBr_Cnfg_FlTmr_Rpm.Value = CInt(NumUpDwn_Cnfg_FlTmr_Rpm.Value)
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value

        End If

    End Sub


    ''' <summary>
    ''' Bar to box for the rpm fail timer, with the mirror set from the same position.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FlTmr_Rpm_Scroll(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlTmr_Rpm.Scroll

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0FO070F CLOSED
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_FlTmr_Rpm.Value

        End If

    End Sub


    ''' <summary>
    ''' Tenths pair with no mirror and no label update, unlike the four rpm limits.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm_ValueChanged(ByVal sender As Object, _
                  ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.ValueChanged

        ' A box value of 5.3 becomes position 53.
        If AllEvntEnb = True Then

            'Configuration_ID D1K313K0525 CLOSED
            TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value = CInt(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10)

        End If

    End Sub


    Private Sub TrckBr_Cnfg_OvrSpdOvrSht_Rpm_Scroll(ByVal sender As Object, _
                  ByVal e As System.EventArgs) Handles TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Scroll

        ' Decimal division: position 53 gives 5.3.
        If AllEvntEnb = True Then

            'Configuration_ID D1K313K0525 CLOSED
            NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value = CDec(TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value) / 10

        End If

    End Sub


    ''' <summary>
    ''' Plain one-to-one pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LosSgnlDly_Mpu_ValueChanged(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LosSgnlDly_Mpu.ValueChanged

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0AM072F CLOSED
            TrckBr_Cnfg_LosSgnlDly_Mpu.Value = CInt(NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value)

        End If

    End Sub


    Private Sub TrckBr_Cnfg_LosSgnlDly_Mpu_Scroll(ByVal sender As Object, _
                  ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LosSgnlDly_Mpu.Scroll

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0AM072F CLOSED
            NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value = TrckBr_Cnfg_LosSgnlDly_Mpu.Value

        End If

    End Sub


    ''' <summary>
    ''' Plain one-to-one pair; a fractional box value is rounded by CInt.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CrnkThtCnt_Mpu_ValueChanged(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CrnkThtCnt_Mpu.ValueChanged

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0BMX10F CLOSED
            TrckBr_Cnfg_CrnkThtCnt_Mpu.Value = CInt(NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value)

        End If

    End Sub


    Private Sub TrckBr_Cnfg_CrnkThtCnt_Mpu_Scroll(ByVal sender As Object, _
                  ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CrnkThtCnt_Mpu.Scroll

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0BMX10F CLOSED
            NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value = TrckBr_Cnfg_CrnkThtCnt_Mpu.Value

        End If

    End Sub


    ''' <summary>
    ''' One handler serves the four battery voltage limits and keeps them ordered as shutdown low,
    ''' warning low, warning high, shutdown high. When one limit reaches or passes a neighbour, that
    ''' neighbour is moved just beyond it in 0.1 steps.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatLim_ValueChanged(ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnHVLim_Bat.ValueChanged, _
                NumUpDwn_Cnfg_WrnLVLim_Bat.ValueChanged, NumUpDwn_Cnfg_WrnHVLim_Bat.ValueChanged, _
                NumUpDwn_Cnfg_ShtDwnLVLim_Bat.ValueChanged

        ' When AllEvntEnb is False the limits can be set in any order without being pushed.
        If AllEvntEnb = True Then

            'Configuration_ID DAAN0FN130F CLOSED
            Dim Nd As NumericUpDown = DirectCast(sender, NumericUpDown)
            ' Comparisons and offsets are done in Double and converted back with CDec, so 11.5
            ' plus 0.1 is stored as 11.6.
            Dim NdVal As Double = Convert.ToDouble(Nd.Value)

            Select Case Nd.Name

                Case "NumUpDwn_Cnfg_ShtDwnLVLim_Bat"

                    ' Tenths scale: 12.0 becomes position 120.
                    TrckBr_Cnfg_ShtDwnLVLim_Bat.Value = CInt(NdVal * 10)
                    ' Each push assigns a box and so raises that box's ValueChanged inside this
                    ' one, which can push further limits before control returns. The later checks
                    ' here therefore read values that may already have moved.
                    If NdVal >= Convert.ToDouble(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then

                        ' Example with limits 11.8, 14.0, 15.0 and shutdown low raised to 14.5:
                        ' warning low becomes 14.6, and its nested handler lifts warning high to
                        ' 14.7. Back here, 14.5 is now below 14.7 and 15.0, so the result is 14.5,
                        ' 14.6, 14.7, 15.0.
                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = CDec(NdVal + 0.1)

                    End If
                    ' Fires only if the nested push above did not already lift warning high above
                    ' this value; the 0.2 offset keeps room for warning low between them.
                    If NdVal >= Convert.ToDouble(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then

                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = CDec(NdVal + 0.2)

                    End If
                    If NdVal >= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then

                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = CDec(NdVal + 0.3)

                    End If

                ' Warning low must stay above shutdown low and below both high limits.
                Case "NumUpDwn_Cnfg_WrnLVLim_Bat"

                    TrckBr_Cnfg_WrnLVLim_Bat.Value = CInt(NdVal * 10)
                    ' Raising warning low to 14.2 with warning high at 14.0 sets it to 14.3, which
                    ' in turn is checked against shutdown high in the nested call.
                    If NdVal >= Convert.ToDouble(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then

                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = CDec(NdVal + 0.1)

                    End If
                    If NdVal >= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then

                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = CDec(NdVal + 0.2)

                    End If
                    ' The downward push uses the same 0.1 gap: warning low lowered to 11.0 with
                    ' shutdown low at 11.2 sets shutdown low to 10.9.
                    If NdVal <= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then

                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = CDec(NdVal - 0.1)

                    End If

                ' Warning high pushes shutdown high up and both low limits down.
                Case "NumUpDwn_Cnfg_WrnHVLim_Bat"

                    TrckBr_Cnfg_WrnHVLim_Bat.Value = CInt(NdVal * 10)
                    If NdVal >= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then

                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = CDec(NdVal + 0.1)

                    End If
                    ' Checked against the current warning low, not the value before this handler
                    ' began.
                    If NdVal <= Convert.ToDouble(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then

                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = CDec(NdVal - 0.1)

                    End If
                    ' Offset 0.2 leaves a 0.1 slot for warning low between shutdown low and this
                    ' value.
                    If NdVal <= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then

                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = CDec(NdVal - 0.2)

                    End If

                ' Shutdown high, the top of the order, only pushes the other three limits down.
                Case "NumUpDwn_Cnfg_ShtDwnHVLim_Bat"

                    TrckBr_Cnfg_ShtDwnHVLim_Bat.Value = CInt(NdVal * 10)
                    ' Lowering shutdown high to 12.0 with warning high at 14.0 sets it to 11.9,
                    ' and that nested handler pushes the two low limits if needed.
                    If NdVal <= Convert.ToDouble(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then

                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = CDec(NdVal - 0.1)

                    End If
                    If NdVal <= Convert.ToDouble(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then

                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = CDec(NdVal - 0.2)

                    End If
                    ' Each pushed value must stay inside its box's Minimum and Maximum, or the
                    ' assignment throws ArgumentOutOfRangeException.
                    If NdVal <= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then

                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = CDec(NdVal - 0.3)

                    End If

            End Select

        End If

    End Sub


    ''' <summary>
    ''' Only converts the position; the ordering rules run in NumUpDwn_Cnfg_BatLim_ValueChanged,
    ''' raised when the box value changes, and that handler may also move the other limits and their
    ''' bars.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatLim_Scroll(ByVal sender As Object, _
                  ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnHVLim_Bat.Scroll, _
                  TrckBr_Cnfg_WrnHVLim_Bat.Scroll, TrckBr_Cnfg_ShtDwnLVLim_Bat.Scroll, _
                  TrckBr_Cnfg_WrnLVLim_Bat.Scroll

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0FN130F CLOSED
            Dim Trk As TrackBar = DirectCast(sender, TrackBar)
            Dim NdVal As Double = Trk.Value

            ' Matching is by Name string with no Case Else, as in the box handler.
            Select Case Trk.Name

                Case "TrckBr_Cnfg_ShtDwnLVLim_Bat"

                    NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = CDec(NdVal / 10)

                Case "TrckBr_Cnfg_WrnLVLim_Bat"

                    NumUpDwn_Cnfg_WrnLVLim_Bat.Value = CDec(NdVal / 10)

                Case "TrckBr_Cnfg_WrnHVLim_Bat"

                    NumUpDwn_Cnfg_WrnHVLim_Bat.Value = CDec(NdVal / 10)

                Case "TrckBr_Cnfg_ShtDwnHVLim_Bat"

                    NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = CDec(NdVal / 10)

            End Select

        End If

    End Sub


    ''' <summary>
    ''' One-to-one pair, mirrored into NumUpDwn_Cnfg_BatVltFail_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlTmr_Bat_ValueChanged(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlTmr_Bat.ValueChanged

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0GO140F 
            TrckBr_Cnfg_VFlTmr_Bat.Value = CInt(NumUpDwn_Cnfg_VFlTmr_Bat.Value)
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value

        End If

    End Sub


    ''' <summary>
    ''' Bar to box, with the mirror set from the same position.
    ''' </summary>
    Private Sub TrckBr_Cnfg_VFlTmr_Bat_Scroll(ByVal sender As Object, _
                  ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlTmr_Bat.Scroll

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0GO140F 
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_VFlTmr_Bat.Value

        End If

    End Sub


    ''' <summary>
    ''' Two charge voltage limits kept ordered with shutdown below warning by at least 0.1, on a
    ''' tenths scale.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgFl_ValueChanged(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlShtDwn_Chrg.ValueChanged, _
                 NumUpDwn_Cnfg_VFlWrn_Chrg.ValueChanged

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0HP150F CLOSED
            Dim Nd As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim NdVal As Double = Convert.ToDouble(Nd.Value)

            Select Case Nd.Name

                Case "NumUpDwn_Cnfg_VFlShtDwn_Chrg"

                    TrckBr_Cnfg_VFlShtDwn_Chrg.Value = CInt(NdVal * 10)
                    ' Shutdown 13.0 with warning at 12.8 lifts warning to 13.1; the nested handler
                    ' then sees 13.1 above 13.0 and stops.
                    If NdVal >= Convert.ToDouble(NumUpDwn_Cnfg_VFlWrn_Chrg.Value) Then

                        NumUpDwn_Cnfg_VFlWrn_Chrg.Value = CDec(NdVal + 0.1)

                    End If

                Case "NumUpDwn_Cnfg_VFlWrn_Chrg"

                    TrckBr_Cnfg_VFlWrn_Chrg.Value = CInt(NdVal * 10)
                    ' Mirror of the rule above, pushing shutdown down instead.
                    If NdVal <= Convert.ToDouble(NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value) Then

                        NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = CDec(NdVal - 0.1)

                    End If

            End Select

        End If

    End Sub


    ''' <summary>
    ''' Only converts the position; ordering is enforced by the ValueChanged handler that the
    ''' assignment raises.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ChrgFl_Scroll(ByVal sender As Object, _
                  ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlShtDwn_Chrg.Scroll, _
                  TrckBr_Cnfg_VFlWrn_Chrg.Scroll

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0HP150F CLOSED
            Dim Trk As TrackBar = DirectCast(sender, TrackBar)
            Dim NdVal As Double = Trk.Value

            Select Case Trk.Name

                Case "TrckBr_Cnfg_VFlShtDwn_Chrg"

                    NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = CDec(NdVal / 10)

                Case "TrckBr_Cnfg_VFlWrn_Chrg"

                    NumUpDwn_Cnfg_VFlWrn_Chrg.Value = CDec(NdVal / 10)

            End Select

        End If

    End Sub


    ''' <summary>
    ''' Plain one-to-one pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlDly_Chrg_ValueChanged(ByVal sender As Object, _
               ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlDly_Chrg.ValueChanged

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0HP150F CLOSED
            TrckBr_Cnfg_VFlDly_Chrg.Value = CInt(NumUpDwn_Cnfg_VFlDly_Chrg.Value)

        End If

    End Sub


    Private Sub TrckBr_Cnfg_VFlDly_Chrg_Scroll(ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlDly_Chrg.Scroll

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0HP150F CLOSED
            NumUpDwn_Cnfg_VFlDly_Chrg.Value = TrckBr_Cnfg_VFlDly_Chrg.Value

        End If

    End Sub


    ''' <summary>
    ''' One-to-one pair that also calls RfrshDisplydVal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Vlt_CrnkCt_ValueChanged(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlt_CrnkCt.ValueChanged

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0TR160F CLOSED
            TrckBr_Cnfg_Vlt_CrnkCt.Value = CInt(NumUpDwn_Cnfg_Vlt_CrnkCt.Value)
            ' RfrshDisplydVal runs only after the bar has been updated.
            Call RfrshDisplydVal()

        End If

    End Sub


    ''' <summary>
    ''' Bar to box for the same value, with RfrshDisplydVal called afterwards.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Vlt_CrnkCt_Scroll(ByVal sender As Object, _
              ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Vlt_CrnkCt.Scroll

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0TR160F CLOSED
            NumUpDwn_Cnfg_Vlt_CrnkCt.Value = TrckBr_Cnfg_Vlt_CrnkCt.Value
            ' The ValueChanged raised by the line above has already called RfrshDisplydVal when
            ' the box changed, so it runs twice per drag step.
            Call RfrshDisplydVal()

        End If

    End Sub


    ''' <summary>
    ''' Plain one-to-one pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Frq_CrnkCt_ValueChanged(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Frq_CrnkCt.ValueChanged

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0CR170F
            TrckBr_Cnfg_Frq_CrnkCt.Value = CInt(NumUpDwn_Cnfg_Frq_CrnkCt.Value)

        End If

    End Sub


    Private Sub TrckBr_Cnfg_Frq_CrnkCt_Scroll(ByVal sender As Object, _
                  ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Frq_CrnkCt.Scroll

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0CR170F
            NumUpDwn_Cnfg_Frq_CrnkCt.Value = TrckBr_Cnfg_Frq_CrnkCt.Value

        End If

    End Sub


    ''' <summary>
    ''' Plain one-to-one pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm_CrnkCt_ValueChanged(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm_CrnkCt.ValueChanged

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0DC180F
            TrckBr_Cnfg_Rpm_CrnkCt.Value = CInt(NumUpDwn_Cnfg_Rpm_CrnkCt.Value)

        End If

    End Sub


    Private Sub TrckBr_Cnfg_Rpm_CrnkCt_Scroll(ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm_CrnkCt.Scroll

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0DC180F
            NumUpDwn_Cnfg_Rpm_CrnkCt.Value = TrckBr_Cnfg_Rpm_CrnkCt.Value

        End If

    End Sub


    ''' <summary>
    ''' Tenths pair with no mirror.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgVlt_CrnkCt_ValueChanged(ByVal sender As Object, _
 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ChrgVlt_CrnkCt.ValueChanged

        ' A box value of 13.5 becomes position 135, and the reverse handler divides by 10 as
        ' Decimal.
        If AllEvntEnb = True Then

            'Configuration_ID DAAN0IV190f CLOSED
            TrckBr_Cnfg_ChrgVlt_CrnkCt.Value = CInt(NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10)

        End If

    End Sub


    Private Sub TrckBr_Cnfg_ChrgVlt_CrnkCt_Scroll(ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ChrgVlt_CrnkCt.Scroll

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0IV190f CLOSED
            NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value = CDec(TrckBr_Cnfg_ChrgVlt_CrnkCt.Value) / 10

        End If

    End Sub


    ''' <summary>
    ''' One-to-one pair, mirrored into NumUpDwn_Cnfg_Crnk_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Tmr_Crnk_ValueChanged(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Tmr_Crnk.ValueChanged

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0CF200F CLOSED
            TrckBr_Cnfg_Tmr_Crnk.Value = CInt(NumUpDwn_Cnfg_Tmr_Crnk.Value)
            NumUpDwn_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value

        End If

    End Sub


    Private Sub TrckBr_Cnfg_Tmr_Crnk_Scroll(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Tmr_Crnk.Scroll

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0CF200F CLOSED
            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Tmr_Crnk.Value
            ' Set from the bar as well; the ValueChanged chain from the line above gives the same
            ' value.
            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Tmr_Crnk.Value

        End If

    End Sub


    ''' <summary>
    ''' One-to-one pair, mirrored into NumUpDwn_Cnfg_WtSqCrnk_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RestTmr_Crnk_ValueChanged(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RestTmr_Crnk.ValueChanged

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0CF210F CLOSED
            TrckBr_Cnfg_RestTmr_Crnk.Value = CInt(NumUpDwn_Cnfg_RestTmr_Crnk.Value)
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value

        End If

    End Sub


    Private Sub TrckBr_Cnfg_RestTmr_Crnk_Scroll(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RestTmr_Crnk.Scroll

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0CF210F CLOSED
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_RestTmr_Crnk.Value
            ' Set from the bar as well, so both numeric controls equal the new position.
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_RestTmr_Crnk.Value

        End If

    End Sub


    ''' <summary>
    ''' Plain one-to-one pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_DlyOilPrs_CrnkC_ValueChanged(ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_DlyOilPrs_CrnkC.ValueChanged

        If AllEvntEnb = True Then

            'Configuration_ID D1K313K0525 CLOSED
            TrckBr_Cnfg_DlyOilPrs_CrnkC.Value = CInt(NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value)

        End If

    End Sub


    Private Sub TrckBr_Cnfg_DlyOilPrs_CrnkC_Scroll(ByVal sender As Object, _
               ByVal e As System.EventArgs) Handles TrckBr_Cnfg_DlyOilPrs_CrnkC.Scroll

        If AllEvntEnb = True Then

            'Configuration_ID D1K313K0525 CLOSED
            NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value = TrckBr_Cnfg_DlyOilPrs_CrnkC.Value

        End If

    End Sub


    ''' <summary>
    ''' Two pump limits kept ordered with the low limit below the high one by at least 1 whole unit,
    ''' on a one-to-one scale.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PmpLim_ValueChanged(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HLim_Pmp.ValueChanged, _
                 NumUpDwn_Cnfg_LLim_Pmp.ValueChanged

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0BO300F CLOSED
            Dim Nd As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim NdVal As Double = Convert.ToDouble(Nd.Value)

            Select Case Nd.Name

                Case "NumUpDwn_Cnfg_LLim_Pmp"

                    TrckBr_Cnfg_LLim_Pmp.Value = CInt(NdVal)
                    ' Raising the low limit to 80 with the high one at 75 sets the high one to 81.
                    If NdVal >= Convert.ToDouble(NumUpDwn_Cnfg_HLim_Pmp.Value) Then

                        NumUpDwn_Cnfg_HLim_Pmp.Value = CDec(NdVal + 1)

                    End If

                Case "NumUpDwn_Cnfg_HLim_Pmp"

                    TrckBr_Cnfg_HLim_Pmp.Value = CInt(NdVal)
                    ' Lowering the high limit to 20 with the low one at 25 sets the low one to 19.
                    If NdVal <= Convert.ToDouble(NumUpDwn_Cnfg_LLim_Pmp.Value) Then

                        NumUpDwn_Cnfg_LLim_Pmp.Value = CDec(NdVal - 1)

                    End If

            End Select

        End If

    End Sub


    ''' <summary>
    ''' Only converts the position; the ordering check runs in the ValueChanged handler that the
    ''' assignment raises.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PmpLim_Scroll(ByVal sender As Object, _
                  ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LLim_Pmp.Scroll, _
                  TrckBr_Cnfg_HLim_Pmp.Scroll

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0BO300F CLOSED
            Dim Trk As TrackBar = DirectCast(sender, TrackBar)
            Dim NdVal As Double = Trk.Value

            Select Case Trk.Name

                Case "TrckBr_Cnfg_LLim_Pmp"

                    NumUpDwn_Cnfg_LLim_Pmp.Value = CDec(NdVal)

                Case "TrckBr_Cnfg_HLim_Pmp"

                    NumUpDwn_Cnfg_HLim_Pmp.Value = CDec(NdVal)

            End Select

        End If

    End Sub


    ''' <summary>
    ''' Plain one-to-one pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Vlm_Tnk_ValueChanged(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlm_Tnk.ValueChanged

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0VT320F CLOSED
            TrckBr_Cnfg_Vlm_Tnk.Value = CInt(NumUpDwn_Cnfg_Vlm_Tnk.Value)

        End If

    End Sub


    Private Sub TrckBr_Cnfg_Vlm_Tnk_Scroll(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Vlm_Tnk.Scroll

        If AllEvntEnb = True Then

            'Configuration_ID DAAN0VT320F CLOSED
            NumUpDwn_Cnfg_Vlm_Tnk.Value = TrckBr_Cnfg_Vlm_Tnk.Value

        End If

    End Sub


    ''' <summary>
    ''' Tenths pair: a box value of 2.5 becomes position 25.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Hrly_Cnsmp_ValueChanged(ByVal sender As Object, _
                 ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Hrly_Cnsmp.ValueChanged

        If AllEvntEnb = True Then

            'Configuration_ID D1K313K0525 CLOSED
            TrckBr_Cnfg_Hrly_Cnsmp.Value = CInt(NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10)

        End If

    End Sub


    Private Sub TrckBr_Cnfg_Hrly_Cnsmp_Scroll(ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Hrly_Cnsmp.Scroll

        ' Decimal division: position 25 gives back 2.5.
        If AllEvntEnb = True Then

            'Configuration_ID D1K313K0525 CLOSED
            NumUpDwn_Cnfg_Hrly_Cnsmp.Value = CDec(TrckBr_Cnfg_Hrly_Cnsmp.Value) / 10

        End If

    End Sub


End Class
End Namespace
