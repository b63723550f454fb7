' Fills the engine configuration page of the main form from three parameter sets already held in
' memory: engine, electrical and program registers plus their bit words. Values are copied one by
' one into numeric spinners, combo boxes, radio buttons and check boxes. Some values are rescaled
' on the way, such as tenths divided by 10 or speeds stored with an offset of 1000. The eleven
' multi-load registers are first staged in MBVariable and then drawn by a separate GUI loader. Any
' exception stops the fill and is shown to the user in a message box.
Imports System.IO.Ports
Imports System.Xml.Serialization
Imports System.Management
Imports DK_MultiControls
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the configuration objects and writes to controls only; nothing is sent back to the
    ''' parameter sets. The caller must have loaded CnfgEngPrm, CnfgElcPrm and CnfgPrgPrm before
    ''' calling, because every control value here is taken from them.
    ''' </summary>
    Private Sub SetPageEngConfig()

        ' dValue carries the result of the offset-and-scale speed conversions, so fractional steps
        ' such as 10.5 survive.
        Dim dValue As Decimal
        ' Both are 16-bit flag words tested bit by bit with ChckBitOnValue. SysBits is reloaded
        ' partway through the method, so the same variable means different words in different
        ' sections.
        Dim SysBits, PrgBits As UInt16

        Try
            ' PrgBits is read once here and is only used again near the end, for the
            ' maintenance-done check box.
            PrgBits = CnfgPrgPrm.BitParam(eParamPrg_BitValues.Unload_LedsStr_)

            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm1, CnfgEngPrm.SRegParam(eEngineParameters.PrimarSpeedNominal))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm2, CnfgEngPrm.SRegParam(eEngineParameters.SecundarSpeedNominal))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HtTemp, CnfgEngPrm.SRegParam(eEngineParameters.HeatTemperature))
            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtNum, CnfgEngPrm.SRegParam(eEngineParameters.StartNumber))
            ' Only the value zero selects the timer heating method. Any non-zero value in this
            ' register selects the temperature method, so exactly one of the two radio buttons
            ' ends up checked.
            If CnfgEngPrm.SRegParam(HarmChnIxMax) = 0 Then
                RdBtn_Cnfg_HtMth_Tmr.Checked = True
            Else
                RdBtn_Cnfg_HtMth_Tmp.Checked = True
            End If
            SetNumUpDwnValue(NumUpDwn_Cnfg_BatVltFail_Tmr, CnfgElcPrm.SRegParam(eElecParameters.BatteryFailureTmr))
            ' RpmFailureTmr also feeds NumUpDwn_Cnfg_FlTmr_Rpm further down, so both spinners
            ' always show the same register.
            SetNumUpDwnValue(NumUpDwn_Cnfg_RpmFail_Tmr, CnfgEngPrm.SRegParam(eEngineParameters.RpmFailureTmr))
            ' NumUpDwn_Cnfg_FlWait_Tmr is written again in the pump section from FuelFlowTmr. That
            ' later write replaces this value, so the control ends up showing FuelFlowTmr.
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CnfgEngPrm.SRegParam(eEngineParameters.FlashWaitTmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Prht_Tmr, CnfgEngPrm.SRegParam(eEngineParameters.PrehtTmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_Tmr, CnfgEngPrm.SRegParam(eEngineParameters.CrankTmr))

            SetNumUpDwnValue(NumUpDwn_Cnfg_WtSqCrnk_Tmr, CnfgEngPrm.SRegParam(eEngineParameters.WaitToSquelchCrankTmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_EngHt_Tmr, CnfgEngPrm.SRegParam(eEngineParameters.EngHeatTmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ColDwn_Tmr, CnfgEngPrm.SRegParam(eEngineParameters.ColDwnTmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_StpSlnd_Tmr, CnfgEngPrm.SRegParam(eEngineParameters.StopSolendTmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Chk_Tmr, CnfgEngPrm.SRegParam(eEngineParameters.CheckTmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpd_Tmr, CnfgEngPrm.SRegParam(eEngineParameters.IdleSpdTmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpdStop_Tmr, CnfgEngPrm.SRegParam(eEngineParameters.IdleSpeedForSTOPCommand))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlHldOf_Tmr, CnfgEngPrm.SRegParam(eEngineParameters.IdleHoldOffTmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg__GsSlnd_Tmr, CnfgEngPrm.SRegParam(eEngineParameters.GasSolendTmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ColFnOvrRn_Tmr, CnfgEngPrm.SRegParam(eEngineParameters.ColOverRunTmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtReqTmOut_Tmr, CnfgEngPrm.SRegParam(eEngineParameters.StartReqTmOut))

            '---------------------------------------------------------------------------------------------
            '                                 COMMUNICATION AJUSTES  
            '---------------------------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_MsgDly_J1939, CnfgEngPrm.SRegParam(eEngineParameters.J1939_DelayTmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpeedAbs_J1939, CnfgEngPrm.SRegParam(eEngineParameters.J1939_AbsDifferenceSpeed))
            ' The register holds the oil pump stop pressure in tenths. For example, a raw value of
            ' 35 shows as 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_OilPumpStpPres, (CnfgEngPrm.SRegParam(eEngineParameters.Crnk_OilPumpStopPress)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_SPNMask_J1939, CnfgEngPrm.SRegParam(eEngineParameters.J1939_SpecialFilter))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FMIMask_J1939, CnfgEngPrm.SRegParam(eEngineParameters.J1939_SpecialFailFilter))
            '---------------------------------------------------------------------------------------------
            '                                 ENGINE AJUSTES  
            '---------------------------------------------------------------------------------------------
            dValue = 0
            ' Speed limits are stored as 1000 plus ten times the displayed value. For example, raw
            ' 1100 becomes (1100 - 1000) / 10 = 10, and raw 950 becomes -5, so values below 1000
            ' show as negative.
            dValue = CDec((CnfgEngPrm.SRegParam(eEngineParameters.HighFailureSpeedShutOffLimit) - 1000) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLLim_Rpm, dValue)
            dValue = CDec((CnfgEngPrm.SRegParam(eEngineParameters.LowFailureSpeedWarningLimit) - 1000) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLLim_Rpm, dValue)
            dValue = CDec((CnfgEngPrm.SRegParam(eEngineParameters.WPrimarSpeedWrn) - 1000) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHLim_Rpm, dValue)
            dValue = CDec((CnfgEngPrm.SRegParam(eEngineParameters.HighFailureSpeedWarningLimit) - 1000) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHLim_Rpm, dValue)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlTmr_Rpm, CnfgEngPrm.SRegParam(eEngineParameters.RpmFailureTmr))

            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm, CnfgEngPrm.SRegParam(eEngineParameters.OvrSpdOvrShtLim) / 10)

            ' This assignment must come before the check box below reads SysBits, because it is
            ' the only place the program word NfcTrdCr1Total_ is loaded.
            SysBits = CnfgPrgPrm.BitParam(eParamPrg_BitValues.NfcTrdCr1Total_)
            ChckBx_RpmSns_FFreq.Checked = ChckBitOnValue(SysBits, eParamPrg_BitValuesCmd.SetFrequncyToRmp)
            ' The combo box is zero-based while the register counts pulses per turn from one. For
            ' example, 4 pulses selects index 3. A stored 0 or 1 both select index 0, so the index
            ' never goes negative.
            If (CnfgPrgPrm.SRegParam(eParamPrg_SregValues.NumPulsesPerTurn_) - 1) > 0 Then
                SetCmbBxIndex(CmbBx_PolNum_Rpm, CnfgPrgPrm.SRegParam(eParamPrg_SregValues.NumPulsesPerTurn_) - 1)
            Else
                SetCmbBxIndex(CmbBx_PolNum_Rpm, 0)
            End If
            ' SysBits is overwritten here with the engine bit word O2ValuesXt_. It is not reloaded
            ' afterwards, so every later ChckBitOnValue(SysBits, ...) call in this method tests
            ' this engine word, including the ones using program bit enums.
            SysBits = CnfgEngPrm.BitParam(eEngineParameters.O2ValuesXt_)
            ChckBx_LosSgnl_Chck.Checked = ChckBitOnValue(SysBits, eEnginParamBitValuesCmd.SpeedSensorsandChargeVCriticF)
            SetCmbBxIndex(CmbBx_LosSgnl_AlrmLvl, CnfgEngPrm.SRegParam(eEngineParameters.SignalLoss))
            SetNumUpDwnValue(NumUpDwn_Cnfg_LosSgnlDly_Mpu, CnfgEngPrm.SRegParam(eEngineParameters.SignalLossDelay))
            SetNumUpDwnValue(NumUpDwn_Cnfg_CrnkThtCnt_Mpu, CnfgPrgPrm.SRegParam(eParamPrg_SregValues.CrnkThtCnt_))

            '---------------------------------------------------------------------------------------------
            '                                 ELEC AJUSTES  
            '---------------------------------------------------------------------------------------------  
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLVLim_Bat, CnfgElcPrm.SRegParam(eElecParameters.LowVoltageShutDownLimit) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLVLim_Bat, CnfgElcPrm.SRegParam(eElecParameters.LowVoltageFailureWarningLimit) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHVLim_Bat, CnfgElcPrm.SRegParam(eElecParameters.HighVoltageFailureWarningLimit) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHVLim_Bat, CnfgElcPrm.SRegParam(eElecParameters.HighVoltageFailureShutDownLimit) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlTmr_Bat, CnfgElcPrm.SRegParam(eElecParameters.VoltageFailureTmr))
            ' This uses bit 1 of the engine word loaded at the ENGINE section, not a bit of the
            ' electrical parameters.
            ChckBx_Cnfg_ChrgVlt_Inp.Checked = ChckBitOnValue(SysBits, 1)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlShtDwn_Chrg, CnfgEngPrm.SRegParam(eEngineParameters.VoltageFailChgShutLimit) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlWrn_Chrg, CnfgEngPrm.SRegParam(eEngineParameters.VoltageFailChgWrnLimit) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlDly_Chrg, CnfgEngPrm.SRegParam(eEngineParameters.VoltageFailChgDly))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlt_CrnkCt, CnfgEngPrm.SRegParam(eEngineParameters.vltCrnkCnt))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Frq_CrnkCt, CnfgEngPrm.SRegParam(eEngineParameters.frqCrnkCnt))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm_CrnkCt, CnfgEngPrm.SRegParam(eEngineParameters.rpmCrnkCnt))
            ' eonCrnkCnt is stored in tenths like the other charge voltages, while the three
            ' crank-cut counts above it are shown unscaled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_ChrgVlt_CrnkCt, CnfgEngPrm.SRegParam(eEngineParameters.eonCrnkCnt) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_Tmr_Crnk, CnfgEngPrm.SRegParam(eEngineParameters.CrankTmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RestTmr_Crnk, CnfgEngPrm.SRegParam(eEngineParameters.WaitToSquelchCrankTmr))
            ' Bit 0 of the same engine word drives the crank-cut-by-oil-pressure check box.
            ChckBx_CrnkCtWOilPrs.Checked = ChckBitOnValue(SysBits, 0)

            SetNumUpDwnValue(NumUpDwn_Cnfg_DlyOilPrs_CrnkC, CnfgEngPrm.SRegParam(eEngineParameters.OilPressCrnkDly))
            '---------------------------------------------------------------------------------------------
            '                                 PUMP AJUSTES  
            '--------------------------------------------------------------------------------------------- 
            SetNumUpDwnValue(NumUpDwn_Cnfg_LLim_Pmp, (CnfgPrgPrm.SRegParam(eParamPrg_SregValues.DEFAULT_PrmThres_Pres_OilPmp)))
            ' Both pump thresholds are shown unscaled, unlike most pressures on this page.
            SetNumUpDwnValue(NumUpDwn_Cnfg_HLim_Pmp, (CnfgPrgPrm.SRegParam(eParamPrg_SregValues.PrmThres_Pres_OilPmp_HisThres_OP))) 'Param algn + 1
            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlm_Tnk, CnfgEngPrm.SRegParam(eEngineParameters.TankVol))
            ' Hourly consumption is stored in tenths. For example, raw 125 shows as 12.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Hrly_Cnsmp, CnfgEngPrm.SRegParam(eEngineParameters.HourlyFlow) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CnfgEngPrm.SRegParam(eEngineParameters.FuelFlowTmr))
            '---------------------------------------------------------------------------------------------
            '                                 FAN HEAT AJUSTES  
            '---------------------------------------------------------------------------------------------   
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Colr, CnfgEngPrm.SRegParam(eEngineParameters.CoolingTempTOn))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Colr, CnfgEngPrm.SRegParam(eEngineParameters.CoolingTempTOf))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Htr, CnfgEngPrm.SRegParam(eEngineParameters.HeaterTempTOn))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Htr, CnfgEngPrm.SRegParam(eEngineParameters.HeaterTempTOf))
            ' ColOverRunTmr is also shown by NumUpDwn_Cnfg_ColFnOvrRn_Tmr above, so the two
            ' spinners display one register.
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrRnTmr_Fan, CnfgEngPrm.SRegParam(eEngineParameters.ColOverRunTmr))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Cnpy, CnfgEngPrm.SRegParam(eEngineParameters.FanTempOnCnpy))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Cnpy, CnfgEngPrm.SRegParam(eEngineParameters.FanTempOfCnpy))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Amb, CnfgEngPrm.SRegParam(eEngineParameters.FanTempOnAmb))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Amb, CnfgEngPrm.SRegParam(eEngineParameters.FanTempOfAmb))

            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc1, CnfgEngPrm.SRegParam(eEngineParameters.HrTSrvc1))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc1, CnfgEngPrm.SRegParam(eEngineParameters.MtTSrvc1))
            ' The alarm level register is used directly as the combo index. The three service
            ' blocks follow the same pattern, each with its reset flag on bits 7, 8 and 9 of the
            ' engine word.
            SetCmbBxIndex(CmbBx_Cnfg_Srvc1_AlrmL, CnfgEngPrm.SRegParam(eEngineParameters.AlrmL_1))
            ChckBx_Cnfg_Srvc1_Rst.Checked = ChckBitOnValue(SysBits, 7)


            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc2, CnfgEngPrm.SRegParam(eEngineParameters.HrTSrvc2))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc2, CnfgEngPrm.SRegParam(eEngineParameters.MtTSrvc2))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc2_AlrmL, CnfgEngPrm.SRegParam(eEngineParameters.AlrmL_2))
            ChckBx_Cnfg_Srvc2_Rst.Checked = ChckBitOnValue(SysBits, 8)

            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc3, CnfgEngPrm.SRegParam(eEngineParameters.HrTSrvc3))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc3, CnfgEngPrm.SRegParam(eEngineParameters.MtTSrvc3))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc3_AlrmL, CnfgEngPrm.SRegParam(eEngineParameters.AlrmL_3))
            ChckBx_Cnfg_Srvc3_Rst.Checked = ChckBitOnValue(SysBits, 9)

            ' This is the only use of PrgBits, which is the program word read at the start, tested
            ' with a system bit enum.
            ChckBx_Eng_Srv_Opt_MntDone.Checked = ChckBitOnValue(PrgBits, eParamSys_BitValuesCmd.MeDone)

            ' The J1939 enable and speed options are bits of the engine word in SysBits, even
            ' though they are named by program bit enums.
            ChckBx_CanEnb_J1939.Checked = ChckBitOnValue(SysBits, eParamPrg_BitValuesCmd.CanEnable)

            ChckBx_CanDisECMSpeed.Checked = ChckBitOnValue(SysBits, eParamPrg_BitValuesCmd.DisableRxECMSpeed)
            ChckBx_SpeedTggl_J1939.Checked = ChckBitOnValue(SysBits, eParamPrg_BitValuesCmd.ToggleActiveSpeed)
            SetCmbBxIndex(CmbBx_EngBrnd_J1939, CnfgEngPrm.SRegParam(eEngineParameters.J1939_EngBrand))
            SetCmbBxIndex(CmbBx_EcuTyp_J1939, CnfgEngPrm.SRegParam(eEngineParameters.J1939_EcuType))

            ' Uses the same 1000-offset, tenths encoding as the speed limits above. For example,
            ' raw 1025 shows as 2.5.
            dValue = CDec((CnfgEngPrm.SRegParam(eEngineParameters.J1939_EngineSpdAdjust) - 1000) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpdAdj_J1939, dValue)

            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirWrn_J1939, CnfgEngPrm.SRegParam(eEngineParameters.J1939_HighAirWarning))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirShd_J1939, CnfgEngPrm.SRegParam(eEngineParameters.J1939_HighAirShutOff))
            ' The alarm level here is not a stored register. It is derived from a single bit: set
            ' selects index 1 and clear selects index 0. It is assigned directly instead of
            ' through SetCmbBxIndex, so the combo box must already hold at least two items.
            If ChckBitOnValue(SysBits, eParamPrg_BitValuesCmd.IgnoreState) Then
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            End If

            ' The low coolant limits are stored in tenths. Their alarm level combo box is chosen
            ' from one bit in the same way as the high air one.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LColWrn_J1939, CnfgEngPrm.SRegParam(eEngineParameters.J1939_LowColWarning) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_LColShd_J1939, CnfgEngPrm.SRegParam(eEngineParameters.J1939_LowColShutOff) / 10)
            If ChckBitOnValue(SysBits, eParamPrg_BitValuesCmd.InvertState) Then
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0
            End If

            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgVlt, CnfgEngPrm.SRegParam(eEngineParameters.Eng_BatChrgVlt) / 10)
            ' This timer is stored in half units, so the value is halved for display. For example,
            ' raw 30 shows as 15.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgTmr, CnfgEngPrm.SRegParam(eEngineParameters.Eng_BatChrgTmr) / 2)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FillOutTmr, CnfgEngPrm.SRegParam(eEngineParameters.FillOutTmr))

            'Set the parameters inside te MBVariable
            MBVariable.GensetMultiLoadParameters(0) = CnfgEngPrm.SRegParam(eEngineParameters.DepLoadValues + 0)
            MBVariable.GensetMultiLoadParameters(1) = CnfgEngPrm.SRegParam(eEngineParameters.DepLoadValues + 1)
            MBVariable.GensetMultiLoadParameters(2) = CnfgEngPrm.SRegParam(eEngineParameters.DepLoadValues + 2)
            MBVariable.GensetMultiLoadParameters(3) = CnfgEngPrm.SRegParam(eEngineParameters.DepLoadValues + 3)
            MBVariable.GensetMultiLoadParameters(4) = CnfgEngPrm.SRegParam(eEngineParameters.DepLoadValues + 4)
            MBVariable.GensetMultiLoadParameters(5) = CnfgEngPrm.SRegParam(eEngineParameters.DepLoadValues + 5)
            MBVariable.GensetMultiLoadParameters(6) = CnfgEngPrm.SRegParam(eEngineParameters.DepLoadValues + 6)
            MBVariable.GensetMultiLoadParameters(7) = CnfgEngPrm.SRegParam(eEngineParameters.DepLoadValues + 7)
            MBVariable.GensetMultiLoadParameters(8) = CnfgEngPrm.SRegParam(eEngineParameters.DepLoadValues + 8)
            MBVariable.GensetMultiLoadParameters(9) = CnfgEngPrm.SRegParam(eEngineParameters.DepLoadValues + 9)
            MBVariable.GensetMultiLoadParameters(10) = CnfgEngPrm.SRegParam(eEngineParameters.DepLoadValues + 10)

            'Write the parameters inside the GUI
            LoadValuesToGUI_GensetMultiLoadParameters()
        Catch ex As Exception
            ' The fill stops at the first failing line. Controls already set keep their new
            ' values, while controls after the failure keep whatever they showed before, so the
            ' page can be partly refreshed.
            MessageBox.Show("SetPageEngConfig() ---> : " & ex.ToString(), "Rainbow Plus", MessageBoxButtons.OK)
        End Try


    End Sub

End Class
End Namespace
