' Copies the values shown on the engine settings page into the parameter structures that hold the
' device configuration. Data flows one way only, from control properties (Value, SelectedIndex,
' Checked) into the register arrays SRegParam and ExSRegParam and the flag words BitParam. Those
' structures belong to CnfgPrgPrm, CnfgElcPrm, CnfgEngPrm and CnfgSynPrm. Many numbers are scaled
' on the way: some are multiplied by 10, some also offset by 1000, and one is doubled. Flag words
' are read before they are changed, so positions this page does not handle keep whatever value
' they held.
Imports System.Data.SqlClient
Imports System.Data.DataSet
Imports System.Timers
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public parameter structure whose ExSRegParam entries 0 to 3 receive the second battery's
    ''' voltage limits in GetPageEngineConfig; other code can read or replace it directly.
    ''' </summary>
    Public CnfgSynPrm As ConfigStrctr.SynPrmStrctr

    ''' <summary>
    ''' The four second-battery limit controls, declared WithEvents so handlers can attach to them;
    ''' their values are stored times 10 in CnfgSynPrm.ExSRegParam 0 to 3.
    ''' </summary>
    Friend WithEvents NumUpDwn_Cnfg_ShtDwnHVLim_BatII As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_WrnHVLim_BatII As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_ShtDwnLVLim_BatII As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_WrnLVLim_BatII As System.Windows.Forms.NumericUpDown

    ''' <summary>
    ''' Copies every control on the engine settings page into the in-memory parameter structures.
    ''' Flag words are read, changed bit by bit and written back. An exception stops the copy at the
    ''' failing field: fields assigned before it keep their new values, later ones keep their old
    ''' values, and a message names the failure.
    ''' </summary>
    Private Sub GetPageEngineConfig()

        Try
            ' Both flag words are read up front, but PrgCfgByte4 is not written back until the
            ' very end, so an exception anywhere before that leaves BitParam(3) unchanged.
            Dim PrgCfgByte4 As UInt16 = CnfgPrgPrm.BitParam(3)
            Dim EngCfgByte1 As UInt16 = CnfgPrgPrm.BitParam(0)
            If (ChckBx_RpmSns_FFreq.Checked = True) Then
                ' The checkbox decides whether BSET(10) is ORed into the word or BCLR(10) is ANDed
                ' with it; the other positions keep the value read from BitParam(0).
                EngCfgByte1 = EngCfgByte1 Or BSET(10)
            Else
                EngCfgByte1 = EngCfgByte1 And BCLR(10)
            End If
            CnfgPrgPrm.BitParam(0) = EngCfgByte1
            ' No selection gives SelectedIndex -1, which is stored as 0; otherwise the index is
            ' shifted up by one, so the first item stores 1 and the fourth stores 4.
            If CmbBx_PolNum_Rpm.SelectedIndex < 0 Then
                CnfgPrgPrm.SRegParam(22) = 0
            Else
                CnfgPrgPrm.SRegParam(22) = CmbBx_PolNum_Rpm.SelectedIndex + 1
            End If
            CnfgPrgPrm.SRegParam(23) = NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value
            CnfgPrgPrm.SRegParam(25) = NumUpDwn_Cnfg_LLim_Pmp.Value
            CnfgPrgPrm.SRegParam(26) = NumUpDwn_Cnfg_HLim_Pmp.Value
            ' Battery voltages are stored in tenths: a control showing 12.5 writes 125.
            CnfgElcPrm.SRegParam(22) = NumUpDwn_Cnfg_WrnLVLim_Bat.Value * 10
            CnfgElcPrm.SRegParam(23) = NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value * 10
            CnfgElcPrm.SRegParam(24) = NumUpDwn_Cnfg_WrnHVLim_Bat.Value * 10
            CnfgElcPrm.SRegParam(25) = NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value * 10
            CnfgElcPrm.SRegParam(26) = NumUpDwn_Cnfg_VFlTmr_Bat.Value
            CnfgEngPrm.SRegParam(0) = NumUpDwn_Cnfg_Rpm1.Value
            CnfgEngPrm.SRegParam(1) = NumUpDwn_Cnfg_Rpm2.Value
            ' Speed limits are stored times 10 plus 1000, so 1000 stands for zero: a setting of 3
            ' writes 1030 and a setting of -5 writes 950.
            CnfgEngPrm.SRegParam(2) = NumUpDwn_Cnfg_WrnLLim_Rpm.Value * 10 + 1000
            CnfgEngPrm.SRegParam(3) = NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value * 10 + 1000
            CnfgEngPrm.SRegParam(4) = NumUpDwn_Cnfg_WrnHLim_Rpm.Value * 10 + 1000
            CnfgEngPrm.SRegParam(5) = NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value * 10 + 1000
            CnfgEngPrm.SRegParam(6) = NumUpDwn_Cnfg_FlTmr_Rpm.Value
            CnfgEngPrm.SRegParam(7) = NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10
            ' This index is stored unchanged, so an empty selection writes -1, unlike the pole
            ' count above, which maps to 0.
            CnfgEngPrm.SRegParam(8) = CmbBx_LosSgnl_AlrmLvl.SelectedIndex
            CnfgEngPrm.SRegParam(9) = NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value
            CnfgEngPrm.SRegParam(10) = NumUpDwn_Cnfg_VFlWrn_Chrg.Value * 10
            CnfgEngPrm.SRegParam(11) = NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value * 10
            CnfgEngPrm.SRegParam(12) = NumUpDwn_Cnfg_VFlDly_Chrg.Value
            CnfgEngPrm.SRegParam(13) = NumUpDwn_Cnfg_HtTemp.Value
            CnfgEngPrm.SRegParam(14) = NumUpDwn_Cnfg_FlWait_Tmr.Value
            CnfgEngPrm.SRegParam(15) = NumUpDwn_Cnfg_Prht_Tmr.Value
            CnfgEngPrm.SRegParam(16) = NumUpDwn_Cnfg_Tmr_Crnk.Value
            CnfgEngPrm.SRegParam(17) = NumUpDwn_Cnfg_RestTmr_Crnk.Value
            CnfgEngPrm.SRegParam(18) = NumUpDwn_Cnfg_EngHt_Tmr.Value
            ' The timer method stores 0; any other state, including no button checked, stores 1.
            If RdBtn_Cnfg_HtMth_Tmr.Checked = True Then
                CnfgEngPrm.SRegParam(19) = 0
            Else
                CnfgEngPrm.SRegParam(19) = 1
            End If
            CnfgEngPrm.SRegParam(20) = NumUpDwn_Cnfg_ColDwn_Tmr.Value
            CnfgEngPrm.SRegParam(21) = NumUpDwn_Cnfg_StpSlnd_Tmr.Value
            CnfgEngPrm.SRegParam(22) = NumUpDwn_Cnfg_StrtNum.Value
            CnfgEngPrm.SRegParam(23) = NumUpDwn_Cnfg_Chk_Tmr.Value
            CnfgEngPrm.SRegParam(24) = NumUpDwn_Cnfg_IdlSpd_Tmr.Value
            CnfgEngPrm.SRegParam(84) = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value
            CnfgEngPrm.SRegParam(85) = NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value

            ' Registers 84 to 90 are assigned between 24 and 25; the order only matters when a
            ' conversion throws, because assignments after that point are skipped.
            CnfgEngPrm.SRegParam(86) = NumUpDwn_Cnfg_MsgDly_J1939.Value
            CnfgEngPrm.SRegParam(87) = NumUpDwn_Cnfg_SpeedAbs_J1939.Value


            ' Pressure is stored in tenths, like the voltages.
            CnfgEngPrm.SRegParam(88) = NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10
            CnfgEngPrm.SRegParam(89) = NumUpDwn_Cnfg_SPNMask_J1939.Value
            CnfgEngPrm.SRegParam(90) = NumUpDwn_Cnfg_FMIMask_J1939.Value
            CnfgEngPrm.SRegParam(25) = NumUpDwn_Cnfg_IdlHldOf_Tmr.Value
            CnfgEngPrm.SRegParam(26) = NumUpDwn_Cnfg__GsSlnd_Tmr.Value
            CnfgEngPrm.SRegParam(27) = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
            CnfgEngPrm.SRegParam(28) = NumUpDwn_Cnfg_Frq_CrnkCt.Value
            CnfgEngPrm.SRegParam(29) = NumUpDwn_Cnfg_Rpm_CrnkCt.Value
            CnfgEngPrm.SRegParam(30) = NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10
            CnfgEngPrm.SRegParam(31) = NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value
            CnfgEngPrm.SRegParam(32) = NumUpDwn_Cnfg_Vlm_Tnk.Value
            CnfgEngPrm.SRegParam(33) = NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10

            CnfgEngPrm.SRegParam(36) = NumUpDwn_Cnfg_TOn_Colr.Value
            CnfgEngPrm.SRegParam(37) = NumUpDwn_Cnfg_TOf_Colr.Value
            CnfgEngPrm.SRegParam(40) = NumUpDwn_Cnfg_TOn_Htr.Value
            CnfgEngPrm.SRegParam(41) = NumUpDwn_Cnfg_TOf_Htr.Value
            CnfgEngPrm.SRegParam(44) = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
            CnfgEngPrm.SRegParam(46) = NumUpDwn_Cnfg_FnTOn_Cnpy.Value
            CnfgEngPrm.SRegParam(47) = NumUpDwn_Cnfg_FnTOf_Cnpy.Value
            CnfgEngPrm.SRegParam(50) = NumUpDwn_Cnfg_FnTOn_Amb.Value
            CnfgEngPrm.SRegParam(51) = NumUpDwn_Cnfg_FnTOf_Amb.Value
            CnfgEngPrm.SRegParam(54) = NumUpDwn_Cnfg_HrTSrvc1.Value
            CnfgEngPrm.SRegParam(55) = NumUpDwn_Cnfg_MtTSrvc1.Value
            CnfgEngPrm.SRegParam(56) = CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex
            CnfgEngPrm.SRegParam(57) = NumUpDwn_Cnfg_HrTSrvc2.Value
            CnfgEngPrm.SRegParam(58) = NumUpDwn_Cnfg_MtTSrvc2.Value
            CnfgEngPrm.SRegParam(59) = CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex
            CnfgEngPrm.SRegParam(60) = NumUpDwn_Cnfg_HrTSrvc3.Value
            CnfgEngPrm.SRegParam(61) = NumUpDwn_Cnfg_MtTSrvc3.Value
            CnfgEngPrm.SRegParam(62) = CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex
            CnfgEngPrm.SRegParam(63) = CmbBx_EngBrnd_J1939.SelectedIndex
            CnfgEngPrm.SRegParam(64) = CmbBx_EcuTyp_J1939.SelectedIndex
            ' Uses the same times 10 plus 1000 encoding as the speed limits, so a setting of 0
            ' writes 1000.
            CnfgEngPrm.SRegParam(65) = NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10 + 1000
            CnfgEngPrm.SRegParam(66) = NumUpDwn_Cnfg_HAirWrn_J1939.Value
            CnfgEngPrm.SRegParam(67) = NumUpDwn_Cnfg_HAirShd_J1939.Value
            CnfgEngPrm.SRegParam(68) = NumUpDwn_Cnfg_LColWrn_J1939.Value * 10
            CnfgEngPrm.SRegParam(69) = NumUpDwn_Cnfg_LColShd_J1939.Value * 10
            CnfgEngPrm.SRegParam(70) = NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10
            ' This timer is stored doubled: a setting of 15 writes 30.
            CnfgEngPrm.SRegParam(71) = NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2
            CnfgEngPrm.SRegParam(72) = NumUpDwn_Cnfg_FillOutTmr.Value

            ' The second battery's limits go to the extension registers of CnfgSynPrm, not to
            ' CnfgElcPrm. They keep the times 10 scaling and the same order as registers 22 to 25
            ' above: low warning, low shutdown, high warning, high shutdown.
            CnfgSynPrm.ExSRegParam(0) = (NumUpDwn_Cnfg_WrnLVLim_BatII.Value * 10)
            CnfgSynPrm.ExSRegParam(1) = (NumUpDwn_Cnfg_ShtDwnLVLim_BatII.Value * 10)
            CnfgSynPrm.ExSRegParam(2) = (NumUpDwn_Cnfg_WrnHVLim_BatII.Value * 10)
            CnfgSynPrm.ExSRegParam(3) = (NumUpDwn_Cnfg_ShtDwnHVLim_BatII.Value * 10)
            ' The multi-load settings are copied without scaling.
            CnfgEngPrm.SRegParam(73) = NumUpDwn_MultiLoadSubstract.Value
            CnfgEngPrm.SRegParam(74) = NumUpDwn_MultiLoadAdd.Value
            CnfgEngPrm.SRegParam(80) = NumUpDwn_MultiLoadSubstractionStart.Value
            CnfgEngPrm.SRegParam(81) = NumUpDwn_MultiLoadSubstractionWait.Value
            CnfgEngPrm.SRegParam(82) = NumUpDwn_MultiLoadAddStart.Value
            CnfgEngPrm.SRegParam(83) = NumUpDwn_MultiLoadAddWait.Value

            ' The second flag word is built from CnfgEngPrm.BitParam(0). Bit numbers 6 and 12 to
            ' 15 are never passed to BSET or BCLR here, so those positions come through from the
            ' value read.
            Dim EngCfgByte2 As UInt16 = CnfgEngPrm.BitParam(0)
            If (ChckBx_LosSgnl_Chck.Checked = True) Then
                EngCfgByte2 = EngCfgByte2 Or BSET(5)
            Else
                EngCfgByte2 = EngCfgByte2 And BCLR(5)
            End If

            If (ChckBx_Cnfg_ChrgVltI_Inp.Checked = True) Then
                EngCfgByte2 = EngCfgByte2 Or BSET(1)
            Else
                EngCfgByte2 = EngCfgByte2 And BCLR(1)
            End If
            If (ChckBx_CrnkCtWOilPrs.Checked = True) Then
                EngCfgByte2 = EngCfgByte2 Or BSET(0)
            Else
                EngCfgByte2 = EngCfgByte2 And BCLR(0)
            End If
            If (ChckBx_CanEnb_J1939.Checked = True) Then
                EngCfgByte2 = EngCfgByte2 Or BSET(2)
            Else
                EngCfgByte2 = EngCfgByte2 And BCLR(2)
            End If
            If (ChckBx_CanDisECMSpeed.Checked = True) Then
                EngCfgByte2 = EngCfgByte2 Or BSET(10)
            Else
                EngCfgByte2 = EngCfgByte2 And BCLR(10)
            End If
            If (ChckBx_SpeedTggl_J1939.Checked = True) Then
                EngCfgByte2 = EngCfgByte2 Or BSET(11)
            Else
                EngCfgByte2 = EngCfgByte2 And BCLR(11)
            End If
            ' Only index 1 sets bit 3. Index 0, any higher index and an empty selection (-1) all
            ' clear it.
            If CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1 Then
                EngCfgByte2 = EngCfgByte2 Or BSET(3)
            Else
                EngCfgByte2 = EngCfgByte2 And BCLR(3)
            End If
            If CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1 Then
                EngCfgByte2 = EngCfgByte2 Or BSET(4)
            Else
                EngCfgByte2 = EngCfgByte2 And BCLR(4)
            End If
            ' The three service-reset checkboxes map to bits 7, 8 and 9 in service order.
            If (ChckBx_Cnfg_Srvc1_Rst.Checked = True) Then
                EngCfgByte2 = EngCfgByte2 Or BSET(7)
            Else
                EngCfgByte2 = EngCfgByte2 And BCLR(7)
            End If
            If (ChckBx_Cnfg_Srvc2_Rst.Checked = True) Then
                EngCfgByte2 = EngCfgByte2 Or BSET(8)
            Else
                EngCfgByte2 = EngCfgByte2 And BCLR(8)
            End If
            If (ChckBx_Cnfg_Srvc3_Rst.Checked = True) Then
                EngCfgByte2 = EngCfgByte2 Or BSET(9)
            Else
                EngCfgByte2 = EngCfgByte2 And BCLR(9)
            End If

            ' The word is stored only after all eleven flags are decided, so a failure before this
            ' line leaves BitParam(0) as it was.
            CnfgEngPrm.BitParam(0) = EngCfgByte2
            ' Bit 12 of the fourth program flag word, which was read at the start, is the last
            ' change made.
            If (ChckBx_Eng_Srv_Opt_MntDone.Checked = True) Then
                PrgCfgByte4 = PrgCfgByte4 Or BSET(12)
            Else
                PrgCfgByte4 = PrgCfgByte4 And BCLR(12)
            End If
            CnfgPrgPrm.BitParam(3) = PrgCfgByte4
        Catch ex As Exception
            ' The exception is shown, not rethrown, so the caller carries on with whatever partial
            ' copy was made; the message carries the routine name to identify its source.
            MsgBox("GetPageEngineConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

End Class
End Namespace
