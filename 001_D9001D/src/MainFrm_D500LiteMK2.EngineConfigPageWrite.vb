' Copies stored controller parameters into the engine configuration page controls. Values come
' from the register arrays (SRegParam) and bit words (BitParam) of CnfgEngPrm, CnfgElcPrm and
' CnfgPrgPrm, and land in numeric up-downs, check boxes, combo boxes and radio buttons. Many raw
' integers are scaled for display: divided by 10 or 2, or shifted by 1000 and then divided by 10.
' Eleven multi-load registers are first copied into MBVariable.GensetMultiLoadParameters and then
' passed on by a separate call. Any exception stops the copying and is shown in a message box.
Imports System
Imports System.Math
Imports System.IO.Ports
Imports System.Windows.Forms
Imports System.Drawing.Color
Imports System.Windows.Forms.DataVisualization.Charting
Imports DT_Logo

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    Private Sub SetPageEngConfig()
        Try
            ' Holds program bit word 3, which is read only once, for bit 12 at the
            ' maintenance-done check box.
            Dim BitPrgConfig As UShort = CnfgPrgPrm.BitParam(3)
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm1, CnfgEngPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm2, CnfgEngPrm.SRegParam(1))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HtTemp, CnfgEngPrm.SRegParam(13))
            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtNum, CnfgEngPrm.SRegParam(22))
            ' HarmChnIxMax is used as the register index. A zero value checks the timer radio
            ' button, and any other value checks the temperature one.
            If CnfgEngPrm.SRegParam(HarmChnIxMax) = 0 Then RdBtn_Cnfg_HtMth_Tmr.Checked = True Else RdBtn_Cnfg_HtMth_Tmp.Checked = True
            ' Uses electrical register 26, which also fills NumUpDwn_Cnfg_VFlTmr_Bat further down.
            ' Engine register 26 is a different value.
            SetNumUpDwnValue(NumUpDwn_Cnfg_BatVltFail_Tmr, CnfgElcPrm.SRegParam(26))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RpmFail_Tmr, CnfgEngPrm.SRegParam(6))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CnfgEngPrm.SRegParam(14))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Prht_Tmr, CnfgEngPrm.SRegParam(15))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_Tmr, CnfgEngPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_WtSqCrnk_Tmr, CnfgEngPrm.SRegParam(17))
            SetNumUpDwnValue(NumUpDwn_Cnfg_EngHt_Tmr, CnfgEngPrm.SRegParam(18))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ColDwn_Tmr, CnfgEngPrm.SRegParam(20))
            SetNumUpDwnValue(NumUpDwn_Cnfg_StpSlnd_Tmr, CnfgEngPrm.SRegParam(21))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Chk_Tmr, CnfgEngPrm.SRegParam(23))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpd_Tmr, CnfgEngPrm.SRegParam(24))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpdStop_Tmr, CnfgEngPrm.SRegParam(84))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlHldOf_Tmr, CnfgEngPrm.SRegParam(25))
            SetNumUpDwnValue(NumUpDwn_Cnfg__GsSlnd_Tmr, CnfgEngPrm.SRegParam(26))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ColFnOvrRn_Tmr, CnfgEngPrm.SRegParam(44))
            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtReqTmOut_Tmr, CnfgEngPrm.SRegParam(85))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MsgDly_J1939, CnfgEngPrm.SRegParam(86))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpeedAbs_J1939, CnfgEngPrm.SRegParam(87))
            ' Register 88 is stored in tenths. CDec before the division keeps the fraction, so a
            ' raw 35 shows as 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_OilPumpStpPres, CDec(CnfgEngPrm.SRegParam(88)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_SPNMask_J1939, CnfgEngPrm.SRegParam(89))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FMIMask_J1939, CnfgEngPrm.SRegParam(90))

            Dim RpmTemp As Decimal = 0
            ' RPM limits are stored as value×10 plus 1000. A raw 1050 shows 5.0, and 1000 shows
            ' 0.0. The register order (3, 2, 4, 5) differs from the control order, so keep each
            ' index with its control.
            RpmTemp = CDec(CnfgEngPrm.SRegParam(3) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLLim_Rpm, RpmTemp)
            RpmTemp = CDec(CnfgEngPrm.SRegParam(2) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLLim_Rpm, RpmTemp)
            RpmTemp = CDec(CnfgEngPrm.SRegParam(4) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHLim_Rpm, RpmTemp)
            RpmTemp = CDec(CnfgEngPrm.SRegParam(5) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHLim_Rpm, RpmTemp)

            ' Register 6 also fills NumUpDwn_Cnfg_RpmFail_Tmr above, so two controls show the same
            ' stored value.
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlTmr_Rpm, CnfgEngPrm.SRegParam(6))
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm, CDec(CnfgEngPrm.SRegParam(7)) / 10)

            ' BitPrgParam is reused. It first holds program bit word 0, which is needed only for
            ' bit 10 on the next line.
            Dim BitPrgParam As UShort = CnfgPrgPrm.BitParam(0)
            ChckBx_RpmSns_FFreq.Checked = ChckBitOnValue(BitPrgParam, 10)
            ' The stored pole setting is one above the combo index, so 4 selects index 3. Values
            ' of 1 or less fall back to index 0.
            If CnfgPrgPrm.SRegParam(22) - 1 > 0 Then SetCmbBxIndex(CmbBx_PolNum_Rpm, CUShort(CnfgPrgPrm.SRegParam(22) - 1)) Else SetCmbBxIndex(CmbBx_PolNum_Rpm, CUShort(0))

            ' From here to the end, BitPrgParam is engine bit word 0. Every later ChckBitOnValue
            ' call on it reads engine bits, not program bits.
            BitPrgParam = CnfgEngPrm.BitParam(0)
            ChckBx_LosSgnl_Chck.Checked = ChckBitOnValue(BitPrgParam, 5)
            SetCmbBxIndex(CmbBx_LosSgnl_AlrmLvl, CnfgEngPrm.SRegParam(8))
            SetNumUpDwnValue(NumUpDwn_Cnfg_LosSgnlDly_Mpu, CnfgEngPrm.SRegParam(9))
            SetNumUpDwnValue(NumUpDwn_Cnfg_CrnkThtCnt_Mpu, CnfgPrgPrm.SRegParam(23))

            ' Battery limits come from electrical registers 23, 22, 24 and 25, in tenths of a
            ' volt. A raw 120 shows 12.0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLVLim_Bat, CDec(CnfgElcPrm.SRegParam(23)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLVLim_Bat, CDec(CnfgElcPrm.SRegParam(22)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHVLim_Bat, CDec(CnfgElcPrm.SRegParam(24)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHVLim_Bat, CDec(CnfgElcPrm.SRegParam(25)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlTmr_Bat, CnfgElcPrm.SRegParam(26))

            ' Bit 1 of the engine bit word. Bit 0 drives the crank-cut-with-oil-pressure box
            ' below.
            ChckBx_Cnfg_ChrgVlt_Inp.Checked = ChckBitOnValue(BitPrgParam, 1)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlShtDwn_Chrg, CDec(CnfgEngPrm.SRegParam(11)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlWrn_Chrg, CDec(CnfgEngPrm.SRegParam(10)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlDly_Chrg, CnfgEngPrm.SRegParam(12))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlt_CrnkCt, CnfgEngPrm.SRegParam(27))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Frq_CrnkCt, CnfgEngPrm.SRegParam(28))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm_CrnkCt, CnfgEngPrm.SRegParam(29))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ChrgVlt_CrnkCt, CDec(CnfgEngPrm.SRegParam(30)) / 10)
            ' Registers 16 and 17 were already shown in the crank and wait timers above. These are
            ' second controls bound to the same registers.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Tmr_Crnk, CnfgEngPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RestTmr_Crnk, CnfgEngPrm.SRegParam(17))

            ChckBx_CrnkCtWOilPrs.Checked = ChckBitOnValue(BitPrgParam, 0)
            SetNumUpDwnValue(NumUpDwn_Cnfg_DlyOilPrs_CrnkC, CnfgEngPrm.SRegParam(31))
            SetNumUpDwnValue(NumUpDwn_Cnfg_LLim_Pmp, CnfgPrgPrm.SRegParam(25))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HLim_Pmp, CnfgPrgPrm.SRegParam(26))

            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlm_Tnk, CnfgEngPrm.SRegParam(32))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Hrly_Cnsmp, CDec(CnfgEngPrm.SRegParam(33)) / 10)

            ' Repeats the fuel wait timer assignment made earlier from the same register, so the
            ' result is unchanged.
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
            ' Each service block uses three consecutive registers (hours, minutes, alarm level),
            ' starting at 54, 57 and 60. The reset flags for services 1 to 3 are engine bits 7, 8
            ' and 9.
            ChckBx_Cnfg_Srvc1_Rst.Checked = ChckBitOnValue(BitPrgParam, 7)

            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc2, CnfgEngPrm.SRegParam(57))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc2, CnfgEngPrm.SRegParam(58))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc2_AlrmL, CnfgEngPrm.SRegParam(59))
            ChckBx_Cnfg_Srvc2_Rst.Checked = ChckBitOnValue(BitPrgParam, 8)

            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc3, CnfgEngPrm.SRegParam(60))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc3, CnfgEngPrm.SRegParam(61))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc3_AlrmL, CnfgEngPrm.SRegParam(62))
            ChckBx_Cnfg_Srvc3_Rst.Checked = ChckBitOnValue(BitPrgParam, 9)

            ' Comes from program bit word 3 (BitPrgConfig), unlike the surrounding boxes, which
            ' use engine bits.
            ChckBx_Eng_Srv_Opt_MntDone.Checked = ChckBitOnValue(BitPrgConfig, 12)

            ChckBx_CanEnb_J1939.Checked = ChckBitOnValue(BitPrgParam, 2)
            ' Bit 10 here belongs to the engine bit word. The bit 10 read for the frequency
            ' sensing box belongs to the program word.
            ChckBx_CanDisECMSpeed.Checked = ChckBitOnValue(BitPrgParam, 10)
            ChckBx_SpeedTggl_J1939.Checked = ChckBitOnValue(BitPrgParam, 11)
            SetCmbBxIndex(CmbBx_EngBrnd_J1939, CnfgEngPrm.SRegParam(63))
            SetCmbBxIndex(CmbBx_EcuTyp_J1939, CnfgEngPrm.SRegParam(64))
            ' Uses the same encoding as the RPM limits: raw 1000 is 0.0 and raw 980 is -2.0.
            RpmTemp = CDec(CnfgEngPrm.SRegParam(65) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpdAdj_J1939, RpmTemp)
            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirWrn_J1939, CnfgEngPrm.SRegParam(66))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirShd_J1939, CnfgEngPrm.SRegParam(67))
            ' Sets SelectedIndex directly, bypassing SetCmbBxIndex. The bit gives index 1 when set
            ' and 0 when clear. Bit 4 does the same for the low coolant alarm level below.
            If ChckBitOnValue(BitPrgParam, 3) Then CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1 Else CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0

            SetNumUpDwnValue(NumUpDwn_Cnfg_LColWrn_J1939, CDec(CnfgEngPrm.SRegParam(68)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_LColShd_J1939, CDec(CnfgEngPrm.SRegParam(69)) / 10)
            If ChckBitOnValue(BitPrgParam, 4) Then CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1 Else CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0

            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgVlt, CDec(CnfgEngPrm.SRegParam(70)) / 10)
            ' Register 71 is stored in half units, so a raw 7 shows as 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgTmr, CDec(CnfgEngPrm.SRegParam(71)) / 2)

            SetNumUpDwnValue(NumUpDwn_Cnfg_FillOutTmr, CnfgEngPrm.SRegParam(72))

            ' Engine registers 73 to 83 map in order onto entries 0 to 10. An index shift here
            ' would misplace every later entry.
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

            ' Called only after all eleven entries have been copied.
            LoadValuesToGUI_GensetMultiLoadParameters()

        Catch ex As Exception
            ' Controls set before the failure keep their new values, and the rest stay as they
            ' were. The message shows the full exception text.
            MessageBox.Show("SetPageEngConfig() ---> : " & ex.ToString(), "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub

End Class
End Namespace
