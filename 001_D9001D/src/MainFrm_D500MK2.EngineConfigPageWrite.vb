' Fills the engine configuration page of the form from parameter register sets already held in
' memory (CnfgEngPrm, CnfgElcPrm, CnfgPrgPrm, CnfgSynPrm, CnfgExtrPrm), converting raw register
' values into display units. SetPageEngConfig reads numbered registers through SRegParam and
' DRegParam and bit-packed flags through BitParam, and hands each value to SetNumUpDwnValue,
' SetCmbBxIndex or a checkbox. The registers must be loaded before the call, and the method writes
' back into shared state only when it copies the multi-load block into
' MBVariable.GensetMultiLoadParameters. A second group of charging, PID, alarm and lubrication
' fields is filled only when MBVariable.PrmTypInfo(0) matches one of two type codes.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml.Serialization


Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

#Region "Methods"

#Region "SetPage"

    ''' <summary>
    ''' Runs top to bottom with no early exit, so control order matters only where a bit word
    ''' variable is reloaded; any exception ends the run and leaves the controls after the failing
    ''' line unchanged.
    ''' </summary>
    Private Sub SetPageEngConfig()
        Try
            ' Holds program bit word 3, read once and used only for the maintenance-done checkbox.
            Dim regVal As UInt16
            ' Reused for three different bit words in turn (program word 0, engine word 0,
            ' electrical word 0), so each checkbox reads whichever word was loaded last above it.
            Dim regValhh As UInt16

            'Value assignment to input componment

            regVal = CnfgPrgPrm.BitParam(3)


            ' Registers passed without arithmetic are shown exactly as stored, e.g. raw 30 appears
            ' as 30.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm1, CnfgEngPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm2, CnfgEngPrm.SRegParam(1))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HtTemp, CnfgEngPrm.SRegParam(13))
            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtNum, CnfgEngPrm.SRegParam(22))

            ' A zero in this register selects the timer heating method; any other value selects
            ' the temperature method.
            If CnfgEngPrm.SRegParam(HarmChnIxMax) = 0 Then
                RdBtn_Cnfg_HtMth_Tmr.Checked = True
            Else
                RdBtn_Cnfg_HtMth_Tmp.Checked = True
            End If

            ' Battery voltage fail timer comes from the electrical set, register 26, the same
            ' register that also fills NumUpDwn_Cnfg_VFlTmr_Bat further down.
            SetNumUpDwnValue(NumUpDwn_Cnfg_BatVltFail_Tmr, CnfgElcPrm.SRegParam(26))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RpmFail_Tmr, CnfgEngPrm.SRegParam(6))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CnfgEngPrm.SRegParam(14))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Prht_Tmr, CnfgEngPrm.SRegParam(15)) 'it should be assigned in startengine window
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_Tmr, CnfgEngPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_WtSqCrnk_Tmr, CnfgEngPrm.SRegParam(17))
            SetNumUpDwnValue(NumUpDwn_Cnfg_EngHt_Tmr, CnfgEngPrm.SRegParam(18)) 'it should be assigned in startengine window
            SetNumUpDwnValue(NumUpDwn_Cnfg_ColDwn_Tmr, CnfgEngPrm.SRegParam(20)) 'it should be assigned in startengine window
            SetNumUpDwnValue(NumUpDwn_Cnfg_StpSlnd_Tmr, CnfgEngPrm.SRegParam(21)) 'it should be assigned in startengine window
            SetNumUpDwnValue(NumUpDwn_Cnfg_Chk_Tmr, CnfgEngPrm.SRegParam(23)) 'it should be assigned in startengine window
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpd_Tmr, CnfgEngPrm.SRegParam(24))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpdStop_Tmr, CnfgEngPrm.SRegParam(84))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlHldOf_Tmr, CnfgEngPrm.SRegParam(25))
            SetNumUpDwnValue(NumUpDwn_Cnfg__GsSlnd_Tmr, CnfgEngPrm.SRegParam(26))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ColFnOvrRn_Tmr, CnfgEngPrm.SRegParam(44))
            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtReqTmOut_Tmr, CnfgEngPrm.SRegParam(85))

            SetNumUpDwnValue(NumUpDwn_Cnfg_MsgDly_J1939, CnfgEngPrm.SRegParam(86))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpeedAbs_J1939, CnfgEngPrm.SRegParam(87))
            ' Stored in tenths: raw 35 is shown as 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_OilPumpStpPres, CnfgEngPrm.SRegParam(88) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_SPNMask_J1939, CnfgEngPrm.SRegParam(89))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FMIMask_J1939, CnfgEngPrm.SRegParam(90))


            Dim tmp As Decimal = 0

            ' Rpm limits are stored with an offset of 1000 and in tenths, so raw 1050 gives (1050
            ' - 1000) / 10 = 5.0 and raw 950 gives -5.0.
            tmp = (CnfgEngPrm.SRegParam(3) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLLim_Rpm, tmp)
            tmp = (CnfgEngPrm.SRegParam(2) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLLim_Rpm, tmp)
            tmp = (CnfgEngPrm.SRegParam(4) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHLim_Rpm, tmp)
            tmp = (CnfgEngPrm.SRegParam(5) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHLim_Rpm, tmp)


            SetNumUpDwnValue(NumUpDwn_Cnfg_FlTmr_Rpm, CnfgEngPrm.SRegParam(6))
            ' Overspeed overshoot is stored in tenths: raw 25 displays as 2.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm, CnfgEngPrm.SRegParam(7) / 10)

            regValhh = CnfgPrgPrm.BitParam(0) 'High Byte
            ' Frequency flag is read from program bit word 0, loaded on the line above.
            ChckBx_RpmSns_FFreq.Checked = ChckBitOnValue(regValhh, BitPos.Bit10)

            ' Stored pole count is one more than the combo index: raw 4 selects index 3, while raw
            ' 1 or 0 both fall to index 0.
            If ((CnfgPrgPrm.SRegParam(22) - 1) > 0) Then
                SetCmbBxIndex(CmbBx_PolNum_Rpm, CnfgPrgPrm.SRegParam(22) - 1)
            Else
                SetCmbBxIndex(CmbBx_PolNum_Rpm, 0)
            End If

            ' From here until the electrical word is loaded in the type-specific block, every
            ' checkbox and alarm-level flag reads engine bit word 0.
            regValhh = CnfgEngPrm.BitParam(0)


            ChckBx_LosSgnl_Chck.Checked = ChckBitOnValue(regValhh, BitPos.Bit05)

            SetCmbBxIndex(CmbBx_LosSgnl_AlrmLvl, CnfgEngPrm.SRegParam(8))


            SetNumUpDwnValue(NumUpDwn_Cnfg_LosSgnlDly_Mpu, CnfgEngPrm.SRegParam(9))

            SetNumUpDwnValue(NumUpDwn_Cnfg_CrnkThtCnt_Mpu, CnfgPrgPrm.SRegParam(23))

            ' Battery limits use electrical registers 22 to 25 in tenths, and not in control
            ' order: shutdown low is 23, warning low 22, warning high 24, shutdown high 25; raw
            ' 105 shows 10.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLVLim_Bat, CnfgElcPrm.SRegParam(23) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLVLim_Bat, CnfgElcPrm.SRegParam(22) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHVLim_Bat, CnfgElcPrm.SRegParam(24) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHVLim_Bat, CnfgElcPrm.SRegParam(25) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlTmr_Bat, CnfgElcPrm.SRegParam(26))

            ChckBx_Cnfg_ChrgVlt_Inp.Checked = ChckBitOnValue(regValhh, BitPos.Bit01)

            ' Charge voltage fail levels are in tenths, with shutdown in register 11 and warning
            ' in register 10.
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlShtDwn_Chrg, CnfgEngPrm.SRegParam(11) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlWrn_Chrg, CnfgEngPrm.SRegParam(10) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlDly_Chrg, CnfgEngPrm.SRegParam(12))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlt_CrnkCt, CnfgEngPrm.SRegParam(27))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Frq_CrnkCt, CnfgEngPrm.SRegParam(28))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm_CrnkCt, CnfgEngPrm.SRegParam(29))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ChrgVlt_CrnkCt, CnfgEngPrm.SRegParam(30) / 10)

            ' Crank and rest timers reuse engine registers 16 and 17, so these controls show the
            ' same stored values as the crank timers set earlier.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Tmr_Crnk, CnfgEngPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RestTmr_Crnk, CnfgEngPrm.SRegParam(17))
            ChckBx_CrnkCtWOilPrs.Checked = ChckBitOnValue(regValhh, BitPos.Bit00)
            SetNumUpDwnValue(NumUpDwn_Cnfg_DlyOilPrs_CrnkC, CnfgEngPrm.SRegParam(31))
            SetNumUpDwnValue(NumUpDwn_Cnfg_LLim_Pmp, CnfgPrgPrm.SRegParam(25))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HLim_Pmp, CnfgPrgPrm.SRegParam(26))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlm_Tnk, CnfgEngPrm.SRegParam(32))
            ' Hourly consumption is stored in tenths: raw 125 displays as 12.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Hrly_Cnsmp, CnfgEngPrm.SRegParam(33) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CnfgEngPrm.SRegParam(14))

            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Colr, CnfgEngPrm.SRegParam(36))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Colr, CnfgEngPrm.SRegParam(37))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Htr, CnfgEngPrm.SRegParam(40))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Htr, CnfgEngPrm.SRegParam(41))
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrRnTmr_Fan, CnfgEngPrm.SRegParam(44))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Cnpy, CnfgEngPrm.SRegParam(46))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Cnpy, CnfgEngPrm.SRegParam(47))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Amb, CnfgEngPrm.SRegParam(50))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Amb, CnfgEngPrm.SRegParam(51))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc1, CnfgEngPrm.SRegParam(54))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc1, CnfgEngPrm.SRegParam(55))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc1_AlrmL, CnfgEngPrm.SRegParam(56))

            ' Service reset flags for services 1, 2 and 3 sit in engine bits 7, 8 and 9; each
            ' service also has hour, minute and alarm-level registers in consecutive triples from
            ' 54.
            ChckBx_Cnfg_Srvc1_Rst.Checked = ChckBitOnValue(regValhh, BitPos.Bit07)

            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc2, CnfgEngPrm.SRegParam(57))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc2, CnfgEngPrm.SRegParam(58))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc2_AlrmL, CnfgEngPrm.SRegParam(59))

            ChckBx_Cnfg_Srvc2_Rst.Checked = ChckBitOnValue(regValhh, BitPos.Bit08)

            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc3, CnfgEngPrm.SRegParam(60))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc3, CnfgEngPrm.SRegParam(61))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc3_AlrmL, CnfgEngPrm.SRegParam(62))

            ChckBx_Cnfg_Srvc3_Rst.Checked = ChckBitOnValue(regValhh, BitPos.Bit09)


            ' Uses regVal, so this flag comes from program bit word 3, not from the engine word
            ' used around it.
            ChckBx_Eng_Srv_Opt_MntDone.Checked = ChckBitOnValue(regVal, BitPos.Bit12)
            ChckBx_CanEnb_J1939.Checked = ChckBitOnValue(regValhh, BitPos.Bit02)
            ChckBx_CanDisECMSpeed.Checked = ChckBitOnValue(regValhh, BitPos.Bit10)
            ChckBx_SpeedTggl_J1939.Checked = ChckBitOnValue(regValhh, BitPos.Bit11)


            SetCmbBxIndex(CmbBx_EngBrnd_J1939, CnfgEngPrm.SRegParam(63))
            SetCmbBxIndex(CmbBx_EcuTyp_J1939, CnfgEngPrm.SRegParam(64))
            ' Speed adjust uses the same offset-and-tenths form as the rpm limits: raw 1020 shows
            ' 2.0.
            tmp = (CnfgEngPrm.SRegParam(65) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpdAdj_J1939, tmp)

            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirWrn_J1939, CnfgEngPrm.SRegParam(66))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirShd_J1939, CnfgEngPrm.SRegParam(67))

            ' A set bit 3 selects alarm level index 1, a clear bit selects index 0; the level is
            ' not taken from a register.
            If ChckBitOnValue(regValhh, BitPos.Bit03) Then
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            End If

            SetNumUpDwnValue(NumUpDwn_Cnfg_LColWrn_J1939, CnfgEngPrm.SRegParam(68) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_LColShd_J1939, CnfgEngPrm.SRegParam(69) / 10)

            ' Same bit-to-index rule as above, using engine bit 4 for the low coolant alarm level.
            If ChckBitOnValue(regValhh, BitPos.Bit04) Then
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0
            End If
            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgVlt, CnfgEngPrm.SRegParam(70) / 10)
            ' Charge timer is stored in half units: raw 31 displays as 15.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgTmr, CnfgEngPrm.SRegParam(71) / 2)

            SetNumUpDwnValue(NumUpDwn_Cnfg_FillOutTmr, CnfgEngPrm.SRegParam(72))

            ' Engine registers 73 to 83 are copied in order into array slots 0 to 10 of the shared
            ' multi-load parameters.
            MBVariable.GensetMultiLoadParameters(0) = CnfgEngPrm.SRegParam(73)
            MBVariable.GensetMultiLoadParameters(1) = CnfgEngPrm.SRegParam(74)
            MBVariable.GensetMultiLoadParameters(2) = CnfgEngPrm.SRegParam(75)
            MBVariable.GensetMultiLoadParameters(3) = CnfgEngPrm.SRegParam(76)
            MBVariable.GensetMultiLoadParameters(4) = CnfgEngPrm.SRegParam(77)
            MBVariable.GensetMultiLoadParameters(5) = CnfgEngPrm.SRegParam(78)
            MBVariable.GensetMultiLoadParameters(6) = CnfgEngPrm.SRegParam(79)
            MBVariable.GensetMultiLoadParameters(7) = CnfgEngPrm.SRegParam(80)
            MBVariable.GensetMultiLoadParameters(8) = CnfgEngPrm.SRegParam(81)
            MBVariable.GensetMultiLoadParameters(9) = CnfgEngPrm.SRegParam(82)
            MBVariable.GensetMultiLoadParameters(10) = CnfgEngPrm.SRegParam(83)
            ' Must run after the copy above, since it fills the multi-load controls from the
            ' shared array rather than from the registers.
            LoadValuesToGUI_GensetMultiLoadParameters()
            ' Only for these two type codes are the following fields filled; for any other type
            ' they keep whatever values they already had.
            If ((MBVariable.PrmTypInfo(0) = &HD502) Or (MBVariable.PrmTypInfo(0) = &HD512)) Then
                SetNumUpDwnValue(NumUpDwn_Opt_StartChargeVoltage, CnfgEngPrm.SRegParam(95) / 10)
                ' Values in this block come from several sets (electrical, engine, sync, extra),
                ' so the register index alone does not identify a field.
                SetNumUpDwnValue(NumUpDwn_Opt_StartChangeTimeThreshold, CnfgElcPrm.DRegParam(12))
                SetNumUpDwnValue(NumUpDwn_Opt_MustStartVolt, CnfgElcPrm.DRegParam(13) / 10)
                SetNumUpDwnValue(NumUpDwn_Opt_MaxChargeCurrent, CnfgElcPrm.DRegParam(14))
                SetNumUpDwnValue(NumUpDwn_Opt_MaxChargeTime, CnfgElcPrm.DRegParam(15))
                SetNumUpDwnValue(NumUpDwn_Opt_NomChargeVoltage, CnfgEngPrm.DRegParam(1) / 10)
                SetNumUpDwnValue(NumUpDwn_Opt_MaxBatTemp, CnfgEngPrm.DRegParam(2))
                SetNumUpDwnValue(NumUpDwn_Opt_BoostStartCurrent, CnfgEngPrm.DRegParam(3))
                SetNumUpDwnValue(NumUpDwn_Opt_BoostExecTime, CnfgEngPrm.DRegParam(4))
                SetNumUpDwnValue(NumUpDwn_Opt_NomBoostVolt, CnfgEngPrm.DRegParam(5) / 10)
                SetNumUpDwnValue(NumUpDwn_Opt_StopCurrPer, CnfgEngPrm.DRegParam(6))

                SetNumUpDwnValue(NumUpDwn_Opt_RpmHighLim, CnfgEngPrm.DRegParam(10))
                SetNumUpDwnValue(NumUpDwn_Opt_IdleSpeedRpm, CnfgEngPrm.DRegParam(11))
                SetNumUpDwnValue(NumUpDwn_Opt_BatBankNomVolt, CnfgSynPrm.DRegParam(2) / 10)
                SetNumUpDwnValue(NumUpDwn_Opt_BatBankContDelay, CnfgSynPrm.DRegParam(3))

                ' Reloads regValhh with electrical bit word 0; bits 5 and 6 below refer to that
                ' word, not the engine word.
                regValhh = CnfgElcPrm.BitParam(0)



                ChckBx_Dc_UncontrolledChargeActive.Checked = ChckBitOnValue(regValhh, BitPos.Bit06)
                ChckBx_Dc_Opt_BoostEnable.Checked = ChckBitOnValue(regValhh, BitPos.Bit05)

                ' Six curve points are stored as register pairs 3 to 14: the odd register is kW in
                ' tenths, the following even one is rpm unscaled; raw 155 and 1500 give 15.5 kW at
                ' 1500 rpm.
                SetNumUpDwnValue(NumUpDwn_Rec_RecKwDot1, CnfgExtrPrm.SRegParam(3) / 10)
                SetNumUpDwnValue(NumUpDwn_Rec_RecRpmDot1, CnfgExtrPrm.SRegParam(4))
                SetNumUpDwnValue(NumUpDwn_Rec_RecKwDot2, CnfgExtrPrm.SRegParam(5) / 10)
                SetNumUpDwnValue(NumUpDwn_Rec_RecRpmDot2, CnfgExtrPrm.SRegParam(6))
                SetNumUpDwnValue(NumUpDwn_Rec_RecKwDot3, CnfgExtrPrm.SRegParam(7) / 10)
                SetNumUpDwnValue(NumUpDwn_Rec_RecRpmDot3, CnfgExtrPrm.SRegParam(8))
                SetNumUpDwnValue(NumUpDwn_Rec_RecKwDot4, CnfgExtrPrm.SRegParam(9) / 10)
                SetNumUpDwnValue(NumUpDwn_Rec_RecRpmDot4, CnfgExtrPrm.SRegParam(10))
                SetNumUpDwnValue(NumUpDwn_Rec_RecKwDot5, CnfgExtrPrm.SRegParam(11) / 10)
                SetNumUpDwnValue(NumUpDwn_Rec_RecRpmDot5, CnfgExtrPrm.SRegParam(12))
                SetNumUpDwnValue(NumUpDwn_Rec_RecKwDot6, CnfgExtrPrm.SRegParam(13) / 10)
                SetNumUpDwnValue(NumUpDwn_Rec_RecRpmDot6, CnfgExtrPrm.SRegParam(14))
                SetNumUpDwnValue(NumUpDW_PID_CurrGGain, CnfgEngPrm.SRegParam(96))
                SetNumUpDwnValue(NumUpDW_PID_RpmGGain, CnfgEngPrm.SRegParam(97))
                SetNumUpDwnValue(NumUpDW_PID_VoltGGain, CnfgEngPrm.SRegParam(98))
                SetNumUpDwnValue(NumUpDW_PID_PGain, CnfgEngPrm.SRegParam(99))
                SetNumUpDwnValue(NumUpDW_PID_IGain, CnfgEngPrm.SRegParam(MBPollTimeMin))
                SetNumUpDwnValue(NumUpDW_PID_DGain, CnfgEngPrm.SRegParam(101))
                SetNumUpDwnValue(NumUpDW_Alarm_OverCurrLimit, CnfgEngPrm.DRegParam(7))
                SetNumUpDwnValue(NumUpDW_Alarm_OverLoadLimit, CnfgEngPrm.DRegParam(8) / 10)
                SetNumUpDwnValue(NumUpDW_Alarm_AlarmWarningTime, CnfgEngPrm.DRegParam(9))
                ' Voltage alarm limits use the offset-and-tenths form: raw 900 gives (900 - 1000)
                ' / 10 = -10.0.
                SetNumUpDwnValue(NumUpDW_Alarm_LowVoltShut, (CnfgEngPrm.DRegParam(12) - 1000) / 10)
                SetNumUpDwnValue(NumUpDW_Alarm_HighVoltWarn, (CnfgEngPrm.DRegParam(13) - 1000) / 10)
                SetNumUpDwnValue(NumUpDW_Alarm_HighVoltShut, (CnfgEngPrm.DRegParam(14) - 1000) / 10)
                ' The DateTime constructor rejects hours outside 0 to 23, so the guard keeps an
                ' out-of-range value from raising an exception and aborting the rest of the page;
                ' the picker is then left unchanged.
                If CnfgSynPrm.DRegParam(8) >= 0 And CnfgSynPrm.DRegParam(8) < 24 Then
                    ' A fixed date is used so that only the hour carries the stored value.
                    Dim m_tHour As DateTime = New DateTime(2000, 1, 1, CInt(CnfgSynPrm.DRegParam(8)), 0, 0, 0)
                    DateTimePicker_PreLubricationHour.Value = m_tHour
                End If
                SetNumUpDwnValue(NumUpDwn_Cnfg_LubricatingDuration, CnfgSynPrm.DRegParam(10))
                SetNumUpDwnValue(NumUpDwn_Cnfg_LubricatingLowOilPress, CnfgSynPrm.DRegParam(11) / 10)
                SetNumUpDwnValue(NumUpDwn_Cnfg_LubricatingLowOilTime, CnfgSynPrm.DRegParam(12))
                ' CInt converts the register value to the integer index the combo box needs.
                SetCmbBxIndex(CmbBx_Cnfg_PreLubricatingDays, CInt(CnfgSynPrm.DRegParam(9)))
                SetCmbBxIndex(CmbBx_Cnfg_LubricatingFailAlarmType, CInt(CnfgSynPrm.DRegParam(13)))

            End If
        Catch c_ex As Exception
            ' The message includes the full exception text; controls filled before the failure
            ' keep their new values.
            MessageBox.Show("SetPageEngConfig() ---> : " & c_ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub


#End Region

#End Region

End Class
End Namespace
