' Copies a stored engine configuration into the controls of the engine settings page.
' SetPageEngConfig reads register words from CnfgEngPrm, CnfgElcPrm and CnfgPrgPrm. It scales or
' offsets some of them and passes them through SetNumUpDwnValue, SetCmbBxIndex and ChckBitOnValue
' into numeric boxes, combo boxes, check boxes and radio buttons. The three parameter arrays must
' already hold the values to show before the call, because the method only reads them. The one
' exception is the multi-load block, which it copies into MBVariable.GensetMultiLoadParameters
' before handing off to LoadValuesToGUI_GensetMultiLoadParameters.
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

#Region "FORM -> D300MK2 PAGE SETTING"
    ''' <summary>
    ''' Fills the page in one pass. If any line throws, the controls set before it keep their new
    ''' values and everything after the failing line is skipped.
    ''' </summary>
    Private Sub SetPageEngConfig()
        Try
            ' Bit word 3 of the program parameters is read once here and used only for the
            ' maintenance-done check box further down.
            Dim bitsPrm As UInt16 = CnfgPrgPrm.BitParam(3)
            ' Holds whichever bit word is current: first program bit word 0 for the frequency
            ' check box, then engine bit word 0 for every flag read after the loss signal heading,
            ' so the order of its reassignments matters.
            Dim bitsPrmFaultTmr As UInt16
            '==============================================================================
            'Normal electrical setting
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm1, CnfgEngPrm.SRegParam(0))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm2, CnfgEngPrm.SRegParam(1))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_HtTemp, CnfgEngPrm.SRegParam(13))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_StrtNum, CnfgEngPrm.SRegParam(22))
            ' A zero in the register indexed by HarmChnIxMax selects the timer heating method; any
            ' other value selects the temperature method.
            If (CnfgEngPrm.SRegParam(HarmChnIxMax) = 0) Then RdBtn_Cnfg_HtMth_Tmr.Checked = True Else RdBtn_Cnfg_HtMth_Tmp.Checked = True
            ' Electrical register 26 also fills NumUpDwn_Cnfg_VFlTmr_Bat in the battery section,
            ' so both controls show the same stored value.
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_BatVltFail_Tmr, CnfgElcPrm.SRegParam(26))
            ' Engine register 6 is loaded again into NumUpDwn_Cnfg_FlTmr_Rpm in the frequency
            ' section.
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_RpmFail_Tmr, CnfgEngPrm.SRegParam(6))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CnfgEngPrm.SRegParam(14))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Prht_Tmr, CnfgEngPrm.SRegParam(15))
            ' Registers 16 and 17 are loaded again into NumUpDwn_Cnfg_Tmr_Crnk and
            ' NumUpDwn_Cnfg_RestTmr_Crnk below.
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_Tmr, CnfgEngPrm.SRegParam(16))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_WtSqCrnk_Tmr, CnfgEngPrm.SRegParam(17))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_EngHt_Tmr, CnfgEngPrm.SRegParam(18))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_ColDwn_Tmr, CnfgEngPrm.SRegParam(20))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_StpSlnd_Tmr, CnfgEngPrm.SRegParam(21))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Chk_Tmr, CnfgEngPrm.SRegParam(23))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpd_Tmr, CnfgEngPrm.SRegParam(24))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpdStop_Tmr, CnfgEngPrm.SRegParam(84))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_IdlHldOf_Tmr, CnfgEngPrm.SRegParam(25))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg__GsSlnd_Tmr, CnfgEngPrm.SRegParam(26))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_ColFnOvrRn_Tmr, CnfgEngPrm.SRegParam(44))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_StrtReqTmOut_Tmr, CnfgEngPrm.SRegParam(85))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_MsgDly_J1939, CnfgEngPrm.SRegParam(86))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_SpeedAbs_J1939, CnfgEngPrm.SRegParam(87))
            ' Stored in tenths, so a raw 35 displays as 3.5.
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_OilPumpStpPres, CnfgEngPrm.SRegParam(88) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_SPNMask_J1939, CnfgEngPrm.SRegParam(89))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FMIMask_J1939, CnfgEngPrm.SRegParam(90))
            '==============================================================================
            'Frequency setting
            Dim tVal_ As Decimal = 0
            ' These limits are stored as an offset from 1000 in tenths. A raw 1050 gives (1050 -
            ' 1000) / 10 = 5.0, a raw 950 gives -5.0, and a raw 1000 gives zero.
            tVal_ = (CnfgEngPrm.SRegParam(3) - 1000) / 10
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLLim_Rpm, tVal_)
            tVal_ = (CnfgEngPrm.SRegParam(2) - 1000) / 10
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLLim_Rpm, tVal_)
            tVal_ = (CnfgEngPrm.SRegParam(4) - 1000) / 10
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHLim_Rpm, tVal_)
            tVal_ = (CnfgEngPrm.SRegParam(5) - 1000) / 10
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHLim_Rpm, tVal_)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FlTmr_Rpm, CnfgEngPrm.SRegParam(6))
            ' Overshoot is stored in plain tenths, without the 1000 offset used by the four limits
            ' above.
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm, CnfgEngPrm.SRegParam(7) / 10)
            bitsPrmFaultTmr = CnfgPrgPrm.BitParam(0)
            ' The checked state comes from flag 10 of program bit word 0, because engine bit word
            ' 0 is not loaded until the loss signal section.
            ChckBx_RpmSns_FFreq.Checked = ChckBitOnValue(bitsPrmFaultTmr, 10)
            ' The stored value minus one is the combo index, so a raw 4 selects index 3. Raw
            ' values of 1 or less fall back to index 0 rather than producing a negative index.
            If (CnfgPrgPrm.SRegParam(22) - 1 > 0) Then Call SetCmbBxIndex(CmbBx_PolNum_Rpm, CnfgPrgPrm.SRegParam(22) - 1) Else Call SetCmbBxIndex(CmbBx_PolNum_Rpm, 0)
            '==============================================================================
            'Loss Signal
            bitsPrmFaultTmr = CnfgEngPrm.BitParam(0)
            ChckBx_LosSgnl_Chck.Checked = ChckBitOnValue(bitsPrmFaultTmr, 5)
            Call SetCmbBxIndex(CmbBx_LosSgnl_AlrmLvl, CnfgEngPrm.SRegParam(8))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_LosSgnlDly_Mpu, CnfgEngPrm.SRegParam(9))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_CrnkThtCnt_Mpu, CnfgPrgPrm.SRegParam(23))
            '==============================================================================
            'Voltage battery setting
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLVLim_Bat, CnfgElcPrm.SRegParam(23) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLVLim_Bat, CnfgElcPrm.SRegParam(22) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHVLim_Bat, CnfgElcPrm.SRegParam(24) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHVLim_Bat, CnfgElcPrm.SRegParam(25) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_VFlTmr_Bat, CnfgElcPrm.SRegParam(26))

            ' This reads flag 1 of engine bit word 0, not the electrical word that the surrounding
            ' battery values come from.
            ChckBx_Cnfg_ChrgVlt_Inp.Checked = ChckBitOnValue(bitsPrmFaultTmr, 1)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_VFlShtDwn_Chrg, CnfgEngPrm.SRegParam(11) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_VFlWrn_Chrg, CnfgEngPrm.SRegParam(10) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_VFlDly_Chrg, CnfgEngPrm.SRegParam(12))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Vlt_CrnkCt, CnfgEngPrm.SRegParam(27))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Frq_CrnkCt, CnfgEngPrm.SRegParam(28))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm_CrnkCt, CnfgEngPrm.SRegParam(29))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_ChrgVlt_CrnkCt, CnfgEngPrm.SRegParam(30) / 10)
            ' These are the same registers as the crank and wait-sequence timers set near the top,
            ' shown again in this group.
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Tmr_Crnk, CnfgEngPrm.SRegParam(16))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_RestTmr_Crnk, CnfgEngPrm.SRegParam(17))
            ChckBx_CrnkCtWOilPrs.Checked = ChckBitOnValue(bitsPrmFaultTmr, 0)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_DlyOilPrs_CrnkC, CnfgEngPrm.SRegParam(31))
            'Pump (input) setting
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_LLim_Pmp, CnfgPrgPrm.SRegParam(25))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_HLim_Pmp, CnfgPrgPrm.SRegParam(26))

            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Vlm_Tnk, CnfgEngPrm.SRegParam(32))
            ' Stored in tenths, so a raw 125 displays as 12.5.
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Hrly_Cnsmp, CnfgEngPrm.SRegParam(33) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CnfgEngPrm.SRegParam(14))
            '---------------------------------------------------------------------------------------------------------------
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Colr, CnfgEngPrm.SRegParam(36))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Colr, CnfgEngPrm.SRegParam(37))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Htr, CnfgEngPrm.SRegParam(40))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Htr, CnfgEngPrm.SRegParam(41))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_OvrRnTmr_Fan, CnfgEngPrm.SRegParam(44))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Cnpy, CnfgEngPrm.SRegParam(46))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Cnpy, CnfgEngPrm.SRegParam(47))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Amb, CnfgEngPrm.SRegParam(50))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Amb, CnfgEngPrm.SRegParam(51))
            '----------------------------------------------------------------------------------------------------------------
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc1, CnfgEngPrm.SRegParam(54))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc1, CnfgEngPrm.SRegParam(55))
            Call SetCmbBxIndex(CmbBx_Cnfg_Srvc1_AlrmL, CnfgEngPrm.SRegParam(56))
            ChckBx_Cnfg_Srvc1_Rst.Checked = ChckBitOnValue(bitsPrmFaultTmr, 7)
            '----------------------------------------------------------------------------------------------------------------
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc2, CnfgEngPrm.SRegParam(57))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc2, CnfgEngPrm.SRegParam(58))
            Call SetCmbBxIndex(CmbBx_Cnfg_Srvc2_AlrmL, CnfgEngPrm.SRegParam(59))
            ChckBx_Cnfg_Srvc2_Rst.Checked = ChckBitOnValue(bitsPrmFaultTmr, 8)
            '---------------------------------------------------------------------------------------------------------------
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc3, CnfgEngPrm.SRegParam(60))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc3, CnfgEngPrm.SRegParam(61))
            Call SetCmbBxIndex(CmbBx_Cnfg_Srvc3_AlrmL, CnfgEngPrm.SRegParam(62))
            ChckBx_Cnfg_Srvc3_Rst.Checked = ChckBitOnValue(bitsPrmFaultTmr, 9)
            '==============================================================================
            'Ghi nhận
            ChckBx_Eng_Srv_Opt_MntDone.Checked = ChckBitOnValue(bitsPrm, 12)
            ChckBx_CanEnb_J1939.Checked = ChckBitOnValue(bitsPrmFaultTmr, 2)
            ' Flag 10 here belongs to engine bit word 0, not to the program word whose flag 10
            ' drives the frequency check box.
            ChckBx_CanDisECMSpeed.Checked = ChckBitOnValue(bitsPrmFaultTmr, 10)
            ChckBx_SpeedTggl_J1939.Checked = ChckBitOnValue(bitsPrmFaultTmr, 11)

            Call SetCmbBxIndex(CmbBx_EngBrnd_J1939, CnfgEngPrm.SRegParam(63))
            Call SetCmbBxIndex(CmbBx_EcuTyp_J1939, CnfgEngPrm.SRegParam(64))
            ' Speed adjustment uses the same offset-from-1000-in-tenths form as the frequency
            ' limits, so a raw 1020 shows as 2.0.
            tVal_ = (CnfgEngPrm.SRegParam(65) - 1000) / 10
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_SpdAdj_J1939, tVal_)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_HAirWrn_J1939, CnfgEngPrm.SRegParam(66))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_HAirShd_J1939, CnfgEngPrm.SRegParam(67))
            ' These two alarm level combos are set directly rather than through SetCmbBxIndex. A
            ' set flag 3 (or flag 4 below) selects index 1, and a clear one selects index 0.
            If ChckBitOnValue(bitsPrmFaultTmr, 3) Then CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1 Else CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_LColWrn_J1939, CnfgEngPrm.SRegParam(68) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_LColShd_J1939, CnfgEngPrm.SRegParam(69) / 10)
            If ChckBitOnValue(bitsPrmFaultTmr, 4) Then CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1 Else CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgVlt, CnfgEngPrm.SRegParam(70) / 10)
            ' Stored in half units, so a raw 7 displays as 3.5.
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgTmr, CnfgEngPrm.SRegParam(71) / 2)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FillOutTmr, CnfgEngPrm.SRegParam(72))

            ' Registers 73 through 83 map in order onto entries 0 to 10 of the shared multi-load
            ' array.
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
            ' This runs only after all eleven entries are copied, so it presents the values just
            ' loaded rather than older contents of the array.
            Call LoadValuesToGUI_GensetMultiLoadParameters()

        Catch ex As Exception
            ' The dialog shows the exception's full text, including its stack trace, and blocks
            ' until dismissed. Controls filled before the failure are not rolled back.
            MessageBox.Show("SetPageEngConfig() ---> : " + ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub
#End Region

End Class
End Namespace
