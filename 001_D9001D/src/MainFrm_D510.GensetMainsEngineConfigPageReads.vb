' Copies the values shown on the genset, mains and engine configuration pages into the parameter
' tables CnfgElcPrm, CnfgPrgPrm and CnfgEngPrm, with one routine per page. Each routine reads its
' controls, scales the numbers to integers and stores them as UShort registers. Check boxes and
' some combo choices become bits in shared 16-bit words, which are read, changed and written back
' so that bits owned by another page survive. The genset and mains routines both edit
' CnfgElcPrm.BitParam(0) but on different bits, so they can run in either order. The genset and
' engine routines both write CnfgEngPrm registers 73, 74 and 80 to 83 from the same controls.
Option Explicit On
Option Strict On
Option Infer Off

Imports System.Math
Imports D9001D.MainFrm_D510

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

#Region "GETTERS AND SETTERS CONFIG VALUES"

    ''' <summary>
    ''' Fills CnfgElcPrm registers from the genset page, plus one CnfgPrgPrm register, three bits of
    ''' CnfgElcPrm.BitParam(0), five DRegParam entries, and the multi-load registers it shares with
    ''' GetPageEngineConfig.
    ''' </summary>
    Private Sub GetPageGensConfig()
        ' Any exception ends the routine with a message. Registers set before the failing line
        ' keep their new values, and those after it keep their old ones.
        Try
            ' Holds a working copy of the bit word, so the form's choices are applied to the
            ' current value rather than to zero.
            Dim bBitData As UInt16

            ' Loading the stored word first keeps every bit this routine does not touch, including
            ' the bit that GetPageMainsConfig writes.
            bBitData = CnfgElcPrm.BitParam(0)

            ' Each line ORs the word with BSET(n) when the choice is on and ANDs it with BCLR(n)
            ' when it is off, so every bit is rewritten on each call whatever its previous state.
            bBitData = If(ChckBx_Cnfg_Gens_PhsOrdr.Checked, (bBitData Or [BSET](1)), (bBitData And [BCLR](1)))
            ' Any alarm level above the first entry turns the bit on. Index 0, and -1 when nothing
            ' is selected, both turn it off, so the register keeps a yes/no and not the level
            ' itself.
            bBitData = If(CmbBx_GensetCBAuxAlarmLevel.SelectedIndex > 0, (bBitData Or [BSET](2)), (bBitData And [BCLR](2)))
            bBitData = If(CmbBx_MainsCBAuxAlarmLevel.SelectedIndex > 0, (bBitData Or [BSET](3)), (bBitData And [BCLR](3)))
            ' The word is written back only after all three bits are decided, so the table never
            ' holds a half-updated word.
            CnfgElcPrm.BitParam(0) = bBitData

            ' This value goes into the program table CnfgPrgPrm, not the electrical one, even
            ' though it is taken from the genset page.
            CnfgPrgPrm.SRegParam(17) = CUShort(NumUpDwn_Cnfg_GnVltHys.Value)
            CnfgElcPrm.SRegParam(0) = CUShort(NumUpDwn_Cnfg_GnCTPrm.Value)
            ' The ×10 scaling keeps one decimal place as an integer: 230.0 becomes 2300. CUShort
            ' rounds any leftover fraction to the nearest even value, so 0.25 × 10 = 2.5 is stored
            ' as 2.
            CnfgElcPrm.SRegParam(1) = CUShort(NumUpDwn_Cnfg_GnVltTrns.Value * 10)
            CnfgElcPrm.SRegParam(2) = CUShort(NumUpDwn_Cnfg_GnNomVlt1.Value * 10)
            CnfgElcPrm.SRegParam(3) = CUShort(NumUpDwn_Cnfg_GnNomFrq1.Value * 10)
            CnfgElcPrm.SRegParam(4) = CUShort(NumUpDwn_Cnfg_GnNomVlt2.Value * 10)
            CnfgElcPrm.SRegParam(5) = CUShort(NumUpDwn_Cnfg_GnNomFrq2.Value * 10)
            ' An offset of 1000 after ×10 lets negative settings fit an unsigned register. -5.0
            ' gives 950 and 10.0 gives 1100. A value below -100.0 yields a negative number, and
            ' one above 6453.5 exceeds 65535; either makes CUShort throw and ends the routine.
            CnfgElcPrm.SRegParam(12) = CUShort((NumUpDwn_Cnfg_GnLVltWrn.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(13) = CUShort((NumUpDwn_Cnfg_GnLVltShd.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(14) = CUShort((NumUpDwn_Cnfg_GnHVltWrn.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(15) = CUShort((NumUpDwn_Cnfg_GnHVltShd.Value * 10) + 1000)
            ' Timers and other whole-number settings are stored unscaled. A fractional Value is
            ' still rounded by CUShort.
            CnfgElcPrm.SRegParam(16) = CUShort(NumUpDwn_Cnfg_GnVltFlTmr.Value)
            CnfgElcPrm.SRegParam(17) = CUShort((NumUpDwn_Cnfg_GnLFrqWrn.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(18) = CUShort((NumUpDwn_Cnfg_GnLFrqShd.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(19) = CUShort((NumUpDwn_Cnfg_GnHFrqWrn.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(20) = CUShort((NumUpDwn_Cnfg_GnHFrqShd.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(21) = CUShort(NumUpDwn_Cnfg_GnFrqFlTmr.Value)
            CnfgElcPrm.SRegParam(27) = CUShort(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)
            ' The raw combo index is stored. If nothing is selected the index is -1, CUShort
            ' throws an OverflowException, and the routine stops here.
            CnfgElcPrm.SRegParam(28) = CUShort(CmbBx_Cnfg_GnUnBlAct.SelectedIndex)
            CnfgElcPrm.SRegParam(29) = CUShort(NumUpDwn_Cnfg_GnUnBlCur.Value * 10)
            CnfgElcPrm.SRegParam(30) = CUShort(CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex)
            CnfgElcPrm.SRegParam(31) = CUShort(NumUpDwn_Cnfg_GnRvPwWrn.Value)
            CnfgElcPrm.SRegParam(32) = CUShort(NumUpDwn_Cnfg_GnRvPwLdDmp.Value)
            CnfgElcPrm.SRegParam(33) = CUShort(NumUpDwn_Cnfg_GnRvPwTmr.Value)
            CnfgElcPrm.SRegParam(34) = CUShort(NumUpDwn_Cnfg_GnOvrCur1.Value)
            CnfgElcPrm.SRegParam(35) = CUShort(NumUpDwn_Cnfg_GnOvrCur2.Value)
            CnfgElcPrm.SRegParam(36) = CUShort(CmbBx_Cnfg_GnOvrCurAct.SelectedIndex)
            CnfgElcPrm.SRegParam(37) = CUShort(NumUpDwn_Cnfg_GnOvrCurMul.Value)
            CnfgElcPrm.SRegParam(38) = CUShort(NumUpDwn_Cnfg_GnOvrLdLDmp.Value)
            CnfgElcPrm.SRegParam(39) = CUShort(NumUpDwn_Cnfg_GnOvrLdTmr.Value)
            CnfgElcPrm.SRegParam(40) = CUShort(NumUpDwn_Cnfg_GnLdShLLim.Value)
            CnfgElcPrm.SRegParam(41) = CUShort(NumUpDwn_Cnfg_GnLdShHLim.Value)
            CnfgElcPrm.SRegParam(42) = CUShort(NumUpDwn_Cnfg_GnLdShAdDly.Value)
            ' The ×2 scaling stores half-unit steps as integers: 2.5 becomes 5 and 3.0 becomes 6.
            CnfgElcPrm.SRegParam(43) = CUShort(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)
            CnfgElcPrm.SRegParam(45) = CUShort(NumUpDwn_Cnfg_GnLnWait_Tmr.Value)
            CnfgElcPrm.SRegParam(47) = CUShort(CmbBx_Cnfg_Gens_ConTyp.SelectedIndex)
            ' Contactor pulse and transfer timers keep one decimal through ×10, so 0.3 is stored
            ' as 3.
            CnfgElcPrm.SRegParam(53) = CUShort(NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(54) = CUShort(NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(55) = CUShort(NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(56) = CUShort(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10)
            ' The genset open/close failure timer uses ×2, like the matching mains register 52.
            CnfgElcPrm.SRegParam(57) = CUShort(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2)


            ' GetPageEngineConfig writes these six CnfgEngPrm registers from the same controls, so
            ' both routines leave the same values while the controls are unchanged.
            CnfgEngPrm.SRegParam(73) = CUShort(NumUpDwn_MultiLoadSubstract.Value)
            CnfgEngPrm.SRegParam(74) = CUShort(NumUpDwn_MultiLoadAdd.Value)

            CnfgEngPrm.SRegParam(80) = CUShort(NumUpDwn_MultiLoadSubstractionStart.Value)
            CnfgEngPrm.SRegParam(81) = CUShort(NumUpDwn_MultiLoadSubstractionWait.Value)
            CnfgEngPrm.SRegParam(82) = CUShort(NumUpDwn_MultiLoadAddStart.Value)
            CnfgEngPrm.SRegParam(83) = CUShort(NumUpDwn_MultiLoadAddWait.Value)


            ' The DRegParam entries are filled with the same scaling as their SRegParam
            ' counterparts: nominal voltage and frequency ×10, current and rpm unscaled.
            CnfgElcPrm.DRegParam(0) = CUShort(NumUpDwn_Cnfg_GnNomVlt3.Value * 10)
            CnfgElcPrm.DRegParam(1) = CUShort(NumUpDwn_Cnfg_GnNomFrq3.Value * 10)
            CnfgElcPrm.DRegParam(2) = CUShort(NumUpDwn_Cnfg_GnOvrCur3.Value)
            CnfgEngPrm.DRegParam(0) = CUShort(NumUpDwn_Cnfg_Rpm3.Value)
            ' Index 3 of CnfgElcPrm.DRegParam is not set by this routine.
            CnfgElcPrm.DRegParam(4) = CUShort(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)

        Catch ex As Exception
            ' The message is prefixed with the routine name, so a failing conversion on this page
            ' can be told apart from the other two.
            [MsgBox]("GetPageGensConfig() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the mains entries of CnfgElcPrm: registers 6 to 11, 44, 46 and 48 to 52, and bit 0 of
    ''' BitParam(0).
    ''' </summary>
    Private Sub GetPageMainsConfig()
        ' Any exception ends the routine with a message, leaving the tables partly updated.
        Try
            Dim bBitData As UInt16

            ' The word is read fresh from the table, so the genset bits 1 to 3 already stored
            ' there are carried through unchanged.
            bBitData = CnfgElcPrm.BitParam(0)

            ' Only bit 0 is decided here. It is set from the mains phase-order box, using the same
            ' BSET/BCLR pattern as the genset routine.
            bBitData = If(ChckBx_Cnfg_Mains_PhsOrdr.Checked, (bBitData Or [BSET](0)), (bBitData And [BCLR](0)))
            CnfgElcPrm.BitParam(0) = bBitData

            ' Mains voltage and frequency limits use the same ×10 plus 1000 encoding as the genset
            ' limits, so -10.0 is stored as 900.
            CnfgElcPrm.SRegParam(6) = CUShort((NumUpDwn_Cnfg_MnLVltLim.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(7) = CUShort((NumUpDwn_Cnfg_MnHVltLim.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(8) = CUShort(NumUpDwn_Cnfg_MnVltFl.Value)
            CnfgElcPrm.SRegParam(9) = CUShort((NumUpDwn_Cnfg_FrqLLim.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(10) = CUShort((NumUpDwn_Cnfg_FrqHLim.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(11) = CUShort(NumUpDwn_Cnfg_FrqFlTmr.Value)
            CnfgElcPrm.SRegParam(44) = CUShort(NumUpDwn_Cnfg_MnVltDrp.Value * 10)
            ' Raw combo index; no selection (-1) throws on conversion, and registers 48 to 52
            ' below are then left unchanged.
            CnfgElcPrm.SRegParam(46) = CUShort(CmbBx_Cnfg_Mains_ConTyp.SelectedIndex)
            CnfgElcPrm.SRegParam(48) = CUShort(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(49) = CUShort(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(50) = CUShort(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(51) = CUShort(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10)
            ' ×2 scaling, so a setting of 1.5 is stored as 3.
            CnfgElcPrm.SRegParam(52) = CUShort(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2)

        Catch ex As Exception
            [MsgBox]("GetPageMainsConfig() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Fills CnfgEngPrm registers and BitParam(0), CnfgPrgPrm registers 22 to 26 and bits in
    ''' CnfgPrgPrm.BitParam(0) and (3), and CnfgElcPrm registers 22 to 26 for the cranking battery.
    ''' </summary>
    Private Sub GetPageEngineConfig()
        ' Any exception ends the routine with a message. Bits and registers set before the failing
        ' line are kept, and those after it are not.
        Try
            Dim fMtnCnBitDat As UInt16
            Dim fMsTgBitDat As UInt16
            ' The maintenance word is loaded here but written back only at the end of the routine.
            fMtnCnBitDat = CnfgPrgPrm.BitParam(3)

            ' fMsTgBitDat is first used for the program table's word; it is reloaded from
            ' CnfgEngPrm at the later step, so the two words never mix.
            fMsTgBitDat = CnfgPrgPrm.BitParam(0)
            ' Only bit 10 of CnfgPrgPrm.BitParam(0) is touched here; the other bits are stored
            ' back unchanged.
            fMsTgBitDat = If(ChckBx_RpmSns_FFreq.Checked, (fMsTgBitDat Or [BSET](10)), (fMsTgBitDat And [BCLR](10)))
            CnfgPrgPrm.BitParam(0) = fMsTgBitDat
            ''+++Rpm Config+++''
            If (CmbBx_PolNum_Rpm.SelectedIndex() < 0) Then
                ' With no selection, 0 is stored instead of letting CUShort(-1) throw.
                CnfgPrgPrm.SRegParam(22) = CUShort(0)
            Else
                ' The index is shifted by one, so the first entry is stored as 1 and the fourth as
                ' 4; 0 is therefore left for "nothing selected".
                CnfgPrgPrm.SRegParam(22) = CUShort(CmbBx_PolNum_Rpm.SelectedIndex() + 1)
            End If
            CnfgPrgPrm.SRegParam(23) = CUShort(NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value)
            CnfgPrgPrm.SRegParam(25) = CUShort(NumUpDwn_Cnfg_LLim_Pmp.Value)
            CnfgPrgPrm.SRegParam(26) = CUShort(NumUpDwn_Cnfg_HLim_Pmp.Value)

            ''+++Crnk Battery Config+++''
            CnfgElcPrm.SRegParam(22) = CUShort(NumUpDwn_Cnfg_WrnLVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(23) = CUShort(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(24) = CUShort(NumUpDwn_Cnfg_WrnHVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(25) = CUShort(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(26) = CUShort(NumUpDwn_Cnfg_VFlTmr_Bat.Value)

            CnfgEngPrm.SRegParam(0) = CUShort(NumUpDwn_Cnfg_Rpm1.Value)
            CnfgEngPrm.SRegParam(1) = CUShort(NumUpDwn_Cnfg_Rpm2.Value)


            ' Engine speed limits use the ×10 plus 1000 encoding; a value of -2.5 is stored as
            ' 975.
            CnfgEngPrm.SRegParam(2) = CUShort((NumUpDwn_Cnfg_WrnLLim_Rpm.Value * 10) + 1000)
            CnfgEngPrm.SRegParam(3) = CUShort((NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value * 10) + 1000)
            CnfgEngPrm.SRegParam(4) = CUShort((NumUpDwn_Cnfg_WrnHLim_Rpm.Value * 10) + 1000)
            CnfgEngPrm.SRegParam(5) = CUShort((NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value * 10) + 1000)

            CnfgEngPrm.SRegParam(6) = CUShort(NumUpDwn_Cnfg_FlTmr_Rpm.Value)

            CnfgEngPrm.SRegParam(7) = CUShort(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10)
            ' The raw alarm-level index; -1 with nothing selected throws here.
            CnfgEngPrm.SRegParam(8) = CUShort(CmbBx_LosSgnl_AlrmLvl.SelectedIndex)
            CnfgEngPrm.SRegParam(9) = CUShort(NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value)

            CnfgEngPrm.SRegParam(10) = CUShort(NumUpDwn_Cnfg_VFlWrn_Chrg.Value * 10)
            CnfgEngPrm.SRegParam(11) = CUShort(NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value * 10)
            CnfgEngPrm.SRegParam(12) = CUShort(NumUpDwn_Cnfg_VFlDly_Chrg.Value)

            CnfgEngPrm.SRegParam(13) = CUShort(NumUpDwn_Cnfg_HtTemp.Value)
            CnfgEngPrm.SRegParam(14) = CUShort(NumUpDwn_Cnfg_FlWait_Tmr.Value)
            CnfgEngPrm.SRegParam(15) = CUShort(NumUpDwn_Cnfg_Prht_Tmr.Value)
            CnfgEngPrm.SRegParam(16) = CUShort(NumUpDwn_Cnfg_Tmr_Crnk.Value)
            CnfgEngPrm.SRegParam(17) = CUShort(NumUpDwn_Cnfg_RestTmr_Crnk.Value)
            CnfgEngPrm.SRegParam(18) = CUShort(NumUpDwn_Cnfg_EngHt_Tmr.Value)
            ' Two radio buttons map to one register: 0 when the timer option is checked, otherwise
            ' 1, even if neither button is checked.
            If (RdBtn_Cnfg_HtMth_Tmr.Checked = True) Then
                CnfgEngPrm.SRegParam(19) = CUShort(0)
            Else
                CnfgEngPrm.SRegParam(19) = CUShort(1)
            End If

            CnfgEngPrm.SRegParam(20) = CUShort(NumUpDwn_Cnfg_ColDwn_Tmr.Value)
            CnfgEngPrm.SRegParam(21) = CUShort(NumUpDwn_Cnfg_StpSlnd_Tmr.Value)
            CnfgEngPrm.SRegParam(22) = CUShort(NumUpDwn_Cnfg_StrtNum.Value)
            CnfgEngPrm.SRegParam(23) = CUShort(NumUpDwn_Cnfg_Chk_Tmr.Value)
            CnfgEngPrm.SRegParam(24) = CUShort(NumUpDwn_Cnfg_IdlSpd_Tmr.Value)
            ' Registers 84 to 90 come from idle-stop, start-request and J1939 controls. Only the
            ' oil pump pressure is scaled, by ×10.
            CnfgEngPrm.SRegParam(84) = CUShort(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
            CnfgEngPrm.SRegParam(85) = CUShort(NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value)
            CnfgEngPrm.SRegParam(86) = CUShort(NumUpDwn_Cnfg_MsgDly_J1939.Value)
            CnfgEngPrm.SRegParam(87) = CUShort(NumUpDwn_Cnfg_SpeedAbs_J1939.Value)
            CnfgEngPrm.SRegParam(88) = CUShort(NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10)
            CnfgEngPrm.SRegParam(89) = CUShort(NumUpDwn_Cnfg_SPNMask_J1939.Value)
            CnfgEngPrm.SRegParam(90) = CUShort(NumUpDwn_Cnfg_FMIMask_J1939.Value)


            CnfgEngPrm.SRegParam(25) = CUShort(NumUpDwn_Cnfg_IdlHldOf_Tmr.Value)
            CnfgEngPrm.SRegParam(26) = CUShort(NumUpDwn_Cnfg__GsSlnd_Tmr.Value)
            ''+++Crank Command and Otpions+++
            CnfgEngPrm.SRegParam(27) = CUShort(NumUpDwn_Cnfg_Vlt_CrnkCt.Value)
            ' Crank-cutout voltage, frequency and rpm are stored unscaled. The charge voltage on
            ' the next lines is stored ×10.
            CnfgEngPrm.SRegParam(28) = CUShort(NumUpDwn_Cnfg_Frq_CrnkCt.Value)
            CnfgEngPrm.SRegParam(29) = CUShort(NumUpDwn_Cnfg_Rpm_CrnkCt.Value)
            CnfgEngPrm.SRegParam(30) = CUShort(NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10)
            CnfgEngPrm.SRegParam(31) = CUShort(NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value)
            CnfgEngPrm.SRegParam(32) = CUShort(NumUpDwn_Cnfg_Vlm_Tnk.Value)
            CnfgEngPrm.SRegParam(33) = CUShort(NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10)

            CnfgEngPrm.SRegParam(36) = CUShort(NumUpDwn_Cnfg_TOn_Colr.Value)
            CnfgEngPrm.SRegParam(37) = CUShort(NumUpDwn_Cnfg_TOf_Colr.Value)

            CnfgEngPrm.SRegParam(40) = CUShort(NumUpDwn_Cnfg_TOn_Htr.Value)
            CnfgEngPrm.SRegParam(41) = CUShort(NumUpDwn_Cnfg_TOf_Htr.Value)

            CnfgEngPrm.SRegParam(44) = CUShort(NumUpDwn_Cnfg_OvrRnTmr_Fan.Value)
            CnfgEngPrm.SRegParam(46) = CUShort(NumUpDwn_Cnfg_FnTOn_Cnpy.Value)
            CnfgEngPrm.SRegParam(47) = CUShort(NumUpDwn_Cnfg_FnTOf_Cnpy.Value)
            CnfgEngPrm.SRegParam(50) = CUShort(NumUpDwn_Cnfg_FnTOn_Amb.Value)
            CnfgEngPrm.SRegParam(51) = CUShort(NumUpDwn_Cnfg_FnTOf_Amb.Value)

            CnfgEngPrm.SRegParam(54) = CUShort(NumUpDwn_Cnfg_HrTSrvc1.Value)
            CnfgEngPrm.SRegParam(55) = CUShort(NumUpDwn_Cnfg_MtTSrvc1.Value)
            CnfgEngPrm.SRegParam(56) = CUShort(CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex())
            CnfgEngPrm.SRegParam(57) = CUShort(NumUpDwn_Cnfg_HrTSrvc2.Value)
            CnfgEngPrm.SRegParam(58) = CUShort(NumUpDwn_Cnfg_MtTSrvc2.Value)
            CnfgEngPrm.SRegParam(59) = CUShort(CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex())
            CnfgEngPrm.SRegParam(60) = CUShort(NumUpDwn_Cnfg_HrTSrvc3.Value)
            CnfgEngPrm.SRegParam(61) = CUShort(NumUpDwn_Cnfg_MtTSrvc3.Value)
            CnfgEngPrm.SRegParam(62) = CUShort(CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex())

            CnfgEngPrm.SRegParam(63) = CUShort(CmbBx_EngBrnd_J1939.SelectedIndex)
            CnfgEngPrm.SRegParam(64) = CUShort(CmbBx_EcuTyp_J1939.SelectedIndex)
            ' The speed adjustment uses the offset encoding, so a negative adjustment such as -3.0
            ' is stored as 970.
            CnfgEngPrm.SRegParam(65) = CUShort((NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10) + 1000)
            CnfgEngPrm.SRegParam(66) = CUShort(NumUpDwn_Cnfg_HAirWrn_J1939.Value)
            CnfgEngPrm.SRegParam(67) = CUShort(NumUpDwn_Cnfg_HAirShd_J1939.Value)
            CnfgEngPrm.SRegParam(68) = CUShort(NumUpDwn_Cnfg_LColWrn_J1939.Value * 10)
            CnfgEngPrm.SRegParam(69) = CUShort(NumUpDwn_Cnfg_LColShd_J1939.Value * 10)

            'Engine Battery Charger
            CnfgEngPrm.SRegParam(70) = CUShort(NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10)
            ' ×2 scaling, so a timer of 4.5 is stored as 9.
            CnfgEngPrm.SRegParam(71) = CUShort(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2)
            CnfgEngPrm.SRegParam(72) = CUShort(NumUpDwn_Cnfg_FillOutTmr.Value)

            ' These repeat the writes in GetPageGensConfig with the same controls, so the values
            ' stay the same whichever routine runs last.
            CnfgEngPrm.SRegParam(73) = CUShort(NumUpDwn_MultiLoadSubstract.Value)
            CnfgEngPrm.SRegParam(74) = CUShort(NumUpDwn_MultiLoadAdd.Value)

            CnfgEngPrm.SRegParam(80) = CUShort(NumUpDwn_MultiLoadSubstractionStart.Value)
            CnfgEngPrm.SRegParam(81) = CUShort(NumUpDwn_MultiLoadSubstractionWait.Value)
            CnfgEngPrm.SRegParam(82) = CUShort(NumUpDwn_MultiLoadAddStart.Value)
            CnfgEngPrm.SRegParam(83) = CUShort(NumUpDwn_MultiLoadAddWait.Value)

            ' Reloading from CnfgEngPrm.BitParam(0) drops the program-table word held until now.
            ' Without it, bit 10 of that word would leak into the engine word.
            fMsTgBitDat = CnfgEngPrm.BitParam(0)
            fMsTgBitDat = If(ChckBx_LosSgnl_Chck.Checked, (fMsTgBitDat Or [BSET](5)), (fMsTgBitDat And [BCLR](5)))
            fMsTgBitDat = If(ChckBx_Cnfg_ChrgVlt_Inp.Checked, (fMsTgBitDat Or [BSET](1)), (fMsTgBitDat And [BCLR](1)))
            fMsTgBitDat = If(ChckBx_CrnkCtWOilPrs.Checked, (fMsTgBitDat Or [BSET](0)), (fMsTgBitDat And [BCLR](0)))
            fMsTgBitDat = If(ChckBx_CanEnb_J1939.Checked, (fMsTgBitDat Or [BSET](2)), (fMsTgBitDat And [BCLR](2)))
            fMsTgBitDat = If(ChckBx_CanDisECMSpeed.Checked, (fMsTgBitDat Or [BSET](10)), (fMsTgBitDat And [BCLR](10)))
            fMsTgBitDat = If(ChckBx_SpeedTggl_J1939.Checked, (fMsTgBitDat Or [BSET](11)), (fMsTgBitDat And [BCLR](11)))

            ' Only combo index 1 sets the bit. Any other index, including -1, clears it, so a
            ' third level cannot be stored in this word.
            fMsTgBitDat = If((CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1), (fMsTgBitDat Or [BSET](3)), (fMsTgBitDat And [BCLR](3)))
            fMsTgBitDat = If((CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1), (fMsTgBitDat Or [BSET](4)), (fMsTgBitDat And [BCLR](4)))


            ' The three service-reset boxes map to bits 7 to 9. Bits 6 and 12 to 15 of this word
            ' are carried through unchanged.
            fMsTgBitDat = If(ChckBx_Cnfg_Srvc1_Rst.Checked, (fMsTgBitDat Or [BSET](7)), (fMsTgBitDat And [BCLR](7)))
            fMsTgBitDat = If(ChckBx_Cnfg_Srvc2_Rst.Checked, (fMsTgBitDat Or [BSET](8)), (fMsTgBitDat And [BCLR](8)))
            fMsTgBitDat = If(ChckBx_Cnfg_Srvc3_Rst.Checked, (fMsTgBitDat Or [BSET](9)), (fMsTgBitDat And [BCLR](9)))

            ' The engine word is stored once, after all ten of its bits have been decided.
            CnfgEngPrm.BitParam(0) = fMsTgBitDat


            ''+++Engine Maintenance Options +++''
            fMtnCnBitDat = If(ChckBx_Eng_Srv_Opt_MntDone.Checked, (fMtnCnBitDat Or [BSET](12)), (fMtnCnBitDat And [BCLR](12)))
            ' Only bit 12 of CnfgPrgPrm.BitParam(3) changes. The other bits keep the values read
            ' at the start of the routine.
            CnfgPrgPrm.BitParam(3) = fMtnCnBitDat

        Catch ex As Exception
            ' Shown with vbInformation. The routine then returns normally, so its caller cannot
            ' tell that the page was only partly copied.
            [MsgBox]("GetPageEngineConfig() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
        End Try
    End Sub


#End Region


End Class
End Namespace
