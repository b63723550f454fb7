' Copies engine, electrical and program configuration registers already held in CnfgEngPrm,
' CnfgElcPrm and CnfgPrgPrm into the controls of the engine configuration page. Numeric values go
' through SetNumUpDwnValue, list choices through SetCmbBxIndex, and flags are read from bit words
' with ChckBitOnValue. Some registers are rescaled on the way: divided by 10, offset by 1000 and
' then divided by 10, or halved. The multi-load block is first staged in
' MBVariable.GensetMultiLoadParameters and only then drawn by
' LoadValuesToGUI_GensetMultiLoadParameters, so those eleven entries must be filled before that
' call.
Imports System.Threading

Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits Form

#Region "Updating Setting Data And Check Boxes On RainBow Plus Screen"

    'Rainbow Plus Tab Events
    Private Sub SetPageEngConfig()
        ' If any step throws, the controls set before it keep their new values and the ones after
        ' it keep their old values.
        Try
            ' BitParamVal holds program bit word 3 and is read only once, for the maintenance-done
            ' check box further down.
            Dim BitParamVal As UInt16
            ' BitParamVal1 is reused: it first holds program bit word 0, then engine bit word 0
            ' from the second assignment onward.
            Dim BitParamVal1 As UInt16
            BitParamVal = CnfgPrgPrm.BitParam(3)
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm1, CInt(CnfgEngPrm.SRegParam(0)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm2, CInt(CnfgEngPrm.SRegParam(1)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HtTemp, CInt(CnfgEngPrm.SRegParam(13)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtNum, CnfgEngPrm.SRegParam(22))
            ' A register value of zero selects the timer heating method, and any nonzero value
            ' selects the temperature method.
            If CnfgEngPrm.SRegParam(19) = 0 Then
                RdBtn_Cnfg_HtMth_Tmr.Checked = True
            Else
                RdBtn_Cnfg_HtMth_Tmp.Checked = True
            End If

            ' Electrical register 26 is loaded again into the battery fail timer below. Engine
            ' registers 6, 14, 16, 17 and 44 are also each written to two controls, so each such
            ' pair shows the same value.
            SetNumUpDwnValue(NumUpDwn_Cnfg_BatVltFail_Tmr, CInt(CnfgElcPrm.SRegParam(26))) 'Battery Failure Timer
            SetNumUpDwnValue(NumUpDwn_Cnfg_RpmFail_Tmr, CInt(CnfgEngPrm.SRegParam(6)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CInt(CnfgEngPrm.SRegParam(14)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Prht_Tmr, CInt(CnfgEngPrm.SRegParam(15)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_Tmr, CnfgEngPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_WtSqCrnk_Tmr, CnfgEngPrm.SRegParam(17))
            SetNumUpDwnValue(NumUpDwn_Cnfg_EngHt_Tmr, CInt(CnfgEngPrm.SRegParam(18)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ColDwn_Tmr, CInt(CnfgEngPrm.SRegParam(20)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_StpSlnd_Tmr, CInt(CnfgEngPrm.SRegParam(21)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Chk_Tmr, CInt(CnfgEngPrm.SRegParam(23)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpd_Tmr, CInt(CnfgEngPrm.SRegParam(24)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpdStop_Tmr, CInt(CnfgEngPrm.SRegParam(84)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlHldOf_Tmr, CInt(CnfgEngPrm.SRegParam(25)))
            SetNumUpDwnValue(NumUpDwn_Cnfg__GsSlnd_Tmr, CInt(CnfgEngPrm.SRegParam(26)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ColFnOvrRn_Tmr, CInt(CnfgEngPrm.SRegParam(44)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtReqTmOut_Tmr, CInt(CnfgEngPrm.SRegParam(85))) 'Start Request TimeOut
            SetNumUpDwnValue(NumUpDwn_Cnfg_MsgDly_J1939, CInt(CnfgEngPrm.SRegParam(86)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpeedAbs_J1939, CInt(CnfgEngPrm.SRegParam(87)))
            ' The register holds tenths, so 35 appears as 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_OilPumpStpPres, CDec(CnfgEngPrm.SRegParam(88)) / 10) 'Oil Pump Stop Pres
            SetNumUpDwnValue(NumUpDwn_Cnfg_SPNMask_J1939, CInt(CnfgEngPrm.SRegParam(89)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FMIMask_J1939, CInt(CnfgEngPrm.SRegParam(90)))

            Dim fcpt As Decimal = 0
            ' The limit is stored with an offset of 1000 in tenths. For example, 1050 gives (1050
            ' - 1000) / 10 = 5.0, and 1000 gives 0.0. The next three limits use the same rule.
            fcpt = CDec(CnfgEngPrm.SRegParam(3) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLLim_Rpm, fcpt)
            fcpt = CDec(CnfgEngPrm.SRegParam(2) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLLim_Rpm, fcpt)
            fcpt = CDec(CnfgEngPrm.SRegParam(4) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHLim_Rpm, fcpt)
            fcpt = CDec(CnfgEngPrm.SRegParam(5) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHLim_Rpm, fcpt)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlTmr_Rpm, CInt(CnfgEngPrm.SRegParam(6)))
            ' The overshoot value is also in tenths: 120 is shown as 12.0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm, CDec(CnfgEngPrm.SRegParam(7)) / 10)

            BitParamVal1 = CnfgPrgPrm.BitParam(0)

            ' This tests bit 10 of program bit word 0, not the engine word tested later.
            ChckBx_RpmSns_FFreq.Checked = ChckBitOnValue((BitParamVal1), 10) ' Non-Cummins Engine (Freq Feedback)
            ' The combo index is the register value minus one, so 4 gives index 3. A value of 1 or
            ' 0 fails the test and gives index 0.
            If CnfgPrgPrm.SRegParam(22) - 1 > 0 Then
                SetCmbBxIndex(CmbBx_PolNum_Rpm, CUShort(CnfgPrgPrm.SRegParam(22) - 1))
            Else
                SetCmbBxIndex(CmbBx_PolNum_Rpm, 0)
            End If

            ' From here, bits 0, 1, 2, 3, 4, 5, 7, 8, 9, 10 and 11 are all read from engine bit
            ' word 0.
            BitParamVal1 = CnfgEngPrm.BitParam(0)
            ChckBx_LosSgnl_Chck.Checked = ChckBitOnValue((BitParamVal1), 5)
            ' The raw register value is used directly as the combo index, with no offset. The
            ' service alarm-level combos below work the same way.
            SetCmbBxIndex(CmbBx_LosSgnl_AlrmLvl, CnfgEngPrm.SRegParam(8))
            SetNumUpDwnValue(NumUpDwn_Cnfg_LosSgnlDly_Mpu, CInt(CnfgEngPrm.SRegParam(9)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_CrnkThtCnt_Mpu, CInt(CnfgPrgPrm.SRegParam(23)))

            ' The four battery limits are stored in tenths, so a register value of 120 appears as
            ' 12.0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLVLim_Bat, CDec(CnfgElcPrm.SRegParam(23)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLVLim_Bat, CDec(CnfgElcPrm.SRegParam(22)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHVLim_Bat, CDec(CnfgElcPrm.SRegParam(24)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHVLim_Bat, CDec(CnfgElcPrm.SRegParam(25)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlTmr_Bat, CInt(CnfgElcPrm.SRegParam(26)))
            ChckBx_Cnfg_ChrgVlt_Inp.Checked = ChckBitOnValue((BitParamVal1), 1)

            ' The charge-fail thresholds and the cranking charge voltage are also scaled from
            ' tenths.
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlShtDwn_Chrg, CDec(CnfgEngPrm.SRegParam(11)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlWrn_Chrg, CDec(CnfgEngPrm.SRegParam(10)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlDly_Chrg, CInt(CnfgEngPrm.SRegParam(12)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlt_CrnkCt, CInt(CnfgEngPrm.SRegParam(27)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Frq_CrnkCt, CInt(CnfgEngPrm.SRegParam(28)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm_CrnkCt, CInt(CnfgEngPrm.SRegParam(29)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ChrgVlt_CrnkCt, CDec(CnfgEngPrm.SRegParam(30)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_Tmr_Crnk, CnfgEngPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RestTmr_Crnk, CnfgEngPrm.SRegParam(17))
            ChckBx_CrnkCtWOilPrs.Checked = ChckBitOnValue((BitParamVal1), 0)
            SetNumUpDwnValue(NumUpDwn_Cnfg_DlyOilPrs_CrnkC, CInt(CnfgEngPrm.SRegParam(31)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_LLim_Pmp, CInt(CnfgPrgPrm.SRegParam(25)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HLim_Pmp, CInt(CnfgPrgPrm.SRegParam(26)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlm_Tnk, CInt(CnfgEngPrm.SRegParam(32)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Hrly_Cnsmp, CDec(CnfgEngPrm.SRegParam(33)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CInt(CnfgEngPrm.SRegParam(14)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Colr, CInt(CnfgEngPrm.SRegParam(36)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Colr, CInt(CnfgEngPrm.SRegParam(37)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Htr, CInt(CnfgEngPrm.SRegParam(40)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Htr, CInt(CnfgEngPrm.SRegParam(41)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrRnTmr_Fan, CInt(CnfgEngPrm.SRegParam(44)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Cnpy, CInt(CnfgEngPrm.SRegParam(46)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Cnpy, CInt(CnfgEngPrm.SRegParam(47)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Amb, CInt(CnfgEngPrm.SRegParam(50)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Amb, CInt(CnfgEngPrm.SRegParam(51)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc1, CInt(CnfgEngPrm.SRegParam(54)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc1, CInt(CnfgEngPrm.SRegParam(55)))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc1_AlrmL, CnfgEngPrm.SRegParam(56))
            ChckBx_Cnfg_Srvc1_Rst.Checked = ChckBitOnValue((BitParamVal1), 7)
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc2, CInt(CnfgEngPrm.SRegParam(57)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc2, CInt(CnfgEngPrm.SRegParam(58)))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc2_AlrmL, CnfgEngPrm.SRegParam(59))
            ChckBx_Cnfg_Srvc2_Rst.Checked = ChckBitOnValue((BitParamVal1), 8)
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc3, CInt(CnfgEngPrm.SRegParam(60)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc3, CInt(CnfgEngPrm.SRegParam(61)))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc3_AlrmL, CnfgEngPrm.SRegParam(62))
            ChckBx_Cnfg_Srvc3_Rst.Checked = ChckBitOnValue((BitParamVal1), 9)
            ' This is the only use of BitParamVal (program bit word 3), which is why it was
            ' captured at the start.
            ChckBx_Eng_Srv_Opt_MntDone.Checked = ChckBitOnValue((BitParamVal), 12)
            ChckBx_CanEnb_J1939.Checked = ChckBitOnValue((BitParamVal1), 2) 'CAN/J1939 Enable
            ' Bit 10 here comes from the engine word. It is a different bit from the one that set
            ' the frequency-feedback box earlier.
            ChckBx_CanDisECMSpeed.Checked = ChckBitOnValue((BitParamVal1), 10) 'Disable ECM Speed
            ChckBx_SpeedTggl_J1939.Checked = ChckBitOnValue((BitParamVal1), 11) 'Speed Toggle
            SetCmbBxIndex(CmbBx_EngBrnd_J1939, CnfgEngPrm.SRegParam(63)) 'Engine Brand
            SetCmbBxIndex(CmbBx_EcuTyp_J1939, CnfgEngPrm.SRegParam(64)) 'ECU Type

            ' Speed adjust uses the same offset-1000 tenths encoding as the speed limits, so 985
            ' gives -1.5.
            fcpt = CDec(CnfgEngPrm.SRegParam(65) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpdAdj_J1939, fcpt)
            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirWrn_J1939, CInt(CnfgEngPrm.SRegParam(66))) 'HighAirWarning
            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirShd_J1939, CInt(CnfgEngPrm.SRegParam(67))) 'HighAirSdwn
            ' Bit 3 picks index 1 when set and index 0 when clear. The index is assigned directly
            ' rather than through SetCmbBxIndex; bit 4 below is handled the same way for coolant.
            If ChckBitOnValue((BitParamVal1), 3) Then
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            End If
            SetNumUpDwnValue(NumUpDwn_Cnfg_LColWrn_J1939, CDec(CnfgEngPrm.SRegParam(68)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_LColShd_J1939, CDec(CnfgEngPrm.SRegParam(69)) / 10)
            If ChckBitOnValue((BitParamVal1), 4) Then
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0
            End If
            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgVlt, CDec(CnfgEngPrm.SRegParam(70)) / 10)
            ' This timer is stored in half units, so 9 appears as 4.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgTmr, CDec(CnfgEngPrm.SRegParam(71)) / 2)
            ' The register is passed without conversion, as are several others above; this relies
            ' on implicit conversion to the control's value type.
            SetNumUpDwnValue(NumUpDwn_Cnfg_FillOutTmr, CnfgEngPrm.SRegParam(72))

            ' Engine registers 73 through 83 are copied in order into indices 0 through 10 of the
            ' shared multi-load array.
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
            ' This runs only after all eleven entries have been copied, so it reads the values
            ' just loaded rather than stale ones.
            LoadValuesToGUI_GensetMultiLoadParameters()

        Catch ex As Exception
            ' The full exception text, including the stack trace, is shown. The method then
            ' returns with the page only partly updated.
            MessageBox.Show("SetPageEngConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub

#End Region


End Class
End Namespace
