Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

#Region "Data DeClarations"
    ' Bit Mask for Setting and Clearing Validation and Alarm bits
#End Region

    Friend WithEvents NumUpDwn_Cnfg_IdlSpdStop_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_StrtReqTmOut_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_SpeedAbs_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_MsgDly_J1939 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Oil pressure stop limit is stored times 10, e.g. 1.5 is stored as 15.
    ''' </summary>
    Friend WithEvents NumUpDwn_Cnfg_Crnk_OilPumpStpPres As System.Windows.Forms.NumericUpDown

#Region "***************************<<---Page Engine--->>**************************"
#Region "Read Config Parameter"
    ''' <summary>
    ''' Despite its name, this copies the engine page controls into CnfgPrgPrm, CnfgElcPrm and
    ''' CnfgEngPrm. Bit words are read first, changed one bit at a time, then written back, so bits
    ''' this page does not own keep their stored value. The first exception ends the method with a
    ''' message: fields already written stay changed and every later field,
    ''' including both bit words, is skipped.
    ''' </summary>
    Private Sub GetPageEngineConfig()
        Dim TempBitPrm2, TempBitPrm1 As UInt16
        Dim TempBitChkd As Boolean
        Try
            ' For Optn Bit Prm [3]
            TempBitPrm1 = CnfgPrgPrm.BitParam(3)        ' read available values in Optn Prm [3]
            ' For Eng_Optn Bit Prm [0]
            TempBitPrm2 = CnfgPrgPrm.BitParam(0)        ' read available values in Opt_Engn Prm [0]
            ' This bit is in the option bit word CnfgPrgPrm.BitParam(0), not the engine bit word
            ' handled further down. A literal index is used here, so BSET(10) and BCLR(10) must
            ' cover bit 10.
            TempBitChkd = ChckBx_RpmSns_FFreq.Checked
            If TempBitChkd Then
                TempBitPrm2 = (TempBitPrm2 Or BSET(10))     ' SET Eng_Optn Bit Prm [0].10 = (1) for "RPM from Free Frequency"
            Else
                TempBitPrm2 = (TempBitPrm2 And BCLR(10))    ' CLEAR Eng_Optn Bit Prm [0].10 = (0) for "RPM from Gen Voltage"
            End If
            ' The option word is written back at once. The engine bit word below is only written
            ' after all its bits are settled.
            CnfgPrgPrm.BitParam(0) = TempBitPrm2
            ' Optn Prm [0]
            If (CmbBx_PolNum_Rpm.SelectedIndex < 0) Then
                CnfgPrgPrm.SRegParam(22) = 0
            Else
                CnfgPrgPrm.SRegParam(22) = CmbBx_PolNum_Rpm.SelectedIndex + 1
            End If
            ' Optn Prm [1]
            CnfgPrgPrm.SRegParam(23) = CUShort(NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value)
            ' Optn Prm [3]
            CnfgPrgPrm.SRegParam(25) = CUShort(NumUpDwn_Cnfg_LLim_Pmp.Value)
            ' Optn Prm [4]
            CnfgPrgPrm.SRegParam(26) = CUShort(NumUpDwn_Cnfg_HLim_Pmp.Value)
            '--------------------------------------------------------------------------
            ' Elc Prm [22]
            CnfgElcPrm.SRegParam(EP22_WrnLVLimBat) = CUShort(NumUpDwn_Cnfg_WrnLVLim_Bat.Value * 10)
            ' Elc Prm [23]
            CnfgElcPrm.SRegParam(EP23_ShtDnLVLimBat) = CUShort(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value * 10)
            ' Elc Prm [24]
            CnfgElcPrm.SRegParam(EP24_WrnHVLimBat) = CUShort(NumUpDwn_Cnfg_WrnHVLim_Bat.Value * 10)
            ' Elc Prm [25]
            CnfgElcPrm.SRegParam(EP25_ShtDnHVLimBat) = CUShort(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value * 10)
            ' Elc Prm [26]
            CnfgElcPrm.SRegParam(EP26_DlyVFlTmrBat) = CUShort(NumUpDwn_Cnfg_VFlTmr_Bat.Value)
            '----------------------------------------------------------------------------
            ' Eng Prm [0]
            CnfgEngPrm.SRegParam(E00_RPM1) = CUShort(NumUpDwn_Cnfg_Rpm1.Value)
            ' Eng Prm [1]
            CnfgEngPrm.SRegParam(E01_RPM2) = CUShort(NumUpDwn_Cnfg_Rpm2.Value)
            ' Eng Prm [2]
            CnfgEngPrm.SRegParam(E02_WrnLLimRPM) = CUShort((NumUpDwn_Cnfg_WrnLLim_Rpm.Value * 10) + 1000)
            ' Eng Prm [3]
            CnfgEngPrm.SRegParam(E03_ShtDnLLimRPM) = CUShort((NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value * 10) + 1000)
            ' Eng Prm [4]
            CnfgEngPrm.SRegParam(E04_WrnHLimRPM) = CUShort((NumUpDwn_Cnfg_WrnHLim_Rpm.Value * 10) + 1000)
            ' Eng Prm [5]
            CnfgEngPrm.SRegParam(E05_ShtDnHLimRPM) = CUShort((NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value * 10) + 1000)
            ' Eng Prm [6]
            CnfgEngPrm.SRegParam(E06_DlyFlRPM) = CUShort(NumUpDwn_Cnfg_FlTmr_Rpm.Value)
            ' Eng Prm [7]
            CnfgEngPrm.SRegParam(E07_OvrSpOvrSht) = CUShort(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10)
            ' Eng Prm [8]
            CnfgEngPrm.SRegParam(E08_LosSgnlAlrmLvl) = CmbBx_LosSgnl_AlrmLvl.SelectedIndex
            ' Eng Prm [9]
            CnfgEngPrm.SRegParam(E09_LosSgnlDlyMpu) = CUShort(NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value)
            ' Eng Prm [10]
            CnfgEngPrm.SRegParam(E10_WrnVFlChrg) = CUShort(NumUpDwn_Cnfg_VFlWrn_Chrg.Value * 10)
            ' Eng Prm [11]
            CnfgEngPrm.SRegParam(E11_ShtDwnVFlChrg) = CUShort(NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value * 10)
            ' Eng Prm [12]
            CnfgEngPrm.SRegParam(E12_DlyVFlChrg) = CUShort(NumUpDwn_Cnfg_VFlDly_Chrg.Value)
            ' Eng Prm [13]
            CnfgEngPrm.SRegParam(E13_HtTemp) = CUShort(NumUpDwn_Cnfg_HtTemp.Value)
            ' Eng Prm [14]
            CnfgEngPrm.SRegParam(E14_FlWaitTmr) = CUShort(NumUpDwn_Cnfg_FlWait_Tmr.Value)
            ' Eng Prm [15]
            CnfgEngPrm.SRegParam(E15_PrehtTmr) = CUShort(NumUpDwn_Cnfg_Prht_Tmr.Value)
            ' Eng Prm [16]
            CnfgEngPrm.SRegParam(E16_CrnkTmr) = CUShort(NumUpDwn_Cnfg_Tmr_Crnk.Value)
            ' Eng Prm [17]
            CnfgEngPrm.SRegParam(E17_RestTmr) = CUShort(NumUpDwn_Cnfg_RestTmr_Crnk.Value)
            ' Eng Prm [18]
            CnfgEngPrm.SRegParam(E18_EngHtTmr) = CUShort(NumUpDwn_Cnfg_EngHt_Tmr.Value)
            ' Eng Prm [19]
            If (RdBtn_Cnfg_HtMth_Tmr.Checked) Then
                ' A checked timer radio button stores 0. Any other state, including the other
                ' radio button, stores 1.
                CnfgEngPrm.SRegParam(E19_HtTmrOrMth) = 0
            Else
                CnfgEngPrm.SRegParam(E19_HtTmrOrMth) = 1
            End If
            ' Eng Prm [20]
            CnfgEngPrm.SRegParam(E20_CoolDwnTmr) = CUShort(NumUpDwn_Cnfg_ColDwn_Tmr.Value)
            ' Eng Prm [21]
            CnfgEngPrm.SRegParam(E21_StpSldTmr) = CUShort(NumUpDwn_Cnfg_StpSlnd_Tmr.Value)
            ' Eng Prm [22]
            CnfgEngPrm.SRegParam(E22_NoStrtAtmps) = CUShort(NumUpDwn_Cnfg_StrtNum.Value)
            ' Eng Prm [23]
            CnfgEngPrm.SRegParam(E23_CntCrnkTmr) = CUShort(NumUpDwn_Cnfg_Chk_Tmr.Value)
            ' Eng Prm [24]
            CnfgEngPrm.SRegParam(E24_IdlSpedTmr) = CUShort(NumUpDwn_Cnfg_IdlSpd_Tmr.Value)
            ' Eng Prm [84]
            CnfgEngPrm.SRegParam(E84_IdlSpeedStopTmr) = CUShort(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
            ' Eng Prm [85]
            CnfgEngPrm.SRegParam(E85_StrtReqTmOut) = CUShort(NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value)
            ' Eng Prm [86]
            CnfgEngPrm.SRegParam(E86_J1939MsgDly) = CUShort(NumUpDwn_Cnfg_MsgDly_J1939.Value)
            ' Eng Prm [87]
            CnfgEngPrm.SRegParam(E87_SpeedAbs_J1939) = CUShort(NumUpDwn_Cnfg_SpeedAbs_J1939.Value)
            ' Eng PRm [88]
            CnfgEngPrm.SRegParam(E88_CrnkOilPreLmt) = CUShort(NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10)
            ' Eng Prm [89]
            CnfgEngPrm.SRegParam(E89_SPNMask_J1939) = CUShort(NumUpDwn_Cnfg_SPNMask_J1939.Value)
            ' Eng Prm [90]
            CnfgEngPrm.SRegParam(E90_FMIMask_J1939) = CUShort(NumUpDwn_Cnfg_FMIMask_J1939.Value)

            ' Eng Prm [25]
            CnfgEngPrm.SRegParam(E25_IdlHldOffTmr) = CUShort(NumUpDwn_Cnfg_IdlHldOf_Tmr.Value)
            ' Eng Prm [26]
            CnfgEngPrm.SRegParam(E26__GsSlndTmr) = CUShort(NumUpDwn_Cnfg__GsSlnd_Tmr.Value)
            ' Eng Prm [27]
            CnfgEngPrm.SRegParam(E27_CrnkCntVlt) = CUShort(NumUpDwn_Cnfg_Vlt_CrnkCt.Value)
            ' Eng Prm [28]
            CnfgEngPrm.SRegParam(E28_CrnkCntFrq) = CUShort(NumUpDwn_Cnfg_Frq_CrnkCt.Value)
            ' Eng Prm [29]
            CnfgEngPrm.SRegParam(E29_CrnkCntRpm) = CUShort(NumUpDwn_Cnfg_Rpm_CrnkCt.Value)
            ' Eng Prm [30]
            CnfgEngPrm.SRegParam(E30_CrnkCntChrgVlt) = CUShort(NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10)
            ' Eng Prm [31]      ' Eng OilPressVFl Delay at crank count
            CnfgEngPrm.SRegParam(E31_DlyOilPress_CC) = CUShort(NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value)
            ' Eng Prm [32]
            CnfgEngPrm.SRegParam(E32_VlmTnk) = CUShort(NumUpDwn_Cnfg_Vlm_Tnk.Value)
            ' Eng Prm [33]
            CnfgEngPrm.SRegParam(E33_HrlyCnsmp) = CUShort(NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10)
            ' Eng Prm [36]
            CnfgEngPrm.SRegParam(E36_TOnAutClr) = CUShort(NumUpDwn_Cnfg_TOn_Colr.Value)
            ' Eng Prm [37]
            CnfgEngPrm.SRegParam(E37_TOfAutClr) = CUShort(NumUpDwn_Cnfg_TOf_Colr.Value)
            ' Eng Prm [40]
            CnfgEngPrm.SRegParam(E40_TOnEngHt) = CUShort(NumUpDwn_Cnfg_TOn_Htr.Value)
            ' Eng Prm [41]
            CnfgEngPrm.SRegParam(E41_TOfEngHt) = CUShort(NumUpDwn_Cnfg_TOf_Htr.Value)
            ' Eng Prm [44]
            CnfgEngPrm.SRegParam(E44_OvrRunTmrFan) = CUShort(NumUpDwn_Cnfg_OvrRnTmr_Fan.Value)
            ' Eng Prm [46]
            CnfgEngPrm.SRegParam(E46_FnTOnCnpy) = CUShort(NumUpDwn_Cnfg_FnTOn_Cnpy.Value)
            ' Eng Prm [47]
            CnfgEngPrm.SRegParam(E47_FnTOffCnpy) = CUShort(NumUpDwn_Cnfg_FnTOf_Cnpy.Value)
            ' Eng Prm [50]
            CnfgEngPrm.SRegParam(E50_FnTOnAmbnt) = CUShort(NumUpDwn_Cnfg_FnTOn_Amb.Value)
            ' Eng Prm [51]
            CnfgEngPrm.SRegParam(E51_FnTOffAmbnt) = CUShort(NumUpDwn_Cnfg_FnTOf_Amb.Value)
            ' Eng Prm [54]
            CnfgEngPrm.SRegParam(E54_ServiceTime1) = CUShort(NumUpDwn_Cnfg_HrTSrvc1.Value)
            ' Eng Prm [55]
            CnfgEngPrm.SRegParam(E55_ServiceMonth1) = CUShort(NumUpDwn_Cnfg_MtTSrvc1.Value)
            ' Eng Prm [56]
            CnfgEngPrm.SRegParam(E56_ServiceAlarmLevel1) = CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex
            ' Eng Prm [57]
            CnfgEngPrm.SRegParam(E57_ServiceTime2) = CUShort(NumUpDwn_Cnfg_HrTSrvc2.Value)
            ' Eng Prm [58]
            CnfgEngPrm.SRegParam(E58_ServiceMonth2) = CUShort(NumUpDwn_Cnfg_MtTSrvc2.Value)
            ' Eng Prm [59]
            CnfgEngPrm.SRegParam(E59_ServiceAlarmLevel2) = CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex
            ' Eng Prm [60]
            CnfgEngPrm.SRegParam(E60_ServiceTime3) = CUShort(NumUpDwn_Cnfg_HrTSrvc3.Value)
            ' Eng Prm [61]
            CnfgEngPrm.SRegParam(E61_ServiceMonth3) = CUShort(NumUpDwn_Cnfg_MtTSrvc3.Value)
            ' Eng Prm [62]
            CnfgEngPrm.SRegParam(E62_ServiceAlarmLevel3) = CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex
            ' Eng Prm [63]
            CnfgEngPrm.SRegParam(E63_EngBrnd) = CmbBx_EngBrnd_J1939.SelectedIndex
            ' Eng Prm [64]
            CnfgEngPrm.SRegParam(E64_EcuTyp) = CmbBx_EcuTyp_J1939.SelectedIndex
            ' Eng Prm [65]
            CnfgEngPrm.SRegParam(E65_E65SpdAdj_J1939) = CUShort((NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10) + 1000)
            ' Eng Prm [66]
            CnfgEngPrm.SRegParam(E66_HAirWrn_J1939) = CUShort(NumUpDwn_Cnfg_HAirWrn_J1939.Value)
            ' Eng Prm [67]
            CnfgEngPrm.SRegParam(E67_HAirShd_J1939) = CUShort(NumUpDwn_Cnfg_HAirShd_J1939.Value)
            ' Eng Prm [68]
            CnfgEngPrm.SRegParam(E68_LColWrn_J1939) = CUShort(NumUpDwn_Cnfg_LColWrn_J1939.Value * 10)
            ' Eng Prm [69]
            CnfgEngPrm.SRegParam(E69_LColShd_J1939) = CUShort(NumUpDwn_Cnfg_LColShd_J1939.Value * 10)
            ' Eng Prm [70]
            CnfgEngPrm.SRegParam(E70_BatChrgVlt) = CUShort(NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10)
            ' Eng Prm [71]
            CnfgEngPrm.SRegParam(E71_BatChrgTmr) = CUShort(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2)
            ' Eng Prm [72]
            CnfgEngPrm.SRegParam(E72_FillOutTmr) = CUShort(NumUpDwn_Cnfg_FillOutTmr.Value)
            ' Eng Prm [73]
            CnfgEngPrm.SRegParam(E73_MultiLoadSubPrc) = CUShort(NumUpDwn_MultiLoadSubstract.Value)
            ' Eng Prm [74]
            CnfgEngPrm.SRegParam(E74_MultiLoadAddPrc) = CUShort(NumUpDwn_MultiLoadAdd.Value)
            ' Eng Prm [80]
            CnfgEngPrm.SRegParam(E80_MultiLoadSubStartTimer) = CUShort(NumUpDwn_MultiLoadSubstractionStart.Value)
            ' Eng Prm [81]
            CnfgEngPrm.SRegParam(E81_MultiLoadSubPerTimer) = CUShort(NumUpDwn_MultiLoadSubstractionWait.Value)
            ' Eng Prm [82]
            CnfgEngPrm.SRegParam(E82_MultiLoadAddStartTimer) = CUShort(NumUpDwn_MultiLoadAddStart.Value)
            ' Eng Prm [83]
            CnfgEngPrm.SRegParam(E83_MultiLoadAddPerTimer) = CUShort(NumUpDwn_MultiLoadAddWait.Value)


            '----------------------------------------------------------------------------
            ' For Eng Bit Prm [0]
            TempBitPrm2 = CnfgEngPrm.BitParam(0)        ' read available values in Optn Prm [0]
            ' Bit Prm [0][5] - Enable Engine Loss Signal Check Value
            TempBitChkd = ChckBx_LosSgnl_Chck.Checked
            ' From here on, bits are taken from CnfgEngPrm.BitParam(0). Each E.. constant is used
            ' as a bit number into BSET and BCLR, so its value must lie inside those arrays.
            If TempBitChkd Then
                TempBitPrm2 = (TempBitPrm2 Or BSET(E05_EngLsSigChkr))     ' SET Bit Prm [0][5] = (1) for "Engine Low Signal Check"
            Else
                TempBitPrm2 = (TempBitPrm2 And BCLR(E05_EngLsSigChkr))    ' CLEAR Bit Prm [0][5] = (0)
            End If
            ' Bit Prm [0][1] - Enable Charge Voltage as Input
            TempBitChkd = ChckBx_Cnfg_ChrgVlt_Inp.Checked
            If TempBitChkd Then
                TempBitPrm2 = (TempBitPrm2 Or BSET(E01_ChrgVltInp))     ' SET Bit Prm [0][1] = (1) for "Enable Charge Voltage as Input"
            Else
                TempBitPrm2 = (TempBitPrm2 And BCLR(E01_ChrgVltInp))    ' CLEAR Bit Prm [0][1] = (0)
            End If
            ' Bit Prm [0][0] - Crank Count without Oil Pressure
            TempBitChkd = ChckBx_CrnkCtWOilPrs.Checked
            If TempBitChkd Then
                TempBitPrm2 = (TempBitPrm2 Or BSET(E00_CrnkCntWOilPre))     ' SET Bit Prm [0][0] = (1) for "Enable Crank Count without Oil Pressure"
            Else
                TempBitPrm2 = (TempBitPrm2 And BCLR(E00_CrnkCntWOilPre))    ' CLEAR Bit Prm [0][0] = (0)
            End If
            ' Bit Prm [0][2] - Enable J1939
            TempBitChkd = ChckBx_CanEnb_J1939.Checked
            If TempBitChkd Then
                TempBitPrm2 = (TempBitPrm2 Or BSET(E02_ComnModeEnable))     ' SET Bit Prm [0][2] = (1) for "Enable J1939"
            Else
                TempBitPrm2 = (TempBitPrm2 And BCLR(E02_ComnModeEnable))    ' CLEAR Bit Prm [0][2] = (0)
            End If

            ' Engine bit 10, Can Disable ECM Speed
            TempBitChkd = ChckBx_CanDisECMSpeed.Checked
            ' Bit 10 of the engine bit word is separate from bit 10 of the option bit word set
            ' near the top.
            If TempBitChkd Then
                TempBitPrm2 = (TempBitPrm2 Or BSET(E10_CanDisECMSpeed))     ' SET Bit Prm [0][x] = (1) for "Disable ECM Speed control"
            Else
                TempBitPrm2 = (TempBitPrm2 And BCLR(E10_CanDisECMSpeed))    ' CLEAR Bit Prm [0][x] = (0)
            End If

            ' Engine bit 11, Disable ECM Speed with ON/OFF, by toggling ON-OFF within 2 seconds.
            TempBitChkd = ChckBx_SpeedTggl_J1939.Checked
            If TempBitChkd Then
                TempBitPrm2 = (TempBitPrm2 Or BSET(E11_SpeedTgglJ1939))     ' SET Bit Prm [0][x] = (1) for "togle ON-OFF with 2 seconds"
            Else
                TempBitPrm2 = (TempBitPrm2 And BCLR(E11_SpeedTgglJ1939))    ' CLEAR Bit Prm [0][x] = (0)
            End If

            ' Bit Prm [0][3] - HAir Alarm
            If (CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1) Then
                TempBitPrm2 = (TempBitPrm2 Or BSET(E03_HAirAlarm))
            Else
                TempBitPrm2 = (TempBitPrm2 And BCLR(E03_HAirAlarm))
            End If
            ' Bit Prm [0][4] - LColAlarm
            If CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1 Then
                TempBitPrm2 = (TempBitPrm2 Or BSET(E04_LColAlarm))
            Else
                TempBitPrm2 = (TempBitPrm2 And BCLR(E04_LColAlarm))
            End If
            ' Bit Prm [0][7] - Service 1
            TempBitChkd = ChckBx_Cnfg_Srvc1_Rst.Checked
            ' The three service reset bits follow their check boxes directly. An unchecked box
            ' writes 0 on every save.
            If TempBitChkd Then
                TempBitPrm2 = (TempBitPrm2 Or BSET(E07_SrvcTm1_Rst))
            Else
                TempBitPrm2 = (TempBitPrm2 And BCLR(E07_SrvcTm1_Rst))
            End If
            ' Bit Prm [0][8] - Service 2
            TempBitChkd = ChckBx_Cnfg_Srvc2_Rst.Checked
            If TempBitChkd Then
                TempBitPrm2 = (TempBitPrm2 Or BSET(E08_SrvcTm2_Rst))
            Else
                TempBitPrm2 = (TempBitPrm2 And BCLR(E08_SrvcTm2_Rst))
            End If
            ' Bit Prm [0][9] - Service 3
            TempBitChkd = ChckBx_Cnfg_Srvc3_Rst.Checked
            If TempBitChkd Then
                TempBitPrm2 = (TempBitPrm2 Or BSET(E09_SrvcTm3_Rst))
            Else
                TempBitPrm2 = (TempBitPrm2 And BCLR(E09_SrvcTm3_Rst))
            End If
            '---------------------------------------------------------------------------------
            CnfgEngPrm.BitParam(0) = TempBitPrm2    ' SET Bit Prm [0]

            ' For Optn Bit Prm [3]
            TempBitChkd = ChckBx_Eng_Srv_Opt_MntDone.Checked
            ' TempBitPrm1 was read from CnfgPrgPrm.BitParam(3) at the start. Only bit 12 changes
            ' here, and the shown code does not touch that word in between, so the other bits are
            ' written back as read.
            If TempBitChkd Then
                TempBitPrm1 = (TempBitPrm1 Or BSET(12))
            Else
                TempBitPrm1 = (TempBitPrm1 And BCLR(12))
            End If
            ' This runs last, so if any earlier step throws, the maintenance done bit is not
            ' saved.
            CnfgPrgPrm.BitParam(3) = TempBitPrm1     ' SET Optn Prm [3]

        Catch ex As Exception
            MsgBox("GetPageEngineConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region
#End Region
End Class
End Namespace
