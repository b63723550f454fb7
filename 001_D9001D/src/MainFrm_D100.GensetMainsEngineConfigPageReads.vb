' Reads the genset, mains and engine setting controls on the form and packs them into the
' parameter buffers CnfgElcPrm, CnfgPrgPrm and CnfgEngPrm as unsigned 16-bit register words and
' single bits. Each method copies control values into fixed register indices. Decimals become
' integers by scaling them ×10, ×2, or ×10 plus 1000, and combo selections and checkboxes become
' codes or bits. Bit words are updated by read-modify-write, so the genset and mains methods share
' CnfgElcPrm.BitParam(0) and can run in either order. Any exception stops the method at that point
' and keeps the writes already made.
Imports System.Xml.XPath
Imports System.IO.Ports
Imports System.Math
Imports Microsoft.Win32

Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the genset controls into CnfgElcPrm and also into one CnfgPrgPrm word, several
    ''' CnfgEngPrm words and the DRegParam slots. NumericUpDown values are Decimal. CUShort rounds
    ''' them to the nearest integer, with ties going to the even one. It throws OverflowException
    ''' for results below 0 or above 65535, and that exception lands in the Catch below.
    ''' </summary>
    Private Sub GetPageGensConfig()
        Try
            ' Starts from the stored word so that bits this method does not handle keep their
            ' values, including bit 0 written by GetPageMainsConfig.
            Dim BitPrmBuff As UInt16 = CnfgElcPrm.BitParam(0)

            If ChckBx_Cnfg_Gens_PhsOrdr.Checked = True Then
                ' A checked box ORs in BSET(1) and an unchecked one ANDs with BCLR(1). Every flag
                ' in this file follows this set/clear pattern.
                BitPrmBuff = BitPrmBuff Or BSET(1)
            Else
                BitPrmBuff = BitPrmBuff And BCLR(1)
            End If

            ' Only index 0 clears bit 2 and any later item sets it. With nothing selected,
            ' SelectedIndex is -1 and the bit is cleared too.
            If CmbBx_GensetCBAuxAlarmLevel.SelectedIndex > 0 Then
                BitPrmBuff = BitPrmBuff Or BSET(2)
            Else
                BitPrmBuff = BitPrmBuff And BCLR(2)
            End If

            If CmbBx_MainsCBAuxAlarmLevel.SelectedIndex > 0 Then
                BitPrmBuff = BitPrmBuff Or BSET(3)
            Else
                BitPrmBuff = BitPrmBuff And BCLR(3)
            End If

            CnfgElcPrm.BitParam(0) = BitPrmBuff
            ' This hysteresis value goes to CnfgPrgPrm, not CnfgElcPrm, and is stored unscaled.
            CnfgPrgPrm.SRegParam(17) = CUShort(NumUpDwn_Cnfg_GnVltHys.Value)

            CnfgElcPrm.SRegParam(0) = CUShort(NumUpDwn_Cnfg_GnCTPrm.Value)
            ' ×10 keeps one decimal place in an integer register, so 230.5 is stored as 2305.
            CnfgElcPrm.SRegParam(1) = CUShort(NumUpDwn_Cnfg_GnVltTrns.Value * 10)
            CnfgElcPrm.SRegParam(2) = CUShort(NumUpDwn_Cnfg_GnNomVlt1.Value * 10)
            CnfgElcPrm.SRegParam(3) = CUShort(NumUpDwn_Cnfg_GnNomFrq1.Value * 10)
            CnfgElcPrm.SRegParam(4) = CUShort(NumUpDwn_Cnfg_GnNomVlt2.Value * 10)
            CnfgElcPrm.SRegParam(5) = CUShort(NumUpDwn_Cnfg_GnNomFrq2.Value * 10)

            ' Limits are stored as value×10 plus 1000, so values down to -100.0 stay non-negative
            ' for CUShort. For example, -12.5 becomes 875 and 5.0 becomes 1050. Anything below
            ' -100.0 throws and stops the method here.
            CnfgElcPrm.SRegParam(12) = CUShort(NumUpDwn_Cnfg_GnLVltWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(13) = CUShort(NumUpDwn_Cnfg_GnLVltShd.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(14) = CUShort(NumUpDwn_Cnfg_GnHVltWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(15) = CUShort(NumUpDwn_Cnfg_GnHVltShd.Value * 10 + 1000)
            ' Timers without a scale factor are stored as the whole number entered.
            CnfgElcPrm.SRegParam(16) = CUShort(NumUpDwn_Cnfg_GnVltFlTmr.Value)

            CnfgElcPrm.SRegParam(17) = CUShort(NumUpDwn_Cnfg_GnLFrqWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(18) = CUShort(NumUpDwn_Cnfg_GnLFrqShd.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(19) = CUShort(NumUpDwn_Cnfg_GnHFrqWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(20) = CUShort(NumUpDwn_Cnfg_GnHFrqShd.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(21) = CUShort(NumUpDwn_Cnfg_GnFrqFlTmr.Value)

            ' Unbalance voltage uses the plain ×10 scale, not the +1000 offset used by the limits
            ' above.
            CnfgElcPrm.SRegParam(27) = CUShort(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)
            ' With no item selected SelectedIndex is -1, which is stored as 0.
            CnfgElcPrm.SRegParam(28) = CUShort(Max(0, CmbBx_Cnfg_GnUnBlAct.SelectedIndex))

            ' The current unbalance action that follows uses the same Max(0, …) guard as the
            ' voltage unbalance action.
            CnfgElcPrm.SRegParam(29) = CUShort(NumUpDwn_Cnfg_GnUnBlCur.Value * 10)
            CnfgElcPrm.SRegParam(30) = CUShort(Max(0, CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex))
            CnfgElcPrm.SRegParam(31) = CUShort(NumUpDwn_Cnfg_GnRvPwWrn.Value)
            CnfgElcPrm.SRegParam(32) = CUShort(NumUpDwn_Cnfg_GnRvPwLdDmp.Value)
            CnfgElcPrm.SRegParam(33) = CUShort(NumUpDwn_Cnfg_GnRvPwTmr.Value)

            CnfgElcPrm.SRegParam(34) = CUShort(NumUpDwn_Cnfg_GnOvrCur1.Value)
            CnfgElcPrm.SRegParam(35) = CUShort(NumUpDwn_Cnfg_GnOvrCur2.Value)
            CnfgElcPrm.SRegParam(36) = CUShort(Max(0, CmbBx_Cnfg_GnOvrCurAct.SelectedIndex))
            CnfgElcPrm.SRegParam(37) = CUShort(NumUpDwn_Cnfg_GnOvrCurMul.Value)
            CnfgElcPrm.SRegParam(38) = CUShort(NumUpDwn_Cnfg_GnOvrLdLDmp.Value)
            CnfgElcPrm.SRegParam(39) = CUShort(NumUpDwn_Cnfg_GnOvrLdTmr.Value)

            CnfgElcPrm.SRegParam(40) = CUShort(NumUpDwn_Cnfg_GnLdShLLim.Value)
            CnfgElcPrm.SRegParam(41) = CUShort(NumUpDwn_Cnfg_GnLdShHLim.Value)
            CnfgElcPrm.SRegParam(42) = CUShort(NumUpDwn_Cnfg_GnLdShAdDly.Value)
            ' ×2 stores half-unit steps as integers, so 2.5 becomes 5.
            CnfgElcPrm.SRegParam(43) = CUShort(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)

            CnfgElcPrm.SRegParam(45) = CUShort(NumUpDwn_Cnfg_GnLnWait_Tmr.Value)

            CnfgElcPrm.SRegParam(47) = CUShort(Max(0, CmbBx_Cnfg_Gens_ConTyp.SelectedIndex))
            CnfgElcPrm.SRegParam(53) = CUShort(NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(54) = CUShort(NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(55) = CUShort(NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(56) = CUShort(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(57) = CUShort(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2)

            ' GetPageEngineConfig writes these six CnfgEngPrm words again from the same controls,
            ' so running both methods gives the same values.
            CnfgEngPrm.SRegParam(73) = CUShort(NumUpDwn_MultiLoadSubstract.Value)
            CnfgEngPrm.SRegParam(74) = CUShort(NumUpDwn_MultiLoadAdd.Value)

            CnfgEngPrm.SRegParam(80) = CUShort(NumUpDwn_MultiLoadSubstractionStart.Value)
            CnfgEngPrm.SRegParam(81) = CUShort(NumUpDwn_MultiLoadSubstractionWait.Value)
            CnfgEngPrm.SRegParam(82) = CUShort(NumUpDwn_MultiLoadAddStart.Value)
            CnfgEngPrm.SRegParam(83) = CUShort(NumUpDwn_MultiLoadAddWait.Value)

            ' These DRegParam slots get the same ×10 scaling as SRegParam(2) and (3) but live in a
            ' separate array.
            CnfgElcPrm.DRegParam(0) = CUShort(NumUpDwn_Cnfg_GnNomVlt3.Value * 10)
            CnfgElcPrm.DRegParam(1) = CUShort(NumUpDwn_Cnfg_GnNomFrq3.Value * 10)
            CnfgElcPrm.DRegParam(2) = CUShort(NumUpDwn_Cnfg_GnOvrCur3.Value)

            ' Rpm3 is written unscaled to CnfgEngPrm.DRegParam(0). Rpm1 and Rpm2 go to
            ' SRegParam(0) and (1) in GetPageEngineConfig.
            CnfgEngPrm.DRegParam(0) = CUShort(NumUpDwn_Cnfg_Rpm3.Value)

            CnfgElcPrm.DRegParam(4) = CUShort(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)


        Catch ex As Exception
            ' The error is swallowed. Assignments made before the failing line stay in the buffers
            ' and later ones are skipped. A message appears only when DEBUG_ENBL_D100 is set.
            If DEBUG_ENBL_D100 Then
                MsgBox("GetPageGensConfig() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Copies the mains controls into CnfgElcPrm. It touches only bit 0 of BitParam(0) and
    ''' SRegParam 6 to 11, 44 and 46 to 52.
    ''' </summary>
    Private Sub GetPageMainsConfig()
        Try
            ' Read-modify-write keeps bits 1 to 3, set by GetPageGensConfig, intact.
            Dim BitPrmBuff As UInt16 = CnfgElcPrm.BitParam(0)

            If ChckBx_Cnfg_Mains_PhsOrdr.Checked = True Then
                BitPrmBuff = BitPrmBuff Or BSET(0)
            Else
                BitPrmBuff = BitPrmBuff And BCLR(0)
            End If

            CnfgElcPrm.BitParam(0) = BitPrmBuff

            'Mains Config #2
            CnfgElcPrm.SRegParam(6) = CUShort(NumUpDwn_Cnfg_MnLVltLim.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(7) = CUShort(NumUpDwn_Cnfg_MnHVltLim.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(8) = CUShort(NumUpDwn_Cnfg_MnVltFl.Value)
            ' Frequency limits use the same value×10 plus 1000 form as the voltage limits, so 47.5
            ' is stored as 1475.
            CnfgElcPrm.SRegParam(9) = CUShort(NumUpDwn_Cnfg_FrqLLim.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(10) = CUShort(NumUpDwn_Cnfg_FrqHLim.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(11) = CUShort(NumUpDwn_Cnfg_FrqFlTmr.Value)
            CnfgElcPrm.SRegParam(44) = CUShort(NumUpDwn_Cnfg_MnVltDrp.Value * 10)
            ' Max(0, …) turns no selection (-1) into 0 so that CUShort does not throw. No
            ' selection therefore stores the same code as the first item.
            CnfgElcPrm.SRegParam(46) = CUShort(Max(0, CmbBx_Cnfg_Mains_ConTyp.SelectedIndex))

            CnfgElcPrm.SRegParam(48) = CUShort(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(49) = CUShort(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(50) = CUShort(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(51) = CUShort(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10)
            ' Stored ×2, like the matching genset timer in SRegParam(57).
            CnfgElcPrm.SRegParam(52) = CUShort(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2)

        Catch ex As Exception
            If DEBUG_ENBL_D100 Then
                MsgBox("GetPageMainsConfig() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Copies the engine controls into all three buffers. The RPM sensing flag and pole count go to
    ''' CnfgPrgPrm, the battery voltage limits to CnfgElcPrm, and most engine, J1939 and service
    ''' values plus flag word BitParam(0) to CnfgEngPrm.
    ''' </summary>
    Private Sub GetPageEngineConfig()
        Try
            ' BitParam(3) is read here but written back only at the end, after bit 12 is updated.
            ' An exception before then leaves it unchanged.
            Dim BitPrmBuff1 As UInt16 = CnfgPrgPrm.BitParam(3)
            Dim BitPrmBuff2 As UInt16 = CnfgPrgPrm.BitParam(0)

            If ChckBx_RpmSns_FFreq.Checked = True Then
                BitPrmBuff2 = BitPrmBuff2 Or BSET(10)
            Else
                BitPrmBuff2 = BitPrmBuff2 And BCLR(10)
            End If

            ' This word is stored before any other write, so it survives a later exception.
            CnfgPrgPrm.BitParam(0) = BitPrmBuff2

            ' Pole count is stored as index+1, so no selection (-1) is stored as 0, the first item
            ' as 1 and index 3 as 4.
            If CmbBx_PolNum_Rpm.SelectedIndex < 0 Then
                CnfgPrgPrm.SRegParam(22) = 0
            Else
                CnfgPrgPrm.SRegParam(22) = CUShort(CmbBx_PolNum_Rpm.SelectedIndex + 1)
            End If

            CnfgPrgPrm.SRegParam(23) = CUShort(NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value)
            CnfgPrgPrm.SRegParam(25) = CUShort(NumUpDwn_Cnfg_LLim_Pmp.Value)
            CnfgPrgPrm.SRegParam(26) = CUShort(NumUpDwn_Cnfg_HLim_Pmp.Value)

            ' Battery voltage limits go to CnfgElcPrm with ×10 scaling, so 11.5 is stored as 115.
            CnfgElcPrm.SRegParam(22) = _
                CUShort(NumUpDwn_Cnfg_WrnLVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(23) = _
                CUShort(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(24) = _
                CUShort(NumUpDwn_Cnfg_WrnHVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(25) = _
                CUShort(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(26) = CUShort(NumUpDwn_Cnfg_VFlTmr_Bat.Value)

            CnfgEngPrm.SRegParam(0) = CUShort(NumUpDwn_Cnfg_Rpm1.Value)
            CnfgEngPrm.SRegParam(1) = CUShort(NumUpDwn_Cnfg_Rpm2.Value)
            ' RPM limits use the value×10 plus 1000 form, so -10.0 is stored as 900.
            CnfgEngPrm.SRegParam(2) = CUShort(NumUpDwn_Cnfg_WrnLLim_Rpm.Value * 10 + 1000)
            CnfgEngPrm.SRegParam(3) = CUShort(NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value * 10 + 1000)
            CnfgEngPrm.SRegParam(4) = CUShort(NumUpDwn_Cnfg_WrnHLim_Rpm.Value * 10 + 1000)
            CnfgEngPrm.SRegParam(5) = CUShort(NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value * 10 + 1000)
            CnfgEngPrm.SRegParam(6) = CUShort(NumUpDwn_Cnfg_FlTmr_Rpm.Value)
            CnfgEngPrm.SRegParam(7) = CUShort(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10)

            ' No selection is stored as 0, the same code as the first item.
            CnfgEngPrm.SRegParam(8) = CUShort(Max(0, CmbBx_LosSgnl_AlrmLvl.SelectedIndex))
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
            ' A checked timer-method button maps to 0. Any other state maps to 1, including
            ' neither button being checked.
            If RdBtn_Cnfg_HtMth_Tmr.Checked = True Then
                CnfgEngPrm.SRegParam(19) = CUShort(0)
            Else
                CnfgEngPrm.SRegParam(19) = CUShort(1)
            End If

            CnfgEngPrm.SRegParam(20) = CUShort(NumUpDwn_Cnfg_ColDwn_Tmr.Value)
            CnfgEngPrm.SRegParam(21) = CUShort(NumUpDwn_Cnfg_StpSlnd_Tmr.Value)

            CnfgEngPrm.SRegParam(22) = CUShort(NumUpDwn_Cnfg_StrtNum.Value)

            CnfgEngPrm.SRegParam(23) = CUShort(NumUpDwn_Cnfg_Chk_Tmr.Value)
            CnfgEngPrm.SRegParam(24) = CUShort(NumUpDwn_Cnfg_IdlSpd_Tmr.Value)

            CnfgEngPrm.SRegParam(84) = CUShort(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)

            CnfgEngPrm.SRegParam(85) = CUShort(NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value)

            'CanBus parameters for CuminsECM (CMI-868)
            CnfgEngPrm.SRegParam(86) = CUShort(NumUpDwn_Cnfg_MsgDly_J1939.Value)
            CnfgEngPrm.SRegParam(87) = CUShort(NumUpDwn_Cnfg_SpeedAbs_J1939.Value)
            ' The value comes from a TrackBar, whose Value is an Integer, so no rounding happens
            ' here.
            CnfgEngPrm.SRegParam(88) = CUShort(TrckBr_Cnfg_Crnk_OilPumpStpPres.Value)
            CnfgEngPrm.SRegParam(89) = CUShort(NumUpDwn_Cnfg_SPNMask_J1939.Value)
            CnfgEngPrm.SRegParam(90) = CUShort(NumUpDwn_Cnfg_FMIMask_J1939.Value)

            CnfgEngPrm.SRegParam(25) = CUShort(NumUpDwn_Cnfg_IdlHldOf_Tmr.Value)
            CnfgEngPrm.SRegParam(26) = CUShort(NumUpDwn_Cnfg__GsSlnd_Tmr.Value)

            CnfgEngPrm.SRegParam(27) = CUShort(NumUpDwn_Cnfg_Vlt_CrnkCt.Value)
            CnfgEngPrm.SRegParam(28) = CUShort(NumUpDwn_Cnfg_Frq_CrnkCt.Value)
            CnfgEngPrm.SRegParam(29) = CUShort(NumUpDwn_Cnfg_Rpm_CrnkCt.Value)

            CnfgEngPrm.SRegParam(30) = CUShort(NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10)
            CnfgEngPrm.SRegParam(31) = CUShort(NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value)

            CnfgEngPrm.SRegParam(32) = CUShort(NumUpDwn_Cnfg_Vlm_Tnk.Value)

            ' Hourly consumption is stored ×10, so 12.3 becomes 123.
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
            CnfgEngPrm.SRegParam(56) = CUShort(Max(0, CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex))

            CnfgEngPrm.SRegParam(57) = CUShort(NumUpDwn_Cnfg_HrTSrvc2.Value)
            CnfgEngPrm.SRegParam(58) = CUShort(NumUpDwn_Cnfg_MtTSrvc2.Value)
            CnfgEngPrm.SRegParam(59) = CUShort(Max(0, CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex))

            CnfgEngPrm.SRegParam(60) = CUShort(NumUpDwn_Cnfg_HrTSrvc3.Value)
            CnfgEngPrm.SRegParam(61) = CUShort(NumUpDwn_Cnfg_MtTSrvc3.Value)
            CnfgEngPrm.SRegParam(62) = CUShort(Max(0, CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex))

            'J1939 ECM (modified)
            CnfgEngPrm.SRegParam(63) = CUShort(Max(0, CmbBx_EngBrnd_J1939.SelectedIndex))
            CnfgEngPrm.SRegParam(64) = CUShort(Max(0, CmbBx_EcuTyp_J1939.SelectedIndex))
            ' Speed adjustment uses the offset form, so -2.5 becomes 975.
            CnfgEngPrm.SRegParam(65) = CUShort(NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10 + 1000)
            CnfgEngPrm.SRegParam(66) = CUShort(NumUpDwn_Cnfg_HAirWrn_J1939.Value)
            CnfgEngPrm.SRegParam(67) = CUShort(NumUpDwn_Cnfg_HAirShd_J1939.Value)
            CnfgEngPrm.SRegParam(68) = CUShort(NumUpDwn_Cnfg_LColWrn_J1939.Value * 10)
            CnfgEngPrm.SRegParam(69) = CUShort(NumUpDwn_Cnfg_LColShd_J1939.Value * 10)

            CnfgEngPrm.SRegParam(70) = CUShort(NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10)
            ' ×2 scaling, so a timer of 7.5 is stored as 15.
            CnfgEngPrm.SRegParam(71) = CUShort(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2)

            CnfgEngPrm.SRegParam(72) = CUShort(NumUpDwn_Cnfg_FillOutTmr.Value)

            ' These are the same writes as near the end of GetPageGensConfig, from the same
            ' controls.
            CnfgEngPrm.SRegParam(73) = CUShort(NumUpDwn_MultiLoadSubstract.Value)
            CnfgEngPrm.SRegParam(74) = CUShort(NumUpDwn_MultiLoadAdd.Value)


            CnfgEngPrm.SRegParam(80) = CUShort(NumUpDwn_MultiLoadSubstractionStart.Value)
            CnfgEngPrm.SRegParam(81) = CUShort(NumUpDwn_MultiLoadSubstractionWait.Value)
            CnfgEngPrm.SRegParam(82) = CUShort(NumUpDwn_MultiLoadAddStart.Value)
            CnfgEngPrm.SRegParam(83) = CUShort(NumUpDwn_MultiLoadAddWait.Value)

            ' This word collects bits 0 to 5 and 7 to 11 below. Bit 6 and the bits above 11 keep
            ' their stored values.
            Dim BitPrmBuff0 As UInt16 = CnfgEngPrm.BitParam(0)

            If ChckBx_LosSgnl_Chck.Checked = True Then
                BitPrmBuff0 = BitPrmBuff0 Or BSET(5)
            Else
                BitPrmBuff0 = BitPrmBuff0 And BCLR(5)
            End If

            If ChckBx_Cnfg_ChrgVlt_Inp.Checked = True Then
                BitPrmBuff0 = BitPrmBuff0 Or BSET(1)
            Else
                BitPrmBuff0 = BitPrmBuff0 And BCLR(1)
            End If

            If ChckBx_CrnkCtWOilPrs.Checked = True Then
                BitPrmBuff0 = BitPrmBuff0 Or BSET(0)
            Else
                BitPrmBuff0 = BitPrmBuff0 And BCLR(0)
            End If

            If Me.ChckBx_CanEnb_J1939.Checked = True Then
                BitPrmBuff0 = BitPrmBuff0 Or BSET(2)
            Else
                BitPrmBuff0 = BitPrmBuff0 And BCLR(2)
            End If

            If Me.ChckBx_CanDisECMSpeed.Checked = True Then
                BitPrmBuff0 = BitPrmBuff0 Or BSET(10)
            Else
                BitPrmBuff0 = BitPrmBuff0 And BCLR(10)

            End If

            If Me.ChckBx_SpeedTggl_J1939.Checked = True Then
                BitPrmBuff0 = BitPrmBuff0 Or BSET(11)
            Else
                BitPrmBuff0 = BitPrmBuff0 And BCLR(11)
            End If

            ' Only index 1 sets bit 3. Index 0, no selection and any index above 1 all clear it,
            ' unlike the >0 test used for the genset alarm levels.
            If CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1 Then
                BitPrmBuff0 = BitPrmBuff0 Or BSET(3)
            Else
                BitPrmBuff0 = BitPrmBuff0 And BCLR(3)
            End If

            ' The same exact-index-1 test applies to bit 4.
            If CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1 Then
                BitPrmBuff0 = BitPrmBuff0 Or BSET(4)
            Else
                BitPrmBuff0 = BitPrmBuff0 And BCLR(4)
            End If

            If ChckBx_Cnfg_Srvc1_Rst.Checked = True Then
                BitPrmBuff0 = BitPrmBuff0 Or BSET(7)
            Else
                BitPrmBuff0 = BitPrmBuff0 And BCLR(7)
            End If

            If ChckBx_Cnfg_Srvc2_Rst.Checked = True Then
                BitPrmBuff0 = BitPrmBuff0 Or BSET(8)
            Else
                BitPrmBuff0 = BitPrmBuff0 And BCLR(8)
            End If

            If ChckBx_Cnfg_Srvc3_Rst.Checked = True Then
                BitPrmBuff0 = BitPrmBuff0 Or BSET(9)
            Else
                BitPrmBuff0 = BitPrmBuff0 And BCLR(9)
            End If

            ' Written once after all flags are combined, so an exception in the checks above
            ' leaves the stored word unchanged.
            CnfgEngPrm.BitParam(0) = BitPrmBuff0

            ' Bit 12 is applied to the BitParam(3) value read at the start of the method.
            If ChckBx_Eng_Srv_Opt_MntDone.Checked = True Then
                BitPrmBuff1 = BitPrmBuff1 Or BSET(12)
            Else
                BitPrmBuff1 = BitPrmBuff1 And BCLR(12)
            End If

            CnfgPrgPrm.BitParam(3) = BitPrmBuff1

        Catch ex As Exception
            ' As in the other two methods, writes made before the failure stay in the buffers.
            If DEBUG_ENBL_D100 Then
                MsgBox("GetPageEngineConfig() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

End Class
End Namespace
