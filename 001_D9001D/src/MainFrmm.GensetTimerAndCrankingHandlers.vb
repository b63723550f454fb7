' Keeps each numeric up-down on the configuration screen in step with its trackbar, in both
' directions, for timers, delays, RPM limits, battery and charge voltage limits, cranking
' settings, pump limits and tank volume. Every handler does work only while MBVariable.AllEvntEnb
' is True. Trackbars hold whole numbers, so decimal settings are stored on them scaled by 10 or by
' 2 and scaled back when read. Some up-downs also copy their value into a second up-down, and the
' grouped limit handlers push neighbouring limits so that low stays below high. A user scroll
' writes the up-down, whose ValueChanged writes the trackbar back; setting TrackBar.Value in code
' does not raise Scroll, so the round trip stops there.
Imports System.Drawing.Imaging
Imports Microsoft.Win32
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.IO.Ports
Imports System.IO.Compression

Namespace D9001D
    Partial Public Class MainFrmm
        Inherits Form

        ' *****************************************************************************************************************************
        '  NumUpDwn_Cnfg_GnCntcUVCoil_Tmr_ValueChanged  ( Update the trackbar value from the numeric up and down user changes )
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_GnCntcUVCoil_Tmr_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.ValueChanged
            ' The same gate opens every handler in this file: unless MBVariable.AllEvntEnb is
            ' exactly True the handler returns without touching any control. Code that loads
            ' values into these controls while the flag is cleared therefore gets no trackbar
            ' sync, no mirrored copies and no limit pushing, and must set both controls of each
            ' pair itself.
            If MBVariable.AllEvntEnb = True Then
                ' The trackbar counts tenths, so the up-down value is multiplied by 10.
                ' Convert.ToInt32 on a Decimal rounds to the nearest integer with ties to even:
                ' 2.35 becomes 23.5 and then 24, while 2.25 becomes 22.5 and then 22. The result
                ' must lie within the trackbar's Minimum and Maximum, or the Value setter throws
                ' ArgumentOutOfRangeException.
                TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10)
            End If
        End Sub


        ''' <summary>
        ''' Scroll is raised by user moves of the thumb, not by the code in this file assigning
        ''' Value, so this handler only starts from user input.
        ''' </summary>
        Private Sub TrckBr_Cnfg_GnCntcUVCoil_Tmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcUVCoil_Tmr.Scroll
            If MBVariable.AllEvntEnb = True Then
                ' Decimal division is exact here, so position 37 gives 3.7. Assigning the up-down
                ' raises its ValueChanged when the value differs, which runs the handler above and
                ' writes 37 back to the trackbar; that assignment raises no Scroll, so the round
                ' trip ends after one pass.
                NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value) / 10
            End If
        End Sub

        ' *****************************************************************************************************************************
        '  NumUpDwn_Cnfg_GnCntcOpClFl_Tmr_ValueChanged ( Update the trackbar value from the numeric up and down user changes )
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_GnCntcOpClFl_Tmr_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.ValueChanged
            If MBVariable.AllEvntEnb = True Then
                ' This pair uses half-unit steps, so the trackbar holds twice the up-down value:
                ' 1.5 gives 3. A value of 1.25 gives 2.5, which rounds to even, 2, so the thumb
                ' then shows 1.0 while the box shows 1.25.
                TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2)
            End If
        End Sub
        Private Sub TrckBr_Cnfg_GnCntcOpClFl_Tmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpClFl_Tmr.Scroll
            If MBVariable.AllEvntEnb = True Then
                ' Multiplying by the Decimal 0.5D undoes the doubling exactly: position 3 gives
                ' 1.5 and position 4 gives 2.0.
                NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value) * 0.5D
            End If
        End Sub

        ' *****************************************************************************************************************************
        '   NumUpDwn_Cnfg_GnRevPow_Tmr_ValueChanged( Update the trackbar value from the numeric up and down user changes ) 
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_GnRevPow_Tmr_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRevPow_Tmr.ValueChanged
            If MBVariable.AllEvntEnb = True Then
                ' This pair is one to one, with no scaling; any fractional part the up-down allows
                ' is rounded to the nearest integer, ties to even.
                TrckBr_Cnfg_GnRevPow_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnRevPow_Tmr.Value)
                ' The same value is copied into NumUpDwn_Cnfg_GnRvPwTmr, so both up-downs show one
                ' setting. That control's Minimum and Maximum must accept every value this one can
                ' hold, or the assignment throws.
                NumUpDwn_Cnfg_GnRvPwTmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value

            End If
        End Sub

        ' *****************************************************************************************************************************
        '   TrckBr_Cnfg_GnRevPow_Tmr_Scroll( Update the numeric up and down value from the trackbar user changes ) 
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_GnRevPow_Tmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnRevPow_Tmr.Scroll
            If MBVariable.AllEvntEnb = True Then
                ' The up-down is written first. Its ValueChanged handler above also copies into
                ' NumUpDwn_Cnfg_GnRvPwTmr, so the mirror gets the value by that path as well as by
                ' the next line.
                NumUpDwn_Cnfg_GnRevPow_Tmr.Value = New Decimal(TrckBr_Cnfg_GnRevPow_Tmr.Value)
                ' A direct copy that leaves the mirror right even when the assignment above raised
                ' no ValueChanged, because the up-down already held this value.
                NumUpDwn_Cnfg_GnRvPwTmr.Value = New Decimal(TrckBr_Cnfg_GnRevPow_Tmr.Value)

            End If
        End Sub

        ' *****************************************************************************************************************************
        '   NumUpDwn_Cnfg_GnOvrLd_Tmr_ValueChanged ( Update the trackbar value from the numeric up and down user changes ) 
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_GnOvrLd_Tmr_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLd_Tmr.ValueChanged
            If MBVariable.AllEvntEnb = True Then
                ' One-to-one sync of the NumUpDwn_Cnfg_GnOvrLd_Tmr pair; the trackbar range must
                ' cover the up-down range.
                TrckBr_Cnfg_GnOvrLd_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrLd_Tmr.Value)
                ' Copies the value into NumUpDwn_Cnfg_GnOvrLdTmr, which must accept the same
                ' range.
                NumUpDwn_Cnfg_GnOvrLdTmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value

            End If
        End Sub


        ' *****************************************************************************************************************************
        '   TrckBr_Cnfg_GnOvrLd_Tmr_Scroll   ( Update the numeric up and down value from the trackbar user changes ) 
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_GnOvrLd_Tmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLd_Tmr.Scroll
            If MBVariable.AllEvntEnb = True Then
                ' Assigning here raises the up-down's ValueChanged when the value changes, which
                ' repeats the copy to the mirror and writes the trackbar back with the same value.
                NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = New Decimal(TrckBr_Cnfg_GnOvrLd_Tmr.Value)
                ' Also set directly, so the mirror matches even when the up-down value was already
                ' equal and no ValueChanged fired.
                NumUpDwn_Cnfg_GnOvrLdTmr.Value = New Decimal(TrckBr_Cnfg_GnOvrLd_Tmr.Value)
            End If
        End Sub

        ' *****************************************************************************************************************************
        '  NumUpDwn_Cnfg_GnLnWait_Tmr_ValueChanged ( Generator Line Wait Time delay set by user )
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_GnLnWait_Tmr_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLnWait_Tmr.ValueChanged
            If MBVariable.AllEvntEnb = True Then
                ' One-to-one sync with no mirror; fractional values round to the nearest integer,
                ' ties to even.
                TrckBr_Cnfg_GnLnWait_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLnWait_Tmr.Value)
            End If
        End Sub

        ' *****************************************************************************************************************************
        '    TrckBr_Cnfg_GnLnWait_Tmr_Scroll ( Generator Line Wait Time delay set by user )
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_GnLnWait_Tmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLnWait_Tmr.Scroll
            If MBVariable.AllEvntEnb = True Then
                ' The whole-number position becomes the up-down value; the ValueChanged this
                ' raises writes the same number back without raising Scroll.
                NumUpDwn_Cnfg_GnLnWait_Tmr.Value = New Decimal(TrckBr_Cnfg_GnLnWait_Tmr.Value)
            End If
        End Sub

        ' *****************************************************************************************************************************
        '   NumUpDwn_Cnfg_GnLdAd_Dly_ValueChanged  ( Update the trackbar value from the numeric up and down user changes )  
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_GnLdAd_Dly_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAd_Dly.ValueChanged
            If MBVariable.AllEvntEnb = True Then
                ' One-to-one sync of the NumUpDwn_Cnfg_GnLdAd_Dly pair.
                TrckBr_Cnfg_GnLdAd_Dly.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdAd_Dly.Value)
                ' Mirrors the value into NumUpDwn_Cnfg_GnLdShAdDly, whose range must accept it or
                ' the setter throws.
                NumUpDwn_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
            End If

        End Sub

        ' *****************************************************************************************************************************
        '     TrckBr_Cnfg_GnLdAd_Dly_Scroll ( Update the numeric up and down value from the trackbar user changes )  
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_GnLdAd_Dly_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAd_Dly.Scroll
            If MBVariable.AllEvntEnb = True Then
                ' Setting the up-down raises its ValueChanged, which also writes the mirror.
                NumUpDwn_Cnfg_GnLdAd_Dly.Value = New Decimal(TrckBr_Cnfg_GnLdAd_Dly.Value)
                ' Written directly too, so the two up-downs agree whether or not ValueChanged
                ' fired.
                NumUpDwn_Cnfg_GnLdShAdDly.Value = New Decimal(TrckBr_Cnfg_GnLdAd_Dly.Value)

            End If
        End Sub

        ' *****************************************************************************************************************************
        '   NumUpDwn_Cnfg_GnLdAdSb_Dly_ValueChanged  ( Update the trackbar value from the numeric up and down user changes )  
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_GnLdAdSb_Dly_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAdSb_Dly.ValueChanged
            If MBVariable.AllEvntEnb = True Then
                ' Half-unit steps again: 2.5 becomes 5 on the trackbar, and 0.75 becomes 1.5,
                ' which rounds to even, 2.
                TrckBr_Cnfg_GnLdAdSb_Dly.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdAdSb_Dly.Value * 2)
                ' The mirror receives the unscaled value, so NumUpDwn_Cnfg_GnLdShAdSbDly shows 2.5
                ' and not 5.
                NumUpDwn_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value

            End If
        End Sub
        ' *****************************************************************************************************************************
        '  TrckBr_Cnfg_GnLdAdSb_Dly_Scroll ( Update the numeric up and down value from the trackbar user changes )  
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_GnLdAdSb_Dly_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAdSb_Dly.Scroll
            If MBVariable.AllEvntEnb = True Then
                ' Decimal division halves the position exactly: 7 gives 3.5.
                NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = CDec(TrckBr_Cnfg_GnLdAdSb_Dly.Value) / 2
                ' The same halved value goes to the mirror, matching what the ValueChanged cascade
                ' from the line above also writes.
                NumUpDwn_Cnfg_GnLdShAdSbDly.Value = CDec(TrckBr_Cnfg_GnLdAdSb_Dly.Value) / 2

            End If
        End Sub

        ' *****************************************************************************************************************************
        '   NumUpDwn_Cnfg_RpmLim_ValueChanged  ( Update the trackbar value from the numeric up and down user changes )  
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_RpmLim_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnHLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnHLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnLLim_Rpm.ValueChanged, NumUpDwn_Cnfg_ShtDwnLLim_Rpm.ValueChanged
            ' One handler serves the four RPM limit up-downs. DirectCast throws
            ' InvalidCastException if the sender is not a NumericUpDown, which holds only as long
            ' as the Handles list names only up-downs.
            If MBVariable.AllEvntEnb = True Then
                Dim NumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
                ' The up-down Decimal is taken as a Double so it can be scaled with CInt below.
                Dim BatLimitValue As Double = Convert.ToDouble(NumUpDwn.Value)

                ' The branch is picked by the control's Name string, so renaming a control without
                ' changing its Case text makes this handler do nothing for it. None of these
                ' branches moves the other RPM limits.
                Select Case NumUpDwn.Name
                    Case "NumUpDwn_Cnfg_ShtDwnLLim_Rpm"
                        ' Tenths scaling: 152.5 times 10 gives 1525. CInt on a Double rounds to
                        ' the nearest integer with ties to even, and the result must fit the
                        ' trackbar range.
                        TrckBr_Cnfg_ShtDwnLLim_Rpm.Value = CInt(BatLimitValue * 10)
                        ' EngRpmLimLblSet gets the limit's index: 0 for low shutdown, 1 for low
                        ' warning, 2 for high warning and 3 for high shutdown. The same indexes
                        ' are used in the scroll handler below.
                        EngRpmLimLblSet(0)
                    Case "NumUpDwn_Cnfg_WrnLLim_Rpm"
                        TrckBr_Cnfg_WrnLLim_Rpm.Value = CInt(BatLimitValue * 10)
                        ' Index 1 stands for the low warning limit.
                        EngRpmLimLblSet(1)
                    Case "NumUpDwn_Cnfg_WrnHLim_Rpm"
                        TrckBr_Cnfg_WrnHLim_Rpm.Value = CInt(BatLimitValue * 10)
                        ' Index 2 stands for the high warning limit.
                        EngRpmLimLblSet(2)
                    Case "NumUpDwn_Cnfg_ShtDwnHLim_Rpm"
                        TrckBr_Cnfg_ShtDwnHLim_Rpm.Value = CInt(BatLimitValue * 10)
                        ' Index 3 stands for the high shutdown limit.
                        EngRpmLimLblSet(3)
                End Select
            End If
        End Sub


        ' *****************************************************************************************************************************
        '    TrckBr_Cnfg_RpmLim_Scroll    ( Update the numeric up and down value from the trackbar user changes ) 
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_RpmLim_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnHLim_Rpm.Scroll, TrckBr_Cnfg_WrnHLim_Rpm.Scroll, TrckBr_Cnfg_WrnLLim_Rpm.Scroll, TrckBr_Cnfg_ShtDwnLLim_Rpm.Scroll
            ' Serves the four RPM limit trackbars; the sender is cast and matched by Name in the
            ' same way as the up-down handler above.
            If MBVariable.AllEvntEnb = True Then
                Dim TrkBr As TrackBar = DirectCast(sender, TrackBar)
                ' The integer position is widened to Double so that dividing by 10 keeps the
                ' tenths.
                Dim TrkBrVal As Double = TrkBr.Value

                ' A trackbar whose Name matches no Case is ignored.
                Select Case TrkBr.Name
                    Case "TrckBr_Cnfg_ShtDwnLLim_Rpm"
                        ' 1234 divided by 10 is 123.4 as a Double. New Decimal(Double) keeps at
                        ' most 15 significant digits, so the up-down gets 123.4 and not a long
                        ' binary tail.
                        NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value = New Decimal(TrkBrVal / 10)
                        ' EngRpmLimLblSet runs here and again from the up-down's ValueChanged when
                        ' the value actually changed, so it can be called twice for one scroll
                        ' with the same index.
                        EngRpmLimLblSet(0)
                    Case "TrckBr_Cnfg_WrnLLim_Rpm"
                        NumUpDwn_Cnfg_WrnLLim_Rpm.Value = New Decimal(TrkBrVal / 10)
                        EngRpmLimLblSet(1)
                    Case "TrckBr_Cnfg_WrnHLim_Rpm"
                        NumUpDwn_Cnfg_WrnHLim_Rpm.Value = New Decimal(TrkBrVal / 10)
                        EngRpmLimLblSet(2)
                    Case "TrckBr_Cnfg_ShtDwnHLim_Rpm"
                        NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value = New Decimal(TrkBrVal / 10)
                        EngRpmLimLblSet(3)
                End Select
            End If
        End Sub

        ' *****************************************************************************************************************************
        '   NumUpDwn_Cnfg_FlTmr_Rpm_ValueChanged   ( Update the trackbar value from the numeric up and down user changes ) 
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_FlTmr_Rpm_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlTmr_Rpm.ValueChanged
            If MBVariable.AllEvntEnb = True Then
                ' One-to-one sync of the NumUpDwn_Cnfg_FlTmr_Rpm pair.
                TrckBr_Cnfg_FlTmr_Rpm.Value = Convert.ToInt32(NumUpDwn_Cnfg_FlTmr_Rpm.Value)
                ' Copies the value into NumUpDwn_Cnfg_RpmFail_Tmr so the second up-down carries
                ' the same setting.
                NumUpDwn_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
            End If
        End Sub


        ' *****************************************************************************************************************************
        '   TrckBr_Cnfg_FlTmr_Rpm_Scroll( Update the numeric up and down value from the trackbar user changes )
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_FlTmr_Rpm_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_FlTmr_Rpm.Scroll
            If MBVariable.AllEvntEnb = True Then
                ' The ValueChanged this raises also updates NumUpDwn_Cnfg_RpmFail_Tmr.
                NumUpDwn_Cnfg_FlTmr_Rpm.Value = New Decimal(TrckBr_Cnfg_FlTmr_Rpm.Value)
                ' Direct copy to NumUpDwn_Cnfg_RpmFail_Tmr for the case where no ValueChanged was
                ' raised.
                NumUpDwn_Cnfg_RpmFail_Tmr.Value = New Decimal(TrckBr_Cnfg_FlTmr_Rpm.Value)
            End If
        End Sub

        ' *****************************************************************************************************************************
        '  NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm_ValueChanged( Update the trackbar value from the numeric up and down user changes )
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.ValueChanged
            If MBVariable.AllEvntEnb = True Then
                ' Tenths scaling: 1.2 becomes 12 on the trackbar, rounded to nearest with ties to
                ' even for finer values.
                TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value = Convert.ToInt32(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10)
            End If
        End Sub

        ' *****************************************************************************************************************************
        '     TrckBr_Cnfg_OvrSpdOvrSht_Rpm_Scroll  ( Update the numeric up and down value from the trackbar user changes ) 
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_OvrSpdOvrSht_Rpm_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Scroll
            If MBVariable.AllEvntEnb = True Then
                ' Exact Decimal division: position 12 gives 1.2.
                NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value = CDec(TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value) / 10

            End If
        End Sub

        ' *****************************************************************************************************************************
        '     NumUpDwn_Cnfg_LosSgnlDly_Mpu_ValueChanged ( Update the trackbar value from the numeric up and down user changes ) 
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_LosSgnlDly_Mpu_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_LosSgnlDly_Mpu.ValueChanged
            If MBVariable.AllEvntEnb = True Then
                ' One-to-one sync; the trackbar and up-down ranges must match for the assignment
                ' not to throw.
                TrckBr_Cnfg_LosSgnlDly_Mpu.Value = Convert.ToInt32(NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value)

            End If
        End Sub


        ' *****************************************************************************************************************************
        '    TrckBr_Cnfg_LosSgnlDly_Mpu_Scroll  ( Update the numeric up and down value from the trackbar user changes  )
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_LosSgnlDly_Mpu_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_LosSgnlDly_Mpu.Scroll
            If MBVariable.AllEvntEnb = True Then
                ' Writes the whole-number position into the up-down; the ValueChanged this raises
                ' writes the same value back.
                NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value = New Decimal(TrckBr_Cnfg_LosSgnlDly_Mpu.Value)

            End If
        End Sub

        ' *****************************************************************************************************************************
        '     NumUpDwn_Cnfg_CrnkThtCnt_Mpu_ValueChanged  ( Update the trackbar value from the numeric up and down user changes ) 
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_CrnkThtCnt_Mpu_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CrnkThtCnt_Mpu.ValueChanged
            If MBVariable.AllEvntEnb = True Then
                ' One-to-one sync of the NumUpDwn_Cnfg_CrnkThtCnt_Mpu pair, with no scaling.
                TrckBr_Cnfg_CrnkThtCnt_Mpu.Value = Convert.ToInt32(NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value)

            End If
        End Sub


        ' *****************************************************************************************************************************
        '    TrckBr_Cnfg_CrnkThtCnt_Mpu_Scroll  ( Update the numeric up and down value from the trackbar user changes )  
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_CrnkThtCnt_Mpu_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_CrnkThtCnt_Mpu.Scroll
            If MBVariable.AllEvntEnb = True Then
                ' Position goes straight into the up-down; the round trip through ValueChanged
                ' ends because setting Value in code raises no Scroll.
                NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value = New Decimal(TrckBr_Cnfg_CrnkThtCnt_Mpu.Value)

            End If
        End Sub


        ' *****************************************************************************************************************************
        '   NumUpDwn_Cnfg_BatLim_ValueChanged  ( Update the trackbar value from the numeric up and down user changes )  
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_BatLim_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnHVLim_Bat.ValueChanged, NumUpDwn_Cnfg_WrnHVLim_Bat.ValueChanged, NumUpDwn_Cnfg_ShtDwnLVLim_Bat.ValueChanged, NumUpDwn_Cnfg_WrnLVLim_Bat.ValueChanged
            ' One handler serves the four battery voltage limits and keeps them in the order low
            ' shutdown, low warning, high warning, high shutdown. When a limit meets or passes a
            ' neighbour, that neighbour is pushed past it in steps of 0.1, 0.2 and 0.3 by
            ' distance.
            If MBVariable.AllEvntEnb = True Then
                Dim NumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
                ' BatLimitValue holds the value just entered, in volts as shown by the up-down;
                ' all comparisons below use Doubles.
                Dim BatLimitValue As Double = Convert.ToDouble(NumUpDwn.Value)

                ' Branch chosen by control Name; a renamed control matches no Case and then gets
                ' neither trackbar sync nor ordering.
                Select Case NumUpDwn.Name
                    Case "NumUpDwn_Cnfg_ShtDwnLVLim_Bat"
                        ' Tenths scaling: 11.8 becomes 118.
                        TrckBr_Cnfg_ShtDwnLVLim_Bat.Value = CInt(BatLimitValue * 10)
                        ' The low shutdown limit must stay below all three others. Each check
                        ' reads the neighbour's current value, so it sees any change made by a
                        ' nested handler run started by an earlier assignment.
                        If BatLimitValue >= Convert.ToDouble(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then
                            ' New Decimal(Double) keeps 15 significant digits, so 12.0 plus 0.1
                            ' becomes 12.1 exactly. Assigning raises WrnLV's ValueChanged, which
                            ' runs this handler again for that control and may push the limits
                            ' above it. Example: from 11.5, 13.8, 15.0 with low shutdown set to
                            ' 14.0, low warning becomes 14.1, and its nested run lifts high
                            ' warning to 14.2.
                            NumUpDwn_Cnfg_WrnLVLim_Bat.Value = New Decimal(BatLimitValue + 0.1R)
                        End If
                        ' In that example this check then sees high warning already at 14.2, so
                        ' the 0.2 step here is skipped, giving 14.0, 14.1, 14.2, 15.0.
                        If BatLimitValue >= Convert.ToDouble(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then
                            ' Two steps above the new value keeps room for low warning between
                            ' them.
                            NumUpDwn_Cnfg_WrnHVLim_Bat.Value = New Decimal(BatLimitValue + 0.2R)
                        End If
                        If BatLimitValue >= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then
                            ' Three steps up so that both warning limits can fit in between. The
                            ' pushed value must stay within this up-down's Maximum, or the setter
                            ' throws.
                            NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = New Decimal(BatLimitValue + 0.3R)
                        End If
                    ' Low warning sits between low shutdown below and the two high limits above,
                    ' so it checks both directions.
                    Case "NumUpDwn_Cnfg_WrnLVLim_Bat"
                        ' Tenths scaling for the low warning trackbar.
                        TrckBr_Cnfg_WrnLVLim_Bat.Value = CInt(BatLimitValue * 10)
                        If BatLimitValue >= Convert.ToDouble(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then
                            ' Lifts high warning just above the new low warning; the nested
                            ' ValueChanged then checks high shutdown from there.
                            NumUpDwn_Cnfg_WrnHVLim_Bat.Value = New Decimal(BatLimitValue + 0.1R)
                        End If
                        If BatLimitValue >= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then
                            ' Two steps up leaves room for high warning in between.
                            NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = New Decimal(BatLimitValue + 0.2R)
                        End If
                        ' The lower neighbour is compared with <=, so an equal value also pushes
                        ' it down.
                        If BatLimitValue <= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then
                            ' 12.0 minus 0.1 gives 11.9 after the 15-digit rounding of New
                            ' Decimal(Double). A result below the up-down's Minimum throws.
                            NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = New Decimal(BatLimitValue - 0.1R)
                        End If
                    ' High warning stays above both low limits and below high shutdown.
                    Case "NumUpDwn_Cnfg_WrnHVLim_Bat"
                        ' Tenths scaling for the high warning trackbar.
                        TrckBr_Cnfg_WrnHVLim_Bat.Value = CInt(BatLimitValue * 10)
                        If BatLimitValue >= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then
                            ' High shutdown is pushed one step above the new high warning.
                            NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = New Decimal(BatLimitValue + 0.1R)
                        End If
                        If BatLimitValue <= Convert.ToDouble(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then
                            ' Low warning is pushed one step below; its own ValueChanged then
                            ' checks low shutdown beneath it.
                            NumUpDwn_Cnfg_WrnLVLim_Bat.Value = New Decimal(BatLimitValue - 0.1R)
                        End If
                        If BatLimitValue <= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then
                            ' Two steps down, so that a pushed low warning still fits above low
                            ' shutdown.
                            NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = New Decimal(BatLimitValue - 0.2R)
                        End If
                    ' High shutdown is the top limit, so all three others are checked from above
                    ' and pushed down.
                    Case "NumUpDwn_Cnfg_ShtDwnHVLim_Bat"
                        ' Tenths scaling for the high shutdown trackbar.
                        TrckBr_Cnfg_ShtDwnHVLim_Bat.Value = CInt(BatLimitValue * 10)
                        If BatLimitValue <= Convert.ToDouble(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then
                            ' Example: high shutdown set to 13.0 with high warning at 13.5 moves
                            ' high warning to 12.9.
                            NumUpDwn_Cnfg_WrnHVLim_Bat.Value = New Decimal(BatLimitValue - 0.1R)
                        End If
                        If BatLimitValue <= Convert.ToDouble(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then
                            ' Two steps below the new top, leaving room for high warning in
                            ' between.
                            NumUpDwn_Cnfg_WrnLVLim_Bat.Value = New Decimal(BatLimitValue - 0.2R)
                        End If
                        If BatLimitValue <= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then
                            ' Three steps below, so low shutdown sits under both warning limits.
                            NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = New Decimal(BatLimitValue - 0.3R)
                        End If
                End Select

            End If
        End Sub


        ' *****************************************************************************************************************************
        '   TrckBr_Cnfg_BatLim_Scroll  ( Update the numeric up and down value from the trackbar user changes ) 
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_BatLim_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnHVLim_Bat.Scroll, TrckBr_Cnfg_WrnHVLim_Bat.Scroll, TrckBr_Cnfg_ShtDwnLVLim_Bat.Scroll, TrckBr_Cnfg_WrnLVLim_Bat.Scroll
            ' Scrolls only write the matching up-down; the ordering of the battery limits happens
            ' in that up-down's ValueChanged, which the assignment raises when the value changes.
            If MBVariable.AllEvntEnb = True Then
                Dim TrkBr As TrackBar = DirectCast(sender, TrackBar)
                ' Widened to Double so dividing by 10 keeps tenths: 118 gives 11.8.
                Dim TrkBrVal As Double = TrkBr.Value

                ' Dispatch by trackbar Name; an unmatched name leaves every control unchanged.
                Select Case TrkBr.Name
                    Case "TrckBr_Cnfg_ShtDwnLVLim_Bat"
                        ' New Decimal(Double) rounds to 15 significant digits, so 118 / 10 gives
                        ' 11.8 in the up-down.
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = New Decimal(TrkBrVal / 10)
                    Case "TrckBr_Cnfg_WrnLVLim_Bat"
                        ' Low warning from tenths: 120 gives 12.0.
                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = New Decimal(TrkBrVal / 10)
                    Case "TrckBr_Cnfg_WrnHVLim_Bat"
                        ' High warning from tenths, with pushing of neighbours left to
                        ' ValueChanged.
                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = New Decimal(TrkBrVal / 10)
                    Case "TrckBr_Cnfg_ShtDwnHVLim_Bat"
                        ' High shutdown from tenths; a push from ValueChanged may then move the
                        ' trackbars of the other limits too.
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = New Decimal(TrkBrVal / 10)
                End Select
            End If
        End Sub


        ' *****************************************************************************************************************************
        '  NumUpDwn_Cnfg_VFlTmr_Bat_ValueChanged  ( Low Battery Fail time set by user )
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_VFlTmr_Bat_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlTmr_Bat.ValueChanged
            If MBVariable.AllEvntEnb = True Then
                ' One-to-one sync of the NumUpDwn_Cnfg_VFlTmr_Bat pair.
                TrckBr_Cnfg_VFlTmr_Bat.Value = Convert.ToInt32(NumUpDwn_Cnfg_VFlTmr_Bat.Value)
                ' Copies the value to NumUpDwn_Cnfg_BatVltFail_Tmr, which must accept the same
                ' range.
                NumUpDwn_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
            End If
        End Sub


        ' *****************************************************************************************************************************
        '   TrckBr_Cnfg_VFlTmr_Bat_Scroll  ( Low Battery Fail time set by user )
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_VFlTmr_Bat_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_VFlTmr_Bat.Scroll
            If MBVariable.AllEvntEnb = True Then
                ' The ValueChanged this raises also writes NumUpDwn_Cnfg_BatVltFail_Tmr.
                NumUpDwn_Cnfg_VFlTmr_Bat.Value = New Decimal(TrckBr_Cnfg_VFlTmr_Bat.Value)
                ' Direct copy to the mirror for the case where the up-down value did not change.
                NumUpDwn_Cnfg_BatVltFail_Tmr.Value = New Decimal(TrckBr_Cnfg_VFlTmr_Bat.Value)
            End If

        End Sub

        ' *****************************************************************************************************************************
        '  NumUpDwn_Cnfg_ChrgFl_ValueChanged  ( Update the trackbar value from the numeric up and down user changes )
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_ChrgFl_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlWrn_Chrg.ValueChanged, NumUpDwn_Cnfg_VFlShtDwn_Chrg.ValueChanged
            ' Serves the two charge limits and keeps the shutdown value below the warning value,
            ' pushing the other one by 0.1 when they meet or cross.
            If MBVariable.AllEvntEnb = True Then
                Dim NumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
                ' The entered value as a Double, compared and stepped in tenths below.
                Dim BatLimitValue As Double = Convert.ToDouble(NumUpDwn.Value)

                ' Branch chosen by Name; any other name does nothing.
                Select Case NumUpDwn.Name
                    Case "NumUpDwn_Cnfg_VFlShtDwn_Chrg"
                        ' Tenths scaling: 9.5 becomes 95.
                        TrckBr_Cnfg_VFlShtDwn_Chrg.Value = CInt(BatLimitValue * 10)
                        ' An equal value also counts as a crossing because of >=. Example:
                        ' shutdown raised to 10.0 with warning at 10.0 moves warning to 10.1.
                        If BatLimitValue >= Convert.ToDouble(NumUpDwn_Cnfg_VFlWrn_Chrg.Value) Then
                            NumUpDwn_Cnfg_VFlWrn_Chrg.Value = New Decimal(BatLimitValue + 0.1R)
                        End If
                    Case "NumUpDwn_Cnfg_VFlWrn_Chrg"
                        ' Tenths scaling for the warning trackbar.
                        TrckBr_Cnfg_VFlWrn_Chrg.Value = CInt(BatLimitValue * 10)
                        ' Example: warning lowered to 9.0 with shutdown at 9.2 moves shutdown to
                        ' 8.9, which must lie within that up-down's Minimum.
                        If BatLimitValue <= Convert.ToDouble(NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value) Then
                            NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = New Decimal(BatLimitValue - 0.1R)
                        End If
                End Select
            End If
        End Sub

        ' *****************************************************************************************************************************
        '  TrckBr_Cnfg_ChrgFl_Scroll   ( Update the numeric up and down value from the trackbar user changes ) 
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_ChrgFl_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_VFlWrn_Chrg.Scroll, TrckBr_Cnfg_VFlShtDwn_Chrg.Scroll
            ' Scrolls of the two charge trackbars only write the up-down; its ValueChanged applies
            ' the ordering above.
            If MBVariable.AllEvntEnb = True Then
                Dim TrkBr As TrackBar = DirectCast(sender, TrackBar)
                ' Widened to Double for the division by 10.
                Dim TrkBrVal As Double = TrkBr.Value

                ' Dispatch by trackbar Name.
                Select Case TrkBr.Name
                    Case "TrckBr_Cnfg_VFlShtDwn_Chrg"
                        ' 89 / 10 becomes 8.9 after the 15-digit rounding of New Decimal(Double).
                        NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = New Decimal(TrkBrVal / 10)
                    Case "TrckBr_Cnfg_VFlWrn_Chrg"
                        ' Warning limit from tenths; crossing the shutdown value triggers the push
                        ' in ValueChanged.
                        NumUpDwn_Cnfg_VFlWrn_Chrg.Value = New Decimal(TrkBrVal / 10)
                End Select
            End If

        End Sub

        ' *****************************************************************************************************************************
        '   NumUpDwn_Cnfg_VFlDly_Chrg_ValueChanged  ( Update the trackbar value from the numeric up and down user changes )  
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_VFlDly_Chrg_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlDly_Chrg.ValueChanged
            If MBVariable.AllEvntEnb = True Then
                ' One-to-one sync of the NumUpDwn_Cnfg_VFlDly_Chrg pair, rounding ties to even.
                TrckBr_Cnfg_VFlDly_Chrg.Value = Convert.ToInt32(NumUpDwn_Cnfg_VFlDly_Chrg.Value)
            End If
        End Sub

        ' *****************************************************************************************************************************
        '   TrckBr_Cnfg_VFlDly_Chrg_Scroll  ( Update the numeric up and down value from the trackbar user changes )  
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_VFlDly_Chrg_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_VFlDly_Chrg.Scroll
            If MBVariable.AllEvntEnb = True Then
                ' Whole-number position into the up-down; the echo back through ValueChanged
                ' raises no Scroll.
                NumUpDwn_Cnfg_VFlDly_Chrg.Value = New Decimal(TrckBr_Cnfg_VFlDly_Chrg.Value)
            End If

        End Sub


        ' *****************************************************************************************************************************
        '   NumUpDwn_Cnfg_Vlt_CrnkCt_ValueChanged  ( Update the trackbar and value from the numeric up and down user changes )   
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_Vlt_CrnkCt_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlt_CrnkCt.ValueChanged
            If MBVariable.AllEvntEnb = True Then
                ' One-to-one sync; this pair also refreshes other displayed values after the
                ' change.
                TrckBr_Cnfg_Vlt_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Vlt_CrnkCt.Value)

                ' Runs only after the trackbar has been set, so RfrshDisplydVal sees both controls
                ' already in step.
                RfrshDisplydVal()
            End If
        End Sub


        ' *****************************************************************************************************************************
        ' TrckBr_Cnfg_Vlt_CrnkCt_Scroll   (  Update the numeric up and down value from the trackbar user changes )  
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_Vlt_CrnkCt_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_Vlt_CrnkCt.Scroll
            If MBVariable.AllEvntEnb = True Then
                ' The ValueChanged raised here, when the value changes, calls RfrshDisplydVal too,
                ' so a scroll can refresh twice.
                NumUpDwn_Cnfg_Vlt_CrnkCt.Value = New Decimal(TrckBr_Cnfg_Vlt_CrnkCt.Value)

                ' Called even when the up-down value was unchanged and no ValueChanged ran.
                RfrshDisplydVal()
            End If
        End Sub

        ' *****************************************************************************************************************************
        '   NumUpDwn_Cnfg_Frq_CrnkCt_ValueChanged  ( Update the trackbar value from the numeric up and down user changes )  
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_Frq_CrnkCt_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Frq_CrnkCt.ValueChanged
            If MBVariable.AllEvntEnb = True Then
                ' One-to-one sync of the NumUpDwn_Cnfg_Frq_CrnkCt pair.
                TrckBr_Cnfg_Frq_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Frq_CrnkCt.Value)

            End If
        End Sub

        ' *****************************************************************************************************************************
        '   TrckBr_Cnfg_Frq_CrnkCt_Scroll   ( Update the numeric up and down value from the trackbar user changes ) 
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_Frq_CrnkCt_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_Frq_CrnkCt.Scroll
            If MBVariable.AllEvntEnb = True Then
                ' Position into the up-down; the echo back sets the same trackbar value.
                NumUpDwn_Cnfg_Frq_CrnkCt.Value = New Decimal(TrckBr_Cnfg_Frq_CrnkCt.Value)

            End If
        End Sub


        ' *****************************************************************************************************************************
        '   NumUpDwn_Cnfg_Rpm_CrnkCt_ValueChanged  ( Update the trackbar value from the numeric up and down user changes ) 
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_Rpm_CrnkCt_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm_CrnkCt.ValueChanged
            If MBVariable.AllEvntEnb = True Then
                ' One-to-one sync of the NumUpDwn_Cnfg_Rpm_CrnkCt pair.
                TrckBr_Cnfg_Rpm_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Rpm_CrnkCt.Value)

            End If
        End Sub


        ' *****************************************************************************************************************************
        '   TrckBr_Cnfg_Rpm_CrnkCt_Scroll  ( Update the numeric up and down value from the trackbar user changes ) 
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_Rpm_CrnkCt_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_Rpm_CrnkCt.Scroll
            If MBVariable.AllEvntEnb = True Then
                ' Writes the position into the up-down; its Minimum and Maximum must cover the
                ' trackbar range.
                NumUpDwn_Cnfg_Rpm_CrnkCt.Value = New Decimal(TrckBr_Cnfg_Rpm_CrnkCt.Value)

            End If
        End Sub

        ' *****************************************************************************************************************************
        '  NumUpDwn_Cnfg_ChrgVlt_CrnkCt_ValueChanged  ( Update the trackbar value from the numeric up and down user changes ) 
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_ChrgVlt_CrnkCt_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_ChrgVlt_CrnkCt.ValueChanged
            If MBVariable.AllEvntEnb = True Then
                ' Tenths scaling: 13.5 becomes 135.
                TrckBr_Cnfg_ChrgVlt_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10)

            End If
        End Sub


        ' *****************************************************************************************************************************
        '   TrckBr_Cnfg_ChrgVlt_CrnkCt_Scroll  ( Update the numeric up and down value from the trackbar user changes )   
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_ChrgVlt_CrnkCt_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_ChrgVlt_CrnkCt.Scroll
            If MBVariable.AllEvntEnb = True Then
                ' Exact Decimal division: 135 gives 13.5.
                NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value = CDec(TrckBr_Cnfg_ChrgVlt_CrnkCt.Value) / 10
            End If
        End Sub


        ' *****************************************************************************************************************************
        '   NumUpDwn_Cnfg_Tmr_Crnk_ValueChanged  ( Update the trackbar value from the numeric up and down user changes )  
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_Tmr_Crnk_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Tmr_Crnk.ValueChanged
            If MBVariable.AllEvntEnb = True Then
                ' One-to-one sync of the NumUpDwn_Cnfg_Tmr_Crnk pair.
                TrckBr_Cnfg_Tmr_Crnk.Value = Convert.ToInt32(NumUpDwn_Cnfg_Tmr_Crnk.Value)
                ' Copies the value into NumUpDwn_Cnfg_Crnk_Tmr so both up-downs carry one setting.
                NumUpDwn_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value
            End If
        End Sub


        ' *****************************************************************************************************************************
        '   TrckBr_Cnfg_Tmr_Crnk_Scroll  ( Update the numeric up and down value from the trackbar user changes ) 
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_Tmr_Crnk_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_Tmr_Crnk.Scroll
            If MBVariable.AllEvntEnb = True Then
                ' The ValueChanged raised here also copies into NumUpDwn_Cnfg_Crnk_Tmr.
                NumUpDwn_Cnfg_Tmr_Crnk.Value = New Decimal(TrckBr_Cnfg_Tmr_Crnk.Value)
                ' Direct copy, so the mirror is right even without a ValueChanged.
                NumUpDwn_Cnfg_Crnk_Tmr.Value = New Decimal(TrckBr_Cnfg_Tmr_Crnk.Value)
            End If
        End Sub

        ' *****************************************************************************************************************************
        '  NumUpDwn_Cnfg_RestTmr_Crnk_ValueChanged  ( Update the trackbar value from the numeric up and down user changes )
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_RestTmr_Crnk_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_RestTmr_Crnk.ValueChanged
            If MBVariable.AllEvntEnb = True Then
                ' One-to-one sync of the NumUpDwn_Cnfg_RestTmr_Crnk pair.
                TrckBr_Cnfg_RestTmr_Crnk.Value = Convert.ToInt32(NumUpDwn_Cnfg_RestTmr_Crnk.Value)
                ' Copies the value to NumUpDwn_Cnfg_WtSqCrnk_Tmr, which must accept the same
                ' range.
                NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value

            End If
        End Sub


        ' *****************************************************************************************************************************
        '   TrckBr_Cnfg_RestTmr_Crnk_Scroll  ( Update the numeric up and down value from the trackbar user changes ) 
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_RestTmr_Crnk_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_RestTmr_Crnk.Scroll
            If MBVariable.AllEvntEnb = True Then

                ' Raises ValueChanged when the value changes, which repeats the mirror copy and
                ' writes the trackbar back.
                NumUpDwn_Cnfg_RestTmr_Crnk.Value = New Decimal(TrckBr_Cnfg_RestTmr_Crnk.Value)
                ' Direct mirror copy for the case where no ValueChanged was raised.
                NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = New Decimal(TrckBr_Cnfg_RestTmr_Crnk.Value)
            End If
        End Sub


        ' *****************************************************************************************************************************
        '   NumUpDwn_Cnfg_DlyOilPrs_CrnkC_ValueChanged  (  Update the trackbar value from the numeric up and down user changes  )
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_DlyOilPrs_CrnkC_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_DlyOilPrs_CrnkC.ValueChanged
            If MBVariable.AllEvntEnb = True Then
                ' One-to-one sync of the NumUpDwn_Cnfg_DlyOilPrs_CrnkC pair.
                TrckBr_Cnfg_DlyOilPrs_CrnkC.Value = Convert.ToInt32(NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value)

            End If
        End Sub


        ' *****************************************************************************************************************************
        '    TrckBr_Cnfg_DlyOilPrs_CrnkC_Scroll  (   Update the numeric up and down value from the trackbar user changes ) 
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_DlyOilPrs_CrnkC_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_DlyOilPrs_CrnkC.Scroll
            If MBVariable.AllEvntEnb = True Then
                ' Position into the up-down; the echo back through ValueChanged ends the round
                ' trip.
                NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value = New Decimal(TrckBr_Cnfg_DlyOilPrs_CrnkC.Value)
            End If
        End Sub

        ' *****************************************************************************************************************************
        '  NumUpDwn_Cnfg_PmpLim_ValueChanged    (  Update the trackbar value from the numeric up and down user changes )  
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_PmpLim_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_HLim_Pmp.ValueChanged, NumUpDwn_Cnfg_LLim_Pmp.ValueChanged
            ' Keeps the low pump limit below the high one, pushing the other by 1.0 when they meet
            ' or cross. These values are not scaled.
            If MBVariable.AllEvntEnb = True Then
                Dim NumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
                ' Entered value as a Double for the comparisons below.
                Dim CbntPumpLimit As Double = Convert.ToDouble(NumUpDwn.Value)

                ' Branch chosen by Name; an unmatched control is ignored.
                Select Case NumUpDwn.Name
                    Case "NumUpDwn_Cnfg_LLim_Pmp"
                        ' CInt rounds ties to even, so 12.5 goes to 12 on the trackbar if the
                        ' up-down allows fractions.
                        TrckBr_Cnfg_LLim_Pmp.Value = CInt(CbntPumpLimit)
                        ' Example: low set to 40 with high at 40 moves high to 41; its
                        ' ValueChanged then checks low again and finds 40 below 41, so the push
                        ' stops.
                        If CbntPumpLimit >= Convert.ToDouble(NumUpDwn_Cnfg_HLim_Pmp.Value) Then
                            NumUpDwn_Cnfg_HLim_Pmp.Value = New Decimal(CbntPumpLimit + 1.0R)
                        End If
                    Case "NumUpDwn_Cnfg_HLim_Pmp"
                        ' Same unscaled sync for the high limit trackbar.
                        TrckBr_Cnfg_HLim_Pmp.Value = CInt(CbntPumpLimit)
                        ' Example: high set to 30 with low at 35 moves low to 29, which must lie
                        ' within that up-down's Minimum.
                        If CbntPumpLimit <= Convert.ToDouble(NumUpDwn_Cnfg_LLim_Pmp.Value) Then
                            NumUpDwn_Cnfg_LLim_Pmp.Value = New Decimal(CbntPumpLimit - 1.0R)
                        End If
                End Select
            End If
        End Sub


        ' *****************************************************************************************************************************
        '     TrckBr_Cnfg_PmpLim_Scroll    (  Update the numeric up and down value from the trackbar user changes  ) 
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_PmpLim_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_HLim_Pmp.Scroll, TrckBr_Cnfg_LLim_Pmp.Scroll
            ' Scrolls of the two pump trackbars only write the up-down; the crossing rule runs in
            ' its ValueChanged.
            If MBVariable.AllEvntEnb = True Then
                Dim TrkBr As TrackBar = DirectCast(sender, TrackBar)
                ' Position copied as a Double and used without scaling.
                Dim Cbntpmplvl As Double = TrkBr.Value

                ' Dispatch by trackbar Name.
                Select Case TrkBr.Name
                    Case "TrckBr_Cnfg_LLim_Pmp"
                        ' Whole-number position straight into the low limit up-down.
                        NumUpDwn_Cnfg_LLim_Pmp.Value = New Decimal(Cbntpmplvl)
                    Case "TrckBr_Cnfg_HLim_Pmp"
                        ' A high value at or below the low limit pushes the low limit down through
                        ' ValueChanged.
                        NumUpDwn_Cnfg_HLim_Pmp.Value = New Decimal(Cbntpmplvl)
                End Select
            End If
        End Sub

        ' *****************************************************************************************************************************
        '  NumUpDwn_Cnfg_Vlm_Tnk_ValueChanged     ( Update the trackbar value  from the numeric up and down user changes   )
        ' *****************************************************************************************************************************
        Private Sub NumUpDwn_Cnfg_Vlm_Tnk_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlm_Tnk.ValueChanged
            If MBVariable.AllEvntEnb = True Then
                ' One-to-one sync of the NumUpDwn_Cnfg_Vlm_Tnk pair; both controls must share one
                ' range or the setter throws.
                TrckBr_Cnfg_Vlm_Tnk.Value = Convert.ToInt32(NumUpDwn_Cnfg_Vlm_Tnk.Value)

            End If
        End Sub


        ' *****************************************************************************************************************************
        '   TrckBr_Cnfg_Vlm_Tnk_Scroll         ( Update the numeric up and down value from the trackbar user changes ) 
        ' *****************************************************************************************************************************
        Private Sub TrckBr_Cnfg_Vlm_Tnk_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_Vlm_Tnk.Scroll
            If MBVariable.AllEvntEnb = True Then
                ' Position into the up-down; the ValueChanged this raises writes the same number
                ' back to the trackbar without raising Scroll.
                NumUpDwn_Cnfg_Vlm_Tnk.Value = New Decimal(TrckBr_Cnfg_Vlm_Tnk.Value)

            End If
        End Sub

    End Class ' End of Form
End Namespace ' End of NameSpace
