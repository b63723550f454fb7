' Copies the configuration form's generator, mains and engine settings from their controls into
' the parameter tables CnfgElcPrm, CnfgPrgPrm and CnfgEngPrm, with one routine per page. Numeric
' entries become register values stored unscaled, times two, times ten, or times ten plus 1000,
' and most combo boxes store their list index. Check boxes and some combo choices are folded into
' bit words held as UInt16. Each word is read from its table, bits are set with BSET masks or
' cleared with BCLR masks, and the word is written back, so bits that other routines own are kept.
' The routines take no arguments, and their only output is these table writes.
Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the generator part of CnfgElcPrm, plus a few CnfgPrgPrm and CnfgEngPrm entries, from
    ''' the generator page controls. It does no range checks, so whatever the controls hold is
    ''' scaled and stored.
    ''' </summary>
    Private Sub GetPageGensConfig()
        ' The working copy of the bit word is written back once, after all three bits are decided.
        Dim TmpBitPrm As UInt16
        Try
            ' The generator and mains routines share CnfgElcPrm.BitParam(0). This routine changes
            ' bits 1 to 3 and the mains routine changes bit 0. Each reads the stored word first,
            ' so the two can run in either order without losing the other's bit.
            TmpBitPrm = CnfgElcPrm.BitParam(0)
            If (ChckBx_Cnfg_Gens_PhsOrdr.Checked = True) Then
                TmpBitPrm = TmpBitPrm Or BSET(1) 'Bit1 : Phase Order
            Else
                TmpBitPrm = TmpBitPrm And BCLR(1)
            End If

            ' Any alarm level except the first list entry sets the bit. Index 0, or no selection,
            ' clears it.
            If (CmbBx_GensetCBAuxAlarmLevel.SelectedIndex > 0) Then
                TmpBitPrm = TmpBitPrm Or BSET(2)
            Else
                TmpBitPrm = TmpBitPrm And BCLR(2)
            End If

            ' This bit is set only in this routine, not in GetPageMainsConfig. Calling only the
            ' mains routine leaves bit 3 as it was.
            If (CmbBx_MainsCBAuxAlarmLevel.SelectedIndex > 0) Then
                TmpBitPrm = TmpBitPrm Or BSET(3)
            Else
                TmpBitPrm = TmpBitPrm And BCLR(3)
            End If
            CnfgElcPrm.BitParam(0) = TmpBitPrm

            ' This generator value goes into the program table CnfgPrgPrm, not the electrical
            ' table.
            CnfgPrgPrm.SRegParam(17) = NumUpDwn_Cnfg_GnVltHys.Value

            ' Stored unscaled. An entry of 150 stores 150.
            CnfgElcPrm.SRegParam(0) = NumUpDwn_Cnfg_GnCTPrm.Value
            ' Times ten keeps one decimal place as an integer count, for example 230.5 becomes
            ' 2305.
            CnfgElcPrm.SRegParam(1) = NumUpDwn_Cnfg_GnVltTrns.Value * 10
            CnfgElcPrm.SRegParam(2) = NumUpDwn_Cnfg_GnNomVlt1.Value * 10
            ' Uses the same times-ten form as the voltages, so 50 stores 500.
            CnfgElcPrm.SRegParam(3) = NumUpDwn_Cnfg_GnNomFrq1.Value * 10
            CnfgElcPrm.SRegParam(4) = NumUpDwn_Cnfg_GnNomVlt2.Value * 10
            CnfgElcPrm.SRegParam(5) = NumUpDwn_Cnfg_GnNomFrq2.Value * 10
            ' Entered value times ten plus 1000, for example 90.5 becomes 1905. An entry of -100
            ' gives 0, so entries down to -100 store as non-negative numbers.
            CnfgElcPrm.SRegParam(12) = (NumUpDwn_Cnfg_GnLVltWrn.Value * 10) + 1000
            CnfgElcPrm.SRegParam(13) = (NumUpDwn_Cnfg_GnLVltShd.Value * 10) + 1000
            CnfgElcPrm.SRegParam(14) = (NumUpDwn_Cnfg_GnHVltWrn.Value * 10) + 1000
            CnfgElcPrm.SRegParam(15) = (NumUpDwn_Cnfg_GnHVltShd.Value * 10) + 1000
            ' Timer entries on this page are stored unscaled, unlike the limits around them.
            CnfgElcPrm.SRegParam(16) = NumUpDwn_Cnfg_GnVltFlTmr.Value
            CnfgElcPrm.SRegParam(17) = (NumUpDwn_Cnfg_GnLFrqWrn.Value * 10) + 1000
            CnfgElcPrm.SRegParam(18) = (NumUpDwn_Cnfg_GnLFrqShd.Value * 10) + 1000
            CnfgElcPrm.SRegParam(19) = (NumUpDwn_Cnfg_GnHFrqWrn.Value * 10) + 1000
            CnfgElcPrm.SRegParam(20) = (NumUpDwn_Cnfg_GnHFrqShd.Value * 10) + 1000
            CnfgElcPrm.SRegParam(21) = NumUpDwn_Cnfg_GnFrqFlTmr.Value
            ' Times ten with no offset, so an entry of 5 stores 50.
            CnfgElcPrm.SRegParam(27) = NumUpDwn_Cnfg_GnUnBlVlt.Value * 10
            ' Combo boxes are stored as their raw SelectedIndex, so reordering list items changes
            ' the stored codes, and no selection stores -1.
            CnfgElcPrm.SRegParam(28) = CmbBx_Cnfg_GnUnBlAct.SelectedIndex
            CnfgElcPrm.SRegParam(29) = NumUpDwn_Cnfg_GnUnBlCur.Value * 10
            CnfgElcPrm.SRegParam(30) = CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex
            CnfgElcPrm.SRegParam(31) = NumUpDwn_Cnfg_GnRvPwWrn.Value
            CnfgElcPrm.SRegParam(32) = NumUpDwn_Cnfg_GnRvPwLdDmp.Value
            CnfgElcPrm.SRegParam(33) = NumUpDwn_Cnfg_GnRvPwTmr.Value
            CnfgElcPrm.SRegParam(34) = NumUpDwn_Cnfg_GnOvrCur1.Value
            CnfgElcPrm.SRegParam(35) = NumUpDwn_Cnfg_GnOvrCur2.Value
            CnfgElcPrm.SRegParam(36) = CmbBx_Cnfg_GnOvrCurAct.SelectedIndex
            CnfgElcPrm.SRegParam(37) = NumUpDwn_Cnfg_GnOvrCurMul.Value
            CnfgElcPrm.SRegParam(38) = NumUpDwn_Cnfg_GnOvrLdLDmp.Value
            CnfgElcPrm.SRegParam(39) = NumUpDwn_Cnfg_GnOvrLdTmr.Value
            CnfgElcPrm.SRegParam(40) = NumUpDwn_Cnfg_GnLdShLLim.Value
            CnfgElcPrm.SRegParam(41) = NumUpDwn_Cnfg_GnLdShHLim.Value
            CnfgElcPrm.SRegParam(42) = NumUpDwn_Cnfg_GnLdShAdDly.Value
            ' Times two keeps half steps as whole counts, so 2.5 stores 5.
            CnfgElcPrm.SRegParam(43) = NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2
            CnfgElcPrm.SRegParam(45) = NumUpDwn_Cnfg_GnLnWait_Tmr.Value
            CnfgElcPrm.SRegParam(47) = CmbBx_Cnfg_Gens_ConTyp.SelectedIndex
            CnfgElcPrm.SRegParam(53) = NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10
            CnfgElcPrm.SRegParam(54) = NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10
            CnfgElcPrm.SRegParam(55) = NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10
            CnfgElcPrm.SRegParam(56) = NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10
            ' Uses the same times-two form as the sub-delay above, so 1.5 stores 3.
            CnfgElcPrm.SRegParam(57) = NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2

            ' These same six registers are written again in GetPageEngineConfig from the same
            ' controls.
            CnfgEngPrm.SRegParam(73) = NumUpDwn_MultiLoadSubstract.Value
            CnfgEngPrm.SRegParam(74) = NumUpDwn_MultiLoadAdd.Value
            CnfgEngPrm.SRegParam(80) = NumUpDwn_MultiLoadSubstractionStart.Value
            CnfgEngPrm.SRegParam(81) = NumUpDwn_MultiLoadSubstractionWait.Value
            CnfgEngPrm.SRegParam(82) = NumUpDwn_MultiLoadAddStart.Value
            CnfgEngPrm.SRegParam(83) = NumUpDwn_MultiLoadAddWait.Value

            ' DRegParam is a separate array from SRegParam, so index 0 here does not overwrite
            ' SRegParam(0). This third set of values uses the same times-ten scale as the first
            ' two.
            CnfgElcPrm.DRegParam(0) = NumUpDwn_Cnfg_GnNomVlt3.Value * 10
            CnfgElcPrm.DRegParam(1) = NumUpDwn_Cnfg_GnNomFrq3.Value * 10
            CnfgElcPrm.DRegParam(2) = NumUpDwn_Cnfg_GnOvrCur3.Value
            ' The third rpm value goes into the engine table although it is read on the generator
            ' page.
            CnfgEngPrm.DRegParam(0) = NumUpDwn_Cnfg_Rpm3.Value
            ' Stored unscaled. Index 3 of CnfgElcPrm.DRegParam is not written by any routine in
            ' this file.
            CnfgElcPrm.DRegParam(4) = NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value

        Catch ex As Exception
            ' The message is never shown. Any exception ends the routine silently: assignments
            ' made before the failing line stay stored, and later ones keep their previous values.
            If (False) Then MsgBox("GetPageGensConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Fills the mains entries of CnfgElcPrm from the mains page. Its indices 6 to 11, 44, 46 and
    ''' 48 to 52 sit between and around the generator indices, so neither routine overwrites the
    ''' other's registers.
    ''' </summary>
    Private Sub GetPageMainsConfig()
        Dim TmpBitPrm As UInt16
        Try

            ' Only bit 0 is changed here. Bits 1 to 3 of the same word are kept as the generator
            ' routine left them.
            TmpBitPrm = CnfgElcPrm.BitParam(0)
            If (ChckBx_Cnfg_Mains_PhsOrdr.Checked = True) Then
                TmpBitPrm = TmpBitPrm Or BSET(0) 'Bit0 : Phase Order
            Else
                TmpBitPrm = TmpBitPrm And BCLR(0)
            End If
            CnfgElcPrm.BitParam(0) = TmpBitPrm

            ' Same ten-times-plus-1000 form as the generator limits, for example 110 becomes 2100.
            CnfgElcPrm.SRegParam(6) = (NumUpDwn_Cnfg_MnLVltLim.Value * 10) + 1000
            CnfgElcPrm.SRegParam(7) = (NumUpDwn_Cnfg_MnHVltLim.Value * 10) + 1000
            ' The fail timer is stored unscaled, between the two limit pairs.
            CnfgElcPrm.SRegParam(8) = NumUpDwn_Cnfg_MnVltFl.Value
            CnfgElcPrm.SRegParam(9) = (NumUpDwn_Cnfg_FrqLLim.Value * 10) + 1000
            CnfgElcPrm.SRegParam(10) = (NumUpDwn_Cnfg_FrqHLim.Value * 10) + 1000
            CnfgElcPrm.SRegParam(11) = NumUpDwn_Cnfg_FrqFlTmr.Value
            ' Times ten with no offset, so a negative entry would store a negative number, unlike
            ' the offset limits above.
            CnfgElcPrm.SRegParam(44) = NumUpDwn_Cnfg_MnVltDrp.Value * 10
            ' Raw SelectedIndex, so no selection stores -1.
            CnfgElcPrm.SRegParam(46) = CmbBx_Cnfg_Mains_ConTyp.SelectedIndex
            ' These contactor timers mirror the generator's indices 53 to 57 with the same scales:
            ' times ten for the first four and times two for the last one.
            CnfgElcPrm.SRegParam(48) = NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10
            CnfgElcPrm.SRegParam(49) = NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10
            CnfgElcPrm.SRegParam(50) = NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10
            CnfgElcPrm.SRegParam(51) = NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10
            CnfgElcPrm.SRegParam(52) = NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2

        Catch ex As Exception
            ' As in the generator routine, an exception ends this routine silently, and registers
            ' written before the failing line keep their new values.
            If (False) Then MsgBox("GetPageMainsConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Fills engine, battery, J1939 and service settings into CnfgPrgPrm, CnfgElcPrm and
    ''' CnfgEngPrm. It also updates three bit words: CnfgPrgPrm.BitParam(0), CnfgEngPrm.BitParam(0)
    ''' and CnfgPrgPrm.BitParam(3).
    ''' </summary>
    Private Sub GetPageEngineConfig()
        ' TmpCnfgEngBit serves two words in turn. It first holds the program word, which is stored
        ' before the variable is reloaded from the engine table.
        Dim TmpCnfgPrgBit, TmpCnfgEngBit As UInt16
        Try
            ' BitParam(3) is read here but stored only as the last step. An exception anywhere in
            ' between leaves that word unchanged while earlier registers are already updated.
            TmpCnfgPrgBit = CnfgPrgPrm.BitParam(3)

            ' This is bit 10 of the program table's word. It is a different bit from bit 10 of
            ' CnfgEngPrm.BitParam(0) set further down.
            TmpCnfgEngBit = CnfgPrgPrm.BitParam(0)
            'CnfgPrgPrm.BitParam(0) Bit10
            If (ChckBx_RpmSns_FFreq.Checked = True) Then
                TmpCnfgEngBit = TmpCnfgEngBit Or BSET(10)
            Else
                TmpCnfgEngBit = TmpCnfgEngBit And BCLR(10)
            End If
            CnfgPrgPrm.BitParam(0) = TmpCnfgEngBit

            ' SelectedIndex is -1 when nothing is chosen, and that is stored as 0. Otherwise the
            ' first list entry is stored as 1, the second as 2, and so on.
            If (CmbBx_PolNum_Rpm.SelectedIndex < 0) Then
                CnfgPrgPrm.SRegParam(22) = 0
            Else
                CnfgPrgPrm.SRegParam(22) = CmbBx_PolNum_Rpm.SelectedIndex + 1
            End If
            ' The tooth count and the two limits that follow are stored unscaled.
            CnfgPrgPrm.SRegParam(23) = NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value
            CnfgPrgPrm.SRegParam(25) = NumUpDwn_Cnfg_LLim_Pmp.Value
            CnfgPrgPrm.SRegParam(26) = NumUpDwn_Cnfg_HLim_Pmp.Value
            ' The battery limits go into the electrical table at indices 22 to 26, between the
            ' generator's 21 and 27. Each is times ten, so 12.5 stores 125.
            CnfgElcPrm.SRegParam(22) = NumUpDwn_Cnfg_WrnLVLim_Bat.Value * 10
            CnfgElcPrm.SRegParam(23) = NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value * 10
            CnfgElcPrm.SRegParam(24) = NumUpDwn_Cnfg_WrnHVLim_Bat.Value * 10
            CnfgElcPrm.SRegParam(25) = NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value * 10
            CnfgElcPrm.SRegParam(26) = NumUpDwn_Cnfg_VFlTmr_Bat.Value

            ' The first two rpm values are stored unscaled, and the third is stored in DRegParam
            ' by the generator routine.
            CnfgEngPrm.SRegParam(0) = NumUpDwn_Cnfg_Rpm1.Value
            CnfgEngPrm.SRegParam(1) = NumUpDwn_Cnfg_Rpm2.Value
            ' Same ten-times-plus-1000 form, for example 10 becomes 1100 and -10 becomes 900.
            CnfgEngPrm.SRegParam(2) = (NumUpDwn_Cnfg_WrnLLim_Rpm.Value * 10) + 1000
            CnfgEngPrm.SRegParam(3) = (NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value * 10) + 1000
            CnfgEngPrm.SRegParam(4) = (NumUpDwn_Cnfg_WrnHLim_Rpm.Value * 10) + 1000
            CnfgEngPrm.SRegParam(5) = (NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value * 10) + 1000
            CnfgEngPrm.SRegParam(6) = NumUpDwn_Cnfg_FlTmr_Rpm.Value
            ' Times ten with no offset, so 2.5 stores 25.
            CnfgEngPrm.SRegParam(7) = NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10
            ' Raw SelectedIndex, so no selection stores -1.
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
            ' Only the timer option stores 0. Any other state, including no radio button checked,
            ' stores 1.
            If (RdBtn_Cnfg_HtMth_Tmr.Checked) = True Then
                CnfgEngPrm.SRegParam(19) = 0
            Else
                CnfgEngPrm.SRegParam(19) = 1
            End If
            CnfgEngPrm.SRegParam(20) = NumUpDwn_Cnfg_ColDwn_Tmr.Value
            CnfgEngPrm.SRegParam(21) = NumUpDwn_Cnfg_StpSlnd_Tmr.Value
            CnfgEngPrm.SRegParam(22) = NumUpDwn_Cnfg_StrtNum.Value
            CnfgEngPrm.SRegParam(23) = NumUpDwn_Cnfg_Chk_Tmr.Value
            CnfgEngPrm.SRegParam(24) = NumUpDwn_Cnfg_IdlSpd_Tmr.Value
            CnfgEngPrm.SRegParam(84) = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value
            ' Indices are not written in numeric order, since 84 to 90 come before 25 to 33. Each
            ' index is written once in this routine, so the order has no effect.
            CnfgEngPrm.SRegParam(85) = NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value
            CnfgEngPrm.SRegParam(86) = NumUpDwn_Cnfg_MsgDly_J1939.Value
            CnfgEngPrm.SRegParam(87) = NumUpDwn_Cnfg_SpeedAbs_J1939.Value
            ' The track bar value is stored unscaled.
            CnfgEngPrm.SRegParam(88) = TrckBr_Cnfg_Crnk_OilPumpStpPres.Value
            CnfgEngPrm.SRegParam(89) = NumUpDwn_Cnfg_SPNMask_J1939.Value
            CnfgEngPrm.SRegParam(90) = NumUpDwn_Cnfg_FMIMask_J1939.Value
            CnfgEngPrm.SRegParam(25) = NumUpDwn_Cnfg_IdlHldOf_Tmr.Value
            CnfgEngPrm.SRegParam(26) = NumUpDwn_Cnfg__GsSlnd_Tmr.Value
            CnfgEngPrm.SRegParam(27) = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
            CnfgEngPrm.SRegParam(28) = NumUpDwn_Cnfg_Frq_CrnkCt.Value
            CnfgEngPrm.SRegParam(29) = NumUpDwn_Cnfg_Rpm_CrnkCt.Value
            ' Times ten, as for the battery voltages, so 8.5 stores 85.
            CnfgEngPrm.SRegParam(30) = NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10
            CnfgEngPrm.SRegParam(31) = NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value
            CnfgEngPrm.SRegParam(32) = NumUpDwn_Cnfg_Vlm_Tnk.Value
            ' Times ten, so 2.5 stores 25.
            CnfgEngPrm.SRegParam(33) = NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10

            ' These on and off pairs are unscaled. Indices 34, 35, 38, 39, 42, 43, 45, 48, 49, 52
            ' and 53 of CnfgEngPrm.SRegParam are not written in this file.
            CnfgEngPrm.SRegParam(36) = NumUpDwn_Cnfg_TOn_Colr.Value
            CnfgEngPrm.SRegParam(37) = NumUpDwn_Cnfg_TOf_Colr.Value
            CnfgEngPrm.SRegParam(40) = NumUpDwn_Cnfg_TOn_Htr.Value
            CnfgEngPrm.SRegParam(41) = NumUpDwn_Cnfg_TOf_Htr.Value
            CnfgEngPrm.SRegParam(44) = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value

            CnfgEngPrm.SRegParam(46) = NumUpDwn_Cnfg_FnTOn_Cnpy.Value
            CnfgEngPrm.SRegParam(47) = NumUpDwn_Cnfg_FnTOf_Cnpy.Value

            CnfgEngPrm.SRegParam(50) = NumUpDwn_Cnfg_FnTOn_Amb.Value
            CnfgEngPrm.SRegParam(51) = NumUpDwn_Cnfg_FnTOf_Amb.Value

            ' Each service block is three registers: hours, a second unscaled value, and the raw
            ' alarm-level index, where -1 means no selection.
            CnfgEngPrm.SRegParam(54) = NumUpDwn_Cnfg_HrTSrvc1.Value
            CnfgEngPrm.SRegParam(55) = NumUpDwn_Cnfg_MtTSrvc1.Value
            CnfgEngPrm.SRegParam(56) = CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex

            CnfgEngPrm.SRegParam(57) = NumUpDwn_Cnfg_HrTSrvc2.Value
            CnfgEngPrm.SRegParam(58) = NumUpDwn_Cnfg_MtTSrvc2.Value
            CnfgEngPrm.SRegParam(59) = CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex

            CnfgEngPrm.SRegParam(60) = NumUpDwn_Cnfg_HrTSrvc3.Value
            CnfgEngPrm.SRegParam(61) = NumUpDwn_Cnfg_MtTSrvc3.Value
            CnfgEngPrm.SRegParam(62) = CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex

            'j1939
            CnfgEngPrm.SRegParam(63) = CmbBx_EngBrnd_J1939.SelectedIndex
            CnfgEngPrm.SRegParam(64) = CmbBx_EcuTyp_J1939.SelectedIndex
            ' Ten times plus 1000, for example -2.5 becomes 975.
            CnfgEngPrm.SRegParam(65) = NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10 + 1000
            CnfgEngPrm.SRegParam(66) = NumUpDwn_Cnfg_HAirWrn_J1939.Value
            CnfgEngPrm.SRegParam(67) = NumUpDwn_Cnfg_HAirShd_J1939.Value
            ' Times ten, so 85.5 stores 855, while the two values above are stored unscaled.
            CnfgEngPrm.SRegParam(68) = NumUpDwn_Cnfg_LColWrn_J1939.Value * 10
            CnfgEngPrm.SRegParam(69) = NumUpDwn_Cnfg_LColShd_J1939.Value * 10
            CnfgEngPrm.SRegParam(70) = NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10
            ' Times two, as in the generator timers, so 3.5 stores 7.
            CnfgEngPrm.SRegParam(71) = NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2
            CnfgEngPrm.SRegParam(72) = NumUpDwn_Cnfg_FillOutTmr.Value


            ' These six registers are also filled from the same controls in GetPageGensConfig, so
            ' either routine alone leaves them current.
            CnfgEngPrm.SRegParam(73) = NumUpDwn_MultiLoadSubstract.Value
            CnfgEngPrm.SRegParam(74) = NumUpDwn_MultiLoadAdd.Value
            CnfgEngPrm.SRegParam(80) = NumUpDwn_MultiLoadSubstractionStart.Value
            CnfgEngPrm.SRegParam(81) = NumUpDwn_MultiLoadSubstractionWait.Value
            CnfgEngPrm.SRegParam(82) = NumUpDwn_MultiLoadAddStart.Value
            CnfgEngPrm.SRegParam(83) = NumUpDwn_MultiLoadAddWait.Value

            'CnfgEngPrm.BitParam(0)
            TmpCnfgEngBit = CnfgEngPrm.BitParam(0)

            'Bit5 : Los Signal Chek Enbl(1)/Dsbl(0)
            If (ChckBx_LosSgnl_Chck.Checked = True) Then
                TmpCnfgEngBit = TmpCnfgEngBit Or BSET(5)
            Else
                TmpCnfgEngBit = TmpCnfgEngBit And BCLR(5)
            End If

            'Bit1 : Chrg Vlt Input Enbl(1)/Dsbl(0)
            If (ChckBx_Cnfg_ChrgVlt_Inp.Checked = True) Then
                TmpCnfgEngBit = TmpCnfgEngBit Or BSET(1)
            Else
                TmpCnfgEngBit = TmpCnfgEngBit And BCLR(1)
            End If

            'Bit0 : Crank CT Without Oil Pres
            If (ChckBx_CrnkCtWOilPrs.Checked = True) Then
                TmpCnfgEngBit = TmpCnfgEngBit Or BSET(0)
            Else
                TmpCnfgEngBit = TmpCnfgEngBit And BCLR(0)
            End If

            'Bit2 : J1939 Enbl/Dsbl
            If (ChckBx_CanEnb_J1939.Checked = True) Then
                TmpCnfgEngBit = TmpCnfgEngBit Or BSET(2)
            Else
                TmpCnfgEngBit = TmpCnfgEngBit And BCLR(2)
            End If

            'Bit10 : E-Can Disable Engine Speed Sensor
            If (ChckBx_CanDisECMSpeed.Checked = True) Then
                ' Bit 10 of the engine word, separate from the program word's bit 10 set from
                ' ChckBx_RpmSns_FFreq.
                TmpCnfgEngBit = TmpCnfgEngBit Or BSET(10)
            Else
                TmpCnfgEngBit = TmpCnfgEngBit And BCLR(10)
            End If

            'Bit11
            If (ChckBx_SpeedTggl_J1939.Checked = True) Then
                TmpCnfgEngBit = TmpCnfgEngBit Or BSET(11)
            Else
                TmpCnfgEngBit = TmpCnfgEngBit And BCLR(11)
            End If

            'J1939_Bit
            'Bit3
            If (CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1) Then
                TmpCnfgEngBit = TmpCnfgEngBit Or BSET(3)
            Else
                TmpCnfgEngBit = TmpCnfgEngBit And BCLR(3)
            End If
            'Bit4
            If (CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1) Then
                TmpCnfgEngBit = TmpCnfgEngBit Or BSET(4)
            Else
                TmpCnfgEngBit = TmpCnfgEngBit And BCLR(4)
            End If
            'Bit7
            If (ChckBx_Cnfg_Srvc1_Rst.Checked = True) Then
                TmpCnfgEngBit = TmpCnfgEngBit Or BSET(7)
            Else
                TmpCnfgEngBit = TmpCnfgEngBit And BCLR(7)
            End If

            'Bit8
            If (ChckBx_Cnfg_Srvc2_Rst.Checked = True) Then
                TmpCnfgEngBit = TmpCnfgEngBit Or BSET(8)
            Else
                TmpCnfgEngBit = TmpCnfgEngBit And BCLR(8)
            End If
            'Bit9
            If (ChckBx_Cnfg_Srvc3_Rst.Checked = True) Then
                TmpCnfgEngBit = TmpCnfgEngBit Or BSET(9)
            Else
                TmpCnfgEngBit = TmpCnfgEngBit And BCLR(9)
            End If

            ' The engine word is written back only after all eleven bits are decided.
            CnfgEngPrm.BitParam(0) = TmpCnfgEngBit

            ' Bit 12 is the only bit of CnfgPrgPrm.BitParam(3) that this routine changes, and the
            ' others are kept from the value read at the start.
            If (ChckBx_Eng_Srv_Opt_MntDone.Checked = True) Then
                TmpCnfgPrgBit = TmpCnfgPrgBit Or BSET(12)
            Else
                TmpCnfgPrgBit = TmpCnfgPrgBit And BCLR(12)
            End If

            CnfgPrgPrm.BitParam(3) = TmpCnfgPrgBit
        Catch ex As Exception
            ' Because BitParam(3) is stored last, any earlier exception leaves that word as it
            ' was, even though registers written before the failure keep their new values.
            If (False) Then MsgBox("GetPageEngineConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Exit Sub
        End Try

    End Sub

End Class
End Namespace
