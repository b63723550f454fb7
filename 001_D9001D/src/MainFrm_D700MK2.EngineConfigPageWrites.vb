' Fills the engine configuration pages of the form from parameter register arrays already held in
' CnfgEngPrm, CnfgElcPrm, CnfgPrgPrm and CnfgSynPrm. One method reads each register, rescales it
' where the control shows a decimal or signed value, and passes it to SetNumUpDwnValue or
' SetCmbBxIndex. Single bits of packed flag words drive the check boxes and two alarm level
' combos. The registers must already hold the configuration, since nothing here reads from the
' device. Multi-load values are staged in MBVariable and then drawn by a separate GUI loader, and
' any exception stops the copy at the failing step and is reported in a message box.
Option Strict On
Imports DalveVio
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits Form

#Region "SPEC. SET PAGEs FOR EACH DEVICE"

    ''' <summary>
    ''' PARAMs SETBACKGROUND FOR GENSET PAGEs
    ''' </summary>

#Region "ENGINE"
    ''' <summary>
    ''' Several registers feed more than one control on different pages, so each pair shows the same
    ''' value after this runs. Examples are engine register 6 for both RPM fail timers, registers 16
    ''' and 17 on the engine and cranking pages, and register 44 on both fan run-on fields.
    ''' </summary>
    Private Sub SetPageEngConfig()
        Try
            Dim tmpInt16 As UInt16
            Dim tmpIntM16 As UInt16
            Dim tmpDecimal As Decimal
#Region "Page 2: CONFIG_Engine_System"
            ' Program bit word 3 is kept aside because tmpInt16 is reused below for two different
            ' flag words; only the maintenance-done box on page 20 reads it.
            tmpIntM16 = CnfgPrgPrm.BitParam(3)

            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm1, CDec(CnfgEngPrm.SRegParam(0)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm2, CDec(CnfgEngPrm.SRegParam(1)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HtTemp, CDec(CnfgEngPrm.SRegParam(13)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtNum, CnfgEngPrm.SRegParam(22))

            ' A register value of zero selects the timer-based heating method and any nonzero
            ' value selects the temperature-based one, so exactly one of the two radio buttons is
            ' set here.
            If (CnfgEngPrm.SRegParam(HarmChnIxMax) = 0) Then
                RdBtn_Cnfg_HtMth_Tmr.Checked = True
            Else
                RdBtn_Cnfg_HtMth_Tmp.Checked = True
            End If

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
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_OilPumpStpPres, CnfgEngPrm.SRegParam(88) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_SPNMask_J1939, CDec(CnfgEngPrm.SRegParam(89)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FMIMask_J1939, CDec(CnfgEngPrm.SRegParam(90)))

            tmpDecimal = 0
            ' Speed limits are stored offset by 1000 in tenths, so the control gets (register -
            ' 1000) / 10: a register of 1050 shows 5.0 and 950 shows -5.0. Registers 3, 2, 4 and 5
            ' are read in display order: shutdown low, warning low, warning high, shutdown high.
            tmpDecimal = (CnfgEngPrm.SRegParam(3) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLLim_Rpm, tmpDecimal)
            tmpDecimal = (CnfgEngPrm.SRegParam(2) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLLim_Rpm, tmpDecimal)
            tmpDecimal = (CnfgEngPrm.SRegParam(4) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHLim_Rpm, tmpDecimal)
            tmpDecimal = (CnfgEngPrm.SRegParam(5) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHLim_Rpm, tmpDecimal)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlTmr_Rpm, CDec(CnfgEngPrm.SRegParam(6)))
            ' Overshoot is in tenths with no offset, so 125 shows 12.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm, CnfgEngPrm.SRegParam(7) / 10D)

            ' At this point tmpInt16 holds program bit word 0, used only for the fast frequency
            ' check box on the next line.
            tmpInt16 = CnfgPrgPrm.BitParam(0)
            ChckBx_RpmSns_FFreq.Checked = ChckBitOnValue(tmpInt16, 10)
            ' The pole number combo index is the register minus one, floored at zero: a register
            ' of 4 selects index 3, while 1 or 0 both select index 0.
            If CnfgPrgPrm.SRegParam(22) - 1 > 0 Then
                SetCmbBxIndex(CmbBx_PolNum_Rpm, CUShort(CnfgPrgPrm.SRegParam(22) - 1))
            Else
                SetCmbBxIndex(CmbBx_PolNum_Rpm, 0US)
            End If
            ' From here to the end, tmpInt16 holds engine bit word 0, and every later check box
            ' and bit-driven alarm level reads from it. Moving this reassignment would make those
            ' controls read program bit word 0 instead.
            tmpInt16 = CnfgEngPrm.BitParam(0)
            ChckBx_LosSgnl_Chck.Checked = ChckBitOnValue(tmpInt16, 5)
            SetCmbBxIndex(CmbBx_LosSgnl_AlrmLvl, CnfgEngPrm.SRegParam(8))

            SetNumUpDwnValue(NumUpDwn_Cnfg_LosSgnlDly_Mpu, CDec(CnfgEngPrm.SRegParam(9)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_CrnkThtCnt_Mpu, CDec(CnfgPrgPrm.SRegParam(23)))
#End Region
#Region "Page 3: CONFIG_Electrical_System"
            ' Battery voltage limits are stored in tenths of a volt, with register 22 as warning
            ' low, 23 as shutdown low, 24 as warning high and 25 as shutdown high; a register of
            ' 118 shows 11.8.
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLVLim_Bat, CnfgElcPrm.SRegParam(23) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLVLim_Bat, CnfgElcPrm.SRegParam(22) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHVLim_Bat, CnfgElcPrm.SRegParam(24) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHVLim_Bat, CnfgElcPrm.SRegParam(25) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlTmr_Bat, CDec(CnfgElcPrm.SRegParam(26)))

            ' The charge voltage input box follows bit 1 of the engine bit word, not a bit from
            ' the electrical parameters.
            ChckBx_Cnfg_ChrgVltI_Inp.Checked = ChckBitOnValue(tmpInt16, 1)

#End Region
#Region "Page 4: CONFIG_Charging_Alternator"
            ' Charging alternator thresholds are in tenths; register 11 is the shutdown level and
            ' register 10 the warning level.
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlShtDwn_Chrg, CnfgEngPrm.SRegParam(11) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlWrn_Chrg, CnfgEngPrm.SRegParam(10) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlDly_Chrg, CDec(CnfgEngPrm.SRegParam(12)))

#End Region
#Region "Page 5: CONFIG_Cranking_Control"
            ''Here, We do not use the INPUT of Cranking; therefore, only need update the parameters of Engine and Generator
            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlt_CrnkCt, CDec(CnfgEngPrm.SRegParam(27)))
            ' The voltage, frequency and speed cut-off registers pass through unscaled; only the
            ' charge voltage at register 30 is divided by ten.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Frq_CrnkCt, CDec(CnfgEngPrm.SRegParam(28)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm_CrnkCt, CDec(CnfgEngPrm.SRegParam(29)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ChrgVlt_CrnkCt, CnfgEngPrm.SRegParam(30) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_Tmr_Crnk, CnfgEngPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RestTmr_Crnk, CnfgEngPrm.SRegParam(17))

            ' Bit 0 of the engine bit word sets the cranking cut-off with oil pressure box.
            ChckBx_CrnkCtWOilPrs.Checked = ChckBitOnValue(tmpInt16, 0)

            SetNumUpDwnValue(NumUpDwn_Cnfg_DlyOilPrs_CrnkC, CDec(CnfgEngPrm.SRegParam(31)))

            ' Pump limits come from program registers 25 and 26, not from the engine registers
            ' used around them.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LLim_Pmp, CDec(CnfgPrgPrm.SRegParam(25)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HLim_Pmp, CDec(CnfgPrgPrm.SRegParam(26)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlm_Tnk, CDec(CnfgEngPrm.SRegParam(32)))
            ' Hourly consumption is in tenths, so 35 shows 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Hrly_Cnsmp, CnfgEngPrm.SRegParam(33) / 10D)

            ' Writes the same fuel wait timer value already set from register 14 on page 2.
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CDec(CnfgEngPrm.SRegParam(14)))
#End Region
#Region "Page 6: CONFIG_Cooling_Heating_Cntrl"
            ' Cooler, heater, canopy fan and ambient fan each use an on/off pair from adjacent
            ' registers, shown without scaling.
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Colr, CDec(CnfgEngPrm.SRegParam(36)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Colr, CDec(CnfgEngPrm.SRegParam(37)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Htr, CDec(CnfgEngPrm.SRegParam(40)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Htr, CDec(CnfgEngPrm.SRegParam(41)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrRnTmr_Fan, CDec(CnfgEngPrm.SRegParam(44)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Cnpy, CDec(CnfgEngPrm.SRegParam(46)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Cnpy, CDec(CnfgEngPrm.SRegParam(47)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Amb, CDec(CnfgEngPrm.SRegParam(50)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Amb, CDec(CnfgEngPrm.SRegParam(51)))

#End Region
#Region "Page 7: CONFIG_Service_Reminder"
            ' Each of the three service reminders takes three consecutive registers, starting at
            ' 54, 57 and 60, for its two numeric fields and its alarm level. Its reset box uses
            ' bits 7, 8 and 9 of the engine bit word in turn.
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc1, CDec(CnfgEngPrm.SRegParam(54)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc1, CDec(CnfgEngPrm.SRegParam(55)))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc1_AlrmL, CnfgEngPrm.SRegParam(56))
            ChckBx_Cnfg_Srvc1_Rst.Checked = ChckBitOnValue(tmpInt16, 7)

            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc2, CDec(CnfgEngPrm.SRegParam(57)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc2, CDec(CnfgEngPrm.SRegParam(58)))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc2_AlrmL, CnfgEngPrm.SRegParam(59))
            ChckBx_Cnfg_Srvc2_Rst.Checked = ChckBitOnValue(tmpInt16, 8)

            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc3, CDec(CnfgEngPrm.SRegParam(60)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc3, CDec(CnfgEngPrm.SRegParam(61)))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc3_AlrmL, CnfgEngPrm.SRegParam(62))
            ChckBx_Cnfg_Srvc3_Rst.Checked = ChckBitOnValue(tmpInt16, 9)

#End Region
#Region "Page 20: ENGINE MAINTAINANCE"
            ' Reads bit 12 of program bit word 3, which was saved at the start.
            ChckBx_Eng_Srv_Opt_MntDone.Checked = ChckBitOnValue(tmpIntM16, 12)
#End Region
#Region "Page 21: J1939"
            ' Bits 2, 10 and 11 of the engine bit word drive these three boxes. Bit 10 here is a
            ' different bit from the one read on page 2, which came from program bit word 0.
            ChckBx_CanEnb_J1939.Checked = ChckBitOnValue(tmpInt16, 2)
            ChckBx_CanDisECMSpeed.Checked = ChckBitOnValue(tmpInt16, 10)
            ChckBx_SpeedTggl_J1939.Checked = ChckBitOnValue(tmpInt16, 11)

            SetCmbBxIndex(CmbBx_EngBrnd_J1939, CnfgEngPrm.SRegParam(63))
            SetCmbBxIndex(CmbBx_EcuTyp_J1939, CnfgEngPrm.SRegParam(64))
            ' Speed adjustment uses the same offset-by-1000 tenths encoding as the speed limits,
            ' so 990 shows -1.0.
            tmpDecimal = (CnfgEngPrm.SRegParam(65) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpdAdj_J1939, tmpDecimal)
            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirWrn_J1939, CDec(CnfgEngPrm.SRegParam(66)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirShd_J1939, CDec(CnfgEngPrm.SRegParam(67)))
            ' This alarm level comes from a bit, not a register: bit 3 set selects index 1 and
            ' clear selects index 0. SelectedIndex is set directly rather than through
            ' SetCmbBxIndex.
            If ChckBitOnValue(tmpInt16, 3) Then
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            End If

            SetNumUpDwnValue(NumUpDwn_Cnfg_LColWrn_J1939, CnfgEngPrm.SRegParam(68) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_LColShd_J1939, CnfgEngPrm.SRegParam(69) / 10D)
            ' Same bit-to-index mapping as above, using bit 4.
            If ChckBitOnValue(tmpInt16, 4) Then
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0
            End If

            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgVlt, CnfgEngPrm.SRegParam(70) / 10D)

            ' The charge timer register counts in halves: 7 shows 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgTmr, CnfgEngPrm.SRegParam(71) / 2D)

            SetNumUpDwnValue(NumUpDwn_Cnfg_FillOutTmr, CnfgEngPrm.SRegParam(72))


#End Region
#Region "Page 45 - Syn_Param"
            ' The second battery's limits come from CnfgSynPrm extended registers 0 to 3 in tenths
            ' of a volt, ordered warning low, shutdown low, warning high, shutdown high.
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLVLim_BatII, CnfgSynPrm.ExSRegParam(0) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLVLim_BatII, CnfgSynPrm.ExSRegParam(1) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHVLim_BatII, CnfgSynPrm.ExSRegParam(2) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHVLim_BatII, CnfgSynPrm.ExSRegParam(3) / 10D)
#End Region
#Region "Page 50 - GensetMultiLoad"
            ' Engine registers 73 through 83 are copied one to one into indices 0 through 10 of
            ' MBVariable.GensetMultiLoadParameters.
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
            ' The loader reads the array just filled, so it must stay after all eleven copies.
            LoadValuesToGUI_GensetMultiLoadParameters()
#End Region
        Catch ex As Exception
            ' Any exception ends the method at the failing step. Controls set before it keep their
            ' new values, the rest stay unchanged, and the full exception text is shown with the
            ' method name.
            MessageBox.Show("SetPageEngConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub
#End Region

#End Region

End Class
End Namespace
