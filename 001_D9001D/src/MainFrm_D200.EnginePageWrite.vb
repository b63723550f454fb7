' Fills the engine configuration page from parameter register arrays already held in CnfgEngPrm,
' CnfgElcPrm and CnfgPrgPrm. SetPageEngConfig reads each register, rescales it where the control
' shows tenths, halves or an offset value, and passes it to SetNumUpDwnValue or SetCmbBxIndex.
' Flag words are tested bit by bit with ChckBitOnValue to tick check boxes and choose radio
' buttons or combo entries. Registers 73 to 83 are copied into the shared
' MBVariable.GensetMultiLoadParameters array, which LoadValuesToGUI_GensetMultiLoadParameters then
' displays, so the arrays must be loaded before this runs.
Imports System
Imports System.IO.Ports
Imports System.Drawing
Imports System.Runtime.InteropServices

Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits Form

#Region "--- Define Variable for 'Page Config' Screen ---"


#End Region


#Region "--- Sub : Set Values in ' Config - Engine Panel -Parameters ' ---"
    ''' <summary>
    ''' Copies register values into the controls in one pass; several registers (6, 14, 16, 17, 44
    ''' and electrical 26) feed two controls each, so both show the same stored value.
    ''' </summary>
    Private Sub SetPageEngConfig()

        ' Holds flag word 3 of the program parameters; only bit 12 is read from it, for the
        ' maintenance-done box.
        Dim tmpHighUShrt As UShort
        ' Reused for two different flag words, first program word 0 and later engine word 0, so
        ' which word a bit test reads depends on where it sits.
        Dim tmpLowUShrt As UShort
        ' Receives the offset-decoded values, which can be negative, before they reach a numeric
        ' control.
        Dim TempDecimal As Decimal
        Dim tmpErr As Exception

        Try
            tmpHighUShrt = CnfgPrgPrm.BitParam(3)

            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm1, CnfgEngPrm.SRegParam(0))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm2, CnfgEngPrm.SRegParam(1))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_HtTemp, CnfgEngPrm.SRegParam(13))

            Call SetNumUpDwnValue(NumUpDwn_Cnfg_StrtNum, CnfgEngPrm.SRegParam(22))
            ' A zero in this register selects the timer heating method; any other value selects
            ' the temperature method.
            If (CnfgEngPrm.SRegParam(HarmChnIxMax) = 0) Then
                RdBtn_Cnfg_HtMth_Tmr.Checked = True
            Else
                RdBtn_Cnfg_HtMth_Tmp.Checked = True
            End If


            Call SetNumUpDwnValue(NumUpDwn_Cnfg_BatVltFail_Tmr, CnfgElcPrm.SRegParam(26))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_RpmFail_Tmr, CnfgEngPrm.SRegParam(6))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CnfgEngPrm.SRegParam(14))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Prht_Tmr, CnfgEngPrm.SRegParam(15))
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
            ' The register stores tenths; VB's / gives a fractional result, so a raw 25 shows as
            ' 2.5 rather than being truncated.
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_OilPumpStpPres, CnfgEngPrm.SRegParam(88) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_SPNMask_J1939, CnfgEngPrm.SRegParam(89))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FMIMask_J1939, CnfgEngPrm.SRegParam(90))


            TempDecimal = 0.0
            ' Offset encoding centred on 1000 in tenths: a raw 1100 shows as 10.0, a raw 950 as
            ' -5.0, and a raw 1000 as zero. Registers 2, 4, 5 and 65 are decoded the same way.
            TempDecimal = ((CnfgEngPrm.SRegParam(3) - 1000) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLLim_Rpm, TempDecimal)
            TempDecimal = ((CnfgEngPrm.SRegParam(2) - 1000) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLLim_Rpm, TempDecimal)
            TempDecimal = ((CnfgEngPrm.SRegParam(4) - 1000) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHLim_Rpm, TempDecimal)

            TempDecimal = ((CnfgEngPrm.SRegParam(5) - 1000) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHLim_Rpm, TempDecimal)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FlTmr_Rpm, CnfgEngPrm.SRegParam(6))
            ' Stored in tenths, so a raw 125 shows as 12.5.
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm, CnfgEngPrm.SRegParam(7) / 10)

            tmpLowUShrt = CnfgPrgPrm.BitParam(0)
            ' Bit 10 here comes from program flag word 0, unlike the bit 10 test further down,
            ' which reads engine flag word 0.
            ChckBx_RpmSns_FFreq.Checked = ChckBitOnValue(tmpLowUShrt, 10)

            ' The register is one-based while the combo index is zero-based: a raw 4 selects index
            ' 3, and a raw 1, 0 or negative value all fall back to index 0.
            If (CnfgPrgPrm.SRegParam(22) - 1 > 0) Then
                Call SetCmbBxIndex(CmbBx_PolNum_Rpm, CnfgPrgPrm.SRegParam(22) - 1)
            Else
                Call SetCmbBxIndex(CmbBx_PolNum_Rpm, 0)
            End If

            ' From here on every bit test on tmpLowUShrt reads engine flag word 0, so any new test
            ' of a program-word bit must come before this line or read its own variable.
            tmpLowUShrt = CnfgEngPrm.BitParam(0)
            ChckBx_LosSgnl_Chck.Checked = ChckBitOnValue(tmpLowUShrt, 5)
            ' The raw register value is used directly as the combo index, so its stored range must
            ' match the list's item order.
            Call SetCmbBxIndex(CmbBx_LosSgnl_AlrmLvl, CnfgEngPrm.SRegParam(8))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_LosSgnlDly_Mpu, CnfgEngPrm.SRegParam(9))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_CrnkThtCnt_Mpu, CnfgPrgPrm.SRegParam(23))

            ' Battery voltage limits come from the electrical parameters in tenths of a volt; a
            ' raw 118 shows as 11.8.
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLVLim_Bat, CnfgElcPrm.SRegParam(23) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLVLim_Bat, CnfgElcPrm.SRegParam(22) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHVLim_Bat, CnfgElcPrm.SRegParam(24) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHVLim_Bat, CnfgElcPrm.SRegParam(25) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_VFlTmr_Bat, CnfgElcPrm.SRegParam(26))
            ' Bit 1 of engine flag word 0, not the program word read earlier.
            ChckBx_Cnfg_ChrgVlt_Inp.Checked = ChckBitOnValue(tmpLowUShrt, 1)

            ' Group - Charge Volt Failure 
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_VFlShtDwn_Chrg, CnfgEngPrm.SRegParam(11) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_VFlWrn_Chrg, CnfgEngPrm.SRegParam(10) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_VFlDly_Chrg, CnfgEngPrm.SRegParam(12))

            ' Group - Crank 
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Vlt_CrnkCt, CnfgEngPrm.SRegParam(27))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Frq_CrnkCt, CnfgEngPrm.SRegParam(28))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm_CrnkCt, CnfgEngPrm.SRegParam(29))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_ChrgVlt_CrnkCt, CnfgEngPrm.SRegParam(30) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Tmr_Crnk, CnfgEngPrm.SRegParam(16))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_RestTmr_Crnk, CnfgEngPrm.SRegParam(17))
            ' Bit 0 of the engine flag word sets the crank-cut-with-oil-pressure option.
            ChckBx_CrnkCtWOilPrs.Checked = ChckBitOnValue(tmpLowUShrt, 0)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_DlyOilPrs_CrnkC, CnfgEngPrm.SRegParam(31))

            'Group - Fuel System
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_LLim_Pmp, CnfgPrgPrm.SRegParam(25))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_HLim_Pmp, CnfgPrgPrm.SRegParam(26))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Vlm_Tnk, CnfgEngPrm.SRegParam(32))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Hrly_Cnsmp, CnfgEngPrm.SRegParam(33) / 10)
            ' Register 14 already filled the fuel wait control above; this sets the same control
            ' again with the same value.
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CnfgEngPrm.SRegParam(14))

            ' Group - Starter
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Colr, CnfgEngPrm.SRegParam(36))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Colr, CnfgEngPrm.SRegParam(37))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Htr, CnfgEngPrm.SRegParam(40))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Htr, CnfgEngPrm.SRegParam(41))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_OvrRnTmr_Fan, CnfgEngPrm.SRegParam(44))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Cnpy, CnfgEngPrm.SRegParam(46))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Cnpy, CnfgEngPrm.SRegParam(47))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Amb, CnfgEngPrm.SRegParam(50))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Amb, CnfgEngPrm.SRegParam(51))

            '-Group Service Interval
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc1, CnfgEngPrm.SRegParam(54))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc1, CnfgEngPrm.SRegParam(55))
            Call SetCmbBxIndex(CmbBx_Cnfg_Srvc1_AlrmL, CnfgEngPrm.SRegParam(56))
            ' Bits 7, 8 and 9 of the engine flag word map to the reset boxes of service intervals
            ' 1, 2 and 3 in that order.
            ChckBx_Cnfg_Srvc1_Rst.Checked = ChckBitOnValue(tmpLowUShrt, 7)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc2, CnfgEngPrm.SRegParam(57))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc2, CnfgEngPrm.SRegParam(58))
            Call SetCmbBxIndex(CmbBx_Cnfg_Srvc2_AlrmL, CnfgEngPrm.SRegParam(59))
            ChckBx_Cnfg_Srvc2_Rst.Checked = ChckBitOnValue(tmpLowUShrt, 8)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc3, CnfgEngPrm.SRegParam(60))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc3, CnfgEngPrm.SRegParam(61))
            Call SetCmbBxIndex(CmbBx_Cnfg_Srvc3_AlrmL, CnfgEngPrm.SRegParam(62))
            ChckBx_Cnfg_Srvc3_Rst.Checked = ChckBitOnValue(tmpLowUShrt, 9)
            ' The only use of program flag word 3.
            ChckBx_Eng_Srv_Opt_MntDone.Checked = ChckBitOnValue(tmpHighUShrt, 12)

            'CAN J1939
            ChckBx_CanEnb_J1939.Checked = ChckBitOnValue(tmpLowUShrt, 2)
            ChckBx_CanDisECMSpeed.Checked = ChckBitOnValue(tmpLowUShrt, 10)
            ChckBx_SpeedTggl_J1939.Checked = ChckBitOnValue(tmpLowUShrt, 11)
            Call SetCmbBxIndex(CmbBx_EngBrnd_J1939, CnfgEngPrm.SRegParam(63))
            Call SetCmbBxIndex(CmbBx_EcuTyp_J1939, CnfgEngPrm.SRegParam(64))

            ' Same offset decoding as the speed limits: a raw 1020 shows as 2.0 speed adjustment.
            TempDecimal = ((CnfgEngPrm.SRegParam(65) - 1000) / 10)

            Call SetNumUpDwnValue(NumUpDwn_Cnfg_SpdAdj_J1939, TempDecimal)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_HAirWrn_J1939, CnfgEngPrm.SRegParam(66))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_HAirShd_J1939, CnfgEngPrm.SRegParam(67))
            ' The alarm level is a single flag bit, so it sets the index directly to 1 when set
            ' and 0 when clear instead of reading a register.
            If (ChckBitOnValue(tmpLowUShrt, 3)) Then
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            End If

            Call SetNumUpDwnValue(NumUpDwn_Cnfg_LColWrn_J1939, CnfgEngPrm.SRegParam(68) / 10)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_LColShd_J1939, CnfgEngPrm.SRegParam(69) / 10)
            ' Same two-entry pattern as the high air alarm, using bit 4.
            If (ChckBitOnValue(tmpLowUShrt, 4)) Then
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0
            End If

            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgVlt, CnfgEngPrm.SRegParam(70) / 10)
            ' The register counts in halves, so a raw 31 shows as 15.5 and a raw 30 as 15.
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgTmr, CnfgEngPrm.SRegParam(71) / 2)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FillOutTmr, CnfgEngPrm.SRegParam(72))

            'Genset Run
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

            ' Displays the genset load values from the shared array, so it must stay after the
            ' copy above.
            Call LoadValuesToGUI_GensetMultiLoadParameters()

        Catch tmpErr

            ' Any failure stops the remaining assignments; controls set before the error keep
            ' their new values, and the full exception text is shown to the user.
            MessageBox.Show("SetPageEngConfig() ---> : " & tmpErr.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub
#End Region


End Class
End Namespace
