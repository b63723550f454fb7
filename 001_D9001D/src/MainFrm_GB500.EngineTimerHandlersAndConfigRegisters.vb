' Keeps each configuration value's numeric up-down and track bar in step, reads the device's whole
' configuration over Modbus, and converts two register blocks between the register buffers and
' their parameter structures. The UI handlers act only while AllEvntEnb is True, and a few also
' copy the value into a second up-down on the form. GetDeviceCnfgAll unlocks the device, fills
' MBRdRegBuf with Glb_ReadHoldingRegister, then runs sixteen decoders over that buffer, and
' enables the write buttons only if every decoder succeeds. The InitSet functions copy MBRdRegBuf
' into CnfgCalibPrm or CnfgPrgPrm. The InitGet functions copy the other way into MBWrRegBuf and
' record a byte-sum checksum in ChckSumBuf, so a structure must be filled before it is encoded.
Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The up-down and the track bar show one setting, and each side's event copies its value to
    ''' the other. Both controls therefore need matching Minimum and Maximum values, because
    ''' assigning an out-of-range Value to either control throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatVltFail_Tmr_ValueChanged(ByVal sender As Object,
                                                          ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BatVltFail_Tmr.ValueChanged
        ' While AllEvntEnb is not True, the handler changes nothing, so the paired control keeps
        ' its old value until the next user change.
        If AllEvntEnb = True Then
            ' The up-down's Decimal value is converted implicitly to the track bar's Integer. VB
            ' rounds a fractional value to the nearest even integer, so 2.5 becomes 2 and 3.5
            ' becomes 4.
            TrckBr_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value
            ' The same value also goes into a second up-down, which raises that control's
            ' ValueChanged whenever the value actually differs.
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Scroll fires only when the user moves the bar, not when code sets TrackBar.Value, so the
    ''' assignment in the ValueChanged handler above cannot re-enter here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatVltFail_Tmr_Scroll(ByVal sender As Object,
                                                  ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BatVltFail_Tmr.Scroll
        If AllEvntEnb = True Then
            ' Setting the up-down raises its ValueChanged, which writes the same number back to
            ' the bar. Because that write does not raise Scroll, the round trip stops after one
            ' pass.
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Same pairing as the battery timer: both directions also set NumUpDwn_Cnfg_FlTmr_Rpm, so all
    ''' three controls end on one value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmFail_Tmr_ValueChanged(ByVal sender As Object,
                                                       ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RpmFail_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RpmFail_Tmr_Scroll(ByVal sender As Object,
                                               ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RpmFail_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Pairs without a second up-down only mirror between their own two controls.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlWait_Tmr_ValueChanged(ByVal sender As Object,
                                                      ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlWait_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_FlWait_Tmr.Value = NumUpDwn_Cnfg_FlWait_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FlWait_Tmr_Scroll(ByVal sender As Object,
                                              ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlWait_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FlWait_Tmr.Value = TrckBr_Cnfg_FlWait_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Prht_Tmr_ValueChanged(ByVal sender As Object,
                                                    ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Prht_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Prht_Tmr.Value = NumUpDwn_Cnfg_Prht_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Prht_Tmr_Scroll(ByVal sender As Object,
                                            ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Prht_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Prht_Tmr.Value = TrckBr_Cnfg_Prht_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Both handlers of this pair also feed NumUpDwn_Cnfg_Tmr_Crnk. Its range must accept every
    ''' value this pair can hold, or the assignment throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Crnk_Tmr_ValueChanged(ByVal sender As Object,
                                                    ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
            NumUpDwn_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Crnk_Tmr_Scroll(ByVal sender As Object,
                                            ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Crnk_Tmr.Value
            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Crnk_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_WtSqCrnk_Tmr_ValueChanged(ByVal sender As Object,
                                                        ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_WtSqCrnk_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_WtSqCrnk_Tmr_Scroll(ByVal sender As Object,
                                                ByVal e As System.EventArgs) Handles TrckBr_Cnfg_WtSqCrnk_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_EngHt_Tmr_ValueChanged(ByVal sender As Object,
                                                     ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_EngHt_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_EngHt_Tmr.Value = NumUpDwn_Cnfg_EngHt_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_EngHt_Tmr_Scroll(ByVal sender As Object,
                                             ByVal e As System.EventArgs) Handles TrckBr_Cnfg_EngHt_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_EngHt_Tmr.Value = TrckBr_Cnfg_EngHt_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_ColDwn_Tmr_ValueChanged(ByVal sender As Object,
                                                      ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ColDwn_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_ColDwn_Tmr.Value = NumUpDwn_Cnfg_ColDwn_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ColDwn_Tmr_Scroll(ByVal sender As Object,
                                              ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ColDwn_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_ColDwn_Tmr.Value = TrckBr_Cnfg_ColDwn_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_StpSlnd_Tmr_ValueChanged(ByVal sender As Object,
                                                       ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StpSlnd_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_StpSlnd_Tmr.Value = NumUpDwn_Cnfg_StpSlnd_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_StpSlnd_Tmr_Scroll(ByVal sender As Object,
                                               ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StpSlnd_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_StpSlnd_Tmr.Value = TrckBr_Cnfg_StpSlnd_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Chk_Tmr_ValueChanged(ByVal sender As Object,
                                                   ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Chk_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Chk_Tmr.Value = NumUpDwn_Cnfg_Chk_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Chk_Tmr_Scroll(ByVal sender As Object,
                                           ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Chk_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Chk_Tmr.Value = TrckBr_Cnfg_Chk_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_IdlSpd_Tmr_ValueChanged(ByVal sender As Object,
                                                      ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpd_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_IdlSpd_Tmr.Value = NumUpDwn_Cnfg_IdlSpd_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_IdlSpd_Tmr_Scroll(ByVal sender As Object,
                                              ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpd_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_IdlSpd_Tmr.Value = TrckBr_Cnfg_IdlSpd_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_IdlHldOf_Tmr_ValueChanged(ByVal sender As Object,
                                                        ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlHldOf_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_IdlHldOf_Tmr.Value = NumUpDwn_Cnfg_IdlHldOf_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_IdlHldOf_Tmr_Scroll(ByVal sender As Object,
                                                ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlHldOf_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_IdlHldOf_Tmr.Value = TrckBr_Cnfg_IdlHldOf_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg__GsSlnd_Tmr_ValueChanged(ByVal sender As Object,
                                                       ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg__GsSlnd_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg__GsSlnd_Tmr.Value = NumUpDwn_Cnfg__GsSlnd_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg__GsSlnd_Tmr_Scroll(ByVal sender As Object,
                                               ByVal e As System.EventArgs) Handles TrckBr_Cnfg__GsSlnd_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg__GsSlnd_Tmr.Value = TrckBr_Cnfg__GsSlnd_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The copy to NumUpDwn_Cnfg_OvrRnTmr_Fan goes one way only: these two handlers set it, and
    ''' neither reads from it.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColFnOvrRn_Tmr_ValueChanged(ByVal sender As Object,
                                                          ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ColFnOvrRn_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ColFnOvrRn_Tmr_Scroll(ByVal sender As Object,
                                                  ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ColFnOvrRn_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The bar position is the offset plus 12, so -3 maps to 9 and -12 maps to 0. The bar's range
    ''' must equal the up-down's range shifted up by 12.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LclTmZn_ValueChanged(ByVal sender As Object,
                                                   ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LclTmZn.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_LclTmZn.Value = NumUpDwn_Cnfg_LclTmZn.Value + 12
        End If
    End Sub

    ''' <summary>
    ''' This is the inverse shift, so position 15 gives 3 and position 0 gives -12.
    ''' </summary>
    Private Sub TrckBr_Cnfg_LclTmZn_Scroll(ByVal sender As Object,
                                           ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LclTmZn.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_LclTmZn.Value = TrckBr_Cnfg_LclTmZn.Value - 12
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_StrtReqTmOut_Tmr_ValueChanged(ByVal sender As Object,
                                                            ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtReqTmOut_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_StrtReqTmOut_Tmr.Value = NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_StrtReqTmOut_Tmr_Scroll(ByVal sender As Object,
                                                    ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StrtReqTmOut_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value = TrckBr_Cnfg_StrtReqTmOut_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The J1939 settings below use the same direct one-to-one copy as the timers.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MsgDly_J1939_ValueChanged(ByVal sender As Object,
                                                        ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MsgDly_J1939.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MsgDly_J1939.Value = NumUpDwn_Cnfg_MsgDly_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MsgDly_J1939_Scroll(ByVal sender As Object,
                                                ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MsgDly_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MsgDly_J1939.Value = TrckBr_Cnfg_MsgDly_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SpeedAbs_J1939_ValueChanged(ByVal sender As Object,
                                                          ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SpeedAbs_J1939.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_SpeedAbs_J1939.Value = NumUpDwn_Cnfg_SpeedAbs_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SpeedAbs_J1939_Scroll(ByVal sender As Object,
                                                  ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SpeedAbs_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_SpeedAbs_J1939.Value = TrckBr_Cnfg_SpeedAbs_J1939.Value
        End If
    End Sub

    ''' <summary>
    ''' The bar works in tenths, so 2.5 in the up-down becomes position 25. The bar range must
    ''' therefore be ten times the up-down range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Crnk_OilPumpStpPres_ValueChanged(ByVal sender As Object,
                                                               ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_OilPumpStpPres.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Crnk_OilPumpStpPres.Value = NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10
        End If
    End Sub

    ''' <summary>
    ''' Dividing by 10 gives a Double such as 3.7 from position 37, which is converted to Decimal
    ''' for the up-down. The bar's integer positions limit the result to one decimal place.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Crnk_OilPumpStpPres_Scroll(ByVal sender As Object,
                                                       ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_OilPumpStpPres.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value = TrckBr_Cnfg_Crnk_OilPumpStpPres.Value / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SPNMask_J1939_ValueChanged(ByVal sender As Object,
                                                         ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SPNMask_J1939.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_SPNMask_J1939.Value = NumUpDwn_Cnfg_SPNMask_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SPNMask_J1939_Scroll(ByVal sender As Object,
                                                 ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SPNMask_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_SPNMask_J1939.Value = TrckBr_Cnfg_SPNMask_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FMIMask_J1939_ValueChanged(ByVal sender As Object,
                                                         ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FMIMask_J1939.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_FMIMask_J1939.Value = NumUpDwn_Cnfg_FMIMask_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FMIMask_J1939_Scroll(ByVal sender As Object,
                                                 ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FMIMask_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FMIMask_J1939.Value = TrckBr_Cnfg_FMIMask_J1939.Value
        End If
    End Sub

#Region "Property"

#End Region
#Region "Method"
    ''' <summary>
    ''' Reads the complete configuration and returns 1 only when the unlock, the register read and
    ''' all sixteen block decoders succeed. Otherwise it returns the status of the failing step: the
    ''' unlock result, the read result, or 0 when a decoder failed or an exception was caught.
    ''' </summary>
    Public Function GetDeviceCnfgAll() As Byte
        Dim RetVal As Byte
        ' CnfgAllAddr is a running total of decoder results, not a buffer position.
        Dim CnfgAllAddr As Integer
        Dim ErrTrace As Boolean
        Dim CmndStat As Byte
        Try
            CmndStat = 0
            CnfgAllAddr = 0
            '/////
            PrmTypInfo(0) = DevTypInfo(0)
            PrmTypInfo(1) = DevTypInfo(1)
            PrmTypInfo(2) = DevTypInfo(2)
            '/////
            CmndStat = UnLockDevCnfgRdPassWord()                                   '###>> Ayar moduna gecis icin sifre kontrolu gerçkleþtiriliyor.
            '/////
            If CmndStat = 1 Then
                ' Both branches do the same steps and differ only in the values passed to
                ' SetMBVars and SetPrgrssBrVal: the named poll-time and channel values in one
                ' case, and the fixed 64 and 30 in the other.
                If isGSMOverScada = True Then
                    ' Zeroing the buffer first means stale data from an earlier read cannot pass a
                    ' block's &HAAAA init-mark test.
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(&H80, MBPollTimeMin, HarmChnIxMax)
                    SetPrgrssBrVal(True, MBPollTimeMin, HarmChnIxMax, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ' The flag is cleared before the read and set True only on full success, so it
                    ' stays False after a failed read or decode.
                    ReadSequenceSuccesfullyDone = False
                    CmndStat = Glb_ReadHoldingRegister()                                           '##>>
                Else
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(&H80, 64, 30)
                    SetPrgrssBrVal(True, 64, 30, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ReadSequenceSuccesfullyDone = False
                    CmndStat = Glb_ReadHoldingRegister()                                           '##>>
                End If
                If CmndStat = 1 Then                                                               '##>> CmndStat:1 ise Modbuse okuma komutlarý gonderiliyor.
                    ' Every decoder runs even after an earlier one fails. The shown decoders
                    ' return 1 on success and 0 otherwise, so the sum counts the blocks that
                    ' decoded.
                    CnfgAllAddr = CnfgAllAddr + InitSetCnfgPrgPrm()                                '###>> BAÞLANGIC      ---->> ProgramBilgiPAraMetre
                    CnfgAllAddr = CnfgAllAddr + InitSetCnfgElcPrm()                                '###>>                ---->> ElektrikPArAMetre
                    CnfgAllAddr = CnfgAllAddr + InitSetCnfgEngPrm()                                '###>>                ---->> MotorPArAMetre
                    CnfgAllAddr = CnfgAllAddr + InitSetCnfgExtrPrm()                               '###>>                ---->> EkranTusPArAMetre
                    CnfgAllAddr = CnfgAllAddr + InitSetCnfgIOPrm()                                 '###>>                ---->> GirisCkssPArMetre
                    CnfgAllAddr = CnfgAllAddr + InitSetCnfgSnd01Prm()                              '###>>                ---->> AlarmCikisParAMetre_01
                    CnfgAllAddr = CnfgAllAddr + InitSetCnfgSnd23Prm()                              '###>>                ---->> AlarmCikisParAMetre_23
                    CnfgAllAddr = CnfgAllAddr + InitSetCnfgSnd45Prm()                              '###>>                ---->> AlarmCikisParAMetre_45
                    CnfgAllAddr = CnfgAllAddr + InitSetCnfgSnd67Prm()                              '###>>                ---->> AlarmCikisParAMetre_67
                    CnfgAllAddr = CnfgAllAddr + InitSetCnfgCommPrm()                               '###>>                ---->> HaberlesmePArAMetre
                    CnfgAllAddr = CnfgAllAddr + InitSetCnfgSynPrm()                                '###                  ---->> SenkronPArAMetre
                    CnfgAllAddr = CnfgAllAddr + InitSetCnfgInStr1Prm()                             '###>>                ---->> InSttrPrm_01
                    CnfgAllAddr = CnfgAllAddr + InitSetCnfgInStr2Prm()                             '###>>                ---->> InSttrPrm_02
                    CnfgAllAddr = CnfgAllAddr + InitSetCnfgInStr3Prm()                             '###>>                ---->> InSttrPrm_03
                    CnfgAllAddr = CnfgAllAddr + InitSetCnfgInStr4Prm()                             '###>>                ---->> InSttrPrm_04
                    CnfgAllAddr = CnfgAllAddr + InitGSMPinNumber()                                 '###>> SON           ---->> PinNumara
                    ' Sixteen decoders are called above, so 16 means every block decoded. One
                    ' rejected init mark, for example, gives 15, and the read is reported as
                    ' failed with return value 0.
                    If CnfgAllAddr = 16 Then
                        ' The write-to-device and write-to-file buttons are enabled only on this
                        ' path, after every block decoded.
                        Btn_WrToDev.Enabled = True
                        Btn_WrToFile.Enabled = True
                        TlStrp_ReadState.Text = languageDict("ReadDone")
                        SetPrgrssBrVal(False, &H40, &H20, 1, 0)
                        ReadSequenceSuccesfullyDone = True
                    Else
                        Btn_WrToDev.Enabled = False
                        Btn_WrToFile.Enabled = False
                        TlStrp_ReadState.Text = languageDict("ReadFail")
                        SetPrgrssBrVal(False, &H40, &H20, 1, 0)
                        ReadSequenceSuccesfullyDone = False
                        CmndStat = 0
                    End If
                Else
                    ' The register read itself failed. PrmTypInfo is cleared, and the function
                    ' returns the read's own status.
                    Btn_WrToDev.Enabled = False
                    Btn_WrToFile.Enabled = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    TlStrp_ReadState.Text = languageDict("ReadFail")
                    SetPrgrssBrVal(False, &H40, &H20, 1, 0)
                    ReadSequenceSuccesfullyDone = False
                End If
                '/////
            Else
                ' The unlock did not return 1, so no read is attempted and the unlock status
                ' becomes the return value.
                SetPrgrssBrVal(False, &H40, &H20, 1, 0)
                TlStrp_ReadState.Text = languageDict("PasswordFail")
                ReadSequenceSuccesfullyDone = False
            End If
            RetVal = CmndStat
            GetDeviceCnfgAll = RetVal
        Catch ex As Exception
            ErrTrace = False
            If ErrTrace = True Then MsgBox(("GetDeviceCnfgAll() : ---> " & ex.Message), MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Any exception ends the read with return value 0 and a failure message. The buttons
            ' and ReadSequenceSuccesfullyDone keep whatever values they had at that point.
            SetPrgrssBrVal(False, &H40, &H20, 1, 0)
            TlStrp_ReadState.Text = languageDict("ReadFail")
            GetDeviceCnfgAll = 0
        End Try
    End Function

    ''' <summary>
    ''' Decodes a 128-register block starting at MBRdRegBuf(0). Register 0 holds the init mark and 1
    ''' the checksum; 2 to 17 hold eight 32-bit values, 18 to 119 hold 102 single registers, and 120
    ''' to 127 hold eight bit parameters. Returns 1 when the block decodes, and 0 for a mark other
    ''' than &amp;HAAAA or an exception.
    ''' </summary>
    Private Function InitSetCnfgCalibPrm() As Byte
        Dim RetVal As Byte
        Dim n As Integer
        Dim CnfgAddr As Integer
        Dim ErrTrace As Boolean
        Dim CmndStat As Byte
        Try
            CmndStat = 0
            CnfgAddr = 0
            '/////
            CnfgCalibPrm.BlockInitMark = MBRdRegBuf(CnfgAddr + 0)
            CnfgCalibPrm.BlockChckSum = MBRdRegBuf(CnfgAddr + 1)
            '/////
            If CnfgCalibPrm.BlockInitMark <> &HAAAA Then Return CmndStat
            '/////
            For n = 0 To 7
                ' Each 32-bit value spans two registers, high word first, and the UI literal keeps
                ' the product unsigned. For example, registers &H0001 and &H86A0 give 65536 +
                ' 34464 = 100000.
                CnfgCalibPrm.DRegParam(n) = ((MBRdRegBuf(CnfgAddr + 2 + n * 2) * 65536UI) + (MBRdRegBuf(CnfgAddr + 3 + n * 2)))
            Next
            '/////
            For n = 0 To 101
                ' The index 18 + n, for n up to 101, ends at register 119, just before the bit
                ' parameters at 120.
                CnfgCalibPrm.SRegParam(n) = MBRdRegBuf(CnfgAddr + 18 + n)
            Next
            '/////
            For n = 0 To 7
                CnfgCalibPrm.BitParam(n) = MBRdRegBuf(CnfgAddr + 120 + n)
            Next
            '/////
            CmndStat = 1
            RetVal = CmndStat
            InitSetCnfgCalibPrm = RetVal
            '/////
        Catch ex As Exception
            ErrTrace = False
            If ErrTrace = True Then MsgBox(("InitSetCnfgCalibPrm()  : ---> " & ex.Message), MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgCalibPrm = 0
        End Try
    End Function

    ''' <summary>
    ''' Encodes CnfgCalibPrm into MBWrRegBuf(0 to 127) using the read layout, then stores the
    ''' block's checksum in ChckSumBuf(0). Returns 1 on success, and 0 for a bad mark or an
    ''' exception.
    ''' </summary>
    Private Function InitGetCnfgCalibPrm() As Byte
        Dim RetVal As Byte
        Dim ChckSum As UShort
        Dim j As Integer
        Dim k As Integer
        Dim CnfgAddr As Integer
        Dim ErrTrace As Boolean
        Dim CmndStat As Byte
        '/////
        Try
            CmndStat = 0
            CnfgAddr = 0
            '/////
            MBWrRegBuf(CnfgAddr + 0) = CnfgCalibPrm.BlockInitMark
            MBWrRegBuf(CnfgAddr + 1) = 0
            '/////
            If CnfgCalibPrm.BlockInitMark <> &HAAAA Then Return CmndStat
            '/////
            For j = 0 To 7
                ' Splits each 32-bit value back into a high and a low word, the inverse of the
                ' read. For example, 100000 becomes &H0001 in register 2 and &H86A0 in register 3.
                MBWrRegBuf(CnfgAddr + 2 + (j * 2)) = (CnfgCalibPrm.DRegParam(j) >> &H10) And &HFFFFUI
                MBWrRegBuf(CnfgAddr + 3 + (j * 2)) = CnfgCalibPrm.DRegParam(j) And &HFFFFUI
            Next
            '/////
            For j = 0 To 101
                MBWrRegBuf(CnfgAddr + 18 + j) = CnfgCalibPrm.SRegParam(j)
            Next
            '/////
            For j = 0 To 7
                MBWrRegBuf(CnfgAddr + 120 + j) = CnfgCalibPrm.BitParam(j)
            Next
            '/////
            ChckSum = 0
            For k = 2 To 127
                ChckSum = ChckSum + (MBWrRegBuf(CnfgAddr + k) And &HFF) + (MBWrRegBuf(CnfgAddr + k) >> 8)
            Next
            ' Slot 0 of ChckSumBuf holds this block's sum; the program block uses slot 1.
            ChckSumBuf(0) = ChckSum
            '/////
            CmndStat = 1
            RetVal = CmndStat
            InitGetCnfgCalibPrm = RetVal
            '/////
        Catch ex As Exception
            ErrTrace = False
            If ErrTrace = True Then MsgBox(("InitGetCnfgCalibPrm() : ---> " & ex.Message), MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgCalibPrm = 0
        End Try
    End Function

    ''' <summary>
    ''' Decodes the program block from MBRdRegBuf(0 to 127). It holds three 32-bit values in
    ''' registers 2 to 7, ten word values in 8 to 17, sixty single registers in 18 to 77, two
    ''' 21-byte address arrays packed into 78 to 98, and eight bit parameters in 120 to 127.
    ''' Registers 99 to 119 are not read. Returns 1 on success, and 0 for a bad mark or an
    ''' exception.
    ''' </summary>
    Private Function InitSetCnfgPrgPrm() As Byte
        Dim RetVal As Byte
        Dim n As Integer
        Dim CnfgAddr As Integer
        Dim ErrTrace As Boolean
        Dim CmndStat As Byte
        '/////
        Try
            CmndStat = 0
            CnfgAddr = 0
            '/////
            CnfgPrgPrm.BlockInitMark = MBRdRegBuf(CnfgAddr + 0)
            CnfgPrgPrm.BlockChckSum = MBRdRegBuf(CnfgAddr + 1)
            '/////
            If CnfgPrgPrm.BlockInitMark <> &HAAAA Then Return CmndStat
            '/////
            For n = 0 To 2
                CnfgPrgPrm.DRegParam(n) = ((MBRdRegBuf(CnfgAddr + 2 + n * 2) * 65536UI) + (MBRdRegBuf(CnfgAddr + 3 + n * 2)))
            Next
            '/////
            For n = 0 To 9
                CnfgPrgPrm.WRegParam(n) = MBRdRegBuf(CnfgAddr + 8 + n)
            Next
            '/////
            For n = 0 To 59
                CnfgPrgPrm.SRegParam(n) = MBRdRegBuf(CnfgAddr + 18 + n)
            Next
            '/////
            For n = 0 To 9
                ' Addresses are packed two bytes per register, low byte first. Registers 78 to 87
                ' hold RbwSrvrAddr1 bytes 0 to 19, and registers 89 to 98 hold RbwSrvrAddr2 bytes
                ' 1 to 20. For example, register 78 = &H1234 gives RbwSrvrAddr1(0) = &H34 and
                ' RbwSrvrAddr1(1) = &H12.
                CnfgPrgPrm.RbwSrvrAddr1(2 * n) = MBRdRegBuf(CnfgAddr + 78 + n) And &HFF
                CnfgPrgPrm.RbwSrvrAddr1(2 * n + 1) = (MBRdRegBuf(CnfgAddr + 78 + n) >> 8) And &HFF
                CnfgPrgPrm.RbwSrvrAddr2(2 * n + 1) = MBRdRegBuf(CnfgAddr + 89 + n) And &HFF
                CnfgPrgPrm.RbwSrvrAddr2(2 * n + 2) = (MBRdRegBuf(CnfgAddr + 89 + n) >> 8) And &HFF
            Next
            ' Register 88 is shared: its low byte is the last byte of the first array, and its
            ' high byte is the first byte of the second.
            CnfgPrgPrm.RbwSrvrAddr1(2 * 10) = MBRdRegBuf(CnfgAddr + 88) And &HFF
            CnfgPrgPrm.RbwSrvrAddr2(2 * 0) = (MBRdRegBuf(CnfgAddr + 88) >> 8) And &HFF
            '/////
            For n = 0 To 7
                CnfgPrgPrm.BitParam(n) = MBRdRegBuf(CnfgAddr + 120 + n)
            Next
            '/////
            CmndStat = 1
            RetVal = CmndStat
            InitSetCnfgPrgPrm = RetVal
            '/////
        Catch ex As Exception
            ErrTrace = False
            If ErrTrace = True Then MsgBox(("InitSetCnfgPrgPrm() : ---> " & ex.Message), MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgPrgPrm = 0
        End Try
    End Function

    ''' <summary>
    ''' Encodes CnfgPrgPrm into MBWrRegBuf(0 to 127) using the read layout and stores the block
    ''' checksum in ChckSumBuf(1). Returns 1 on success, and 0 for a bad mark or an exception.
    ''' </summary>
    Private Function InitGetCnfgPrgPrm() As Byte
        Dim RetVal As Byte
        Dim ChckSum As UShort
        Dim j As Integer
        Dim k As Integer
        Dim CnfgAddr As Integer
        Dim ErrTrace As Boolean
        Dim CmndStat As Byte
        '/////
        Try
            CmndStat = 0
            CnfgAddr = 0
            '/////
            MBWrRegBuf(CnfgAddr + 0) = CnfgPrgPrm.BlockInitMark
            MBWrRegBuf(CnfgAddr + 1) = 0
            '/////
            If CnfgPrgPrm.BlockInitMark <> &HAAAA Then Return CmndStat
            '/////
            For j = 0 To 2
                MBWrRegBuf(CnfgAddr + 2 + (j * 2)) = (CnfgPrgPrm.DRegParam(j) >> &H10) And &HFFFFUI
                MBWrRegBuf(CnfgAddr + 3 + (j * 2)) = CnfgPrgPrm.DRegParam(j) And &HFFFFUI
            Next
            '/////
            For j = 0 To 9
                MBWrRegBuf(CnfgAddr + 8 + j) = CnfgPrgPrm.WRegParam(j)
            Next
            '/////
            For j = 0 To 59
                MBWrRegBuf(CnfgAddr + 18 + j) = CnfgPrgPrm.SRegParam(j)
            Next
            '/////
            For j = 0 To 9
                MBWrRegBuf(CnfgAddr + 78 + j) = (CnfgPrgPrm.RbwSrvrAddr1(2 * j) And &HFF)
                ' VB masks a Byte shift count to the range 0 to 7, so widening to UShort first is
                ' what lets << 8 move the byte into the high half. The += adds it to the low byte
                ' stored on the line before, and the two halves do not overlap.
                MBWrRegBuf(CnfgAddr + 78 + j) += ((CUShort(CnfgPrgPrm.RbwSrvrAddr1(2 * j + 1)) << 8) And &HFF00)
                MBWrRegBuf(CnfgAddr + 89 + j) = (CnfgPrgPrm.RbwSrvrAddr2(2 * j + 1) And &HFF)
                MBWrRegBuf(CnfgAddr + 89 + j) += ((CUShort(CnfgPrgPrm.RbwSrvrAddr2(2 * j + 2)) << 8) And &HFF00)
            Next
            ' Register 88 recombines the shared pair: the last byte of RbwSrvrAddr1 goes low and
            ' the first byte of RbwSrvrAddr2 goes high, mirroring the read side.
            MBWrRegBuf(CnfgAddr + 88) = (CnfgPrgPrm.RbwSrvrAddr1(2 * 10) And &HFF)
            MBWrRegBuf(CnfgAddr + 88) += ((CUShort(CnfgPrgPrm.RbwSrvrAddr2(2 * 0)) << 8) And &HFF00)
            '/////
            For j = 0 To 7 '128-120=8 adet default param 
                MBWrRegBuf(CnfgAddr + 120 + j) = CnfgPrgPrm.BitParam(j)
            Next
            '/////
            ChckSum = 0
            ' Uses the same byte sum as the calibration block, over registers 2 to 127. Registers
            ' 99 to 119 are not written by this function, so their current contents in MBWrRegBuf
            ' still enter the sum.
            For k = 2 To 127
                ChckSum = ChckSum + (MBWrRegBuf(CnfgAddr + k) And &HFF) + (MBWrRegBuf(CnfgAddr + k) >> 8)
            Next
            ChckSumBuf(1) = ChckSum
            '/////
            CmndStat = 1
            RetVal = CmndStat
            InitGetCnfgPrgPrm = RetVal
            '/////
        Catch ex As Exception
            ErrTrace = False
            If ErrTrace = True Then MsgBox(("InitGetCnfgPrgPrm() : --->" & ex.Message), MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgPrgPrm = 0
        End Try
    End Function

#End Region
End Class
End Namespace
