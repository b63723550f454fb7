' Copies the settings shown on the engine configuration page into the indexed registers of the
' parameter objects CnfgPrgPrm, CnfgElcPrm, CnfgEngPrm, CnfgSynPrm and CnfgExtrPrm. Numeric boxes
' become 16-bit register values, many scaled by 10 or 2 or shifted by 1000. Combo boxes give their
' selected index. Check boxes are folded into bit words: each word is read, masks from BSET and
' BCLR are ORed or ANDed in, and the word is written back. If any exception is thrown, the copy
' stops at that point, and the error is shown only when DebugDK is set.
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Runtime.InteropServices ' For RegisterHotKey & UnregisterHotKey
Imports System.Security.Permissions


Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    'Page Engine Configuration var
    Private Sub GetPageEngineConfig()
        ' Registers are assigned in order inside one Try, so a conversion that overflows leaves
        ' the registers before it updated and those after it unchanged.
        Try
            ' Scratch word reused for three different bit words in turn, so it must be reloaded
            ' from its source word before each block of bit edits.
            Dim temp16 As UShort
            ' Holds CnfgPrgPrm.BitParam(3) from here until it is written back near the end, after
            ' the maintenance-done bit has been applied.
            Dim temp16_2 As UShort

            ' Members with a leading dot and the unqualified controls both belong to this form, so
            ' mixing the two styles is harmless.
            With Me

                'Engine
                temp16_2 = CnfgPrgPrm.BitParam(3)
                ' Starting from the stored word means that bits this page does not edit keep their
                ' current values when the word is written back.
                temp16 = CnfgPrgPrm.BitParam(0)

                'MPU Config
                If ChckBx_RpmSns_FFreq.Checked Then
                    ' An ORed BSET mask and an ANDed BCLR mask make the same bit follow the check
                    ' box in both directions.
                    temp16 = temp16 Or BSET(10)
                Else
                    temp16 = temp16 And BCLR(10)
                End If
                ' Written back at once, because temp16 is reloaded later for a different word.
                CnfgPrgPrm.BitParam(0) = temp16


                'Speed Pole
                If CmbBx_PolNum_Rpm.SelectedIndex < 0 Then
                    ' No selection (index -1) is stored as 0 rather than as a negative count.
                    CnfgPrgPrm.SRegParam(22) = 0
                Else
                    ' The list is taken to start at one pole, so index 0 stores 1 and index 3
                    ' stores 4.
                    CnfgPrgPrm.SRegParam(22) = CmbBx_PolNum_Rpm.SelectedIndex + 1
                End If


                'Part Time Working Pulse Count
                CnfgPrgPrm.SRegParam(23) = Convert.ToUInt16(.NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value)


                'Cnfg_LLim_Pmp
                CnfgPrgPrm.SRegParam(25) = Convert.ToUInt16(.NumUpDwn_Cnfg_LLim_Pmp.Value)
                'Cnfg_HLim_Pmp
                CnfgPrgPrm.SRegParam(26) = Convert.ToUInt16(.NumUpDwn_Cnfg_HLim_Pmp.Value)

                ' Tenths are stored as whole numbers. For example, 11.5 becomes 115.
                ' Convert.ToUInt16 rounds a Decimal to the nearest integer and throws
                ' OverflowException outside 0 to 65535.
                CnfgElcPrm.SRegParam(22) = Convert.ToUInt16(.NumUpDwn_Cnfg_WrnLVLim_Bat.Value * 10)
                CnfgElcPrm.SRegParam(23) = Convert.ToUInt16(.NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value * 10)
                CnfgElcPrm.SRegParam(24) = Convert.ToUInt16(.NumUpDwn_Cnfg_WrnHVLim_Bat.Value * 10)
                CnfgElcPrm.SRegParam(25) = Convert.ToUInt16(.NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value * 10)
                ' The timer is stored in the control's own units, without scaling.
                CnfgElcPrm.SRegParam(26) = Convert.ToUInt16(.NumUpDwn_Cnfg_VFlTmr_Bat.Value)

                CnfgEngPrm.SRegParam(0) = Convert.ToUInt16(.NumUpDwn_Cnfg_Rpm1.Value)
                CnfgEngPrm.SRegParam(1) = Convert.ToUInt16(.NumUpDwn_Cnfg_Rpm2.Value)

                ' Adding 1000 lets signed tenths fit an unsigned register. For example, -2.5
                ' becomes -25 + 1000 = 975, and 3.0 becomes 1030. A value below -100 would go
                ' negative and throw, which ends the method.
                CnfgEngPrm.SRegParam(2) = Convert.ToUInt16(.NumUpDwn_Cnfg_WrnLLim_Rpm.Value * 10 + 1000)
                CnfgEngPrm.SRegParam(3) = Convert.ToUInt16(.NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value * 10 + 1000)
                CnfgEngPrm.SRegParam(4) = Convert.ToUInt16(.NumUpDwn_Cnfg_WrnHLim_Rpm.Value * 10 + 1000)
                CnfgEngPrm.SRegParam(5) = Convert.ToUInt16(.NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value * 10 + 1000)
                CnfgEngPrm.SRegParam(6) = Convert.ToUInt16(.NumUpDwn_Cnfg_FlTmr_Rpm.Value)
                CnfgEngPrm.SRegParam(7) = Convert.ToUInt16(.NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10)
                ' The selected index is stored as is, with no guard for -1 as the speed pole block
                ' has.
                CnfgEngPrm.SRegParam(8) = .CmbBx_LosSgnl_AlrmLvl.SelectedIndex
                CnfgEngPrm.SRegParam(9) = Convert.ToUInt16(.NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value)

                CnfgEngPrm.SRegParam(10) = Convert.ToUInt16(.NumUpDwn_Cnfg_VFlWrn_Chrg.Value * 10)
                CnfgEngPrm.SRegParam(11) = Convert.ToUInt16(.NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value * 10)
                CnfgEngPrm.SRegParam(12) = Convert.ToUInt16(.NumUpDwn_Cnfg_VFlDly_Chrg.Value)
                CnfgEngPrm.SRegParam(13) = Convert.ToUInt16(.NumUpDwn_Cnfg_HtTemp.Value)
                CnfgEngPrm.SRegParam(14) = Convert.ToUInt16(.NumUpDwn_Cnfg_FlWait_Tmr.Value)
                CnfgEngPrm.SRegParam(15) = Convert.ToUInt16(.NumUpDwn_Cnfg_Prht_Tmr.Value)
                CnfgEngPrm.SRegParam(16) = Convert.ToUInt16(.NumUpDwn_Cnfg_Tmr_Crnk.Value)
                CnfgEngPrm.SRegParam(17) = Convert.ToUInt16(.NumUpDwn_Cnfg_RestTmr_Crnk.Value)
                CnfgEngPrm.SRegParam(18) = Convert.ToUInt16(.NumUpDwn_Cnfg_EngHt_Tmr.Value)
                If .RdBtn_Cnfg_HtMth_Tmr.Checked Then
                    ' The index here is the constant HarmChnIxMax, not a literal like its
                    ' neighbours. The radio button stores 0 when checked and 1 otherwise.
                    CnfgEngPrm.SRegParam(HarmChnIxMax) = 0
                Else
                    CnfgEngPrm.SRegParam(HarmChnIxMax) = 1
                End If
                CnfgEngPrm.SRegParam(20) = Convert.ToUInt16(.NumUpDwn_Cnfg_ColDwn_Tmr.Value)
                CnfgEngPrm.SRegParam(21) = Convert.ToUInt16(.NumUpDwn_Cnfg_StpSlnd_Tmr.Value)
                CnfgEngPrm.SRegParam(22) = Convert.ToUInt16(.NumUpDwn_Cnfg_StrtNum.Value)
                CnfgEngPrm.SRegParam(23) = Convert.ToUInt16(.NumUpDwn_Cnfg_Chk_Tmr.Value)
                CnfgEngPrm.SRegParam(24) = Convert.ToUInt16(.NumUpDwn_Cnfg_IdlSpd_Tmr.Value)

                ' Registers 84 to 90 are filled between 24 and 25, so the source order does not
                ' follow register order.
                CnfgEngPrm.SRegParam(84) = Convert.ToUInt16(.NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
                CnfgEngPrm.SRegParam(85) = Convert.ToUInt16(.NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value)

                CnfgEngPrm.SRegParam(86) = Convert.ToUInt16(.NumUpDwn_Cnfg_MsgDly_J1939.Value)

                CnfgEngPrm.SRegParam(87) = Convert.ToUInt16(.NumUpDwn_Cnfg_SpeedAbs_J1939.Value)

                ' Pressure is stored in tenths, like the voltage fields.
                CnfgEngPrm.SRegParam(88) = Convert.ToUInt16(.NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10)

                CnfgEngPrm.SRegParam(89) = Convert.ToUInt16(.NumUpDwn_Cnfg_SPNMask_J1939.Value)
                CnfgEngPrm.SRegParam(90) = Convert.ToUInt16(.NumUpDwn_Cnfg_FMIMask_J1939.Value)

                CnfgEngPrm.SRegParam(25) = Convert.ToUInt16(.NumUpDwn_Cnfg_IdlHldOf_Tmr.Value)
                CnfgEngPrm.SRegParam(26) = Convert.ToUInt16(.NumUpDwn_Cnfg__GsSlnd_Tmr.Value)
                CnfgEngPrm.SRegParam(27) = Convert.ToUInt16(.NumUpDwn_Cnfg_Vlt_CrnkCt.Value)
                CnfgEngPrm.SRegParam(28) = Convert.ToUInt16(.NumUpDwn_Cnfg_Frq_CrnkCt.Value)
                CnfgEngPrm.SRegParam(29) = Convert.ToUInt16(.NumUpDwn_Cnfg_Rpm_CrnkCt.Value)
                CnfgEngPrm.SRegParam(30) = Convert.ToUInt16(.NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10)
                CnfgEngPrm.SRegParam(31) = Convert.ToUInt16(.NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value)

                CnfgEngPrm.SRegParam(32) = Convert.ToUInt16(.NumUpDwn_Cnfg_Vlm_Tnk.Value)
                CnfgEngPrm.SRegParam(33) = Convert.ToUInt16(.NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10)

                CnfgEngPrm.SRegParam(36) = Convert.ToUInt16(.NumUpDwn_Cnfg_TOn_Colr.Value)
                CnfgEngPrm.SRegParam(37) = Convert.ToUInt16(.NumUpDwn_Cnfg_TOf_Colr.Value)

                CnfgEngPrm.SRegParam(40) = Convert.ToUInt16(.NumUpDwn_Cnfg_TOn_Htr.Value)
                CnfgEngPrm.SRegParam(41) = Convert.ToUInt16(.NumUpDwn_Cnfg_TOf_Htr.Value)

                CnfgEngPrm.SRegParam(44) = Convert.ToUInt16(.NumUpDwn_Cnfg_OvrRnTmr_Fan.Value)

                CnfgEngPrm.SRegParam(46) = Convert.ToUInt16(.NumUpDwn_Cnfg_FnTOn_Cnpy.Value)
                CnfgEngPrm.SRegParam(47) = Convert.ToUInt16(.NumUpDwn_Cnfg_FnTOf_Cnpy.Value)

                CnfgEngPrm.SRegParam(50) = Convert.ToUInt16(.NumUpDwn_Cnfg_FnTOn_Amb.Value)
                CnfgEngPrm.SRegParam(51) = Convert.ToUInt16(.NumUpDwn_Cnfg_FnTOf_Amb.Value)

                CnfgEngPrm.SRegParam(54) = Convert.ToUInt16(.NumUpDwn_Cnfg_HrTSrvc1.Value)
                CnfgEngPrm.SRegParam(55) = Convert.ToUInt16(.NumUpDwn_Cnfg_MtTSrvc1.Value)
                CnfgEngPrm.SRegParam(56) = .CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex

                CnfgEngPrm.SRegParam(57) = Convert.ToUInt16(.NumUpDwn_Cnfg_HrTSrvc2.Value)
                CnfgEngPrm.SRegParam(58) = Convert.ToUInt16(.NumUpDwn_Cnfg_MtTSrvc2.Value)
                CnfgEngPrm.SRegParam(59) = .CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex

                CnfgEngPrm.SRegParam(60) = Convert.ToUInt16(.NumUpDwn_Cnfg_HrTSrvc3.Value)
                CnfgEngPrm.SRegParam(61) = Convert.ToUInt16(.NumUpDwn_Cnfg_MtTSrvc3.Value)
                CnfgEngPrm.SRegParam(62) = .CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex

                CnfgEngPrm.SRegParam(63) = .CmbBx_EngBrnd_J1939.SelectedIndex
                CnfgEngPrm.SRegParam(64) = .CmbBx_EcuTyp_J1939.SelectedIndex

                ' Uses the same tenths-plus-1000 offset as the speed limits. For example, -1.5
                ' becomes 985.
                CnfgEngPrm.SRegParam(65) = Convert.ToUInt16(.NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10 + 1000)

                CnfgEngPrm.SRegParam(66) = Convert.ToUInt16(.NumUpDwn_Cnfg_HAirWrn_J1939.Value)
                CnfgEngPrm.SRegParam(67) = Convert.ToUInt16(.NumUpDwn_Cnfg_HAirShd_J1939.Value)

                CnfgEngPrm.SRegParam(68) = Convert.ToUInt16(.NumUpDwn_Cnfg_LColWrn_J1939.Value * 10)
                CnfgEngPrm.SRegParam(69) = Convert.ToUInt16(.NumUpDwn_Cnfg_LColShd_J1939.Value * 10)

                CnfgEngPrm.SRegParam(70) = Convert.ToUInt16(.NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10)
                ' Scaling by 2 stores half-unit steps. For example, 2.5 becomes 5.
                CnfgEngPrm.SRegParam(71) = Convert.ToUInt16(.NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2)
                CnfgEngPrm.SRegParam(72) = Convert.ToUInt16(.NumUpDwn_Cnfg_FillOutTmr.Value)


                CnfgEngPrm.SRegParam(73) = Convert.ToUInt16(.NumUpDwn_MultiLoadSubstract.Value)
                CnfgEngPrm.SRegParam(74) = Convert.ToUInt16(.NumUpDwn_MultiLoadAdd.Value)

                CnfgEngPrm.SRegParam(80) = Convert.ToUInt16(.NumUpDwn_MultiLoadSubstractionStart.Value)
                CnfgEngPrm.SRegParam(81) = Convert.ToUInt16(.NumUpDwn_MultiLoadSubstractionWait.Value)

                CnfgEngPrm.SRegParam(82) = Convert.ToUInt16(.NumUpDwn_MultiLoadAddStart.Value)
                CnfgEngPrm.SRegParam(83) = Convert.ToUInt16(.NumUpDwn_MultiLoadAddWait.Value)

                '**************
                'Engine - Loss Signal
                temp16 = CnfgEngPrm.BitParam(0)

                ' The bits of CnfgEngPrm.BitParam(0) edited below are 0 to 5 and 7 to 11. Bit 6
                ' and the bits above 11 keep whatever the reload read.
                If ChckBx_LosSgnl_Chck.Checked Then
                    temp16 = temp16 Or BSET(5)
                Else
                    temp16 = temp16 And BCLR(5)
                End If
                'Charger Voltage Input
                If .ChckBx_Cnfg_ChrgVlt_Inp.Checked Then
                    temp16 = temp16 Or BSET(1)
                Else
                    temp16 = temp16 And BCLR(1)
                End If

                'Crank Count With Oil Pressure Diff
                If .ChckBx_CrnkCtWOilPrs.Checked Then
                    temp16 = temp16 Or BSET(0)
                Else
                    temp16 = temp16 And BCLR(0)
                End If
                If .ChckBx_CanEnb_J1939.Checked Then
                    temp16 = temp16 Or BSET(2)
                Else
                    temp16 = temp16 And BCLR(2)
                End If

                If .ChckBx_CanDisECMSpeed.Checked Then
                    temp16 = temp16 Or BSET(10)
                Else
                    temp16 = temp16 And BCLR(10)
                End If
                If .ChckBx_SpeedTggl_J1939.Checked Then
                    temp16 = temp16 Or BSET(11)
                Else
                    temp16 = temp16 And BCLR(11)
                End If

                ' Only alarm level index 1 sets the bit. Index 0 and no selection (-1) both clear
                ' it.
                If .CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1 Then
                    temp16 = temp16 Or BSET(3)
                Else
                    temp16 = temp16 And BCLR(3)
                End If

                If .CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1 Then
                    temp16 = temp16 Or BSET(4)
                Else
                    temp16 = temp16 And BCLR(4)
                End If


                If .ChckBx_Cnfg_Srvc1_Rst.Checked Then
                    temp16 = temp16 Or BSET(7)
                Else
                    temp16 = temp16 And BCLR(7)
                End If

                If .ChckBx_Cnfg_Srvc2_Rst.Checked Then
                    temp16 = temp16 Or BSET(8)
                Else
                    temp16 = temp16 And BCLR(8)
                End If

                If .ChckBx_Cnfg_Srvc3_Rst.Checked Then
                    temp16 = temp16 Or BSET(9)
                Else
                    temp16 = temp16 And BCLR(9)
                End If


                ' All the engine check box bits are committed together once the word has been
                ' built up.
                CnfgEngPrm.BitParam(0) = temp16

                ' Applied to the word captured at the start in temp16_2, not to a fresh read of
                ' CnfgPrgPrm.BitParam(3).
                If .ChckBx_Eng_Srv_Opt_MntDone.Checked Then
                    temp16_2 = temp16_2 Or BSET(12)
                Else
                    temp16_2 = temp16_2 And BCLR(12)
                End If
                ' Rewrites the whole of BitParam(3). Only bit 12 differs from the value read at
                ' the start, apart from any change made to that word in between.
                CnfgPrgPrm.BitParam(3) = temp16_2

                'Start Charge Voltage
                CnfgEngPrm.SRegParam(95) = Convert.ToUInt16(.NumUpDwn_Opt_StartChargeVoltage.Value * 10)
                'Start Change Time Threshold
                CnfgElcPrm.DRegParam(12) = Convert.ToUInt16(.NumUpDwn_Opt_StartChangeTimeThreshold.Value)
                'Must Start Volt
                CnfgElcPrm.DRegParam(13) = Convert.ToUInt16(.NumUpDwn_Opt_MustStartVolt.Value * 10)
                'Max Charge Current
                CnfgElcPrm.DRegParam(14) = Convert.ToUInt16(.NumUpDwn_Opt_MaxChargeCurrent.Value)
                'Max Charge Time
                CnfgElcPrm.DRegParam(15) = Convert.ToUInt16(.NumUpDwn_Opt_MaxChargeTime.Value)
                'Nom Charge Voltage
                CnfgEngPrm.DRegParam(1) = Convert.ToUInt16(.NumUpDwn_Opt_NomChargeVoltage.Value * 10)
                'Max Bat Temp
                CnfgEngPrm.DRegParam(2) = Convert.ToUInt16(.NumUpDwn_Opt_MaxBatTemp.Value)
                'Boost Start Current
                CnfgEngPrm.DRegParam(3) = Convert.ToUInt16(.NumUpDwn_Opt_BoostStartCurrent.Value)
                'Boost Exec Time
                CnfgEngPrm.DRegParam(4) = Convert.ToUInt16(.NumUpDwn_Opt_BoostExecTime.Value)
                'Nom Boost Volt
                CnfgEngPrm.DRegParam(5) = Convert.ToUInt16(.NumUpDwn_Opt_NomBoostVolt.Value * 10)
                'Stop Curr per
                CnfgEngPrm.DRegParam(6) = Convert.ToUInt16(.NumUpDwn_Opt_StopCurrPer.Value)
                'RPM High Lim
                CnfgEngPrm.DRegParam(10) = Convert.ToUInt16(.NumUpDwn_Opt_RpmHighLim.Value)
                'Idle speed rpm
                CnfgEngPrm.DRegParam(11) = Convert.ToUInt16(.NumUpDwn_Opt_IdleSpeedRpm.Value)

                'Battery Bank Nominal Voltage
                CnfgSynPrm.DRegParam(2) = Convert.ToUInt16(.NumUpDwn_Opt_BatBankNomVolt.Value * 10)
                'BatteryBankContactorDelay
                CnfgSynPrm.DRegParam(3) = Convert.ToUInt16(.NumUpDwn_Opt_BatBankContDelay.Value)

                ' temp16 is reloaded here, so the engine bits built above are not carried into the
                ' electrical word.
                temp16 = CnfgElcPrm.BitParam(0)
                'Unontrolled Charger
                If .ChckBx_Dc_UncontrolledChargeActive.Checked Then
                    temp16 = temp16 Or BSET(6)
                Else
                    temp16 = temp16 And BCLR(6)
                End If

                'Boost Enable
                If .ChckBx_Dc_Opt_BoostEnable.Checked Then
                    temp16 = temp16 Or BSET(5)
                Else
                    temp16 = temp16 And BCLR(5)
                End If


                ' Only bits 5 and 6 of CnfgElcPrm.BitParam(0) are changed by this block.
                CnfgElcPrm.BitParam(0) = temp16

                ' These curve points have no explicit Convert call, so Visual Basic's implicit
                ' conversion to the register type does the rounding. Power is in tenths (12.3
                ' becomes 123), and rpm is unscaled.
                CnfgExtrPrm.SRegParam(3) = .NumUpDwn_Rec_RecKwDot1.Value * 10
                CnfgExtrPrm.SRegParam(4) = .NumUpDwn_Rec_RecRpmDot1.Value
                CnfgExtrPrm.SRegParam(5) = .NumUpDwn_Rec_RecKwDot2.Value * 10
                CnfgExtrPrm.SRegParam(6) = .NumUpDwn_Rec_RecRpmDot2.Value
                CnfgExtrPrm.SRegParam(7) = .NumUpDwn_Rec_RecKwDot3.Value * 10
                CnfgExtrPrm.SRegParam(8) = .NumUpDwn_Rec_RecRpmDot3.Value

                CnfgExtrPrm.SRegParam(9) = .NumUpDwn_Rec_RecKwDot4.Value * 10
                CnfgExtrPrm.SRegParam(10) = .NumUpDwn_Rec_RecRpmDot4.Value
                CnfgExtrPrm.SRegParam(11) = .NumUpDwn_Rec_RecKwDot5.Value * 10
                CnfgExtrPrm.SRegParam(12) = .NumUpDwn_Rec_RecRpmDot5.Value
                CnfgExtrPrm.SRegParam(13) = .NumUpDwn_Rec_RecKwDot6.Value * 10
                CnfgExtrPrm.SRegParam(14) = .NumUpDwn_Rec_RecRpmDot6.Value


                ' The gains are copied unscaled through implicit conversion, so any fractional
                ' part is rounded away.
                CnfgEngPrm.SRegParam(96) = .NumUpDw_PID_CurrGGain.Value
                CnfgEngPrm.SRegParam(97) = .NumUpDw_PID_RpmGGain.Value
                CnfgEngPrm.SRegParam(98) = .NumUpDw_PID_VoltGGain.Value
                CnfgEngPrm.SRegParam(99) = .NumUpDw_PID_PGain.Value
                ' The register index is the constant MBPollTimeMin, placed between the literal
                ' indices 99 and 101.
                CnfgEngPrm.SRegParam(MBPollTimeMin) = .NumUpDw_PID_IGain.Value
                CnfgEngPrm.SRegParam(101) = .NumUpDw_PID_DGain.Value

                ' CUShort rounds a Decimal to the nearest integer, with halves going to the even
                ' neighbour, and throws OverflowException outside the UShort range, just as
                ' Convert.ToUInt16 does.
                CnfgEngPrm.DRegParam(7) = CUShort(.NumUpDw_Alarm_OverCurrLimit.Value)
                CnfgEngPrm.DRegParam(8) = CUShort(.NumUpDw_Alarm_OverLoadLimit.Value * 10)
                CnfgEngPrm.DRegParam(9) = CUShort(.NumUpDw_Alarm_AlarmWarningTime.Value)
                ' Alarm voltage limits use the same tenths-plus-1000 offset. For example, -10.0
                ' becomes 900.
                CnfgEngPrm.DRegParam(12) = Convert.ToUInt16(.NumUpDw_Alarm_LowVoltShut.Value * 10 + 1000)
                CnfgEngPrm.DRegParam(13) = Convert.ToUInt16(.NumUpDw_Alarm_HighVoltWarn.Value * 10 + 1000)
                CnfgEngPrm.DRegParam(14) = Convert.ToUInt16(.NumUpDw_Alarm_HighVoltShut.Value * 10 + 1000)



                'Pre Lubrication Hour
                CnfgSynPrm.DRegParam(8) = CUShort(.DateTimePicker_PreLubricationHour.Value.Hour)

                'Lubricating Duration
                CnfgSynPrm.DRegParam(10) = Convert.ToUInt16(.NumUpDwn_Cnfg_LubricatingDuration.Value)

                'Lubricating Low Oil Pressure
                CnfgSynPrm.DRegParam(11) = Convert.ToUInt16(.NumUpDwn_Cnfg_LubricatingLowOilPress.Value * 10)

                'Lubricating Low Oil Paused Time
                CnfgSynPrm.DRegParam(12) = Convert.ToUInt16(.NumUpDwn_Cnfg_LubricatingLowOilTime.Value)

                'Cnfg_PreLubricatingDays
                CnfgSynPrm.DRegParam(9) = CUShort(.CmbBx_Cnfg_PreLubricatingDays.SelectedIndex)

                'Lubricating Fail Alarm Type
                CnfgSynPrm.DRegParam(13) = CUShort(.CmbBx_Cnfg_LubricatingFailAlarmType.SelectedIndex)

            End With
        Catch ex As Exception
            ' When DebugDK is false, the exception is swallowed without any message, and the
            ' partial update stays in place.
            If DebugDK Then
                MsgBox("GetPageEngineConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


End Class
End Namespace
