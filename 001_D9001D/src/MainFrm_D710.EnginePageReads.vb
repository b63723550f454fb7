' Copies the engine configuration page's controls into the parameter arrays CnfgPrgPrm, CnfgElcPrm
' and CnfgEngPrm. GetPageEngineConfig reads check boxes, radio buttons, combo boxes and numeric
' up-downs and writes them into SRegParam slots, scaling some values on the way. It also updates
' two BitParam words. Each word is read first, then changed with BSET and BCLR per check box, then
' stored back. Assignments run in order inside one Try, so a failure part way leaves the earlier
' slots updated and the later ones unchanged.
Imports System.Timers
Imports System.Math
Imports System.IO.Ports
Imports D9001D.PrgFunctions
Imports D9001D.ConfigStrctr
Imports D9001D.SubromAddr
Imports D9001D.ComWmdRsp
Imports D9001D.MBVariable
Imports D9001D.Language

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------

    Private Sub GetPageEngineConfig()
        ' value and value2 are working copies of BitParam words, so each word is written back to
        ' its array only once, after all its bits have been decided.
        Dim value, value2 As UInt16
        Try
            ' Read now, but written back to CnfgPrgPrm.BitParam(3) only at the very end, after the
            ' engine bit word is done.
            value2 = CnfgPrgPrm.BitParam(3)
            ' The word is loaded from the array rather than started at zero, so only bit positions
            ' handled here are changed by this page.
            value = CnfgPrgPrm.BitParam(0)
            ' Checked ORs in BSET(10), unchecked ANDs with BCLR(10). The program word is stored
            ' immediately below, before value is reused for the engine word.
            If ChckBx_RpmSns_FFreq.Checked = True Then
                value = CType((value Or BSET(10)), UInt16)
            Else
                value = CType((value And BCLR(10)), UInt16)
            End If
            CnfgPrgPrm.BitParam(0) = value
            ' SelectedIndex is -1 when nothing is chosen, which stores 0. Otherwise the index is
            ' shifted by one, so the first item stores 1 and index 3 stores 4.
            If (CmbBx_PolNum_Rpm.SelectedIndex < 0) Then
                CnfgPrgPrm.SRegParam(22) = 0
            Else
                CnfgPrgPrm.SRegParam(22) = CType((CmbBx_PolNum_Rpm.SelectedIndex + 1), UInt16)
            End If
            ' Converting a Decimal to UInt16 rounds to the nearest integer, ties to even. A result
            ' below 0 or above 65535 throws OverflowException, which ends the method in the Catch.
            CnfgPrgPrm.SRegParam(23) = CType(NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value, UInt16)
            CnfgPrgPrm.SRegParam(25) = CType(NumUpDwn_Cnfg_LLim_Pmp.Value, UInt16)
            CnfgPrgPrm.SRegParam(26) = CType(NumUpDwn_Cnfg_HLim_Pmp.Value, UInt16)
            '--------------------------------------
            CnfgElcPrm.SRegParam(22) = CType((NumUpDwn_Cnfg_WrnLVLim_Bat.Value * 10), UInt16)
            ' Battery voltages are stored as tenths, the same as slot 22 above. For example, 11.5
            ' becomes 115 and 30.2 becomes 302.
            CnfgElcPrm.SRegParam(23) = CType((NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value * 10), UInt16)
            CnfgElcPrm.SRegParam(24) = CType((NumUpDwn_Cnfg_WrnHVLim_Bat.Value * 10), UInt16)
            CnfgElcPrm.SRegParam(25) = CType((NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value * 10), UInt16)
            CnfgElcPrm.SRegParam(26) = CType(NumUpDwn_Cnfg_VFlTmr_Bat.Value, UInt16)
            '---------------------------------------
            CnfgEngPrm.SRegParam(0) = CType(NumUpDwn_Cnfg_Rpm1.Value, UInt16)
            CnfgEngPrm.SRegParam(1) = CType(NumUpDwn_Cnfg_Rpm2.Value, UInt16)
            ' Tenths plus an offset of 1000, so negative entries stay unsigned. For example, -5
            ' gives 950 and 2.5 gives 1025. An entry below -100 would go negative and throw.
            CnfgEngPrm.SRegParam(2) = CType((NumUpDwn_Cnfg_WrnLLim_Rpm.Value * 10 + 1000), UInt16)
            CnfgEngPrm.SRegParam(3) = CType((NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value * 10 + 1000), UInt16)
            CnfgEngPrm.SRegParam(4) = CType((NumUpDwn_Cnfg_WrnHLim_Rpm.Value * 10 + 1000), UInt16)
            CnfgEngPrm.SRegParam(5) = CType((NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value * 10 + 1000), UInt16)
            CnfgEngPrm.SRegParam(6) = _
            CType(NumUpDwn_Cnfg_FlTmr_Rpm.Value, UInt16)
            ' Tenths with no offset, unlike the four limits above it.
            CnfgEngPrm.SRegParam(7) = CType((NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10), UInt16)
            ' SelectedIndex is stored as is. With no selection it is -1, the conversion throws,
            ' and the Catch reports it.
            CnfgEngPrm.SRegParam(8) = CType(CmbBx_LosSgnl_AlrmLvl.SelectedIndex, UInt16)
            CnfgEngPrm.SRegParam(9) = CType(NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value, UInt16)
            CnfgEngPrm.SRegParam(10) = CType((NumUpDwn_Cnfg_VFlWrn_Chrg.Value * 10), UInt16)
            CnfgEngPrm.SRegParam(11) = CType((NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value * 10), UInt16)
            CnfgEngPrm.SRegParam(12) = CType(NumUpDwn_Cnfg_VFlDly_Chrg.Value, UInt16)
            CnfgEngPrm.SRegParam(13) = CType(NumUpDwn_Cnfg_HtTemp.Value, UInt16)
            CnfgEngPrm.SRegParam(14) = CType(NumUpDwn_Cnfg_FlWait_Tmr.Value, UInt16)
            CnfgEngPrm.SRegParam(15) = CType(NumUpDwn_Cnfg_Prht_Tmr.Value, UInt16)
            CnfgEngPrm.SRegParam(16) = CType(NumUpDwn_Cnfg_Tmr_Crnk.Value, UInt16)
            CnfgEngPrm.SRegParam(17) = CType(NumUpDwn_Cnfg_RestTmr_Crnk.Value, UInt16)
            CnfgEngPrm.SRegParam(18) = CType(NumUpDwn_Cnfg_EngHt_Tmr.Value, UInt16)
            ' The radio button maps to 0 when checked and to 1 otherwise, so an unchecked pair
            ' still writes 1.
            If RdBtn_Cnfg_HtMth_Tmr.Checked = True Then
                CnfgEngPrm.SRegParam(19) = 0
            Else
                CnfgEngPrm.SRegParam(19) = 1
            End If
            CnfgEngPrm.SRegParam(20) = CType(NumUpDwn_Cnfg_ColDwn_Tmr.Value, UInt16)

            CnfgEngPrm.SRegParam(21) = CType(NumUpDwn_Cnfg_StpSlnd_Tmr.Value, UInt16)
            CnfgEngPrm.SRegParam(22) = CType(NumUpDwn_Cnfg_StrtNum.Value, UInt16)
            CnfgEngPrm.SRegParam(23) = CType(NumUpDwn_Cnfg_Chk_Tmr.Value, UInt16)
            CnfgEngPrm.SRegParam(24) = CType(NumUpDwn_Cnfg_IdlSpd_Tmr.Value, UInt16)
            '====================
            'Additional
            CnfgEngPrm.SRegParam(84) = CType(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value, UInt16)
            ' Slots 84 to 90 are written between 24 and 25. Each slot is independent, so this
            ' order has no effect on the result.
            CnfgEngPrm.SRegParam(85) = CType(NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value, UInt16)
            CnfgEngPrm.SRegParam(86) = CType(NumUpDwn_Cnfg_MsgDly_J1939.Value, UInt16)
            CnfgEngPrm.SRegParam(87) = CType(NumUpDwn_Cnfg_SpeedAbs_J1939.Value, UInt16)
            ' Stored as tenths, like the other scaled entries.
            CnfgEngPrm.SRegParam(88) = _
            CType((NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10), UInt16)
            CnfgEngPrm.SRegParam(89) = CType(NumUpDwn_Cnfg_SPNMask_J1939.Value, UInt16)
            CnfgEngPrm.SRegParam(90) = CType(NumUpDwn_Cnfg_FMIMask_J1939.Value, UInt16)
            '====================
            CnfgEngPrm.SRegParam(25) = CType(NumUpDwn_Cnfg_IdlHldOf_Tmr.Value, UInt16)
            CnfgEngPrm.SRegParam(26) = CType(NumUpDwn_Cnfg__GsSlnd_Tmr.Value, UInt16)
            CnfgEngPrm.SRegParam(27) = CType(NumUpDwn_Cnfg_Vlt_CrnkCt.Value, UInt16)
            CnfgEngPrm.SRegParam(28) = CType(NumUpDwn_Cnfg_Frq_CrnkCt.Value, UInt16)
            CnfgEngPrm.SRegParam(29) = CType(NumUpDwn_Cnfg_Rpm_CrnkCt.Value, UInt16)
            CnfgEngPrm.SRegParam(30) = CType((NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10), UInt16)
            CnfgEngPrm.SRegParam(31) = CType(NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value, UInt16)
            CnfgEngPrm.SRegParam(32) = CType(NumUpDwn_Cnfg_Vlm_Tnk.Value, UInt16)
            CnfgEngPrm.SRegParam(33) = CType((NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10), UInt16)
            ' Slots 34, 35, 38, 39, 42, 43, 45, 48, 49, 52 and 53 are skipped here, so they keep
            ' whatever the array already held.
            CnfgEngPrm.SRegParam(36) = _
            CType(NumUpDwn_Cnfg_TOn_Colr.Value, UInt16)
            CnfgEngPrm.SRegParam(37) = _
            CType(NumUpDwn_Cnfg_TOf_Colr.Value, UInt16)
            CnfgEngPrm.SRegParam(40) = _
            CType(NumUpDwn_Cnfg_TOn_Htr.Value, UInt16)
            CnfgEngPrm.SRegParam(41) = _
            CType(NumUpDwn_Cnfg_TOf_Htr.Value, UInt16)
            CnfgEngPrm.SRegParam(44) = CType(NumUpDwn_Cnfg_OvrRnTmr_Fan.Value, UInt16)
            CnfgEngPrm.SRegParam(46) = CType(NumUpDwn_Cnfg_FnTOn_Cnpy.Value, UInt16)
            CnfgEngPrm.SRegParam(47) = CType(NumUpDwn_Cnfg_FnTOf_Cnpy.Value, UInt16)
            CnfgEngPrm.SRegParam(50) = CType(NumUpDwn_Cnfg_FnTOn_Amb.Value, UInt16)
            CnfgEngPrm.SRegParam(51) = CType(NumUpDwn_Cnfg_FnTOf_Amb.Value, UInt16)
            '=============================================================================
            CnfgEngPrm.SRegParam(54) = CType(NumUpDwn_Cnfg_HrTSrvc1.Value, UInt16)
            CnfgEngPrm.SRegParam(55) = CType(NumUpDwn_Cnfg_MtTSrvc1.Value, UInt16)
            CnfgEngPrm.SRegParam(56) = CType(CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex, UInt16)
            CnfgEngPrm.SRegParam(57) = CType(NumUpDwn_Cnfg_HrTSrvc2.Value, UInt16)
            CnfgEngPrm.SRegParam(58) = CType(NumUpDwn_Cnfg_MtTSrvc2.Value, UInt16)
            CnfgEngPrm.SRegParam(59) = CType(CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex, UInt16)
            CnfgEngPrm.SRegParam(60) = CType(NumUpDwn_Cnfg_HrTSrvc3.Value, UInt16)
            CnfgEngPrm.SRegParam(61) = CType(NumUpDwn_Cnfg_MtTSrvc3.Value, UInt16)
            CnfgEngPrm.SRegParam(62) = CType(CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex, UInt16)
            CnfgEngPrm.SRegParam(63) = CType(CmbBx_EngBrnd_J1939.SelectedIndex, UInt16)
            CnfgEngPrm.SRegParam(64) = CType(CmbBx_EcuTyp_J1939.SelectedIndex, UInt16)
            ' Uses the same tenths-plus-1000 encoding as the RPM limits. For example, -2.0 stores
            ' 980.
            CnfgEngPrm.SRegParam(65) = CType(NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10 + 1000, UInt16)
            CnfgEngPrm.SRegParam(66) = _
            CType(NumUpDwn_Cnfg_HAirWrn_J1939.Value, UInt16)
            CnfgEngPrm.SRegParam(67) = _
            CType(NumUpDwn_Cnfg_HAirShd_J1939.Value, UInt16)
            CnfgEngPrm.SRegParam(68) = _
            CType(NumUpDwn_Cnfg_LColWrn_J1939.Value * 10, UInt16)
            CnfgEngPrm.SRegParam(69) = _
            CType(NumUpDwn_Cnfg_LColShd_J1939.Value * 10, UInt16)
            CnfgEngPrm.SRegParam(70) = _
            CType(NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10, UInt16)
            ' Doubled rather than scaled by ten. For example, an entry of 15 stores 30.
            CnfgEngPrm.SRegParam(71) = _
            CType((NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2), UInt16)
            CnfgEngPrm.SRegParam(72) = _
             CType(NumUpDwn_Cnfg_FillOutTmr.Value, UInt16)
            ' Slots 73 and 74, then 80 to 83, are written. Slots 75 to 79 are not touched by this
            ' page.
            CnfgEngPrm.SRegParam(73) = CType(NumUpDwn_MultiLoadSubstract.Value, UInt16)
            CnfgEngPrm.SRegParam(74) = CType(NumUpDwn_MultiLoadAdd.Value, UInt16)
            CnfgEngPrm.SRegParam(80) = CType(NumUpDwn_MultiLoadSubstractionStart.Value, UInt16)
            CnfgEngPrm.SRegParam(81) = CType(NumUpDwn_MultiLoadSubstractionWait.Value, UInt16)
            CnfgEngPrm.SRegParam(82) = CType(NumUpDwn_MultiLoadAddStart.Value, UInt16)
            CnfgEngPrm.SRegParam(83) = CType(NumUpDwn_MultiLoadAddWait.Value, UInt16)
            '==============================================
            'Additional
            value = CnfgEngPrm.BitParam(0)
            ' value now holds the engine bit word. The program word was already stored above, so
            ' reusing the variable loses nothing.
            If ChckBx_LosSgnl_Chck.Checked = True Then
                value = CType((value Or BSET(5)), UInt16)
            Else
                value = CType((value And BCLR(5)), UInt16)
            End If
            If ChckBx_Cnfg_ChrgVlt_Inp.Checked = True Then
                value = CType((value Or BSET(1)), UInt16)
            Else
                value = CType((value And BCLR(1)), UInt16)
            End If
            If ChckBx_CrnkCtWOilPrs.Checked = True Then
                value = CType((value Or BSET(0)), UInt16)
            Else
                value = CType((value And BCLR(0)), UInt16)
            End If
            ' for J1939
            If ChckBx_CanEnb_J1939.Checked = True Then
                value = CType((value Or BSET(2)), UInt16)
            Else
                value = CType((value And BCLR(2)), UInt16)
            End If

            ' This is bit 10 of the engine word, separate from bit 10 of the program word handled
            ' at the top.
            If ChckBx_CanDisECMSpeed.Checked = True Then
                value = CType((value Or BSET(10)), UInt16)
            Else
                value = CType((value And BCLR(10)), UInt16)
            End If
            If ChckBx_SpeedTggl_J1939.Checked = True Then
                value = CType((value Or BSET(11)), UInt16)
            Else
                value = CType((value And BCLR(11)), UInt16)
            End If
            ' Only index 1 sets the bit. Index 0, any other index and no selection (-1) all clear
            ' it.
            If CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1 Then
                value = CType((value Or BSET(3)), UInt16)
            Else
                value = CType((value And BCLR(3)), UInt16)
            End If
            If CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1 Then
                value = CType((value Or BSET(4)), UInt16)
            Else
                value = CType((value And BCLR(4)), UInt16)
            End If

            ' The three service reset check boxes map to bits 7, 8 and 9 of the same engine word.
            If ChckBx_Cnfg_Srvc1_Rst.Checked = True Then
                value = CType((value Or BSET(7)), UInt16)
            Else
                value = CType((value And BCLR(7)), UInt16)
            End If
            If ChckBx_Cnfg_Srvc2_Rst.Checked = True Then
                value = CType((value Or BSET(8)), UInt16)
            Else
                value = CType((value And BCLR(8)), UInt16)
            End If
            If ChckBx_Cnfg_Srvc3_Rst.Checked = True Then
                value = CType((value Or BSET(9)), UInt16)
            Else
                value = CType((value And BCLR(9)), UInt16)
            End If
            ' Written back only after every engine bit has been decided. An exception before this
            ' line leaves the stored word unchanged.
            CnfgEngPrm.BitParam(0) = value
            '==============================================
            If ChckBx_Eng_Srv_Opt_MntDone.Checked = True Then
                ' Bit 12 of the CnfgPrgPrm.BitParam(3) copy that was read at the start.
                value2 = CType((value2 Or BSET(12)), UInt16)
            Else
                value2 = CType((value2 And BCLR(12)), UInt16)
            End If
            ' This is the last write. Any exception earlier skips it, even though the SRegParam
            ' slots before the failure were already updated.
            CnfgPrgPrm.BitParam(3) = value2
        Catch ex As Exception
            ' The message is prefixed with the method name so the failing page can be identified.
            ' The method then returns with its partial updates kept.
            MsgBox("GetPageEngineConfig() : ---> " & ex.Message, MsgBoxStyle.Information, _
             MsgBxPrgTitleStr)
        End Try
    End Sub
End Class
End Namespace
