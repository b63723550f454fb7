' Fills the engine configuration page of the main form from register tables already held in
' CnfgEngPrm, CnfgElcPrm and CnfgPrgPrm. SetPageEngConfig reads each SRegParam entry, applies its
' scaling (tenths, halves or an offset of 1000), and passes it to SetNumUpDwnValue or
' SetCmbBxIndex. Bit words are tested with ChckBitOnValue to tick check boxes or pick two-item
' combo boxes. The tables must be loaded before the call, because the method only reads them.
' Eleven multi-generator registers are copied into GensetMultiLoadParameters and then shown by
' LoadValuesToGUI_GensetMultiLoadParameters.
#Region "Imports"

Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports D9001D.MBVariable
Imports D9001D.MBComm
Imports D9001D.MBTables
Imports D9001D.Extensions


#End Region 'Imports

Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

#Region "Config"
#Region "Page_ConfigEng"

    ''' <summary>
    ''' Several registers feed more than one control, such as 6, 14, 16, 17 and 44, so each of those
    ''' controls shows the same stored value on different tabs.
    ''' </summary>
    Private Sub SetPageEngConfig()

        ' Everything sits in one Try, so an exception at any control stops the fill there and
        ' leaves the later controls with their previous values.
        Try

            ' Program bit word 3 is read once here and used only for the maintenance-done check
            ' box near the end.
            Dim PrgBitParam3 As UInt16 = CnfgPrgPrm.BitParam(3)
            ' BitParamTemp is reloaded partway through: first with program bit word 0 for the
            ' sensor flag, then with engine bit word 0 for the rest of the page.
            Dim BitParamTemp As UInt16

            'Eng
            'Speed
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm1, CDec(CnfgEngPrm.SRegParam(0)))     'adjusted ded.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm2, CDec(CnfgEngPrm.SRegParam(1)))     'adjusted ded.
            SetNumUpDwnValue(NumUpDwn_Cnfg_HtTemp, CDec(CnfgEngPrm.SRegParam(13)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtNum, CnfgEngPrm.SRegParam(22))
            ' Register 19 picks the heating method: zero selects the timer
            ' option and any other value selects the temperature option.
            If (CnfgEngPrm.SRegParam(19) = 0) Then
                RdBtn_Cnfg_HtMth_Tmr.Checked = True
            Else
                RdBtn_Cnfg_HtMth_Tmp.Checked = True
            End If
            ' The battery failure timer comes from the electrical table, register 26; engine
            ' register 26 further down is a different value.
            SetNumUpDwnValue(NumUpDwn_Cnfg_BatVltFail_Tmr, CDec(CnfgElcPrm.SRegParam(26)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RpmFail_Tmr, CDec(CnfgEngPrm.SRegParam(6)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CDec(CnfgEngPrm.SRegParam(14)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Prht_Tmr, CDec(CnfgEngPrm.SRegParam(15)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_Tmr, CnfgEngPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_WtSqCrnk_Tmr, CnfgEngPrm.SRegParam(17))
            SetNumUpDwnValue(NumUpDwn_Cnfg_EngHt_Tmr, CDec(CnfgEngPrm.SRegParam(18)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ColDwn_Tmr, CDec(CnfgEngPrm.SRegParam(20)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_StpSlnd_Tmr, CDec(CnfgEngPrm.SRegParam(21)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Chk_Tmr, CDec(CnfgEngPrm.SRegParam(23)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpd_Tmr, CDec(CnfgEngPrm.SRegParam(24)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpdStop_Tmr, CDec(CnfgEngPrm.SRegParam(84)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlHldOf_Tmr, CDec(CnfgEngPrm.SRegParam(25)))
            SetNumUpDwnValue(NumUpDwn_Cnfg__GsSlnd_Tmr, CDec(CnfgEngPrm.SRegParam(26)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ColFnOvrRn_Tmr, CDec(CnfgEngPrm.SRegParam(44)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtReqTmOut_Tmr, CDec(CnfgEngPrm.SRegParam(85)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MsgDly_J1939, CDec(CnfgEngPrm.SRegParam(86)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpeedAbs_J1939, CDec(CnfgEngPrm.SRegParam(87)))
            ' Oil pump stop pressure is stored in tenths, so a register of 25 shows as 2.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_OilPumpStpPres, CDec(CnfgEngPrm.SRegParam(88)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_SPNMask_J1939, CDec(CnfgEngPrm.SRegParam(89)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FMIMask_J1939, CDec(CnfgEngPrm.SRegParam(90)))

            Dim DecTmp As Decimal = 0
            ' Speed limits are stored with an offset of 1000 and in tenths, so a register of 1100
            ' gives (1100 - 1000) / 10 = 10.0 and 1050 gives 5.0.
            DecTmp = CDec(CnfgEngPrm.SRegParam(3) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLLim_Rpm, DecTmp)
            DecTmp = CDec(CnfgEngPrm.SRegParam(2) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLLim_Rpm, DecTmp)
            DecTmp = CDec(CnfgEngPrm.SRegParam(4) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHLim_Rpm, DecTmp)
            DecTmp = CDec(CnfgEngPrm.SRegParam(5) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHLim_Rpm, DecTmp)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlTmr_Rpm, CDec(CnfgEngPrm.SRegParam(6)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm, CDec(CnfgEngPrm.SRegParam(7)) / 10)

            ' Bit 10 of program bit word 0 drives the frequency-sensor check box; engine bit word
            ' 0 also has a bit 10, used later for a different box.
            BitParamTemp = CnfgPrgPrm.BitParam(0)
            ChckBx_RpmSns_FFreq.Checked = ChckBitOnValue(BitParamTemp, 10)
            ' RpmSnsPolNum
            If ((CnfgPrgPrm.SRegParam(22) - 1) > 0) Then
                SetCmbBxIndex(CmbBx_PolNum_Rpm, CnfgPrgPrm.SRegParam(22) - 1)
            Else
                SetCmbBxIndex(CmbBx_PolNum_Rpm, 0)
            End If
            'Elc
            'BAT
            BitParamTemp = CnfgEngPrm.BitParam(0)
            ' From here on, BitParamTemp holds engine bit word 0. Battery voltages are in tenths,
            ' so a register of 245 shows as 24.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLVLim_Bat, CDec(CnfgElcPrm.SRegParam(23)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLVLim_Bat, CDec(CnfgElcPrm.SRegParam(22)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHVLim_Bat, CDec(CnfgElcPrm.SRegParam(24)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHVLim_Bat, CDec(CnfgElcPrm.SRegParam(25)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlTmr_Bat, CDec(CnfgElcPrm.SRegParam(26)))

            ' Bit 1 of engine bit word 0 enables the charge-voltage input.
            ChckBx_Cnfg_ChrgVlt_Inp.Checked = ChckBitOnValue(BitParamTemp, 1)

            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlShtDwn_Chrg, CDec(CnfgEngPrm.SRegParam(11)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlWrn_Chrg, CDec(CnfgEngPrm.SRegParam(10)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlDly_Chrg, CDec(CnfgEngPrm.SRegParam(12)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlt_CrnkCt, CDec(CnfgEngPrm.SRegParam(27)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Frq_CrnkCt, CDec(CnfgEngPrm.SRegParam(28)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm_CrnkCt, CDec(CnfgEngPrm.SRegParam(29)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ChrgVlt_CrnkCt, CDec(CnfgEngPrm.SRegParam(30)) / 10)
            ' These are the same crank and rest timer registers, 16 and 17, already shown on the
            ' engine timers.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Tmr_Crnk, CnfgEngPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RestTmr_Crnk, CnfgEngPrm.SRegParam(17))
            ' Bit 0 selects crank cut-out by oil pressure; the delay in register 31 goes with it.
            ChckBx_CrnkCtWOilPrs.Checked = ChckBitOnValue(BitParamTemp, 0)
            SetNumUpDwnValue(NumUpDwn_Cnfg_DlyOilPrs_CrnkC, CDec(CnfgEngPrm.SRegParam(31)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_LLim_Pmp, CDec(CnfgPrgPrm.SRegParam(25)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HLim_Pmp, CDec(CnfgPrgPrm.SRegParam(26)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlm_Tnk, CDec(CnfgEngPrm.SRegParam(32)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Hrly_Cnsmp, CDec(CnfgEngPrm.SRegParam(33)) / 10)
            ' Register 14 fills the fuel wait timer a second time with the same value.
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CDec(CnfgEngPrm.SRegParam(14)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Colr, CDec(CnfgEngPrm.SRegParam(36)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Colr, CDec(CnfgEngPrm.SRegParam(37)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Htr, CDec(CnfgEngPrm.SRegParam(40)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Htr, CDec(CnfgEngPrm.SRegParam(41)))

            ' Register 44 also feeds the cooling fan overrun control set earlier.
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrRnTmr_Fan, CDec(CnfgEngPrm.SRegParam(44)))
            'Engine Service Tab
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc1, CDec(CnfgEngPrm.SRegParam(54)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc1, CDec(CnfgEngPrm.SRegParam(55)))
            ' Each service alarm level register is used directly as the combo index, without the
            ' minus-one shift used for pole number. Bits 7, 8 and 9 are the reset flags for
            ' services 1, 2 and 3.
            SetCmbBxIndex(CmbBx_Cnfg_Srvc1_AlrmL, CnfgEngPrm.SRegParam(56))
            ChckBx_Cnfg_Srvc1_Rst.Checked = ChckBitOnValue(BitParamTemp, 7)

            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc2, CDec(CnfgEngPrm.SRegParam(57)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc2, CDec(CnfgEngPrm.SRegParam(58)))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc2_AlrmL, CnfgEngPrm.SRegParam(59))
            ChckBx_Cnfg_Srvc2_Rst.Checked = ChckBitOnValue(BitParamTemp, 8)

            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc3, CDec(CnfgEngPrm.SRegParam(60)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc3, CDec(CnfgEngPrm.SRegParam(61)))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc3_AlrmL, CnfgEngPrm.SRegParam(62))
            ChckBx_Cnfg_Srvc3_Rst.Checked = ChckBitOnValue(BitParamTemp, 9)
            ' This box reads program bit word 3 bit 12, not the engine bits.
            ChckBx_Eng_Srv_Opt_MntDone.Checked = ChckBitOnValue(PrgBitParam3, 12)

            'CAN J1939
            ChckBx_CanEnb_J1939.Checked = ChckBitOnValue(BitParamTemp, 2) ' GenSet_IsCanEnabledFor_J1939
            ' Bits 2, 10 and 11 of engine bit word 0 drive the J1939 enable, ECM speed disable and
            ' speed toggle boxes.
            ChckBx_CanDisECMSpeed.Checked = ChckBitOnValue(BitParamTemp, 10) ' GenSet_IsCanSpdDisable_J19
            ChckBx_SpeedTggl_J1939.Checked = ChckBitOnValue(BitParamTemp, 11) ' GenSet_IsCanSpdToogle_J19

            SetCmbBxIndex(CmbBx_EngBrnd_J1939, CnfgEngPrm.SRegParam(63)) ' J1939_ManufacturerCode
            SetCmbBxIndex(CmbBx_EcuTyp_J1939, CnfgEngPrm.SRegParam(64)) ' J1939_ECU_TypeID
            ' The idle speed adjust uses the same offset-1000-in-tenths scheme as the speed
            ' limits, so 980 gives -2.0.
            DecTmp = CDec(CnfgEngPrm.SRegParam(65) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpdAdj_J1939, DecTmp) ' J1939_SpeedAdjustIdle

            'Alarm
            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirWrn_J1939, CDec(CnfgEngPrm.SRegParam(66))) ' J1939_HighIntakeAirTempWarnValue
            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirShd_J1939, CDec(CnfgEngPrm.SRegParam(67))) ' J1939_HighIntakeAirTempShtDwnValue
            ' Bits 3 and 4 set SelectedIndex directly: 1 when the bit is on (enabled) and 0 when
            ' it is off.
            If ChckBitOnValue(BitParamTemp, 3) Then CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1 Else CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0 ' High Intake Air Temp Alarm Enable Disable
            ' Coolant level values are in tenths.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LColWrn_J1939, CDec(CnfgEngPrm.SRegParam(68)) / 10) ' J1939_LowCoolantLevelWarnValue
            SetNumUpDwnValue(NumUpDwn_Cnfg_LColShd_J1939, CDec(CnfgEngPrm.SRegParam(69)) / 10) ' J1939_LowCoolantLevelShtDwnValue
            If ChckBitOnValue(BitParamTemp, 4) Then CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1 Else CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0 ' Low Coolant Level Alarm Enable Disable

            ' Alternator
            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgVlt, CDec(CnfgEngPrm.SRegParam(70)) / 10) ' Engine ON Battery Charging Voltage.
            ' The charging time register counts half-seconds, so a register of 30 shows 15
            ' seconds.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgTmr, CDec(CnfgEngPrm.SRegParam(71)) / 2) ' Engine ON Battery Charging Time in Second.

            SetNumUpDwnValue(NumUpDwn_Cnfg_FillOutTmr, CnfgEngPrm.SRegParam(72))

            'Multi Generator
            GensetMultiLoadParameters(0) = CnfgEngPrm.SRegParam(73)
            ' Registers 73 to 83 go in order to array positions 0 to 10. Register 84, right after
            ' them, belongs to the idle-speed stop timer.
            GensetMultiLoadParameters(1) = CnfgEngPrm.SRegParam(74)
            GensetMultiLoadParameters(2) = CnfgEngPrm.SRegParam(75)
            GensetMultiLoadParameters(3) = CnfgEngPrm.SRegParam(76)
            GensetMultiLoadParameters(4) = CnfgEngPrm.SRegParam(77)
            GensetMultiLoadParameters(5) = CnfgEngPrm.SRegParam(78)
            GensetMultiLoadParameters(6) = CnfgEngPrm.SRegParam(79)
            GensetMultiLoadParameters(7) = CnfgEngPrm.SRegParam(80)
            GensetMultiLoadParameters(8) = CnfgEngPrm.SRegParam(81)
            GensetMultiLoadParameters(9) = CnfgEngPrm.SRegParam(82)
            GensetMultiLoadParameters(10) = CnfgEngPrm.SRegParam(83)

            ' This runs only after all eleven array entries are filled, so it must stay after the
            ' copies.
            LoadValuesToGUI_GensetMultiLoadParameters()

        Catch ex As Exception

            ' The message carries the method name and the full exception text, including its stack
            ' trace.
            MessageBox.Show("SetPageEngConfig() ---> : " + ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)

        End Try

    End Sub

#End Region 'Page_ConfigEng
#End Region 'Config

End Class
End Namespace
