' Keeps pairs of numeric spin boxes and track bars showing the same setting, so moving either
' control updates the other. Each pair has one handler per direction: a track bar's Scroll
' handler, or for some pairs its ValueChanged handler, copies into the spin box, and the spin
' box's ValueChanged handler copies back through Convert.ToInt32. The FlshRlyOn, FlshRlyOff,
' ElcCurTrns, CrnkThtCnt_Mpu and LLim_Pmp bars hold the spin value divided by 5, and the NormRange
' bars hold it times 10. Outside the electrical section, each handler acts only while the shared
' form field AllEvntEnb is True. Both controls throw when given a value outside their Minimum to
' Maximum range, so each pair's ranges must agree after scaling.
Imports System
Imports System.IO.Ports
Imports System.Convert
Imports System.Windows.Forms
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits Form

    '
    ' Electrical Configuration
    '
    Private Sub NumUpDwn_Cnfg_Elc_VoltUnbAlrm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_VoltUnbAlrm.ValueChanged
        ' Setting TrackBar.Value from code raises ValueChanged but not Scroll, so this copy never
        ' re-enters a Scroll handler. Convert.ToInt32 rounds the Decimal to the nearest integer,
        ' and an exact half goes to the even neighbour, so 7.5 becomes 8 and 6.5 becomes 6.
        TrckBr_Cnfg_Elc_VoltUnbAlrm.Value = Convert.ToInt32(NumUpDwn_Cnfg_Elc_VoltUnbAlrm.Value)
    End Sub
    ''' <summary>
    ''' Scroll fires only when the user moves the bar. The spin box assignment raises its
    ''' ValueChanged, whose handler writes the same integer back to the bar; that changes nothing,
    ''' so the round trip stops there.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Elc_VoltUnbDur_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_VoltUnbDur.Scroll
        NumUpDwn_Cnfg_Elc_VoltUnbDur.Value = TrckBr_Cnfg_Elc_VoltUnbDur.Value
    End Sub
    Private Sub NumUpDwn_Cnfg_Elc_VoltUnbDur_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_VoltUnbDur.ValueChanged
        ' The bar setter throws ArgumentOutOfRangeException for a spin value beyond the bar's
        ' Minimum or Maximum, so the two ranges must be changed together.
        TrckBr_Cnfg_Elc_VoltUnbDur.Value = Convert.ToInt32(NumUpDwn_Cnfg_Elc_VoltUnbDur.Value)
    End Sub
    Private Sub TrckBr_Cnfg_Elc_CurrUnbAlrm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_CurrUnbAlrm.Scroll
        ' The handlers in this electrical section have no AllEvntEnb check, so they sync whenever
        ' either control changes, including when code loads a value into the spin box.
        NumUpDwn_Cnfg_Elc_CurrUnbAlrm.Value = TrckBr_Cnfg_Elc_CurrUnbAlrm.Value
    End Sub
    Private Sub NumUpDwn_Cnfg_Elc_CurrUnbAlrm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_CurrUnbAlrm.ValueChanged
        ' A spin value of 3.4 puts the bar at 3, but the spin box keeps 3.4 because the bar's own
        ' sync runs on Scroll and not on ValueChanged.
        TrckBr_Cnfg_Elc_CurrUnbAlrm.Value = Convert.ToInt32(NumUpDwn_Cnfg_Elc_CurrUnbAlrm.Value)
    End Sub
    Private Sub TrckBr_Cnfg_Elc_CurrUnbDur_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_CurrUnbDur.Scroll
        ' The bar's integer becomes the spin box's Decimal Value without any scaling.
        NumUpDwn_Cnfg_Elc_CurrUnbDur.Value = TrckBr_Cnfg_Elc_CurrUnbDur.Value
    End Sub
    Private Sub NumUpDwn_Cnfg_Elc_CurrUnbDur_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_CurrUnbDur.ValueChanged
        ' With a plain Convert.ToInt32 and no scale factor, the bar and the spin box share the
        ' same units.
        TrckBr_Cnfg_Elc_CurrUnbDur.Value = Convert.ToInt32(NumUpDwn_Cnfg_Elc_CurrUnbDur.Value)
    End Sub
    Private Sub TrckBr_Cnfg_Elc_MinVolt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_MinVolt.Scroll
        ' If the bar's range reaches past the spin box's range, this assignment throws while the
        ' user is dragging.
        NumUpDwn_Cnfg_Elc_MinVolt.Value = TrckBr_Cnfg_Elc_MinVolt.Value
    End Sub
    Private Sub NumUpDwn_Cnfg_Elc_MinVolt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_MinVolt.ValueChanged
        ' When code sets the spin box, this handler keeps the bar in step; when code sets the bar
        ' directly, no handler updates the spin box.
        TrckBr_Cnfg_Elc_MinVolt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Elc_MinVolt.Value)
    End Sub
    Private Sub TrckBr_Cnfg_Elc_MinCurr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_MinCurr.Scroll
        NumUpDwn_Cnfg_Elc_MinCurr.Value = TrckBr_Cnfg_Elc_MinCurr.Value
    End Sub
    Private Sub NumUpDwn_Cnfg_Elc_MinCurr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_MinCurr.ValueChanged
        ' Rounding happens only in this direction, because the bar can hold integers only.
        TrckBr_Cnfg_Elc_MinCurr.Value = Convert.ToInt32(NumUpDwn_Cnfg_Elc_MinCurr.Value)
    End Sub
    Private Sub TrckBr_Cnfg_Elc_OutVoltLowAlrm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_OutVoltLowAlrm.Scroll
        NumUpDwn_Cnfg_Elc_OutVoltLowAlrm.Value = TrckBr_Cnfg_Elc_OutVoltLowAlrm.Value
    End Sub
    Private Sub NumUpDwn_Cnfg_Elc_OutVoltLowAlrm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_OutVoltLowAlrm.ValueChanged
        ' The low and high alarm pairs are independent here: nothing in these handlers keeps a low
        ' value below its high partner.
        TrckBr_Cnfg_Elc_OutVoltLowAlrm.Value = Convert.ToInt32(NumUpDwn_Cnfg_Elc_OutVoltLowAlrm.Value)
    End Sub
    Private Sub TrckBr_Cnfg_Elc_OutVoltHighAlrm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_OutVoltHighAlrm.Scroll
        NumUpDwn_Cnfg_Elc_OutVoltHighAlrm.Value = TrckBr_Cnfg_Elc_OutVoltHighAlrm.Value
    End Sub
    Private Sub NumUpDwn_Cnfg_Elc_OutVoltHighAlrm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_OutVoltHighAlrm.ValueChanged
        ' It copies the high alarm value the same way as its low partner, with no check against
        ' the low value.
        TrckBr_Cnfg_Elc_OutVoltHighAlrm.Value = Convert.ToInt32(NumUpDwn_Cnfg_Elc_OutVoltHighAlrm.Value)
    End Sub
    Private Sub TrckBr_Cnfg_Elc_OutVoltAlrmTime_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_OutVoltAlrmTime.Scroll
        ' The bar TrckBr_Cnfg_Elc_OutVoltAlrmTime pairs with the spin box
        ' NumUpDwn_Cnfg_Elc_OutAlrmTime, so a rename must touch both names in both handlers.
        NumUpDwn_Cnfg_Elc_OutAlrmTime.Value = TrckBr_Cnfg_Elc_OutVoltAlrmTime.Value
    End Sub
    Private Sub NumUpDwn_Cnfg_Elc_OutAlrmTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_OutAlrmTime.ValueChanged
        ' It writes back to TrckBr_Cnfg_Elc_OutVoltAlrmTime, which is the partner of the Scroll
        ' handler above.
        TrckBr_Cnfg_Elc_OutVoltAlrmTime.Value = Convert.ToInt32(NumUpDwn_Cnfg_Elc_OutAlrmTime.Value)
    End Sub
    Private Sub TrckBr_Cnfg_Elc_OutVoltLowAlrm1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_OutVoltLowAlrm1.Scroll
        NumUpDwn_Cnfg_Elc_OutVoltLowAlrm1.Value = TrckBr_Cnfg_Elc_OutVoltLowAlrm1.Value
    End Sub
    Private Sub NumUpDwn_Cnfg_Elc_OutVoltLowAlrm1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_OutVoltLowAlrm1.ValueChanged
        ' The pairs numbered 1 and 2 repeat the unnumbered alarm pairs, each on its own pair of
        ' controls.
        TrckBr_Cnfg_Elc_OutVoltLowAlrm1.Value = Convert.ToInt32(NumUpDwn_Cnfg_Elc_OutVoltLowAlrm1.Value)
    End Sub
    Private Sub TrckBr_Cnfg_Elc_OutVoltHighAlrm1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_OutVoltHighAlrm1.Scroll
        NumUpDwn_Cnfg_Elc_OutVoltHighAlrm1.Value = TrckBr_Cnfg_Elc_OutVoltHighAlrm1.Value
    End Sub
    Private Sub NumUpDwn_Cnfg_Elc_OutVoltHighAlrm1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_OutVoltHighAlrm1.ValueChanged
        ' It follows the same rounding rule as the other electrical pairs: 99.5 becomes bar
        ' position 100.
        TrckBr_Cnfg_Elc_OutVoltHighAlrm1.Value = Convert.ToInt32(NumUpDwn_Cnfg_Elc_OutVoltHighAlrm1.Value)
    End Sub
    Private Sub TrckBr_Cnfg_Elc_OutVoltLowAlrm2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_OutVoltLowAlrm2.Scroll
        NumUpDwn_Cnfg_Elc_OutVoltLowAlrm2.Value = TrckBr_Cnfg_Elc_OutVoltLowAlrm2.Value
    End Sub
    Private Sub NumUpDwn_Cnfg_Elc_OutVoltLowAlrm2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_OutVoltLowAlrm2.ValueChanged
        ' Only this handler and the Scroll handler above touch this pair, so its sync depends on
        ' neither shared state nor call order.
        TrckBr_Cnfg_Elc_OutVoltLowAlrm2.Value = Convert.ToInt32(NumUpDwn_Cnfg_Elc_OutVoltLowAlrm2.Value)
    End Sub
    Private Sub TrckBr_Cnfg_Elc_OutVoltHighAlrm2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Elc_OutVoltHighAlrm2.Scroll
        NumUpDwn_Cnfg_Elc_OutVoltHighAlrm2.Value = TrckBr_Cnfg_Elc_OutVoltHighAlrm2.Value
    End Sub
    Private Sub NumUpDwn_Cnfg_Elc_OutVoltHighAlrm2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Elc_OutVoltHighAlrm2.ValueChanged
        ' It is the last numbered alarm pair; its range rule matches the others.
        TrckBr_Cnfg_Elc_OutVoltHighAlrm2.Value = Convert.ToInt32(NumUpDwn_Cnfg_Elc_OutVoltHighAlrm2.Value)
    End Sub
    Private Sub NumUpDwn_Elc_AlrmMuteTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Elc_AlrmMuteTime.ValueChanged
        ' This pair's names have no Cnfg part, and the spin handler comes before the Scroll
        ' handler; the order in the file has no effect.
        TrckBr_Elc_AlrmMuteTime.Value = Convert.ToInt32(NumUpDwn_Elc_AlrmMuteTime.Value)
    End Sub
    Private Sub TrckBr_Elc_AlrmMuteTime_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Elc_AlrmMuteTime.Scroll
        ' Like every electrical pair, this one runs whatever the state of AllEvntEnb.
        NumUpDwn_Elc_AlrmMuteTime.Value = TrckBr_Elc_AlrmMuteTime.Value
    End Sub
    '
    ' Configuration
    '
    Private Sub NumUpDwn_Cnfg_LcdCntrst_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LcdCntrst.ValueChanged
        ' If AllEvntEnb is not True, a spin change leaves the bar where it was. Code that fills
        ' these controls with the flag cleared must set both controls itself.
        If AllEvntEnb = True Then : TrckBr_Cnfg_LcdCntrst.Value = Convert.ToInt32(NumUpDwn_Cnfg_LcdCntrst.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_LcdCntrst_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LcdCntrst.Scroll
        ' Both directions read the same flag, so clearing it stops this pair from syncing both
        ' ways at once.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_LcdCntrst.Value = TrckBr_Cnfg_LcdCntrst.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_BckLghOffTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BckLghOffTmr.ValueChanged
        ' The bar takes the spin value rounded to an integer, with no scaling.
        If AllEvntEnb = True Then : TrckBr_Cnfg_BckLghOffTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_BckLghOffTmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_BckLghOffTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BckLghOffTmr.Scroll
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_BckLghOffTmr.Value = TrckBr_Cnfg_BckLghOffTmr.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_RtcCoef_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RtcCoef.ValueChanged
        ' A fractional spin value is rounded for the bar, so 2.5 gives position 2 and 3.5 gives 4.
        If AllEvntEnb = True Then : TrckBr_Cnfg_RtcCoef.Value = Convert.ToInt32(NumUpDwn_Cnfg_RtcCoef.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_RtcCoef_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RtcCoef.Scroll
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_RtcCoef.Value = TrckBr_Cnfg_RtcCoef.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_FltHldOf_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FltHldOf.ValueChanged
        ' The bar change made here raises the bar's ValueChanged, which the next handler handles,
        ' so the spin box is set again to the bar's integer.
        If AllEvntEnb = True Then : TrckBr_Cnfg_FltHldOf.Value = Convert.ToInt32(NumUpDwn_Cnfg_FltHldOf.Value)
        End If
    End Sub
    ''' <summary>
    ''' Despite its Scroll name, this handler runs on ValueChanged, so it fires both for user drags
    ''' and for bar changes made from code. A spin value of 4.6 moving the bar from 4 to 5 comes
    ''' back as 5.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FltHldOf_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FltHldOf.ValueChanged
        ' The loop ends because the spin box then holds the bar's value, and its next ValueChanged
        ' writes an unchanged value to the bar.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_FltHldOf.Value = TrckBr_Cnfg_FltHldOf.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_AlrmRly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb = True Then : TrckBr_Cnfg_AlrmRly.Value = Convert.ToInt32(NumUpDwn_Cnfg_AlrmRly.Value)
        End If
    End Sub
    ''' <summary>
    ''' Like FltHldOf, it is wired to the bar's ValueChanged although it is named Scroll.
    ''' </summary>
    Private Sub TrckBr_Cnfg_AlrmRly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_AlrmRly.Value = TrckBr_Cnfg_AlrmRly.Value
        End If
    End Sub
    ''' <summary>
    ''' It has no Handles clause, so it runs only where it is attached with AddHandler.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ElcCurTrns_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' ClmpValue gets the current value, 5D and 0. Its result is stored straight back into
        ' Value, so it must lie within the spin box's range or the setter throws.
        NumUpDwn_Cnfg_ElcCurTrns.Value = ClmpValue(CType(NumUpDwn_Cnfg_ElcCurTrns.Value, Decimal), 5D, 0)
    End Sub
    Private Sub NumUpDwn_Cnfg_ElcCurTrns_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The bar counts steps of 5: a spin value of 35 gives 7, and 37 gives 7.4, which rounds to
        ' 7. CDec leaves the Decimal Value unchanged.
        TrckBr_Cnfg_ElcCurTrns.Value = Convert.ToInt32(CDec(NumUpDwn_Cnfg_ElcCurTrns.Value) / 5D)
    End Sub
    Private Sub TrckBr_Cnfg_ElcCurTrns_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Integer times 5D yields a Decimal, so bar position 7 gives the spin value 35. The spin
        ' box's Maximum must be at least five times the bar's Maximum.
        NumUpDwn_Cnfg_ElcCurTrns.Value = TrckBr_Cnfg_ElcCurTrns.Value * 5D
    End Sub
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.Leave
        ' Leave fires when focus leaves the spin box. If ClmpValue returns a different value, the
        ' assignment raises ValueChanged and the next handler moves the bar.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_FlshRlyOn.Value = ClmpValue(CType(NumUpDwn_Cnfg_FlshRlyOn.Value, Decimal), 5D, 0)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.ValueChanged
        ' Take the spin box going from 10 to 13: 13 / 5 = 2.6 rounds to 3. The bar moves from 2 to
        ' 3 and its ValueChanged handler sets the spin box to 15. Going from 10 to 12 gives 2.4,
        ' which rounds to 2; the bar does not change, so the spin box keeps 12.
        If AllEvntEnb = True Then : TrckBr_Cnfg_FlshRlyOn.Value = Convert.ToInt32(CDec(NumUpDwn_Cnfg_FlshRlyOn.Value) / 5D)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FlshRlyOn_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOn.ValueChanged
        ' It is wired to ValueChanged, so it also runs after the handler above moves the bar,
        ' multiplying the bar's position back by 5.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_FlshRlyOn.Value = TrckBr_Cnfg_FlshRlyOn.Value * 5D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.Leave
        ' It uses the same Leave step as FlshRlyOn, with the same arguments to ClmpValue.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_FlshRlyOff.Value = ClmpValue(CType(NumUpDwn_Cnfg_FlshRlyOff.Value, Decimal), 5D, 0)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.ValueChanged
        ' An exact half rounds to even here: 12.5 / 5 = 2.5 gives 2, and 17.5 / 5 = 3.5 gives 4.
        If AllEvntEnb = True Then : TrckBr_Cnfg_FlshRlyOff.Value = Convert.ToInt32(CDec(NumUpDwn_Cnfg_FlshRlyOff.Value) / 5D)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FlshRlyOff_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOff.ValueChanged
        ' Bar position 4 gives a spin value of 20. The spin ValueChanged that follows writes 4
        ' again, which ends the exchange.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_FlshRlyOff.Value = TrckBr_Cnfg_FlshRlyOff.Value * 5D
        End If
    End Sub
    ''' <summary>
    ''' It has no Handles clause. When attached, it maps the spin value to bar steps of 5, for
    ''' example 60 to 12.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CrnkThtCnt_Mpu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_CrnkThtCnt_Mpu.Value = Convert.ToInt32(CDec(NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value) / 5D)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_CrnkThtCnt_Mpu_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' It writes the bar position times 5 into the spin box: position 12 gives 60.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value = TrckBr_Cnfg_Eng_CrnkThtCnt_Mpu.Value * 5D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_LLim_Pmp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' It reads NumUpDwn_Cnfg_Eng_LLim_Pmp, divides it by 5 and rounds the result into
        ' TrckBr_Cnfg_Eng_LLim_Pmp. Like its partner, it has no Handles clause.
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_LLim_Pmp.Value = Convert.ToInt32(CDec(NumUpDwn_Cnfg_Eng_LLim_Pmp.Value) / 5D)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_LLim_Pmp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' It multiplies the LLim_Pmp bar position by 5 for the spin box, so position 0 gives 0.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_LLim_Pmp.Value = TrckBr_Cnfg_Eng_LLim_Pmp.Value * 5D
        End If
    End Sub
    '
    ' Rating Configuration
    '
    ' Regulation
    Private Sub TrckBr_Cnfg_Eng_PerReg_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_PerReg.Scroll
        ' The bar is wired to Scroll, so only user moves of the bar reach this handler.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_PerReg.Value = TrckBr_Cnfg_Eng_PerReg.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_PerReg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_PerReg.ValueChanged
        ' Spin and bar share units here; the bar takes the rounded spin value.
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_PerReg.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_PerReg.Value)
        End If
    End Sub
    ' Level 0 Voltage
    Private Sub TrckBr_Cnfg_Eng_L0_OutVolt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L0_OutVolt.Scroll
        ' Levels 0 to 3 each repeat the same group of pairs: output voltage, normal range high and
        ' low limits, speed control range high and low limits, and motor speed.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L0_OutVolt.Value = TrckBr_Cnfg_Eng_L0_OutVolt.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L0_OutVolt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L0_OutVolt.ValueChanged
        ' It stores the rounded spin value in the level 0 voltage bar.
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_L0_OutVolt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_L0_OutVolt.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_L0_NormRangeHighLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L0_NormRangeHighLim.Scroll
        ' The bar counts tenths. Integer divided by 10D is an exact Decimal, so position 47 gives
        ' 4.7.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L0_NormRangeHighLim.Value = TrckBr_Cnfg_Eng_L0_NormRangeHighLim.Value / 10D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L0_NormRangeHighLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L0_NormRangeHighLim.ValueChanged
        ' Take a spin value of 4.75: times 10 that is 47.5, which rounds to the even 48. This bar
        ' syncs on Scroll only, so the spin box keeps 4.75 while the bar shows 48.
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_L0_NormRangeHighLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_L0_NormRangeHighLim.Value * 10D)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_L0_NormRangeLowLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L0_NormRangeLowLim.Scroll
        ' The low limit uses the same tenths scale as the high limit: bar 30 gives 3.0. Nothing
        ' here keeps the low limit below the high one.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L0_NormRangeLowLim.Value = TrckBr_Cnfg_Eng_L0_NormRangeLowLim.Value / 10D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L0_NormRangeLowLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L0_NormRangeLowLim.ValueChanged
        ' The bar's range must be ten times the spin box's range, or this assignment throws.
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_L0_NormRangeLowLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_L0_NormRangeLowLim.Value * 10D)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_L0_SpeedCntrlRangeHighLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L0_SpeedCntrlRangeHighLim.Scroll
        ' The speed control limits are not scaled: the bar position goes into the spin box as it
        ' is.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L0_SpeedCntrlRangeHighLim.Value = TrckBr_Cnfg_Eng_L0_SpeedCntrlRangeHighLim.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L0_SpeedCntrlRangeHighLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L0_SpeedCntrlRangeHighLim.ValueChanged
        ' It rounds the spin value to an integer for the bar.
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_L0_SpeedCntrlRangeHighLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_L0_SpeedCntrlRangeHighLim.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_L0_SpeedCntrlRangeLowLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L0_SpeedCntrlRangeLowLim.Scroll
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L0_SpeedCntrlRangeLowLim.Value = TrckBr_Cnfg_Eng_L0_SpeedCntrlRangeLowLim.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L0_SpeedCntrlRangeLowLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L0_SpeedCntrlRangeLowLim.ValueChanged
        ' A spin value of 1499.5 rounds to the even 1500 for the bar.
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_L0_SpeedCntrlRangeLowLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_L0_SpeedCntrlRangeLowLim.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_L0_MotorSpeed_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L0_MotorSpeed.Scroll
        ' It copies the motor speed bar without scaling.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L0_MotorSpeed.Value = TrckBr_Cnfg_Eng_L0_MotorSpeed.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L0_MotorSpeed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L0_MotorSpeed.ValueChanged
        ' It is the last level 0 handler; levels 1 and 2 repeat its pattern.
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_L0_MotorSpeed.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_L0_MotorSpeed.Value)
        End If
    End Sub
    ' Level 1 Voltage
    Private Sub TrckBr_Cnfg_Eng_L1_OutVolt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L1_OutVolt.Scroll
        ' Like level 0, the level 1 handlers are wired to Scroll, so a bar changed from code does
        ' not update its spin box.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L1_OutVolt.Value = TrckBr_Cnfg_Eng_L1_OutVolt.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L1_OutVolt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L1_OutVolt.ValueChanged
        ' It rounds the level 1 output voltage into its bar.
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_L1_OutVolt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_L1_OutVolt.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_L1_NormRangeHighLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L1_NormRangeHighLim.Scroll
        ' Bar position 52 gives a spin value of 5.2.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L1_NormRangeHighLim.Value = TrckBr_Cnfg_Eng_L1_NormRangeHighLim.Value / 10D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L1_NormRangeHighLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L1_NormRangeHighLim.ValueChanged
        ' A spin value of 5.25 gives 52.5, which rounds to the even 52.
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_L1_NormRangeHighLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_L1_NormRangeHighLim.Value * 10D)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_L1_NormRangeLowLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L1_NormRangeLowLim.Scroll
        ' It uses the same tenths scale for the level 1 low limit.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L1_NormRangeLowLim.Value = TrckBr_Cnfg_Eng_L1_NormRangeLowLim.Value / 10D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L1_NormRangeLowLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L1_NormRangeLowLim.ValueChanged
        ' The level 1 low limit is multiplied by 10 and rounded, like the high limit.
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_L1_NormRangeLowLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_L1_NormRangeLowLim.Value * 10D)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_L1_SpeedCntrlRangeHighLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L1_SpeedCntrlRangeHighLim.Scroll
        ' It copies the level 1 speed control high limit without scaling.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L1_SpeedCntrlRangeHighLim.Value = TrckBr_Cnfg_Eng_L1_SpeedCntrlRangeHighLim.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L1_SpeedCntrlRangeHighLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L1_SpeedCntrlRangeHighLim.ValueChanged
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_L1_SpeedCntrlRangeHighLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_L1_SpeedCntrlRangeHighLim.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_L1_SpeedCntrlRangeLowLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L1_SpeedCntrlRangeLowLim.Scroll
        ' It copies the level 1 speed control low limit without scaling.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L1_SpeedCntrlRangeLowLim.Value = TrckBr_Cnfg_Eng_L1_SpeedCntrlRangeLowLim.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L1_SpeedCntrlRangeLowLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L1_SpeedCntrlRangeLowLim.ValueChanged
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_L1_SpeedCntrlRangeLowLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_L1_SpeedCntrlRangeLowLim.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_L1_MotorSpeed_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L1_MotorSpeed.Scroll
        ' It copies the level 1 motor speed bar into its spin box without scaling.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L1_MotorSpeed.Value = TrckBr_Cnfg_Eng_L1_MotorSpeed.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L1_MotorSpeed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L1_MotorSpeed.ValueChanged
        ' It rounds the level 1 motor speed into its bar.
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_L1_MotorSpeed.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_L1_MotorSpeed.Value)
        End If
    End Sub
    'Level 2 Voltage
    Private Sub TrckBr_Cnfg_Eng_L2_OutVolt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L2_OutVolt.Scroll
        ' In level 2, the output voltage and high limit bars use Scroll, but the other four bars
        ' use ValueChanged.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L2_OutVolt.Value = TrckBr_Cnfg_Eng_L2_OutVolt.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L2_OutVolt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L2_OutVolt.ValueChanged
        ' It rounds the level 2 output voltage into its bar, which syncs back on Scroll only.
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_L2_OutVolt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_L2_OutVolt.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_L2_NormRangeHighLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L2_NormRangeHighLim.Scroll
        ' Bar 61 gives a spin value of 6.1; the handler below writes 61 back, which changes
        ' nothing.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L2_NormRangeHighLim.Value = TrckBr_Cnfg_Eng_L2_NormRangeHighLim.Value / 10D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L2_NormRangeHighLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L2_NormRangeHighLim.ValueChanged
        ' Its bar is wired to Scroll, so a rounded bar value is not copied back into the spin box.
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_L2_NormRangeHighLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_L2_NormRangeHighLim.Value * 10D)
        End If
    End Sub
    ''' <summary>
    ''' It is named Scroll but wired to ValueChanged. Take the spin box going from 4.0 to 4.75: the
    ''' bar moves from 40 to 48, this handler sets the spin box to 4.8, and the next write of 48
    ''' changes nothing. The spin box therefore snaps to the bar's tenths.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_L2_NormRangeLowLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L2_NormRangeLowLim.ValueChanged
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L2_NormRangeLowLim.Value = TrckBr_Cnfg_Eng_L2_NormRangeLowLim.Value / 10D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L2_NormRangeLowLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L2_NormRangeLowLim.ValueChanged
        ' It stores the rounded tenths; the ValueChanged round trip above then brings the spin
        ' value back to the bar's value divided by 10.
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_L2_NormRangeLowLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_L2_NormRangeLowLim.Value * 10D)
        End If
    End Sub
    ''' <summary>
    ''' Because it is wired to ValueChanged, this handler copies bar changes made from code into the
    ''' spin box as well.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_L2_SpeedCntrlRangeHighLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L2_SpeedCntrlRangeHighLim.ValueChanged
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L2_SpeedCntrlRangeHighLim.Value = TrckBr_Cnfg_Eng_L2_SpeedCntrlRangeHighLim.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L2_SpeedCntrlRangeHighLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L2_SpeedCntrlRangeHighLim.ValueChanged
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_L2_SpeedCntrlRangeHighLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_L2_SpeedCntrlRangeHighLim.Value)
        End If
    End Sub
    ''' <summary>
    ''' Here too it is wired to ValueChanged, so a spin value of 12.4 that moves the bar to 12 comes
    ''' back as 12.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_L2_SpeedCntrlRangeLowLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L2_SpeedCntrlRangeLowLim.ValueChanged
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L2_SpeedCntrlRangeLowLim.Value = TrckBr_Cnfg_Eng_L2_SpeedCntrlRangeLowLim.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L2_SpeedCntrlRangeLowLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L2_SpeedCntrlRangeLowLim.ValueChanged
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_L2_SpeedCntrlRangeLowLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_L2_SpeedCntrlRangeLowLim.Value)
        End If
    End Sub
    ''' <summary>
    ''' The level 2 motor speed bar also syncs on ValueChanged, unlike the motor speed bars for
    ''' levels 0 and 1.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_L2_MotorSpeed_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L2_MotorSpeed.ValueChanged
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L2_MotorSpeed.Value = TrckBr_Cnfg_Eng_L2_MotorSpeed.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L2_MotorSpeed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L2_MotorSpeed.ValueChanged
        ' It rounds the level 2 motor speed; the bar's ValueChanged handler then copies the
        ' integer back.
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_L2_MotorSpeed.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_L2_MotorSpeed.Value)
        End If
    End Sub
    ' Level 3 Voltage
    Private Sub TrckBr_Cnfg_Eng_L3_OutVolt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L3_OutVolt.Scroll
        ' Level 3 goes back to Scroll wiring, like levels 0 and 1.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L3_OutVolt.Value = TrckBr_Cnfg_Eng_L3_OutVolt.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L3_OutVolt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L3_OutVolt.ValueChanged
        ' It rounds the level 3 output voltage into its bar.
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_L3_OutVolt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_L3_OutVolt.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_L3_NormRangeHighLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L3_NormRangeHighLim.Scroll
        ' Bar position 58 gives a spin value of 5.8.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L3_NormRangeHighLim.Value = TrckBr_Cnfg_Eng_L3_NormRangeHighLim.Value / 10D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L3_NormRangeHighLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L3_NormRangeHighLim.ValueChanged
        ' A spin value of 5.85 gives 58.5, which rounds to the even 58.
        If AllEvntEnb = True Then : TrckBr_Cnfg_Eng_L3_NormRangeHighLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_L3_NormRangeHighLim.Value * 10D)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_L3_NormRangeLowLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L3_NormRangeLowLim.Scroll
        ' Bar position 12 gives a low limit of 1.2 in the spin box, by exact Decimal division.
        If AllEvntEnb = True Then : NumUpDwn_Cnfg_Eng_L3_NormRangeLowLim.Value = TrckBr_Cnfg_Eng_L3_NormRangeLowLim.Value / 10D
        End If
    End Sub
End Class
End Namespace
