' Copies the engine configuration page of the form into three parameter structures: 16-bit
' registers (SRegParam) in CnfgPrgPrm, CnfgElcPrm and CnfgEngPrm, and bit words (BitParam) in
' CnfgPrgPrm and CnfgEngPrm. GetPageEngineConfig reads each numeric box, combo box, check box and
' radio button, scales decimal values into whole register units, and stores each result at a fixed
' register index. Flag controls are folded into bit words that are read first and then changed one
' position at a time. Because the steps run in sequence, a conversion that throws ends the copy at
' that line.
Option Explicit On
Option Strict On

Imports System
Imports System.Drawing.Point
Imports DT_Logo
Imports DK_MultiControls
Imports System.IO.Ports
Imports System.Management

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes in a fixed order: program bit word 0, program registers, electrical registers, engine
    ''' registers, engine bit word 0, then program bit word 3. A throw part way through leaves every
    ''' later target unchanged.
    ''' </summary>
    Private Sub GetPageEngineConfig()
        Dim TempUInt16 As UInt16
        Dim MrTBitsCnfg As UInt16
        Dim EngBitsCnfg As UInt16
        Try
            ' Bit word 3 is read here but only written back at the very end. If anything in
            ' between throws, the maintenance-done flag (bit 12) is not stored.
            MrTBitsCnfg = Me.CnfgPrgPrm.BitParam(3)
            EngBitsCnfg = Me.CnfgPrgPrm.BitParam(0)
            If (ChckBx_RpmSns_FFreq.Checked = True) Then
                EngBitsCnfg = (EngBitsCnfg Or BSET(10))
            Else
                EngBitsCnfg = (EngBitsCnfg And BCLR(10))
            End If
            ' Program bit word 0 is stored as soon as bit 10 is set, so this change is kept even
            ' if a later conversion fails.
            Me.CnfgPrgPrm.BitParam(0) = EngBitsCnfg
            ' SelectedIndex is -1 when nothing is chosen, and that case stores 0. Otherwise the
            ' 0-based index is shifted by one, so the first list entry gives 1 and the third gives
            ' 3.
            If (CmbBx_PolNum_Rpm.SelectedIndex < 0) Then
                Me.CnfgPrgPrm.SRegParam(22) = 0
            Else
                Me.CnfgPrgPrm.SRegParam(22) = CUShort(CmbBx_PolNum_Rpm.SelectedIndex + 1)
            End If
            ' Convert.ToUInt16 of a Decimal rounds to the nearest whole number, with halves going
            ' to even. It throws OverflowException for results below 0 or above 65535, which ends
            ' up in the Catch.
            Me.CnfgPrgPrm.SRegParam(23) = Convert.ToUInt16(NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value)
            Me.CnfgPrgPrm.SRegParam(25) = Convert.ToUInt16(NumUpDwn_Cnfg_LLim_Pmp.Value)
            Me.CnfgPrgPrm.SRegParam(26) = Convert.ToUInt16(NumUpDwn_Cnfg_HLim_Pmp.Value)

            ' Battery voltages are stored in tenths: 11.5 becomes 115. Extra decimals are rounded,
            ' so 11.56 gives 115.6, which is stored as 116.
            Me.CnfgElcPrm.SRegParam(22) = Convert.ToUInt16(NumUpDwn_Cnfg_WrnLVLim_Bat.Value * 10)
            Me.CnfgElcPrm.SRegParam(23) = Convert.ToUInt16(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value * 10)
            Me.CnfgElcPrm.SRegParam(24) = Convert.ToUInt16(NumUpDwn_Cnfg_WrnHVLim_Bat.Value * 10)
            Me.CnfgElcPrm.SRegParam(25) = Convert.ToUInt16(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value * 10)
            Me.CnfgElcPrm.SRegParam(26) = Convert.ToUInt16(NumUpDwn_Cnfg_VFlTmr_Bat.Value)

            ' From here on, the engine registers take page values at fixed indices. The indices
            ' are not contiguous: 34, 35, 38, 39, 42, 43, 45, 48, 49, 52, 53 and 75 to 79 are not
            ' written by this method.
            Me.CnfgEngPrm.SRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_Rpm1.Value)
            Me.CnfgEngPrm.SRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_Rpm2.Value)
            ' Speed limits are stored in tenths plus an offset of 1000, so negative settings fit
            ' an unsigned register. For example, -5 gives -50 + 1000 = 950, and 12.3 gives 123 +
            ' 1000 = 1123. A value below -100 would give a negative result and make the conversion
            ' throw.
            Me.CnfgEngPrm.SRegParam(2) = Convert.ToUInt16(NumUpDwn_Cnfg_WrnLLim_Rpm.Value * 10 + 1000)
            Me.CnfgEngPrm.SRegParam(3) = Convert.ToUInt16(NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value * 10 + 1000)
            Me.CnfgEngPrm.SRegParam(4) = Convert.ToUInt16(NumUpDwn_Cnfg_WrnHLim_Rpm.Value * 10 + 1000)
            Me.CnfgEngPrm.SRegParam(5) = Convert.ToUInt16(NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value * 10 + 1000)
            Me.CnfgEngPrm.SRegParam(6) = Convert.ToUInt16(NumUpDwn_Cnfg_FlTmr_Rpm.Value)
            ' The overshoot is stored in tenths with no offset, unlike the four limits above.
            Me.CnfgEngPrm.SRegParam(7) = Convert.ToUInt16(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10)
            ' Stores the 0-based list position of the alarm level directly.
            Me.CnfgEngPrm.SRegParam(8) = CType(CmbBx_LosSgnl_AlrmLvl.SelectedIndex, UInt16)
            Me.CnfgEngPrm.SRegParam(9) = Convert.ToUInt16(NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value)

            ' Charge voltages are stored in tenths, like the battery limits.
            Me.CnfgEngPrm.SRegParam(10) = Convert.ToUInt16(NumUpDwn_Cnfg_VFlWrn_Chrg.Value * 10)
            Me.CnfgEngPrm.SRegParam(11) = Convert.ToUInt16(NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value * 10)
            Me.CnfgEngPrm.SRegParam(12) = Convert.ToUInt16(NumUpDwn_Cnfg_VFlDly_Chrg.Value)
            Me.CnfgEngPrm.SRegParam(13) = Convert.ToUInt16(NumUpDwn_Cnfg_HtTemp.Value)
            Me.CnfgEngPrm.SRegParam(14) = Convert.ToUInt16(NumUpDwn_Cnfg_FlWait_Tmr.Value)
            Me.CnfgEngPrm.SRegParam(15) = Convert.ToUInt16(NumUpDwn_Cnfg_Prht_Tmr.Value)
            Me.CnfgEngPrm.SRegParam(16) = Convert.ToUInt16(NumUpDwn_Cnfg_Tmr_Crnk.Value)
            Me.CnfgEngPrm.SRegParam(17) = Convert.ToUInt16(NumUpDwn_Cnfg_RestTmr_Crnk.Value)
            Me.CnfgEngPrm.SRegParam(18) = Convert.ToUInt16(NumUpDwn_Cnfg_EngHt_Tmr.Value)
            ' The heating method is 0 when the timer radio button is checked, and 1 in every other
            ' case.
            If (RdBtn_Cnfg_HtMth_Tmr.Checked() = True) Then
                Me.CnfgEngPrm.SRegParam(19) = 0
            Else
                Me.CnfgEngPrm.SRegParam(19) = 1
            End If
            Me.CnfgEngPrm.SRegParam(20) = Convert.ToUInt16(NumUpDwn_Cnfg_ColDwn_Tmr.Value)
            Me.CnfgEngPrm.SRegParam(21) = Convert.ToUInt16(NumUpDwn_Cnfg_StpSlnd_Tmr.Value)
            Me.CnfgEngPrm.SRegParam(22) = Convert.ToUInt16(NumUpDwn_Cnfg_StrtNum.Value)
            Me.CnfgEngPrm.SRegParam(23) = Convert.ToUInt16(NumUpDwn_Cnfg_Chk_Tmr.Value)
            Me.CnfgEngPrm.SRegParam(24) = Convert.ToUInt16(NumUpDwn_Cnfg_IdlSpd_Tmr.Value)
            ' Registers 84 to 90 are written between 24 and 25. Each store is independent, so the
            ' order only decides which values are already saved when a later line throws.
            Me.CnfgEngPrm.SRegParam(84) = Convert.ToUInt16(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
            Me.CnfgEngPrm.SRegParam(85) = Convert.ToUInt16(NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value)
            Me.CnfgEngPrm.SRegParam(86) = Convert.ToUInt16(NumUpDwn_Cnfg_MsgDly_J1939.Value)
            Me.CnfgEngPrm.SRegParam(87) = Convert.ToUInt16(NumUpDwn_Cnfg_SpeedAbs_J1939.Value)
            ' The oil pump stop pressure is stored in tenths: 1.5 gives 15.
            Me.CnfgEngPrm.SRegParam(88) = Convert.ToUInt16(NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10)
            Me.CnfgEngPrm.SRegParam(89) = Convert.ToUInt16(NumUpDwn_Cnfg_SPNMask_J1939.Value)
            Me.CnfgEngPrm.SRegParam(90) = Convert.ToUInt16(NumUpDwn_Cnfg_FMIMask_J1939.Value)


            Me.CnfgEngPrm.SRegParam(25) = Convert.ToUInt16(NumUpDwn_Cnfg_IdlHldOf_Tmr.Value)
            Me.CnfgEngPrm.SRegParam(26) = Convert.ToUInt16(NumUpDwn_Cnfg__GsSlnd_Tmr.Value)
            Me.CnfgEngPrm.SRegParam(27) = Convert.ToUInt16(NumUpDwn_Cnfg_Vlt_CrnkCt.Value)
            Me.CnfgEngPrm.SRegParam(28) = Convert.ToUInt16(NumUpDwn_Cnfg_Frq_CrnkCt.Value)
            Me.CnfgEngPrm.SRegParam(29) = Convert.ToUInt16(NumUpDwn_Cnfg_Rpm_CrnkCt.Value)
            ' The crank-cut charge voltage is stored in tenths, while the other crank-cut values
            ' are stored as whole numbers.
            Me.CnfgEngPrm.SRegParam(30) = Convert.ToUInt16(NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10)
            Me.CnfgEngPrm.SRegParam(31) = Convert.ToUInt16(NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value)
            Me.CnfgEngPrm.SRegParam(32) = Convert.ToUInt16(NumUpDwn_Cnfg_Vlm_Tnk.Value)
            Me.CnfgEngPrm.SRegParam(33) = Convert.ToUInt16(NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10)
            '-----------------------------------------------------------------------------------------------------------------------
            'Cooler On Time
            '-----------------------------------------------------------------------------------------------------------------------
            Me.CnfgEngPrm.SRegParam(36) = Convert.ToUInt16(NumUpDwn_Cnfg_TOn_Colr.Value)
            Me.CnfgEngPrm.SRegParam(37) = Convert.ToUInt16(NumUpDwn_Cnfg_TOf_Colr.Value)
            '-----------------------------------------------------------------------------------------------------------------------
            'Heater On Time
            '-----------------------------------------------------------------------------------------------------------------------
            Me.CnfgEngPrm.SRegParam(40) = Convert.ToUInt16(NumUpDwn_Cnfg_TOn_Htr.Value)
            Me.CnfgEngPrm.SRegParam(41) = Convert.ToUInt16(NumUpDwn_Cnfg_TOf_Htr.Value)
            '------------------------------------------------------------------------------------------------------------------------
            Me.CnfgEngPrm.SRegParam(44) = Convert.ToUInt16(NumUpDwn_Cnfg_OvrRnTmr_Fan.Value)
            '-----------------------------------------------------------------------------------------------------------------------
            'FanCnpyOff Time
            '-----------------------------------------------------------------------------------------------------------------------
            Me.CnfgEngPrm.SRegParam(46) = Convert.ToUInt16(NumUpDwn_Cnfg_FnTOn_Cnpy.Value)
            Me.CnfgEngPrm.SRegParam(47) = Convert.ToUInt16(NumUpDwn_Cnfg_FnTOf_Cnpy.Value)
            '-----------------------------------------------------------------------------------------------------------------------
            'AmbFanOff Time
            '-----------------------------------------------------------------------------------------------------------------------
            Me.CnfgEngPrm.SRegParam(50) = Convert.ToUInt16(NumUpDwn_Cnfg_FnTOn_Amb.Value)
            Me.CnfgEngPrm.SRegParam(51) = Convert.ToUInt16(NumUpDwn_Cnfg_FnTOf_Amb.Value)
            Me.CnfgEngPrm.SRegParam(54) = Convert.ToUInt16(NumUpDwn_Cnfg_HrTSrvc1.Value)
            Me.CnfgEngPrm.SRegParam(55) = Convert.ToUInt16(NumUpDwn_Cnfg_MtTSrvc1.Value)
            ' The service alarm levels in registers 56, 59 and 62 store the list position. Each
            ' one follows its service's hour and minute registers, in a repeating group of three.
            Me.CnfgEngPrm.SRegParam(56) = CUShort(CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex)
            Me.CnfgEngPrm.SRegParam(57) = Convert.ToUInt16(NumUpDwn_Cnfg_HrTSrvc2.Value)
            Me.CnfgEngPrm.SRegParam(58) = Convert.ToUInt16(NumUpDwn_Cnfg_MtTSrvc2.Value)
            Me.CnfgEngPrm.SRegParam(59) = CUShort(CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex)
            Me.CnfgEngPrm.SRegParam(60) = Convert.ToUInt16(NumUpDwn_Cnfg_HrTSrvc3.Value)
            Me.CnfgEngPrm.SRegParam(61) = Convert.ToUInt16(NumUpDwn_Cnfg_MtTSrvc3.Value)
            Me.CnfgEngPrm.SRegParam(62) = CUShort(CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex)
            Me.CnfgEngPrm.SRegParam(63) = CUShort(CmbBx_EngBrnd_J1939.SelectedIndex)
            Me.CnfgEngPrm.SRegParam(64) = CUShort(CmbBx_EcuTyp_J1939.SelectedIndex)
            ' The speed adjustment uses the same tenths-plus-1000 scheme as the speed limits: -2.5
            ' gives 975.
            Me.CnfgEngPrm.SRegParam(65) = Convert.ToUInt16(NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10 + 1000)
            Me.CnfgEngPrm.SRegParam(66) = Convert.ToUInt16(NumUpDwn_Cnfg_HAirWrn_J1939.Value)
            Me.CnfgEngPrm.SRegParam(67) = Convert.ToUInt16(NumUpDwn_Cnfg_HAirShd_J1939.Value)
            ' The coolant limits are stored in tenths. The air limits just above are stored as
            ' whole numbers.
            Me.CnfgEngPrm.SRegParam(68) = Convert.ToUInt16(NumUpDwn_Cnfg_LColWrn_J1939.Value * 10)
            Me.CnfgEngPrm.SRegParam(69) = Convert.ToUInt16(NumUpDwn_Cnfg_LColShd_J1939.Value * 10)
            '3.43
            Me.CnfgEngPrm.SRegParam(70) = Convert.ToUInt16(NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10)
            ' This timer is stored in half units: 7.5 gives 15, and 7.3 gives 14.6, which is
            ' stored as 15.
            Me.CnfgEngPrm.SRegParam(71) = Convert.ToUInt16(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2)
            '3.43

            Me.CnfgEngPrm.SRegParam(72) = Convert.ToUInt16(NumUpDwn_Cnfg_FillOutTmr.Value)
            Me.CnfgEngPrm.SRegParam(73) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstract.Value)
            Me.CnfgEngPrm.SRegParam(74) = Convert.ToUInt16(NumUpDwn_MultiLoadAdd.Value)

            Me.CnfgEngPrm.SRegParam(80) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstractionStart.Value)
            Me.CnfgEngPrm.SRegParam(81) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstractionWait.Value)
            Me.CnfgEngPrm.SRegParam(82) = Convert.ToUInt16(NumUpDwn_MultiLoadAddStart.Value)
            Me.CnfgEngPrm.SRegParam(83) = Convert.ToUInt16(NumUpDwn_MultiLoadAddWait.Value)

            ' Engine bit word 0 is built in TempUInt16, starting from its stored value. Each
            ' control below sets its bit when checked and clears it otherwise. The result is
            ' stored only at the end of this sequence.
            TempUInt16 = Me.CnfgEngPrm.BitParam(0)
            If (ChckBx_LosSgnl_Chck.Checked = True) Then
                TempUInt16 = TempUInt16 Or Me.BSET(5)
            Else
                TempUInt16 = TempUInt16 And Me.BCLR(5)
            End If
            If (ChckBx_Cnfg_ChrgVlt_Inp.Checked = True) Then
                TempUInt16 = TempUInt16 Or Me.BSET(1)
            Else
                TempUInt16 = TempUInt16 And Me.BCLR(1)
            End If
            If (ChckBx_CrnkCtWOilPrs.Checked = True) Then
                TempUInt16 = TempUInt16 Or Me.BSET(0)
            Else
                TempUInt16 = TempUInt16 And Me.BCLR(0)
            End If
            If (ChckBx_CanEnb_J1939.Checked = True) Then
                TempUInt16 = TempUInt16 Or BSET(2)
            Else
                TempUInt16 = TempUInt16 And BCLR(2)
            End If

            If (ChckBx_CanDisECMSpeed.Checked = True) Then
                TempUInt16 = TempUInt16 Or BSET(10)
            Else
                TempUInt16 = TempUInt16 And BCLR(10)
            End If

            If (ChckBx_SpeedTggl_J1939.Checked = True) Then
                TempUInt16 = TempUInt16 Or BSET(11)
            Else
                TempUInt16 = TempUInt16 And BCLR(11)
            End If


            ' Only list position 1 sets bit 3. Position 0, any higher position, or no selection
            ' (-1) clears it.
            If (CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1) Then
                TempUInt16 = TempUInt16 Or Me.BSET(3)
            Else
                TempUInt16 = TempUInt16 And Me.BCLR(3)
            End If
            ' Bit 4 follows the same rule: only list position 1 sets it.
            If (CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1) Then
                TempUInt16 = TempUInt16 Or Me.BSET(4)
            Else
                TempUInt16 = TempUInt16 And Me.BCLR(4)
            End If
            ' The service reset flags take bits 7, 8 and 9, one per service, in the same order as
            ' the service registers.
            If (ChckBx_Cnfg_Srvc1_Rst.Checked = True) Then
                TempUInt16 = TempUInt16 Or Me.BSET(7)
            Else
                TempUInt16 = TempUInt16 And Me.BCLR(7)
            End If
            If (ChckBx_Cnfg_Srvc2_Rst.Checked = True) Then
                TempUInt16 = TempUInt16 Or Me.BSET(8)
            Else
                TempUInt16 = TempUInt16 And Me.BCLR(8)
            End If
            If (ChckBx_Cnfg_Srvc3_Rst.Checked = True) Then
                TempUInt16 = TempUInt16 Or Me.BSET(9)
            Else
                TempUInt16 = TempUInt16 And Me.BCLR(9)
            End If
            ' This sequence touches bits 0 to 5 and 7 to 11. Bit 6 and bits 12 to 15 keep whatever
            ' value the word held before.
            Me.CnfgEngPrm.BitParam(0) = TempUInt16
            If (ChckBx_Eng_Srv_Opt_MntDone.Checked = True) Then
                MrTBitsCnfg = MrTBitsCnfg Or BSET(12)
            Else
                MrTBitsCnfg = MrTBitsCnfg And BCLR(12)
            End If
            ' Only bit 12 of program bit word 3 is changed. All other bits are written back as
            ' they were read at the start.
            Me.CnfgPrgPrm.BitParam(3) = MrTBitsCnfg

        Catch ex As Exception
            ' The exception is always shown to the user. The partly updated structures are kept.
            MsgBox("GetPageEngineConfig() : ---> " + ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
        End Try

    End Sub


End Class
End Namespace
