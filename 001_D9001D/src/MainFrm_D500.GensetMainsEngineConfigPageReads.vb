' Copies the generator, mains and engine configuration pages of the form into the register arrays
' CnfgElcPrm, CnfgPrgPrm and CnfgEngPrm, with one method per page. Numeric controls are scaled to
' UInt16 words, combo box indexes are stored directly, and check boxes are folded into bit words.
' Each bit word is first read, then changed, then written back, so bits set by another page are
' kept. CnfgElcPrm.BitParam(0) is shared by the generator and mains methods, and
' CnfgEngPrm.SRegParam 73, 74 and 80 to 83 are written by both the generator and engine methods
' from the same controls. Each method catches its own exceptions and shows them in a message box,
' so callers get no failure signal and only the changed arrays show the result.
Option Explicit On

Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

#Region "Form Events"

#End Region

#Region "GetMemoryLocToPages"
    ''' <summary>
    ''' Reads the generator page into three bits of CnfgElcPrm.BitParam(0) and then into
    ''' measurement, protection, load-shedding and contactor registers. Most of these are in
    ''' CnfgElcPrm.SRegParam, with a few in CnfgPrgPrm, CnfgEngPrm and both DRegParam arrays.
    ''' </summary>
    Private Sub GetPageGensConfig()
        ' Any exception from the conversions below ends this method at that point. Registers
        ' assigned before it hold the new values and the rest keep their previous ones. The Catch
        ' block shows the error in a message box, so a failed save is reported.
        Try
            ''Config Page 1 Mem Location


            Dim TmpVal As UInt16 = CnfgElcPrm.BitParam(0)

            ' The word starts from its current value, so only the bits at indexes 1 to 3 change
            ' here. Bit 0, which GetPageMainsConfig sets, and all other bits are kept.
            If ChckBx_Cnfg_Gens_PhsOrdr.Checked = True Then
                TmpVal = TmpVal Or BSET(1)
            Else
                TmpVal = TmpVal And BCLR(1)
            End If

            ' Any alarm level after the first entry sets the bit. The first entry, or no selection
            ' (index -1), clears it, so the word stores only a two-way choice.
            If CmbBx_GensetCBAuxAlarmLevel.SelectedIndex > 0 Then
                TmpVal = TmpVal Or BSET(2)
            Else
                TmpVal = TmpVal And BCLR(2)
            End If

            ' Same rule as the generator breaker alarm above, on the next bit.
            If CmbBx_MainsCBAuxAlarmLevel.SelectedIndex > 0 Then
                TmpVal = TmpVal Or BSET(3)
            Else
                TmpVal = TmpVal And BCLR(3)
            End If


            ' The bit word is written before any register conversion, so these bit changes stay
            ' even if a conversion below throws.
            CnfgElcPrm.BitParam(0) = TmpVal


            'PMS Measurement

            CnfgPrgPrm.SRegParam(17) = Convert.ToUInt16(NumUpDwn_Cnfg_GnVltHys.Value)
            CnfgElcPrm.SRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCTPrm.Value)
            ' One-decimal values are stored as tenths, so 230.5 becomes 2305. Convert.ToUInt16
            ' rounds any finer fraction to the nearest whole number (ties go to even) and throws
            ' OverflowException outside 0 to 65535.
            CnfgElcPrm.SRegParam(1) = Convert.ToUInt16((NumUpDwn_Cnfg_GnVltTrns.Value * 10))
            CnfgElcPrm.SRegParam(2) = Convert.ToUInt16((NumUpDwn_Cnfg_GnNomVlt1.Value * 10))
            CnfgElcPrm.SRegParam(3) = Convert.ToUInt16((NumUpDwn_Cnfg_GnNomFrq1.Value * 10))
            CnfgElcPrm.SRegParam(4) = Convert.ToUInt16((NumUpDwn_Cnfg_GnNomVlt2.Value * 10))
            CnfgElcPrm.SRegParam(5) = Convert.ToUInt16((NumUpDwn_Cnfg_GnNomFrq2.Value * 10))
            ' The limit is stored as tenths plus an offset of 1000. For example, 2.5 gives 25 +
            ' 1000 = 1025, and -5.0 gives -50 + 1000 = 950, so values down to -100.0 still fit in
            ' the unsigned word.
            CnfgElcPrm.SRegParam(12) = Convert.ToUInt16((NumUpDwn_Cnfg_GnLVltWrn.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(13) = Convert.ToUInt16((NumUpDwn_Cnfg_GnLVltShd.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(14) = Convert.ToUInt16((NumUpDwn_Cnfg_GnHVltWrn.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(15) = Convert.ToUInt16((NumUpDwn_Cnfg_GnHVltShd.Value * 10) + 1000)
            ' Timer values are stored as whole numbers, with no scaling or offset.
            CnfgElcPrm.SRegParam(16) = Convert.ToUInt16(NumUpDwn_Cnfg_GnVltFlTmr.Value)
            ' Frequency limits use the same tenths-plus-1000 coding as the voltage limits above.
            CnfgElcPrm.SRegParam(17) = Convert.ToUInt16((NumUpDwn_Cnfg_GnLFrqWrn.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(18) = Convert.ToUInt16((NumUpDwn_Cnfg_GnLFrqShd.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(19) = Convert.ToUInt16((NumUpDwn_Cnfg_GnHFrqWrn.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(20) = Convert.ToUInt16((NumUpDwn_Cnfg_GnHFrqShd.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(21) = Convert.ToUInt16(NumUpDwn_Cnfg_GnFrqFlTmr.Value)
            CnfgElcPrm.SRegParam(27) = Convert.ToUInt16(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)
            ' The combo index is stored as is, so the meaning of each register value follows the
            ' order of the list entries.
            CnfgElcPrm.SRegParam(28) = CUShort(CmbBx_Cnfg_GnUnBlAct.SelectedIndex)
            CnfgElcPrm.SRegParam(29) = Convert.ToUInt16(NumUpDwn_Cnfg_GnUnBlCur.Value * 10)
            CnfgElcPrm.SRegParam(30) = CUShort(CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex)
            CnfgElcPrm.SRegParam(31) = Convert.ToUInt16(NumUpDwn_Cnfg_GnRvPwWrn.Value)
            CnfgElcPrm.SRegParam(32) = Convert.ToUInt16(NumUpDwn_Cnfg_GnRvPwLdDmp.Value)
            CnfgElcPrm.SRegParam(33) = Convert.ToUInt16(NumUpDwn_Cnfg_GnRvPwTmr.Value)
            CnfgElcPrm.SRegParam(34) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrCur1.Value)
            CnfgElcPrm.SRegParam(35) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrCur2.Value)
            CnfgElcPrm.SRegParam(36) = CUShort(CmbBx_Cnfg_GnOvrCurAct.SelectedIndex)
            CnfgElcPrm.SRegParam(37) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrCurMul.Value)
            CnfgElcPrm.SRegParam(38) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrLdLDmp.Value)
            CnfgElcPrm.SRegParam(39) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrLdTmr.Value)
            CnfgElcPrm.SRegParam(40) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLdShLLim.Value)
            CnfgElcPrm.SRegParam(41) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLdShHLim.Value)
            CnfgElcPrm.SRegParam(42) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLdShAdDly.Value)
            ' The value is doubled, so the register counts half units. For example, 1.5 becomes 3,
            ' while 1.25 gives 2.5, which rounds to 2 (ties go to even).
            CnfgElcPrm.SRegParam(43) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)
            CnfgElcPrm.SRegParam(45) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLnWait_Tmr.Value)
            CnfgElcPrm.SRegParam(47) = CUShort(CmbBx_Cnfg_Gens_ConTyp.SelectedIndex)
            ' The generator contactor timers are stored in tenths, matching the mains contactor
            ' timers at registers 48 to 52.
            CnfgElcPrm.SRegParam(53) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(54) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(55) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(56) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10)
            ' The open/close failure timer is doubled rather than stored in tenths, like register
            ' 43.
            CnfgElcPrm.SRegParam(57) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2)


            ' GetPageEngineConfig writes these six registers again from the same controls, so the
            ' stored values are the same whichever method runs last.
            CnfgEngPrm.SRegParam(73) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstract.Value)
            CnfgEngPrm.SRegParam(74) = Convert.ToUInt16(NumUpDwn_MultiLoadAdd.Value)
            CnfgEngPrm.SRegParam(80) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstractionStart.Value)
            CnfgEngPrm.SRegParam(81) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstractionWait.Value)
            CnfgEngPrm.SRegParam(82) = Convert.ToUInt16(NumUpDwn_MultiLoadAddStart.Value)
            CnfgEngPrm.SRegParam(83) = Convert.ToUInt16(NumUpDwn_MultiLoadAddWait.Value)


            ' The third nominal voltage, frequency and overcurrent values go into the DRegParam
            ' array, with voltage and frequency in tenths like their first and second sets.
            CnfgElcPrm.DRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_GnNomVlt3.Value * 10)
            CnfgElcPrm.DRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_GnNomFrq3.Value * 10)
            CnfgElcPrm.DRegParam(2) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrCur3.Value)


            ' This engine speed register is written from the generator page, next to the other
            ' third-set values.
            CnfgEngPrm.DRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_Rpm3.Value)

            CnfgElcPrm.DRegParam(4) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)
        Catch ex As Exception
            If True Then
                ' The message is shown for every exception, after which the method returns with
                ' the partly updated arrays described above.
                MsgBox("GetPageGensConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Reads the mains page into bit 0 of CnfgElcPrm.BitParam(0) and into CnfgElcPrm.SRegParam 6 to
    ''' 11, 44, 46 and 48 to 52. A failed conversion stops the method at that point and keeps the
    ''' registers written before it, as in the generator method.
    ''' </summary>
    Private Sub GetPageMainsConfig()
        Try

            'Mains Page 1 Memory Location
            Dim TmpVal As UInt16 = CnfgElcPrm.BitParam(0)

            ' Only bit 0 of the word that GetPageGensConfig also changes is set or cleared here.
            ' Because both methods read the word first, they can run in either order without
            ' losing each other's bits.
            If ChckBx_Cnfg_Mains_PhsOrdr.Checked = True Then
                TmpVal = TmpVal Or BSET(0)
            Else
                TmpVal = TmpVal And BCLR(0)
            End If

            CnfgElcPrm.BitParam(0) = TmpVal

            ' Mains voltage limits use the tenths-plus-1000 coding. For example, 10.0 gives 100 +
            ' 1000 = 1100.
            CnfgElcPrm.SRegParam(6) = Convert.ToUInt16((NumUpDwn_Cnfg_MnLVltLim.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(7) = Convert.ToUInt16((NumUpDwn_Cnfg_MnHVltLim.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(8) = Convert.ToUInt16(NumUpDwn_Cnfg_MnVltFl.Value)

            ' The frequency limits are coded the same way, so 7.5 gives 75 + 1000 = 1075.
            CnfgElcPrm.SRegParam(9) = Convert.ToUInt16((NumUpDwn_Cnfg_FrqLLim.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(10) = Convert.ToUInt16((NumUpDwn_Cnfg_FrqHLim.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(11) = Convert.ToUInt16(NumUpDwn_Cnfg_FrqFlTmr.Value)

            ' The voltage drop is stored in tenths with no offset, so it must not be negative.
            CnfgElcPrm.SRegParam(44) = Convert.ToUInt16(NumUpDwn_Cnfg_MnVltDrp.Value * 10)
            CnfgElcPrm.SRegParam(46) = CUShort(CmbBx_Cnfg_Mains_ConTyp.SelectedIndex)
            CnfgElcPrm.SRegParam(48) = Convert.ToUInt16(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(49) = Convert.ToUInt16(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(50) = Convert.ToUInt16(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(51) = Convert.ToUInt16(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10)
            ' The failure timer is doubled (half units), like its generator counterpart at
            ' register 57.
            CnfgElcPrm.SRegParam(52) = Convert.ToUInt16(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2)

        Catch ex As Exception
            If True Then
                ' The error is reported the same way as on the generator page, and the registers
                ' written before the failure are kept.
                MsgBox("GetPageMainsConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Reads the engine page into CnfgPrgPrm bits and registers, battery limits in CnfgElcPrm,
    ''' engine, J1939, fan, service and multi-load registers in CnfgEngPrm, and three bit words.
    ''' </summary>
    Private Sub GetPageEngineConfig()
        Try
            'Program Parameters
            Dim TmpVal As UInt16 = CnfgPrgPrm.BitParam(3)
            ' TmpVal is read from BitParam(3) at the start but only written back at the end. If
            ' any step in between throws, its bit 12 change is lost, while the registers before
            ' the failure are already stored.
            Dim TmpVal1 As UInt16 = CnfgPrgPrm.BitParam(0)

            ' This sets bit 10 of the program word, which is a different word from the one whose
            ' bit 10 is set from ChckBx_CanDisECMSpeed below.
            If ChckBx_RpmSns_FFreq.Checked = True Then
                TmpVal1 = TmpVal1 Or BSET(10)
            Else
                TmpVal1 = TmpVal1 And BCLR(10)
            End If
            CnfgPrgPrm.BitParam(0) = TmpVal1

            ' No selection (-1) is stored as 0. Otherwise the register holds the index plus one,
            ' so the first entry gives 1. The other combo reads in this file pass SelectedIndex
            ' straight to CUShort.
            If CmbBx_PolNum_Rpm.SelectedIndex < 0 Then
                CnfgPrgPrm.SRegParam(22) = 0
            Else
                CnfgPrgPrm.SRegParam(22) = CUShort(CmbBx_PolNum_Rpm.SelectedIndex + 1)
            End If
            CnfgPrgPrm.SRegParam(23) = Convert.ToUInt16(NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value)
            CnfgPrgPrm.SRegParam(25) = Convert.ToUInt16(NumUpDwn_Cnfg_LLim_Pmp.Value)
            CnfgPrgPrm.SRegParam(26) = Convert.ToUInt16(NumUpDwn_Cnfg_HLim_Pmp.Value)


            ' Battery voltage limits are stored in tenths with no offset, so 11.5 becomes 115.
            CnfgElcPrm.SRegParam(22) = Convert.ToUInt16(NumUpDwn_Cnfg_WrnLVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(23) = Convert.ToUInt16(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(24) = Convert.ToUInt16(NumUpDwn_Cnfg_WrnHVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(25) = Convert.ToUInt16(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(26) = Convert.ToUInt16(NumUpDwn_Cnfg_VFlTmr_Bat.Value)

            CnfgEngPrm.SRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_Rpm1.Value)
            CnfgEngPrm.SRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_Rpm2.Value)
            ' Speed limits use the tenths-plus-1000 coding. For example, 10.0 gives 1100.
            CnfgEngPrm.SRegParam(2) = Convert.ToUInt16(NumUpDwn_Cnfg_WrnLLim_Rpm.Value * 10 + 1000)
            CnfgEngPrm.SRegParam(3) = Convert.ToUInt16(NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value * 10 + 1000)
            CnfgEngPrm.SRegParam(4) = Convert.ToUInt16(NumUpDwn_Cnfg_WrnHLim_Rpm.Value * 10 + 1000)
            CnfgEngPrm.SRegParam(5) = Convert.ToUInt16(NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value * 10 + 1000)
            CnfgEngPrm.SRegParam(6) = Convert.ToUInt16(NumUpDwn_Cnfg_FlTmr_Rpm.Value)
            ' The overshoot value is stored in tenths with no offset.
            CnfgEngPrm.SRegParam(7) = Convert.ToUInt16(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10)
            CnfgEngPrm.SRegParam(8) = CUShort(CmbBx_LosSgnl_AlrmLvl.SelectedIndex)
            CnfgEngPrm.SRegParam(9) = Convert.ToUInt16(NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value)
            ' Charge-alternator voltages are stored in tenths.
            CnfgEngPrm.SRegParam(10) = Convert.ToUInt16(NumUpDwn_Cnfg_VFlWrn_Chrg.Value * 10)
            CnfgEngPrm.SRegParam(11) = Convert.ToUInt16(NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value * 10)
            CnfgEngPrm.SRegParam(12) = Convert.ToUInt16(NumUpDwn_Cnfg_VFlDly_Chrg.Value)
            CnfgEngPrm.SRegParam(13) = Convert.ToUInt16(NumUpDwn_Cnfg_HtTemp.Value)
            CnfgEngPrm.SRegParam(14) = Convert.ToUInt16(NumUpDwn_Cnfg_FlWait_Tmr.Value)
            CnfgEngPrm.SRegParam(15) = Convert.ToUInt16(NumUpDwn_Cnfg_Prht_Tmr.Value)
            CnfgEngPrm.SRegParam(16) = Convert.ToUInt16(NumUpDwn_Cnfg_Tmr_Crnk.Value)
            CnfgEngPrm.SRegParam(17) = Convert.ToUInt16(NumUpDwn_Cnfg_RestTmr_Crnk.Value)
            CnfgEngPrm.SRegParam(18) = Convert.ToUInt16(NumUpDwn_Cnfg_EngHt_Tmr.Value)
            ' The selected heating method is stored as a code: the timer radio button gives 0, and
            ' any other choice gives 1.
            If RdBtn_Cnfg_HtMth_Tmr.Checked = True Then
                CnfgEngPrm.SRegParam(19) = 0
            Else
                CnfgEngPrm.SRegParam(19) = 1
            End If
            CnfgEngPrm.SRegParam(20) = Convert.ToUInt16(NumUpDwn_Cnfg_ColDwn_Tmr.Value)
            CnfgEngPrm.SRegParam(21) = Convert.ToUInt16(NumUpDwn_Cnfg_StpSlnd_Tmr.Value)
            CnfgEngPrm.SRegParam(22) = Convert.ToUInt16(NumUpDwn_Cnfg_StrtNum.Value)
            CnfgEngPrm.SRegParam(23) = Convert.ToUInt16(NumUpDwn_Cnfg_Chk_Tmr.Value)
            CnfgEngPrm.SRegParam(24) = Convert.ToUInt16(NumUpDwn_Cnfg_IdlSpd_Tmr.Value)

            CnfgEngPrm.SRegParam(84) = Convert.ToUInt16(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
            CnfgEngPrm.SRegParam(85) = Convert.ToUInt16(NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value)
            CnfgEngPrm.SRegParam(86) = Convert.ToUInt16(NumUpDwn_Cnfg_MsgDly_J1939.Value)
            CnfgEngPrm.SRegParam(87) = Convert.ToUInt16(NumUpDwn_Cnfg_SpeedAbs_J1939.Value)
            ' The oil-pump stop pressure is stored in tenths.
            CnfgEngPrm.SRegParam(88) = Convert.ToUInt16(NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10)
            CnfgEngPrm.SRegParam(89) = Convert.ToUInt16(NumUpDwn_Cnfg_SPNMask_J1939.Value)
            CnfgEngPrm.SRegParam(90) = Convert.ToUInt16(NumUpDwn_Cnfg_FMIMask_J1939.Value)

            CnfgEngPrm.SRegParam(25) = Convert.ToUInt16(NumUpDwn_Cnfg_IdlHldOf_Tmr.Value)
            CnfgEngPrm.SRegParam(26) = Convert.ToUInt16(NumUpDwn_Cnfg__GsSlnd_Tmr.Value)
            CnfgEngPrm.SRegParam(27) = Convert.ToUInt16(NumUpDwn_Cnfg_Vlt_CrnkCt.Value)
            CnfgEngPrm.SRegParam(28) = Convert.ToUInt16(NumUpDwn_Cnfg_Frq_CrnkCt.Value)
            CnfgEngPrm.SRegParam(29) = Convert.ToUInt16(NumUpDwn_Cnfg_Rpm_CrnkCt.Value)
            ' The charge voltage cutoff is stored in tenths, while the other crank-cutoff values
            ' are whole numbers.
            CnfgEngPrm.SRegParam(30) = Convert.ToUInt16(NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10)
            CnfgEngPrm.SRegParam(31) = Convert.ToUInt16(NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value)
            CnfgEngPrm.SRegParam(32) = Convert.ToUInt16(NumUpDwn_Cnfg_Vlm_Tnk.Value)
            ' The hourly consumption is stored in tenths. The tank volume above is a whole number.
            CnfgEngPrm.SRegParam(33) = Convert.ToUInt16(NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10)

            CnfgEngPrm.SRegParam(36) = Convert.ToUInt16(NumUpDwn_Cnfg_TOn_Colr.Value)
            CnfgEngPrm.SRegParam(37) = Convert.ToUInt16(NumUpDwn_Cnfg_TOf_Colr.Value)

            CnfgEngPrm.SRegParam(40) = Convert.ToUInt16(NumUpDwn_Cnfg_TOn_Htr.Value)
            CnfgEngPrm.SRegParam(41) = Convert.ToUInt16(NumUpDwn_Cnfg_TOf_Htr.Value)

            CnfgEngPrm.SRegParam(44) = Convert.ToUInt16(NumUpDwn_Cnfg_OvrRnTmr_Fan.Value)
            CnfgEngPrm.SRegParam(46) = Convert.ToUInt16(NumUpDwn_Cnfg_FnTOn_Cnpy.Value)
            CnfgEngPrm.SRegParam(47) = Convert.ToUInt16(NumUpDwn_Cnfg_FnTOf_Cnpy.Value)
            CnfgEngPrm.SRegParam(50) = Convert.ToUInt16(NumUpDwn_Cnfg_FnTOn_Amb.Value)
            CnfgEngPrm.SRegParam(51) = Convert.ToUInt16(NumUpDwn_Cnfg_FnTOf_Amb.Value)

            CnfgEngPrm.SRegParam(54) = Convert.ToUInt16(NumUpDwn_Cnfg_HrTSrvc1.Value)
            CnfgEngPrm.SRegParam(55) = Convert.ToUInt16(NumUpDwn_Cnfg_MtTSrvc1.Value)
            ' Each service slot stores its hours, its minutes and its alarm level as a raw combo
            ' index. Services 2 and 3 follow the same pattern.
            CnfgEngPrm.SRegParam(56) = CUShort(CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex)
            CnfgEngPrm.SRegParam(57) = Convert.ToUInt16(NumUpDwn_Cnfg_HrTSrvc2.Value)
            CnfgEngPrm.SRegParam(58) = Convert.ToUInt16(NumUpDwn_Cnfg_MtTSrvc2.Value)
            CnfgEngPrm.SRegParam(59) = CUShort(CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex)
            CnfgEngPrm.SRegParam(60) = Convert.ToUInt16(NumUpDwn_Cnfg_HrTSrvc3.Value)
            CnfgEngPrm.SRegParam(61) = Convert.ToUInt16(NumUpDwn_Cnfg_MtTSrvc3.Value)
            CnfgEngPrm.SRegParam(62) = CUShort(CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex)

            'Engine CAN / J1939 Communication Parameters
            CnfgEngPrm.SRegParam(63) = CUShort(CmbBx_EngBrnd_J1939.SelectedIndex)
            CnfgEngPrm.SRegParam(64) = CUShort(CmbBx_EcuTyp_J1939.SelectedIndex)

            ' The speed adjust uses the tenths-plus-1000 coding, so -2.0 gives 980.
            CnfgEngPrm.SRegParam(65) = Convert.ToUInt16(NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10 + 1000)

            CnfgEngPrm.SRegParam(66) = Convert.ToUInt16(NumUpDwn_Cnfg_HAirWrn_J1939.Value)
            CnfgEngPrm.SRegParam(67) = Convert.ToUInt16(NumUpDwn_Cnfg_HAirShd_J1939.Value)
            CnfgEngPrm.SRegParam(68) = Convert.ToUInt16(NumUpDwn_Cnfg_LColWrn_J1939.Value * 10)
            CnfgEngPrm.SRegParam(69) = Convert.ToUInt16(NumUpDwn_Cnfg_LColShd_J1939.Value * 10)
            CnfgEngPrm.SRegParam(70) = Convert.ToUInt16(NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10)
            ' The charge timer is doubled (half units).
            CnfgEngPrm.SRegParam(71) = Convert.ToUInt16(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2)
            CnfgEngPrm.SRegParam(72) = Convert.ToUInt16(NumUpDwn_Cnfg_FillOutTmr.Value)

            ' These repeat the writes in GetPageGensConfig from the same controls, so either
            ' method alone sets these registers.
            CnfgEngPrm.SRegParam(73) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstract.Value)
            CnfgEngPrm.SRegParam(74) = Convert.ToUInt16(NumUpDwn_MultiLoadAdd.Value)
            CnfgEngPrm.SRegParam(80) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstractionStart.Value)
            CnfgEngPrm.SRegParam(81) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstractionWait.Value)
            CnfgEngPrm.SRegParam(82) = Convert.ToUInt16(NumUpDwn_MultiLoadAddStart.Value)
            CnfgEngPrm.SRegParam(83) = Convert.ToUInt16(NumUpDwn_MultiLoadAddWait.Value)

            ' TmpVal1 is reused here. It now holds a fresh copy of CnfgEngPrm.BitParam(0) and has
            ' no link to the program word written above.
            TmpVal1 = CnfgEngPrm.BitParam(0)

            If ChckBx_LosSgnl_Chck.Checked = True Then
                TmpVal1 = TmpVal1 Or BSET(5)
            Else
                TmpVal1 = TmpVal1 And BCLR(5)
            End If

            If ChckBx_Cnfg_ChrgVlt_Inp.Checked = True Then
                TmpVal1 = TmpVal1 Or BSET(1)
            Else
                TmpVal1 = TmpVal1 And BCLR(1)
            End If

            If ChckBx_CrnkCtWOilPrs.Checked = True Then
                TmpVal1 = TmpVal1 Or BSET(0)
            Else
                TmpVal1 = TmpVal1 And BCLR(0)
            End If

            If ChckBx_CanEnb_J1939.Checked = True Then
                TmpVal1 = TmpVal1 Or BSET(2)
            Else
                TmpVal1 = TmpVal1 And BCLR(2)
            End If

            ' This sets bit 10 of the engine word, which is separate from bit 10 of
            ' CnfgPrgPrm.BitParam(0).
            If ChckBx_CanDisECMSpeed.Checked = True Then
                TmpVal1 = TmpVal1 Or BSET(10)
            Else
                TmpVal1 = TmpVal1 And BCLR(10)
            End If

            If ChckBx_SpeedTggl_J1939.Checked = True Then
                TmpVal1 = TmpVal1 Or BSET(11)
            Else
                TmpVal1 = TmpVal1 And BCLR(11)
            End If

            ' Only index 1 sets the bit. Index 0, any index above 1, and no selection all clear
            ' it.
            If CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1 Then
                TmpVal1 = TmpVal1 Or BSET(3)
            Else
                TmpVal1 = TmpVal1 And BCLR(3)
            End If

            If CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1 Then
                TmpVal1 = TmpVal1 Or BSET(4)
            Else
                TmpVal1 = TmpVal1 And BCLR(4)
            End If

            ' The three service-reset check boxes set bits 7, 8 and 9. Bit 6 and the bits above 11
            ' are never changed in this word.
            If ChckBx_Cnfg_Srvc1_Rst.Checked = True Then
                TmpVal1 = TmpVal1 Or BSET(7)
            Else
                TmpVal1 = TmpVal1 And BCLR(7)
            End If

            If ChckBx_Cnfg_Srvc2_Rst.Checked = True Then
                TmpVal1 = TmpVal1 Or BSET(8)
            Else
                TmpVal1 = TmpVal1 And BCLR(8)
            End If

            If ChckBx_Cnfg_Srvc3_Rst.Checked = True Then
                TmpVal1 = TmpVal1 Or BSET(9)
            Else
                TmpVal1 = TmpVal1 And BCLR(9)
            End If

            ' The word is stored only after all ten bits are set, so a failure before this line
            ' leaves the whole word unchanged.
            CnfgEngPrm.BitParam(0) = TmpVal1


            ' Bit 12 is set on the program word read at the start of the method, not on the engine
            ' word.
            If ChckBx_Eng_Srv_Opt_MntDone.Checked = True Then
                TmpVal = TmpVal Or BSET(12)
            Else
                TmpVal = TmpVal And BCLR(12)
            End If

            ' This is the last write, so it happens only if every conversion above succeeded.
            CnfgPrgPrm.BitParam(3) = TmpVal

        Catch ex As Exception
            If True Then
                ' The error is reported the same way as on the other pages, and the registers
                ' written before the failure are kept.
                MsgBox("GetPageEngineConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

#End Region



End Class
End Namespace
