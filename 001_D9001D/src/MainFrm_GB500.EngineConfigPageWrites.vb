' Fills the engine configuration page of the form from three register sets already held in memory:
' CnfgEngPrm, CnfgElcPrm and CnfgPrgPrm. Numeric registers go into up-down controls through
' SetNumUpDwnValue, selector registers go into combo boxes through SetCmbBxIndex, and single flag
' bits go into check boxes through ChckBitOnValue. Some values are rescaled on the way: divided by
' 10, divided by 2, or offset by 1000 and then divided by 10. The multi-load genset values are
' staged in the GensetMultiLoadParameters array and shown by
' LoadValuesToGUI_GensetMultiLoadParameters. The register sets must be filled before
' SetPageEngConfig runs, because it only reads them.
Imports System.IO.Ports
Imports System.Math
Imports System.Threading


Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form


    'GB500_Cnfg1
    Private Sub SetPageEngConfig()

        ' One Try wraps every assignment. If any call throws, the controls after it keep whatever
        ' they showed before, and the catch at the end reports the error.
        Try
            ' Holds program bit word 3, read once at the start. It is used only for the
            ' maintenance-done check box near the end of the method.
            Dim lclPrgBitParam As UInt16

            ' Holds a whole bit word so that several check boxes can test individual bits of it.
            ' It is loaded first from the program registers and later from the engine registers,
            ' so which word it holds depends on where in the method it is read.
            Dim lclBitParam As UInt16

            ' Staging value for the offset-encoded registers. The arithmetic yields a Double,
            ' which is converted implicitly when assigned to this Decimal.
            Dim lclFScaleParam As Decimal

            ' The word is read by index 3 directly, not through an ECU_CnfgPrgBitParam member.
            ' Nothing in this method writes to it again.
            lclPrgBitParam = CnfgPrgPrm.BitParam(3)

            'Overspeed and Overcrank Speed
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm1, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_RPM1))


            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm2, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_RPM2))


            'Heater Temperature ----------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_HtTemp, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_HTTemp))
            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtNum, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_StrtNum))


            ' A stored value of 0 selects the timer method. Any nonzero value selects the
            ' temperature method. When both radio buttons share a container, checking one clears
            ' the other, so only one of them needs to be set.
            If CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_HtMth) = 0 Then
                RdBtn_Cnfg_HtMth_Tmr.Checked = True
            Else
                RdBtn_Cnfg_HtMth_Tmp.Checked = True
            End If

            '-----------------------------------------------------------------------------------------

            'Crank Disc ECU settings
            SetNumUpDwnValue(NumUpDwn_Cnfg_BatVltFail_Tmr, CnfgElcPrm.SRegParam(ECU_CnfgElcSRegParam.Cnfg_BatVltFail_Tmr))
            ' The battery-voltage-fail timer is read from the electrical register set, unlike the
            ' engine timers that follow it.
            SetNumUpDwnValue(NumUpDwn_Cnfg_RpmFail_Tmr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_RpmFail_Tmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_FlWait_Tmr))

            SetNumUpDwnValue(NumUpDwn_Cnfg_Prht_Tmr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_Prht_Tmr))

            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_Tmr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_Crnk_Tmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_WtSqCrnk_Tmr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_WtSqCrnk_Tmr))

            SetNumUpDwnValue(NumUpDwn_Cnfg_EngHt_Tmr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_EngHt_Tmr))

            SetNumUpDwnValue(NumUpDwn_Cnfg_ColDwn_Tmr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_ColDwn_Tmr))

            SetNumUpDwnValue(NumUpDwn_Cnfg_StpSlnd_Tmr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_StpSlnd_Tmr))

            SetNumUpDwnValue(NumUpDwn_Cnfg_Chk_Tmr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_Chk_Tmr))

            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpd_Tmr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_IdlSpd_Tmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpdStop_Tmr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_IdlSpdStop_Tmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlHldOf_Tmr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_IdlHldOf_Tmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg__GsSlnd_Tmr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_GsSlnd_Tmr))


            SetNumUpDwnValue(NumUpDwn_Cnfg_ColFnOvrRn_Tmr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_ColFnOvrRn_Tmr))

            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtReqTmOut_Tmr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_StrtReqTmOut_Tmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MsgDly_J1939, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_MsgDly_J1939))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpeedAbs_J1939, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_SpeedAbs_J1939))
            ' The register stores tenths. Dividing by 10 gives the display value, so a raw 35 is
            ' shown as 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_OilPumpStpPres, (CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_Crnk_OilPumpStpPres) / 10))

            SetNumUpDwnValue(NumUpDwn_Cnfg_SPNMask_J1939, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_SPNMask_J1939))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FMIMask_J1939, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_FMIMask_J1939))

            ' A new Decimal starts at zero. The value is overwritten before it is ever used.
            lclFScaleParam = New Decimal


            ' Offset encoding: 1000 stands for zero and each step is 0.1. A raw 1050 gives (1050 −
            ' 1000) / 10 = 5, and a raw 950 gives −5. The same formula is used for the three
            ' limits below and for the speed adjustment further down.
            lclFScaleParam = ((CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_ShtDwnLLim_RPM) - 1000) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLLim_Rpm, lclFScaleParam)

            lclFScaleParam = ((CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_WrnLLim_RPM) - 1000) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLLim_Rpm, lclFScaleParam)

            lclFScaleParam = ((CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_WrnHLim_RPM) - 1000) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHLim_Rpm, lclFScaleParam)

            lclFScaleParam = ((CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_ShtDwnHLim_RPM) - 1000) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHLim_Rpm, lclFScaleParam)


            SetNumUpDwnValue(NumUpDwn_Cnfg_FlTmr_Rpm, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_FlTmr))

            ' The overspeed overshoot register stores tenths, so a raw 25 is shown as 2.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm, (CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_Ovr_SpdOvrSht) / 10))


            ' Only the flywheel-frequency bit is read from this program word before lclBitParam is
            ' reloaded.
            lclBitParam = CnfgPrgPrm.BitParam(ECU_CnfgPrgBitParam.BitParam0)

            ChckBx_RpmSns_FFreq.Checked = ChckBitOnValue(lclBitParam, ECU_CnfgPrgBitParam0.FlyWhelFtq)

            ' The stored pole count is one-based and the combo index is zero-based. A stored 4
            ' selects index 3. A stored 0 or 1 falls to the else branch and selects index 0.
            If CnfgPrgPrm.SRegParam(ECU_CnfgPrgSRegParam.Cnfg_PolNum) - 1 > 0 Then
                SetCmbBxIndex(CmbBx_PolNum_Rpm, CnfgPrgPrm.SRegParam(ECU_CnfgPrgSRegParam.Cnfg_PolNum) - 1)
            Else
                SetCmbBxIndex(CmbBx_PolNum_Rpm, 0)
            End If


            ' From here on, every ChckBitOnValue call on lclBitParam tests this engine bit word,
            ' including the calls made with ECU_CnfgEngBitParam1 members.
            lclBitParam = CnfgEngPrm.BitParam(ECU_CnfgEngBitParam.BitParam0)

            ChckBx_LosSgnl_Chck.Checked = ChckBitOnValue(lclBitParam, ECU_CnfgEngBitParam0.Cnfg_LosSgnl_Chck)


            ' The alarm level register is used directly as a combo index, with no offset.
            SetCmbBxIndex(CmbBx_LosSgnl_AlrmLvl, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_LosSgnl_AlrmLvl))

            SetNumUpDwnValue(NumUpDwn_Cnfg_LosSgnlDly_Mpu, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_LosSgnlDly_Mpu))
            ' The crank tooth count comes from the program register set, not from the engine set.
            SetNumUpDwnValue(NumUpDwn_Cnfg_CrnkThtCnt_Mpu, CnfgPrgPrm.SRegParam(ECU_CnfgPrgSRegParam.Cnfg_CrnkThtCnt))

            '------------------------------------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLVLim_Bat, (CnfgElcPrm.SRegParam(ECU_CnfgElcSRegParam.Cnfg_ShtDwnLVLim_Bat) / 10))
            ' The battery voltage limits store tenths. A raw 245 is shown as 24.5. The fail timer
            ' on the following line is shown unscaled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLVLim_Bat, (CnfgElcPrm.SRegParam(ECU_CnfgElcSRegParam.Cnfg_WrnLVLim_Bat) / 10))
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHVLim_Bat, (CnfgElcPrm.SRegParam(ECU_CnfgElcSRegParam.Cnfg_WrnHVLim_Bat) / 10))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHVLim_Bat, (CnfgElcPrm.SRegParam(ECU_CnfgElcSRegParam.Cnfg_ShtDwnHVLim_Bat) / 10))
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlTmr_Bat, CnfgElcPrm.SRegParam(ECU_CnfgElcSRegParam.Cnfg_VFlTmr_Bat))


            ' The bit is tested in the engine bit word that lclBitParam holds at this point.
            ChckBx_Cnfg_ChrgVlt_Inp.Checked = ChckBitOnValue(lclBitParam, ECU_CnfgEngBitParam1.Cnfg_ChrgVltBitInp)

            ' The charge voltage thresholds store tenths. The delay on the line after them is
            ' shown as stored.
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlShtDwn_Chrg, (CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_VFlShtDwn_Chrg) / 10))
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlWrn_Chrg, (CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_VFlWrn_Chrg) / 10))
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlDly_Chrg, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_VFlDly_Chrg))


            'Crank Count
            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlt_CrnkCt, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_Vlt_CrnkCt))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Frq_CrnkCt, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_Frq_CrnkCt))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm_CrnkCt, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_Rpm_CrnkCt))
            ' Of the crank-count settings, only the charge voltage is stored in tenths. The other
            ' settings are passed through unchanged.
            SetNumUpDwnValue(NumUpDwn_Cnfg_ChrgVlt_CrnkCt, (CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_ChrgVlt_CrnkCt) / 10))
            ' Reads the same Cnfg_Crnk_Tmr register as NumUpDwn_Cnfg_Crnk_Tmr, so both controls
            ' show one value.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Tmr_Crnk, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_Crnk_Tmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RestTmr_Crnk, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_RestTmr_Crnk))

            ChckBx_CrnkCtWOilPrs.Checked = ChckBitOnValue(lclBitParam, ECU_CnfgEngBitParam1.Cnfg_CrnkCtWOilPrs)


            SetNumUpDwnValue(NumUpDwn_Cnfg_DlyOilPrs_CrnkC, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_DlyOilPrs_CrnkC))
            ' The pump limits come from the program register set and are shown without scaling.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LLim_Pmp, CnfgPrgPrm.SRegParam(ECU_CnfgPrgSRegParam.Cnfg_LLim_Pmp))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HLim_Pmp, CnfgPrgPrm.SRegParam(ECU_CnfgPrgSRegParam.Cnfg_HLim_Pmp))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlm_Tnk, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_Vlm_Tnk))
            ' Hourly consumption is stored in tenths, so a raw 125 is shown as 12.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Hrly_Cnsmp, (CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_Hrly_Cnsmp) / 10))

            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_FlWait_Tmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Colr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_TOn_Colr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Colr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_TOf_Colr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Htr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_TOn_Htr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Htr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_TOf_Htr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrRnTmr_Fan, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_OvrRnTmr_Fan))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Cnpy, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_FnTOn_Cnpy))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Cnpy, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_FnTOf_Cnpy))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Amb, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_FnTOn_Amb))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Amb, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_FnTOf_Amb))

            'Service Timer
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc1, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_HrTnc_Srv1))
            ' Each service block pairs an hour count, a second count, an alarm-level combo index
            ' and a reset flag bit. Services 2 and 3 repeat the same pattern with their own
            ' registers.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc1, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_MtTnc_Srv1))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc1_AlrmL, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_AlrmL_Srv1))
            ' The reset bit is tested in the engine bit word held in lclBitParam.
            ChckBx_Cnfg_Srvc1_Rst.Checked = ChckBitOnValue(lclBitParam, ECU_CnfgEngBitParam1.Cnfg_Rst_Srv1)

            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc2, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_HrTnc_Srv2))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc2, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_MtTnc_Srv2))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc2_AlrmL, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_AlrmL_Srv2))
            ChckBx_Cnfg_Srvc2_Rst.Checked = ChckBitOnValue(lclBitParam, ECU_CnfgEngBitParam1.Cnfg_Rst_Srv2)

            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc3, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_HrTnc_Srv3))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc3, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_MtTnc_Srv3))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc3_AlrmL, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_AlrmL_Srv3))
            ChckBx_Cnfg_Srvc3_Rst.Checked = ChckBitOnValue(lclBitParam, ECU_CnfgEngBitParam1.Cnfg_Rst_Srv3)


            ' This is the only use of lclPrgBitParam.
            ChckBx_Eng_Srv_Opt_MntDone.Checked = ChckBitOnValue(lclPrgBitParam, ECU_CnfgPrgBitParam0.Cnfg_Eng_Srv_Opt_MntDone)

            ChckBx_CanEnb_J1939.Checked = ChckBitOnValue(lclBitParam, ECU_CnfgEngBitParam0.Cnf_CanEnbl)
            ChckBx_CanDisECMSpeed.Checked = ChckBitOnValue(lclBitParam, ECU_CnfgEngBitParam0.Cnfg_CanDisableMainSpd)
            ' Bit position 11 is passed as a raw number rather than as an enum member.
            ChckBx_SpeedTggl_J1939.Checked = ChckBitOnValue(lclBitParam, 11)

            SetCmbBxIndex(CmbBx_EngBrnd_J1939, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_EngBrnd_J1939))
            SetCmbBxIndex(CmbBx_EcuTyp_J1939, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_EcuTyp_J1939))

            ' Uses the same offset encoding as the RPM limits: a raw 980 gives −2.
            lclFScaleParam = ((CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_SpdAdj_J1939) - 1000) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpdAdj_J1939, lclFScaleParam)

            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirWrn_J1939, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_HAirWrn_J1939))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirShd_J1939, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_HAirShd_J1939))

            ' A set bit selects index 1 and a clear bit selects index 0. SelectedIndex is assigned
            ' directly here rather than through SetCmbBxIndex.
            If (ChckBitOnValue(lclBitParam, ECU_CnfgEngBitParam0.Cnfg_HAir_J1939_AlrmL)) = True Then
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0

            End If

            ' The low-coolant thresholds store tenths. The alarm level that follows comes from a
            ' bit, not from a register.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LColWrn_J1939, (CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_LColWrn_J1939) / 10))
            SetNumUpDwnValue(NumUpDwn_Cnfg_LColShd_J1939, (CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_LColShd_J1939) / 10))

            If (ChckBitOnValue(lclBitParam, ECU_CnfgEngBitParam0.Cnfg_LCol_J1939_AlrmL)) = True Then
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0

            End If
            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgVlt, (CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_Engine_BatChrgVlt) / 10))
            ' The timer register is halved for display, so a raw 30 is shown as 15. The voltage on
            ' the line above is in tenths.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgTmr, (CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_Engine_BatChrgTmr) / 2))

            SetNumUpDwnValue(NumUpDwn_Cnfg_FillOutTmr, CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_FillOutTmr))

            'Genset MULTI LOAD GEN
            GensetMultiLoadParameters(GensetMultiLoadParameters_Idx.CnfgLoadSpdTrsh) = CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_LoadSpdTrsh)
            GensetMultiLoadParameters(GensetMultiLoadParameters_Idx.CnfgLoadMinContGS) = CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_LoadMinContGS)
            GensetMultiLoadParameters(GensetMultiLoadParameters_Idx.CnfgLoadMaxDGS) = CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_LoadMaxDGS)

            GensetMultiLoadParameters(GensetMultiLoadParameters_Idx.CnfgLoadMinStdByGS) = CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_LoadMinStdByGS)
            GensetMultiLoadParameters(GensetMultiLoadParameters_Idx.CnfgLoadDlyStart) = CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_LoadDlyStart)
            GensetMultiLoadParameters(GensetMultiLoadParameters_Idx.CnfgNbhLowerLimit) = CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_NbhLowerLimit)

            GensetMultiLoadParameters(GensetMultiLoadParameters_Idx.CnfgNbhUpperLimit) = CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_NbhUpperLimit)
            GensetMultiLoadParameters(GensetMultiLoadParameters_Idx.CnfgNbClock) = CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_NbClock)

            GensetMultiLoadParameters(GensetMultiLoadParameters_Idx.CnfgLoadBalanceDlyStop) = CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_LoadBalanceDlyStop)
            GensetMultiLoadParameters(GensetMultiLoadParameters_Idx.CnfgNbhPerCtrDlyStop) = CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_NbhPerCtrDlyStop)
            GensetMultiLoadParameters(GensetMultiLoadParameters_Idx.CnfgMLGSBazica) = CnfgEngPrm.SRegParam(ECU_CnfgEngSRegParam.Cnfg_MLGSBazica)
            ' Called only after all eleven array slots above have been assigned.
            LoadValuesToGUI_GensetMultiLoadParameters()



        Catch ex As Exception

            ' Shows the full exception text in a single OK dialog. The remaining controls are not
            ' updated.
            MessageBox.Show("SetPageEngConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)

        End Try

    End Sub


    
End Class

End Namespace
