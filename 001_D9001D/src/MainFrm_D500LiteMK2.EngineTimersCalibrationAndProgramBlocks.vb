' Keeps pairs of numeric up/down and track bar controls for engine timers, J1939 settings, time
' zone and oil pump pressure in step, and converts configuration blocks between the Modbus
' register buffers and the block structures. Each pair has a ValueChanged and a Scroll handler
' that copy the value across only while AllEvntEnb is True, and five timer pairs also copy it into
' a second numeric control. GetDeviceCnfgAll unlocks the device, fills MBRdRegBuf with one
' holding-register read, then runs sixteen InitSet decoders over it and enables the write buttons
' only when their results add up to 16. The InitSet methods decode a 128-word block from
' MBRdRegBuf, and the InitGet methods encode it back into MBWrRegBuf and store a byte-sum checksum
' in ChckSumBuf; both return 0 for a block whose word 0 is not &HAAAA.
Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every handler pair in this region follows this pattern: the AllEvntEnb guard lets code load
    ''' values into the controls while the flag is False without the handlers copying anything. A
    ''' programmatic TrackBar.Value assignment does not raise Scroll, so the copy does not bounce
    ''' back through the other handler.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatVltFail_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_BatVltFail_Tmr.ValueChanged
        If AllEvntEnb = True Then
            ' The track bar's Minimum..Maximum must cover the numeric control's range, because
            ' TrackBar.Value throws ArgumentOutOfRangeException outside it and no handler here
            ' catches it. CInt also rounds any fractional value, halves to even, so 2.5 lands on
            ' position 2.
            TrckBr_Cnfg_BatVltFail_Tmr.Value = CInt(NumUpDwn_Cnfg_BatVltFail_Tmr.Value)
            ' The mirror control gets the decimal value directly, so it stays equal to this
            ' control rather than to the rounded track bar position.
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Scroll fires only on user movement of the slider. Setting the numeric control below raises
    ''' its ValueChanged when the value really changes, and that handler writes the same number back
    ''' to the slider.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatVltFail_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_BatVltFail_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = CDec(TrckBr_Cnfg_BatVltFail_Tmr.Value)
            ' The mirror is also set here because the line above raises no ValueChanged when the
            ' numeric value was already equal, so the mirror would otherwise stay out of step.
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = CDec(TrckBr_Cnfg_BatVltFail_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Same two-way copy as the pair above, including a second numeric control that receives the
    ''' value from both handlers.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmFail_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_RpmFail_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_RpmFail_Tmr.Value = CInt(NumUpDwn_Cnfg_RpmFail_Tmr.Value)
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_RpmFail_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_RpmFail_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = CDec(TrckBr_Cnfg_RpmFail_Tmr.Value)
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = CDec(TrckBr_Cnfg_RpmFail_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Plain pair: only the two controls are kept in step, with no mirror control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlWait_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FlWait_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_FlWait_Tmr.Value = CInt(NumUpDwn_Cnfg_FlWait_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FlWait_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FlWait_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FlWait_Tmr.Value = CDec(TrckBr_Cnfg_FlWait_Tmr.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Prht_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Prht_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Prht_Tmr.Value = CInt(NumUpDwn_Cnfg_Prht_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Prht_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Prht_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Prht_Tmr.Value = CDec(TrckBr_Cnfg_Prht_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Mirror pair: the value goes to this slider and to a second numeric control, from both
    ''' handlers.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Crnk_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Crnk_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Crnk_Tmr.Value = CInt(NumUpDwn_Cnfg_Crnk_Tmr.Value)
            NumUpDwn_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Crnk_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Crnk_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Crnk_Tmr.Value = CDec(TrckBr_Cnfg_Crnk_Tmr.Value)
            NumUpDwn_Cnfg_Tmr_Crnk.Value = CDec(TrckBr_Cnfg_Crnk_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Mirror pair like the one above; both handlers write the value to a second numeric control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_WtSqCrnk_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_WtSqCrnk_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_WtSqCrnk_Tmr.Value = CInt(NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value)
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_WtSqCrnk_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_WtSqCrnk_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = CDec(TrckBr_Cnfg_WtSqCrnk_Tmr.Value)
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = CDec(TrckBr_Cnfg_WtSqCrnk_Tmr.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_EngHt_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_EngHt_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_EngHt_Tmr.Value = CInt(NumUpDwn_Cnfg_EngHt_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_EngHt_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_EngHt_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_EngHt_Tmr.Value = CDec(TrckBr_Cnfg_EngHt_Tmr.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_ColDwn_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_ColDwn_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_ColDwn_Tmr.Value = CInt(NumUpDwn_Cnfg_ColDwn_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_ColDwn_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_ColDwn_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_ColDwn_Tmr.Value = CDec(TrckBr_Cnfg_ColDwn_Tmr.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_StpSlnd_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_StpSlnd_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_StpSlnd_Tmr.Value = CInt(NumUpDwn_Cnfg_StpSlnd_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_StpSlnd_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_StpSlnd_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_StpSlnd_Tmr.Value = CDec(TrckBr_Cnfg_StpSlnd_Tmr.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Chk_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Chk_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Chk_Tmr.Value = CInt(NumUpDwn_Cnfg_Chk_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Chk_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Chk_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Chk_Tmr.Value = CDec(TrckBr_Cnfg_Chk_Tmr.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_IdlSpd_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_IdlSpd_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_IdlSpd_Tmr.Value = CInt(NumUpDwn_Cnfg_IdlSpd_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_IdlSpd_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_IdlSpd_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_IdlSpd_Tmr.Value = CDec(TrckBr_Cnfg_IdlSpd_Tmr.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_IdlHldOf_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_IdlHldOf_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_IdlHldOf_Tmr.Value = CInt(NumUpDwn_Cnfg_IdlHldOf_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_IdlHldOf_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_IdlHldOf_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_IdlHldOf_Tmr.Value = CDec(TrckBr_Cnfg_IdlHldOf_Tmr.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg__GsSlnd_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg__GsSlnd_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg__GsSlnd_Tmr.Value = CInt(NumUpDwn_Cnfg__GsSlnd_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg__GsSlnd_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg__GsSlnd_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg__GsSlnd_Tmr.Value = CDec(TrckBr_Cnfg__GsSlnd_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Mirror pair: the value is also written to a second numeric control from both handlers.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColFnOvrRn_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_ColFnOvrRn_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_ColFnOvrRn_Tmr.Value = CInt(NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value)
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_ColFnOvrRn_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_ColFnOvrRn_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = CDec(TrckBr_Cnfg_ColFnOvrRn_Tmr.Value)
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = CDec(TrckBr_Cnfg_ColFnOvrRn_Tmr.Value)
        End If
    End Sub

    '#------------------- Local Time Zone -----------------------------------------------------------
    Private Sub NumUpDwn_Cnfg_LclTmZn_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_LclTmZn.ValueChanged
        ' The slider holds the offset shifted up by 12, so a value of -12 sits at position 0, +3
        ' at position 15, and +12 at position 24.
        If AllEvntEnb = True Then
            TrckBr_Cnfg_LclTmZn.Value = CInt(NumUpDwn_Cnfg_LclTmZn.Value + 12D)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_LclTmZn_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_LclTmZn.Scroll
        If AllEvntEnb = True Then
            ' The inverse shift: slider position 9 becomes -3, so the two conversions round-trip
            ' exactly for whole-number offsets.
            NumUpDwn_Cnfg_LclTmZn.Value = CDec(TrckBr_Cnfg_LclTmZn.Value - 12)
        End If
    End Sub

    ''' <summary>
    ''' Plain pair with no scaling and no mirror control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_StrtReqTmOut_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_StrtReqTmOut_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_StrtReqTmOut_Tmr.Value = CInt(NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_StrtReqTmOut_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_StrtReqTmOut_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value = CDec(TrckBr_Cnfg_StrtReqTmOut_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Plain pair; the slider and numeric control hold the same whole number.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MsgDly_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MsgDly_J1939.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MsgDly_J1939.Value = CInt(NumUpDwn_Cnfg_MsgDly_J1939.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MsgDly_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MsgDly_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MsgDly_J1939.Value = CDec(TrckBr_Cnfg_MsgDly_J1939.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SpeedAbs_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_SpeedAbs_J1939.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_SpeedAbs_J1939.Value = CInt(NumUpDwn_Cnfg_SpeedAbs_J1939.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_SpeedAbs_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_SpeedAbs_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_SpeedAbs_J1939.Value = CDec(TrckBr_Cnfg_SpeedAbs_J1939.Value)
        End If
    End Sub

    ''' <summary>
    ''' The slider works in tenths: a numeric value of 1.5 becomes position 15. A value with two
    ''' decimals is rounded by CInt, halves to even, so 1.25 gives 12.5 and then 12.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Crnk_OilPumpStpPres_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Crnk_OilPumpStpPres.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Crnk_OilPumpStpPres.Value = CInt(NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10D)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Crnk_OilPumpStpPres_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Crnk_OilPumpStpPres.Scroll
        If AllEvntEnb = True Then
            ' VB's / returns a Double, so position 15 gives 1.5 before CDec converts it for the
            ' numeric control.
            NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value = CDec(TrckBr_Cnfg_Crnk_OilPumpStpPres.Value / 10)
        End If
    End Sub

    ''' <summary>
    ''' Plain pair, the same pattern as the timer pairs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SPNMask_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_SPNMask_J1939.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_SPNMask_J1939.Value = CInt(NumUpDwn_Cnfg_SPNMask_J1939.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_SPNMask_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_SPNMask_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_SPNMask_J1939.Value = CDec(TrckBr_Cnfg_SPNMask_J1939.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FMIMask_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FMIMask_J1939.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_FMIMask_J1939.Value = CInt(NumUpDwn_Cnfg_FMIMask_J1939.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FMIMask_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FMIMask_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FMIMask_J1939.Value = CDec(TrckBr_Cnfg_FMIMask_J1939.Value)
        End If
    End Sub

#Region "DEVICE READ PROGRAM ALL CONFIGURATION DATA FROM CONTROLLER"
    ''' <summary>
    ''' Returns 1 only when the password unlock, the register read and all sixteen block decoders
    ''' succeed. On a failed read or failed decoding it returns 0 and disables both write buttons.
    ''' On a password failure it returns the unlock result unchanged.
    ''' </summary>
    Function GetDeviceCnfgAll() As Byte
        Try
            Dim IsMBSucss As Byte = 0
            Dim i As Integer = 0

            ' PrmTypInfo takes the device's three type bytes before any read. Only the branch for
            ' a failed Modbus read clears them again; failed decoding leaves them as copied.
            PrmTypInfo(0) = DevTypInfo(0)        'This line copy Controller type info no
            PrmTypInfo(1) = DevTypInfo(1)        'This line copy Controller type info no
            PrmTypInfo(2) = DevTypInfo(2)        'This line copy Controller type info no

            ' Any result other than 1 skips the whole read and is returned as is from the final
            ' Return.
            IsMBSucss = UnLockDevCnfgRdPassWord()
            If IsMBSucss = 1 Then
                ' Both branches clear the read buffer and start the same read. They differ only in
                ' the pair passed to SetMBVars and SetPrgrssBrVal, which come from MBPollTimeMin
                ' and HarmChnIxMax here and are 64 and 30 below.
                If isGSMOverScada = True Then
                    '#--------------------------------------------------------------------------------------------------------
                    'Start Communication
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    ' SetMBVars and the progress bar must receive the same pair, so the bar's
                    ' scale matches the read being started.
                    SetMBVars(128, MBPollTimeMin, HarmChnIxMax)
                    SetPrgrssBrVal(True, MBPollTimeMin, HarmChnIxMax, 1, 0)
                    TlStrp_ReadState.Text = languageDict.Item("ReadStarted")
                    '#--------------------------------------------------------------------------------------------------------
                    ReadSequenceSuccesfullyDone = False
                    ' The decoders below read MBRdRegBuf, so they run only after this call has
                    ' filled it and returned 1.
                    IsMBSucss = Glb_ReadHoldingRegister()

                    '#--------------------------------------------------------------------------------------------------------
                Else

                    '#--------------------------------------------------------------------------------------------------------
                    'Start Communication
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(128, 64, 30)
                    SetPrgrssBrVal(True, 64, 30, 1, 0)
                    TlStrp_ReadState.Text = languageDict.Item("ReadStarted")
                    '#--------------------------------------------------------------------------------------------------------
                    ReadSequenceSuccesfullyDone = False
                    IsMBSucss = Glb_ReadHoldingRegister()
                End If
                '#--------------------------------------------------------------------------------------------------------

                If IsMBSucss = 1 Then
                    ' Every block decoder runs in this order once the Modbus read succeeds. A
                    ' decoder returning 0, for example because its block has no init mark, does
                    ' not stop the sequence, but it fails the read.
                    i = i + InitSetCnfgPrgPrm()
                    i = i + InitSetCnfgElcPrm()
                    i = i + InitSetCnfgEngPrm()
                    i = i + InitSetCnfgExtrPrm()
                    i = i + InitSetCnfgIOPrm()
                    i = i + InitSetCnfgSnd01Prm()
                    i = i + InitSetCnfgSnd23Prm()
                    i = i + InitSetCnfgSnd45Prm()
                    i = i + InitSetCnfgSnd67Prm()
                    i = i + InitSetCnfgCommPrm()
                    i = i + InitSetCnfgSynPrm()
                    i = i + InitSetCnfgInStr1Prm()
                    i = i + InitSetCnfgInStr2Prm()
                    i = i + InitSetCnfgInStr3Prm()
                    i = i + InitSetCnfgInStr4Prm()
                    ' InitSetCnfgCalibPrm is not part of this sequence, so CnfgCalibPrm is not
                    ' refreshed by this read.
                    i = i + InitGSMPinNumber()

                    ' Sixteen results are added, so the read counts as good only when the sum
                    ' equals the call count. With InitSetCnfgPrgPrm's 0-or-1 result, one block
                    ' failing leaves i at 15.
                    If i = 16 Then
                        Btn_WrToDev.Enabled = True
                        Btn_WrToFile.Enabled = True
                        TlStrp_ReadState.Text = languageDict.Item("ReadDone")
                        ' The progress bar is switched off with the same arguments on every exit
                        ' path of this method.
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = True
                    Else
                        Btn_WrToDev.Enabled = False
                        Btn_WrToFile.Enabled = False
                        TlStrp_ReadState.Text = languageDict.Item("ReadFail")
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = False
                        ' Forced to 0 so the caller sees a failure even though the Modbus read
                        ' itself returned 1.
                        IsMBSucss = 0
                    End If
                Else
                    Btn_WrToDev.Enabled = False
                    Btn_WrToFile.Enabled = False

                    ' A failed read also drops the type info copied at the start, so later steps
                    ' that use PrmTypInfo see zeros.
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    TlStrp_ReadState.Text = languageDict.Item("ReadFail")
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    ReadSequenceSuccesfullyDone = False
                End If

            Else
                ' Nothing was read, so the buffers and buttons are left as they were.
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                TlStrp_ReadState.Text = languageDict.Item("PasswordFail")
                ReadSequenceSuccesfullyDone = False
            End If
            ' Either 1, 0, or the non-1 unlock result from the password branch.
            Return (IsMBSucss)

        Catch ex As Exception
            Dim vbtr As Boolean = False
            If vbtr Then MsgBox("GetDeviceCnfgAll() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' An exception anywhere resets only the progress bar and status text and returns 0.
            ' The write buttons and ReadSequenceSuccesfullyDone keep the state they had when the
            ' exception was thrown.
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict.Item("ReadFail")
            Return (0)
        End Try
    End Function
#End Region

#Region "DEVICE READ AND WRITE FUNCTIONS CONFIGURATION SECTIONS FROM FILE"

    '############################################################################################################################
    'Controller Hardware Calibration Parameters:
    '1. Parametres Type: Uint(UnsignedInt) -> 4 Byte -> .DRegParams[ByteLen=7]
    '2. Parametres Type: Sint(SignedInt)(Negative Value) -> 2 Byte -> .SRegParams[ByteLen=101]
    '3.  Parametres Type: Bit -> 1 Byte -> .BitParams[ByteLen=7] Reserved
    ' Ayarlar alanı iletişim buffer alanına yazılmak üzere hazırlanamaktadır.
    ' Kalibrasyon, Şifre ve Seçenek verileri bu aşamada değiştirilmemelidir.( İstek başına )
    '############################################################################################################################
    Private Function InitSetCnfgCalibPrm() As Byte
        ' Decodes the 128-word block at the start of MBRdRegBuf into CnfgCalibPrm. Word 0 is the
        ' init mark and word 1 the checksum; words 2..17 hold eight 32-bit values, words 18..119
        ' hold 102 single-register values, and words 120..127 hold eight bit parameters.
        Try
            Dim i As Integer
            Dim IsSuccess As Byte = 0
            Dim AddrCntr As Integer = 0

            '=====================================================================================================================
            'Init Get Data
            CnfgCalibPrm.BlockInitMark = MBRdRegBuf(AddrCntr + 0)
            ' The checksum word is stored as read. This method makes no comparison against it.
            CnfgCalibPrm.BlockChckSum = MBRdRegBuf(AddrCntr + 1)

            ' A block without the &HAAAA mark returns 0 before any parameter is overwritten,
            ' although the mark and checksum fields above already hold the new words.
            If CnfgCalibPrm.BlockInitMark <> &HAAAA Then   '# Belleği boş ise false
                Return (IsSuccess)
            End If

            i = 0                                       'First DRegParameter
            While i <= 7
                ' High word first: registers &H0001 and &H86A0 give 1 * 65536 + 34464 = 100000.
                ' The loop covers words 2 through 17.
                CnfgCalibPrm.DRegParam(i) = MBRdRegBuf(AddrCntr + 2 + i * 2) * 65536UI + MBRdRegBuf(AddrCntr + 3 + i * 2)
                i += 1
            End While

            i = 0                                       'First SRegParameter...
            ' i from 0 to 101 maps to words 18 through 119, directly after the eighth 32-bit
            ' value.
            While i <= 101
                CnfgCalibPrm.SRegParam(i) = MBRdRegBuf(AddrCntr + 18 + i)
                i += 1
            End While

            i = 0                                       'First BitParameter...
            While i <= 7
                ' The last eight words, 120 through 127, complete the 128-word block.
                CnfgCalibPrm.BitParam(i) = MBRdRegBuf(AddrCntr + 120 + i)
                i += 1
            End While

            '=====================================================================================================================
            'Init Set Data...

            IsSuccess = &H1
            ' Returning 1 here is what the caller counts as one successful block.
            Return (IsSuccess)

        Catch ex As Exception
            Dim vbtr As Boolean = False
            If vbtr Then MsgBox("InitSetCnfgCalibPrm()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return (0)
        End Try

    End Function

    '############################################################################################################################
    'Controller Hardware Calibration Parameters:
    '1. Parametres Type: Uint(UnsignedInt) -> 4 Byte -> .DRegParams[ByteLen=7]
    '2. Parametres Type: Sint(SignedInt)(Negative Value) -> 2 Byte -> .SRegParams[ByteLen=101]
    '3.  Parametres Type: Bit -> 1 Byte -> .BitParams[ByteLen=7] Reserved
    'Controller Hardware type in Calibrtion parameter depend on Low(Byte=0)
    'High(Byte=1)
    'Vcc(Byte=1)
    '############################################################################################################################
    Private Function InitGetCnfgCalibPrm() As Byte
        ' Encodes CnfgCalibPrm into the first 128 words of MBWrRegBuf with the same layout
        ' InitSetCnfgCalibPrm reads. The byte-sum checksum goes to ChckSumBuf(0) rather than into
        ' word 1.
        Try
            Dim i As Integer
            Dim IsSuccess As Byte = 0
            Dim AddrCntr As Integer = 0

            Dim tmpchcksm As UInt16

            '=====================================================================================================================
            'Init Get Data
            MBWrRegBuf(AddrCntr + 0) = CnfgCalibPrm.BlockInitMark
            ' Word 1 is written as 0. The computed checksum is kept separately in ChckSumBuf.
            MBWrRegBuf(AddrCntr + 1) = 0

            ' Word 0 already holds the mark at this point, so an unmarked block still leaves that
            ' word written when the method returns 0.
            If CnfgCalibPrm.BlockInitMark <> &HAAAA Then   '# Belleği boş ise false             
                Return (IsSuccess)
            End If

            '=====================================================================================================================
            'Init Set Data...
            i = 0                                       'First DRegParameter
            While i <= 7
                ' The reverse of the decoder's split: 100000 becomes high word 1 and low word
                ' &H86A0 (34464), since >> binds tighter than And.
                MBWrRegBuf(AddrCntr + 2 + i * 2) = CnfgCalibPrm.DRegParam(i) >> 16 And &HFFFF
                MBWrRegBuf(AddrCntr + 3 + i * 2) = CnfgCalibPrm.DRegParam(i) And &HFFFF
                i += 1
            End While

            i = 0                                       'First SRegParameter...
            While i <= 101
                ' Words 18 through 119, mirroring the decoder's single-register range.
                MBWrRegBuf(AddrCntr + 18 + i) = CnfgCalibPrm.SRegParam(i)
                i += 1
            End While

            i = 0                                       'First BitParameter...
            While i <= 7
                MBWrRegBuf(AddrCntr + 120 + i) = CnfgCalibPrm.BitParam(i)
                i += 1
            End While

            ' The mark and checksum words are skipped; only words 2 through 127 are summed.
            tmpchcksm = 0
            i = 2                                       'Block Init Mark...
            While i <= 127
                ' Each word adds its low byte plus its high byte, so &H1234 adds &H34 + &H12 = 70.
                ' At most 126 words times 510 gives 64260, which fits in UInt16.
                tmpchcksm = tmpchcksm + (MBWrRegBuf(AddrCntr + i) And &HFF) + (MBWrRegBuf(AddrCntr + i) >> 8)
                i += 1
            End While
            ' Slot 0 of ChckSumBuf belongs to the calibration block; the program block uses slot
            ' 1.
            ChckSumBuf(0) = tmpchcksm

            '#--------------------------------------------------------------------------------------------------------
            IsSuccess = &H1
            Return (IsSuccess)

        Catch ex As Exception
            Dim vbtr As Boolean = False
            If vbtr Then MsgBox("InitGetCnfgCalibPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return (0)
        End Try
    End Function

    '############################################################################################################################
    '# Generator Hardware Model Tipe Descriptions:
    '0: D9000CH2-1S
    '1: D9000CH2-1M
    '2: D9000CH2-1Sn
    '3: D9000CH2-1Mn
    '4: D9000CH2-2S
    '5: D9000CH2-2M
    '6: D9000CH2-2F
    '7: D9000CH3-1S
    '8: D9000CH3-1M
    '9: D9000CH3-1F
    '10: D9000CH3-1Sn
    '11: D9000CH3-1Mn
    '12: D9000CH3-1Fn
    'Faz Geriliminin yarısı Faz Akımı Çarpanında kullanılmaktadır.-Faz-
    'Fazlar arası gerilimim yarısı Faz Akımı Çarpanında kullanılmaktadır. - Satır -
    'Controller hardware type depend on system Parameters PowerSupplyNo bytes.
    '############################################################################################################################
    Private Function InitSetCnfgPrgPrm() As Byte
        ' Decodes the 128-word program block at the start of MBRdRegBuf into CnfgPrgPrm. This is
        ' the first of the sixteen decoders that GetDeviceCnfgAll adds up. Returns 1 when the
        ' block carries the &HAAAA mark and 0 otherwise.
        Try
            Dim i As Integer
            Dim IsSuccess As Byte = 0
            Dim AddrCntr As Integer = 0

            '=====================================================================================================================
            'Init Get Data
            CnfgPrgPrm.BlockInitMark = MBRdRegBuf(AddrCntr + 0)
            CnfgPrgPrm.BlockChckSum = MBRdRegBuf(AddrCntr + 1)

            ' Same init-mark gate as the calibration block: no parameter is decoded from an
            ' unmarked block.
            If CnfgPrgPrm.BlockInitMark <> &HAAAA Then   '# Belleği boş ise false
                Return (IsSuccess)
            End If

            i = 0                                       'First DRegParameter
            ' Three 32-bit values, high word first, in words 2 through 7.
            While i <= 2
                CnfgPrgPrm.DRegParam(i) = MBRdRegBuf(AddrCntr + 2 + i * 2) * 65536UI + MBRdRegBuf(AddrCntr + 3 + i * 2)
                i += 1
            End While

            i = 0                                       'First WRegParameter...
            While i <= 9
                ' Ten single registers in words 8 through 17.
                CnfgPrgPrm.WRegParam(i) = MBRdRegBuf(AddrCntr + 8 + i)
                i += 1
            End While

            i = 0                                        'First SRegParameter...
            While i <= 59
                ' Sixty registers in words 18 through 77.
                CnfgPrgPrm.SRegParam(i) = MBRdRegBuf(AddrCntr + 18 + i)
                i += 1
            End While

            ' Words 78 through 98 pack two 21-byte arrays back to back, low byte first.
            ' RbwSrvrAddr1 bytes 0..19 come from words 78..87, its byte 20 and RbwSrvrAddr2 byte 0
            ' share word 88, and RbwSrvrAddr2 bytes 1..20 come from words 89..98.
            i = 0                                       'First RBwSrvrAddr...
            'Kullanılmayanlar arasında 'RBwSrvrAddr1 ve RBwSrvrAddr2 Değil bilahare başka değişkenler olabilir!
            While i <= 9
                ' For example, word 78 = &H0201 gives RbwSrvrAddr1(0) = 1 and RbwSrvrAddr1(1) = 2.
                CnfgPrgPrm.RbwSrvrAddr1(2 * i) = MBRdRegBuf(AddrCntr + 78 + i) And &HFF
                CnfgPrgPrm.RbwSrvrAddr1(2 * i + 1) = (MBRdRegBuf(AddrCntr + 78 + i) >> 8) And &HFF
                ' The second array is shifted by one index because its byte 0 lives in the high
                ' half of word 88.
                CnfgPrgPrm.RbwSrvrAddr2(2 * i + 1) = MBRdRegBuf(AddrCntr + 89 + i) And &HFF
                CnfgPrgPrm.RbwSrvrAddr2(2 * i + 2) = (MBRdRegBuf(AddrCntr + 89 + i) >> 8) And &HFF

                i += 1
            End While
            ' Word 88 is split between the two arrays: its low byte ends the first and its high
            ' byte starts the second.
            CnfgPrgPrm.RbwSrvrAddr1(20) = MBRdRegBuf(AddrCntr + 88) And &HFF
            CnfgPrgPrm.RbwSrvrAddr2(0) = (MBRdRegBuf(AddrCntr + 88) >> 8) And &HFF

            i = 0                                       'First BitParameter...
            While i <= 7
                ' Words 99 through 119 are not decoded; the bit parameters occupy words 120
                ' through 127.
                CnfgPrgPrm.BitParam(i) = MBRdRegBuf(AddrCntr + 120 + i)
                i += 1
            End While

            '=====================================================================================================================
            'Init Set Data...

            IsSuccess = &H1
            Return (IsSuccess)

        Catch ex As Exception
            Dim vbtr As Boolean = False
            If vbtr Then MsgBox("InitSetCnfgPrgPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return (0)
        End Try

    End Function

    '############################################################################################################################
    '# Generator Hardware Model Tipe Descriptions: Calibrtion parameter depend on Low(Byte=0)
    '0: D9000CH2-1S
    '1: D9000CH2-1M
    '2: D9000CH2-1Sn
    '3: D9000CH2-1Mn
    '4: D9000CH2-2S
    '5: D9000CH2-2M
    '6: D9000CH2-2F
    '7: D9000CH3-1S
    '8: D9000CH3-1M
    '9: D9000CH3-1F
    '10: D9000CH3-1Sn
    '11: D9000CH3-1Mn
    '12: D9000CH3-1Fn
    'Faz Geriliminin yarısı Faz Akımı Çarpanında kullanılmaktadır.-Faz-
    'Fazlar arası gerilimim yarısı Faz Akımı Çarpanında kullanılmaktadır. - Satır -
    'Controller hardware type depend on system Parameters PowerSupplyNo bytes.
    '############################################################################################################################
    Private Function InitGetCnfgPrgPrm() As Byte
        ' Encodes CnfgPrgPrm into the first 128 words of MBWrRegBuf with the layout
        ' InitSetCnfgPrgPrm reads, and stores the byte-sum checksum in ChckSumBuf(1).
        Try
            Dim i As Integer
            Dim IsSuccess As Byte = 0
            Dim AddrCntr As Integer = 0

            Dim tmpchcksm As UInt16

            '=====================================================================================================================
            'Init Get Data
            MBWrRegBuf(AddrCntr + 0) = CnfgPrgPrm.BlockInitMark
            MBWrRegBuf(AddrCntr + 1) = 0

            ' The mark is written before this test, so an unmarked block returns 0 with only words
            ' 0 and 1 changed.
            If CnfgPrgPrm.BlockInitMark <> &HAAAA Then   '# Belleği boş ise false               
                Return (IsSuccess)
            End If

            '=====================================================================================================================
            'Init Set Data...
            i = 0                                       'First DRegParameter
            While i <= 2
                MBWrRegBuf(AddrCntr + 2 + i * 2) = CnfgPrgPrm.DRegParam(i) >> 16 And &HFFFF
                MBWrRegBuf(AddrCntr + 3 + i * 2) = CnfgPrgPrm.DRegParam(i) And &HFFFF
                i += 1
            End While

            i = 0                                       'First WRegParameter...
            While i <= 9
                MBWrRegBuf(AddrCntr + 8 + i) = CnfgPrgPrm.WRegParam(i)
                i += 1
            End While

            i = 0                                       'First SRegParameter...
            While i <= 59
                MBWrRegBuf(AddrCntr + 18 + i) = CnfgPrgPrm.SRegParam(i)
                i += 1
            End While

            i = 0                                       '"RBwSrvrAddr1..."
            While i <= 9
                ' Each word is rebuilt low byte first and then has its high byte added, so bytes 1
                ' and 2 give &H0201, matching the decoder's split.
                MBWrRegBuf(AddrCntr + 78 + i) = CnfgPrgPrm.RbwSrvrAddr1(2 * i) And &HFF
                MBWrRegBuf(AddrCntr + 78 + i) += (CUShort(CnfgPrgPrm.RbwSrvrAddr1(2 * i + 1)) << 8) And &HFF00
                ' The second array starts at index 1 here, mirroring the shifted indexes in the
                ' decoder.
                MBWrRegBuf(AddrCntr + 89 + i) = CnfgPrgPrm.RbwSrvrAddr2(2 * i + 1) And &HFF
                MBWrRegBuf(AddrCntr + 89 + i) += (CUShort(CnfgPrgPrm.RbwSrvrAddr2(2 * i + 2)) << 8) And &HFF00
                i += 1
            End While
            ' Word 88 combines the last byte of the first array with byte 0 of the second.
            MBWrRegBuf(AddrCntr + 88) = CnfgPrgPrm.RbwSrvrAddr1(20) And &HFF
            MBWrRegBuf(AddrCntr + 88) += (CUShort(CnfgPrgPrm.RbwSrvrAddr2(0)) << 8) And &HFF00

            ' Words 99 through 119 are not written by this method, so whatever MBWrRegBuf already
            ' holds there enters the checksum below.
            i = 0                                       'First BitParameter...
            While i <= 7
                MBWrRegBuf(AddrCntr + 120 + i) = CnfgPrgPrm.BitParam(i)
                i += 1
            End While
            '=====================================================================================================================

            tmpchcksm = 0
            i = 2                                       'Block Init Mark...
            While i <= 127
                ' The same byte sum as the calibration block over words 2 through 127, which stays
                ' within UInt16 at a maximum of 64260.
                tmpchcksm = tmpchcksm + (MBWrRegBuf(AddrCntr + i) And &HFF) + (MBWrRegBuf(AddrCntr + i) >> 8)
                i += 1
            End While
            ' Slot 1 holds the program block's checksum, next to the calibration block's slot 0.
            ChckSumBuf(1) = tmpchcksm
            '=====================================================================================================================

            '#--------------------------------------------------------------------------------------------------------
            IsSuccess = &H1
            Return (IsSuccess)

        Catch ex As Exception
            Dim vbtr As Boolean = False
            If vbtr Then MsgBox("InitGetCnfgPrgPrm() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Any exception, such as an index outside a parameter array, makes the method return
            ' 0, so the block counts as failed.
            Return (0)
        End Try
    End Function

#End Region


End Class
End Namespace
