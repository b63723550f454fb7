' Reads the engine configuration page's controls and stores them into three parameter sets:
' CnfgPrgPrm, CnfgElcPrm and CnfgEngPrm. Numeric boxes are stored as scaled register values. Some
' are multiplied by 10, some by 10 with 1000 added, and one by 2, so fractional or signed entries
' become whole register numbers. Check boxes and some combo boxes become single bits in flag
' words, which are read, changed and written back. Everything runs in one Try block, so the order
' of the assignments decides which registers were already updated when an exception stops the run.
Option Explicit On

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies this page's controls into the three parameter sets as register values and flag bits.
    ''' Flag words are read, changed bit by bit and written back, so bits this page does not own
    ''' keep their stored state. An exception in any step skips every later assignment, and
    ''' registers already written keep their new values; the error message is shown.
    ''' </summary>
    Private Sub GetPageEngineConfig()
        Dim CnfVar As UInt16
        Dim CnfVar_P As UInt16
        Try
            ' The program flag word is captured here but written back only at the end of the
            ' method. Bit 12 is changed in between, so an exception anywhere before that point
            ' leaves this word untouched.
            CnfVar_P = CnfgPrgPrm.BitParam(3)
            CnfVar = CnfgPrgPrm.BitParam(0)

            ' ORing in BSET(10) when checked and ANDing with BCLR(10) otherwise changes one
            ' position and keeps the other bits as loaded.
            If (ChckBx_RpmSns_FFreq.Checked) Then
                CnfVar = (CnfVar Or BSET(10)) 'flaga prawda
            Else
                CnfVar = (CnfVar And BCLR(10)) 'flaga fałsz
            End If
            ' Written back at once, so CnfVar can be reused later for the engine flag word.
            CnfgPrgPrm.BitParam(0) = CnfVar

            ' A SelectedIndex of -1 means nothing is selected and stores 0. Any selection is
            ' stored one higher, so the first entry stores 1 and the third stores 3.
            If CmbBx_PolNum_Rpm.SelectedIndex < 0 Then CnfgPrgPrm.SRegParam(22) = 0 Else CnfgPrgPrm.SRegParam(22) = CmbBx_PolNum_Rpm.SelectedIndex + 1
            ' Value is a Decimal and is converted implicitly when assigned. If the register cannot
            ' hold the result, the exception goes to the Catch and skips every later line.
            CnfgPrgPrm.SRegParam(23) = NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value
            CnfgPrgPrm.SRegParam(25) = NumUpDwn_Cnfg_LLim_Pmp.Value
            CnfgPrgPrm.SRegParam(26) = NumUpDwn_Cnfg_HLim_Pmp.Value

            ' Scaling by 10 keeps one decimal place as a whole number. For example, 11.5 is stored
            ' as 115.
            CnfgElcPrm.SRegParam(22) = NumUpDwn_Cnfg_WrnLVLim_Bat.Value * 10
            CnfgElcPrm.SRegParam(23) = NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value * 10
            CnfgElcPrm.SRegParam(24) = NumUpDwn_Cnfg_WrnHVLim_Bat.Value * 10
            CnfgElcPrm.SRegParam(25) = NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value * 10
            CnfgElcPrm.SRegParam(26) = NumUpDwn_Cnfg_VFlTmr_Bat.Value

            CnfgEngPrm.SRegParam(0) = NumUpDwn_Cnfg_Rpm1.Value
            CnfgEngPrm.SRegParam(1) = NumUpDwn_Cnfg_Rpm2.Value
            ' Each value is scaled by 10 and then offset by 1000. For example, 5.0 becomes 1050
            ' and -5.0 becomes 950, so negative entries down to -100 still give non-negative
            ' values.
            CnfgEngPrm.SRegParam(2) = NumUpDwn_Cnfg_WrnLLim_Rpm.Value * 10 + 1000
            CnfgEngPrm.SRegParam(3) = NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value * 10 + 1000
            CnfgEngPrm.SRegParam(4) = NumUpDwn_Cnfg_WrnHLim_Rpm.Value * 10 + 1000
            CnfgEngPrm.SRegParam(5) = NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value * 10 + 1000
            CnfgEngPrm.SRegParam(6) = NumUpDwn_Cnfg_FlTmr_Rpm.Value
            ' Scaled by 10 with no offset, unlike the limit registers above.
            CnfgEngPrm.SRegParam(7) = NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10
            ' The zero-based index is stored without the +1 used for register 22, so the first
            ' entry stores 0 and no selection stores -1.
            CnfgEngPrm.SRegParam(8) = CmbBx_LosSgnl_AlrmLvl.SelectedIndex
            CnfgEngPrm.SRegParam(9) = NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value
            CnfgEngPrm.SRegParam(10) = NumUpDwn_Cnfg_VFlWrn_Chrg.Value * 10
            CnfgEngPrm.SRegParam(11) = NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value * 10
            CnfgEngPrm.SRegParam(12) = NumUpDwn_Cnfg_VFlDly_Chrg.Value
            CnfgEngPrm.SRegParam(13) = NumUpDwn_Cnfg_HtTemp.Value
            CnfgEngPrm.SRegParam(14) = NumUpDwn_Cnfg_FlWait_Tmr.Value
            CnfgEngPrm.SRegParam(15) = NumUpDwn_Cnfg_Prht_Tmr.Value
            CnfgEngPrm.SRegParam(16) = NumUpDwn_Cnfg_Tmr_Crnk.Value
            CnfgEngPrm.SRegParam(17) = NumUpDwn_Cnfg_RestTmr_Crnk.Value
            CnfgEngPrm.SRegParam(18) = NumUpDwn_Cnfg_EngHt_Tmr.Value
            ' The register index comes from HarmChnIxMax rather than a literal. The timer radio
            ' button stores 0 and any other choice stores 1.
            If RdBtn_Cnfg_HtMth_Tmr.Checked Then CnfgEngPrm.SRegParam(HarmChnIxMax) = 0 Else CnfgEngPrm.SRegParam(HarmChnIxMax) = 1
            CnfgEngPrm.SRegParam(20) = NumUpDwn_Cnfg_ColDwn_Tmr.Value
            CnfgEngPrm.SRegParam(21) = NumUpDwn_Cnfg_StpSlnd_Tmr.Value
            CnfgEngPrm.SRegParam(22) = NumUpDwn_Cnfg_StrtNum.Value
            CnfgEngPrm.SRegParam(23) = NumUpDwn_Cnfg_Chk_Tmr.Value
            CnfgEngPrm.SRegParam(24) = NumUpDwn_Cnfg_IdlSpd_Tmr.Value

            ' Registers 84 to 90 are assigned before register 25. Each assignment is independent,
            ' but if one fails, the later registers keep their old values.
            CnfgEngPrm.SRegParam(84) = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value
            CnfgEngPrm.SRegParam(85) = NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value
            CnfgEngPrm.SRegParam(86) = NumUpDwn_Cnfg_MsgDly_J1939.Value
            CnfgEngPrm.SRegParam(87) = NumUpDwn_Cnfg_SpeedAbs_J1939.Value
            ' Scaled by 10 like the other decimal entries.
            CnfgEngPrm.SRegParam(88) = NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10

            CnfgEngPrm.SRegParam(89) = NumUpDwn_Cnfg_SPNMask_J1939.Value
            CnfgEngPrm.SRegParam(90) = NumUpDwn_Cnfg_FMIMask_J1939.Value

            CnfgEngPrm.SRegParam(25) = NumUpDwn_Cnfg_IdlHldOf_Tmr.Value
            '-----------------------------------------------------------------
            CnfgEngPrm.SRegParam(26) = NumUpDwn_Cnfg__GsSlnd_Tmr.Value
            ' These values are stored unscaled except the charge voltage entry two lines below.
            CnfgEngPrm.SRegParam(27) = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
            CnfgEngPrm.SRegParam(28) = NumUpDwn_Cnfg_Frq_CrnkCt.Value
            CnfgEngPrm.SRegParam(29) = NumUpDwn_Cnfg_Rpm_CrnkCt.Value
            CnfgEngPrm.SRegParam(30) = NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10
            CnfgEngPrm.SRegParam(31) = NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value
            '-----------------------------------------------------------------
            CnfgEngPrm.SRegParam(32) = NumUpDwn_Cnfg_Vlm_Tnk.Value
            ' Scaled by 10, so one decimal place of the entry is kept.
            CnfgEngPrm.SRegParam(33) = NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10
            '-----------------------------------------------------------------
            CnfgEngPrm.SRegParam(36) = NumUpDwn_Cnfg_TOn_Colr.Value
            CnfgEngPrm.SRegParam(37) = NumUpDwn_Cnfg_TOf_Colr.Value
            '-----------------------------------------------------------------
            CnfgEngPrm.SRegParam(40) = NumUpDwn_Cnfg_TOn_Htr.Value
            CnfgEngPrm.SRegParam(41) = NumUpDwn_Cnfg_TOf_Htr.Value
            '-----------------------------------------------------------------
            CnfgEngPrm.SRegParam(44) = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
            '-----------------------------------------------------------------
            CnfgEngPrm.SRegParam(46) = NumUpDwn_Cnfg_FnTOn_Cnpy.Value
            CnfgEngPrm.SRegParam(47) = NumUpDwn_Cnfg_FnTOf_Cnpy.Value
            '-----------------------------------------------------------------
            CnfgEngPrm.SRegParam(50) = NumUpDwn_Cnfg_FnTOn_Amb.Value
            CnfgEngPrm.SRegParam(51) = NumUpDwn_Cnfg_FnTOf_Amb.Value
            '-----------------------------------------------------------------
            CnfgEngPrm.SRegParam(54) = NumUpDwn_Cnfg_HrTSrvc1.Value 'Service 1
            CnfgEngPrm.SRegParam(55) = NumUpDwn_Cnfg_MtTSrvc1.Value
            ' Each service block writes its values in this order: the hours, the second timer
            ' value, and then the alarm-level index. The three blocks use registers 54 to 62 in
            ' steps of three.
            CnfgEngPrm.SRegParam(56) = CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex
            CnfgEngPrm.SRegParam(57) = NumUpDwn_Cnfg_HrTSrvc2.Value 'Service 2
            CnfgEngPrm.SRegParam(58) = NumUpDwn_Cnfg_MtTSrvc2.Value
            CnfgEngPrm.SRegParam(59) = CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex
            CnfgEngPrm.SRegParam(60) = NumUpDwn_Cnfg_HrTSrvc3.Value 'Service 3
            CnfgEngPrm.SRegParam(61) = NumUpDwn_Cnfg_MtTSrvc3.Value
            CnfgEngPrm.SRegParam(62) = CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex
            '-----------------------------------------------------------------
            CnfgEngPrm.SRegParam(63) = CmbBx_EngBrnd_J1939.SelectedIndex
            CnfgEngPrm.SRegParam(64) = CmbBx_EcuTyp_J1939.SelectedIndex
            ' Uses the same ×10 + 1000 encoding as the RPM limits. For example, -2.5 gives 975.
            CnfgEngPrm.SRegParam(65) = NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10 + 1000
            CnfgEngPrm.SRegParam(66) = NumUpDwn_Cnfg_HAirWrn_J1939.Value
            CnfgEngPrm.SRegParam(67) = NumUpDwn_Cnfg_HAirShd_J1939.Value
            CnfgEngPrm.SRegParam(68) = NumUpDwn_Cnfg_LColWrn_J1939.Value * 10
            CnfgEngPrm.SRegParam(69) = NumUpDwn_Cnfg_LColShd_J1939.Value * 10
            CnfgEngPrm.SRegParam(70) = NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10 'Engine BATTERY CHARGING
            ' Scaled by 2, so half steps survive. For example, 1.5 is stored as 3.
            CnfgEngPrm.SRegParam(71) = NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2  'Engine BATTERY CHARGING
            CnfgEngPrm.SRegParam(72) = NumUpDwn_Cnfg_FillOutTmr.Value
            '-----------------------------------------------------------------
            CnfgEngPrm.SRegParam(73) = NumUpDwn_MultiLoadSubstract.Value
            CnfgEngPrm.SRegParam(74) = NumUpDwn_MultiLoadAdd.Value
            '-----------------------------------------------------------------
            '-----------------------------------------------------------------
            CnfgEngPrm.SRegParam(80) = NumUpDwn_MultiLoadSubstractionStart.Value
            CnfgEngPrm.SRegParam(81) = NumUpDwn_MultiLoadSubstractionWait.Value
            CnfgEngPrm.SRegParam(82) = NumUpDwn_MultiLoadAddStart.Value
            CnfgEngPrm.SRegParam(83) = NumUpDwn_MultiLoadAddWait.Value
            '-----------------------------------------------------------------
            '-----------------------------------------------------------------
            '-----------------------------------------------------------------
            CnfVar = CnfgEngPrm.BitParam(0)
            If (ChckBx_LosSgnl_Chck.Checked) Then
                CnfVar = (CnfVar Or BSET(5)) 'flaga prawda
            Else
                CnfVar = (CnfVar And BCLR(5)) 'flaga fałsz
            End If
            If (ChckBx_Cnfg_ChrgVlt_Inp.Checked) Then
                CnfVar = (CnfVar Or BSET(1)) 'flaga prawda
            Else
                CnfVar = (CnfVar And BCLR(1)) 'flaga fałsz
            End If
            If (ChckBx_CrnkCtWOilPrs.Checked) Then
                CnfVar = (CnfVar Or BSET(0)) 'flaga prawda
            Else
                CnfVar = (CnfVar And BCLR(0)) 'flaga fałsz
            End If
            If (ChckBx_CanEnb_J1939.Checked) Then
                CnfVar = (CnfVar Or BSET(2)) 'flaga prawda
            Else
                CnfVar = (CnfVar And BCLR(2)) 'flaga fałsz
            End If
            If (ChckBx_CanDisECMSpeed.Checked) Then
                CnfVar = (CnfVar Or BSET(10)) 'flaga prawda
            Else
                CnfVar = (CnfVar And BCLR(10)) 'flaga fałsz
            End If
            If (ChckBx_SpeedTggl_J1939.Checked) Then
                CnfVar = (CnfVar Or BSET(11)) 'flaga prawda
            Else
                CnfVar = (CnfVar And BCLR(11)) 'flaga fałsz
            End If

            ' Only combo index 1 sets bit 3. Index 0, any higher index, and no selection (-1) all
            ' clear it.
            If (CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1) Then
                CnfVar = (CnfVar Or BSET(3)) 'flaga prawda
            Else
                CnfVar = (CnfVar And BCLR(3)) 'flaga fałsz
            End If

            ' Bit 4 follows the same rule: only index 1 sets it.
            If (CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1) Then
                CnfVar = (CnfVar Or BSET(4)) 'flaga prawda
            Else
                CnfVar = (CnfVar And BCLR(4)) 'flaga fałsz
            End If

            ' Service reset check boxes 1 to 3 map to bits 7, 8 and 9 in that order.
            If (ChckBx_Cnfg_Srvc1_Rst.Checked) Then
                CnfVar = (CnfVar Or BSET(7)) 'flaga prawda
            Else
                CnfVar = (CnfVar And BCLR(7)) 'flaga fałsz
            End If
            If (ChckBx_Cnfg_Srvc2_Rst.Checked) Then
                CnfVar = (CnfVar Or BSET(8)) 'flaga prawda
            Else
                CnfVar = (CnfVar And BCLR(8)) 'flaga fałsz
            End If
            If (ChckBx_Cnfg_Srvc3_Rst.Checked) Then
                CnfVar = (CnfVar Or BSET(9)) 'flaga prawda
            Else
                CnfVar = (CnfVar And BCLR(9)) 'flaga fałsz
            End If
            ' Reached only if every assignment above succeeded, so on an exception the engine flag
            ' word stays as it was.
            CnfgEngPrm.BitParam(0) = CnfVar

            '------------------------
            If (ChckBx_Eng_Srv_Opt_MntDone.Checked) Then
                ' Uses the program flag word captured at the start of the method. Nothing earlier
                ' in this method changes that stored word, so its other bits are kept.
                CnfVar_P = (CnfVar_P Or BSET(12)) 'flaga prawda
            Else
                CnfVar_P = (CnfVar_P And BCLR(12)) 'flaga fałsz
            End If

            CnfgPrgPrm.BitParam(3) = CnfVar_P

        Catch ex As Exception
            ' Only the message is shown. Registers written before the failure keep their new
            ' values and are not restored.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
End Namespace
