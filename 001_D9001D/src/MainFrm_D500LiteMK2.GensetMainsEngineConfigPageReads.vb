' Copies the settings shown on the genset, mains and engine configuration pages into the register
' arrays CnfgElcPrm, CnfgPrgPrm, CnfgEngPrm and CnfgExtrPrm, each register being a 16-bit unsigned
' value. Each of the three Subs reads its page's NumericUpDown, ComboBox, CheckBox and RadioButton
' controls, scales them, and assigns the results to SRegParam, DRegParam or BitParam slots. Bit
' words are read, changed with BSET/BCLR masks and written back, so the bits a page does not touch
' keep whatever value the word already had. CnfgElcPrm.BitParam(0) is shared: the genset page sets
' bits 1 to 3 and the mains page sets bit 0. Because each Sub reloads that word before changing
' it, the order in which the Subs run does not matter.
Imports System.IO.Ports

Imports System.Windows.Forms.DataVisualization.Charting.Chart
Imports System.Resources

Imports System.Management


Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

#Region "-------- Get Page Configurations --------"

    ''' <summary>
    ''' Moves the genset page into the registers. Scaling follows three patterns: Value * 10 keeps
    ''' one decimal place (230.5 becomes 2305); Value * 10 + 1000 does the same around an offset of
    ''' 1000, so -5.0 becomes 950, 0 becomes 1000 and 12.5 becomes 1125; and Value * 2 keeps half
    ''' steps (1.5 becomes 3). Convert.ToUInt16 on a Decimal rounds to the nearest integer, with
    ''' ties going to the even value, so 12.25 * 10 = 122.5 is stored as 122.
    ''' </summary>
    Private Sub GetPageGensConfig()

        ' Working copy of CnfgElcPrm.BitParam(0). Only the masks applied below alter it before it
        ' is written back.
        Dim bitVar As UInt16

        ' Errors are swallowed without any message. A scaled value outside 0 to 65535, or a combo
        ' box with SelectedIndex -1 passed to CUShort, stops the method at that step. Registers
        ' assigned before that point keep their new values; later ones keep their old values.
        Try

            ' CnfgElcPrm.BitParam(0)
            bitVar = CnfgElcPrm.BitParam(0)
            ' The phase order checkbox drives bit 1 of the shared word. The mains page uses bit 0
            ' of the same word for its own phase order.
            If ChckBx_Cnfg_Gens_PhsOrdr.Checked = True Then
                bitVar = bitVar Or BSET(1)
            Else
                bitVar = bitVar And BCLR(1)
            End If
            ' Any selection past the first item sets the bit. Index 0 clears it, and so does no
            ' selection (-1). The combo box's exact index is not stored anywhere, only this on/off
            ' state.
            If CmbBx_GensetCBAuxAlarmLevel.SelectedIndex > 0 Then
                bitVar = bitVar Or BSET(2)
            Else
                bitVar = bitVar And BCLR(2)
            End If
            If CmbBx_MainsCBAuxAlarmLevel.SelectedIndex > 0 Then
                bitVar = bitVar Or BSET(3)
            Else
                bitVar = bitVar And BCLR(3)
            End If
            ' The bit word is stored before any register assignment. A later exception therefore
            ' still leaves the new bits in place.
            CnfgElcPrm.BitParam(0) = bitVar




            ' CnfgPrgPrm.SRegParam(17)
            CnfgPrgPrm.SRegParam(17) = Convert.ToUInt16(NumUpDwn_Cnfg_GnVltHys.Value)

            ' CnfgElcPrm.SRegParam(0)
            CnfgElcPrm.SRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCTPrm.Value)
            ' CnfgElcPrm.SRegParam(1)
            CnfgElcPrm.SRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_GnVltTrns.Value * 10)
            ' CnfgElcPrm.SRegParam(2)
            CnfgElcPrm.SRegParam(2) = Convert.ToUInt16(NumUpDwn_Cnfg_GnNomVlt1.Value * 10)
            ' CnfgElcPrm.SRegParam(3)
            CnfgElcPrm.SRegParam(3) = Convert.ToUInt16(NumUpDwn_Cnfg_GnNomFrq1.Value * 10)
            ' CnfgElcPrm.SRegParam(4)
            CnfgElcPrm.SRegParam(4) = Convert.ToUInt16(NumUpDwn_Cnfg_GnNomVlt2.Value * 10)
            ' CnfgElcPrm.SRegParam(5)
            CnfgElcPrm.SRegParam(5) = Convert.ToUInt16(NumUpDwn_Cnfg_GnNomFrq2.Value * 10)


            ' CnfgElcPrm.SRegParam(6)

            ' CnfgElcPrm.SRegParam(7)

            ' CnfgElcPrm.SRegParam(8)

            ' CnfgElcPrm.SRegParam(9)

            ' CnfgElcPrm.SRegParam(10)

            ' CnfgElcPrm.SRegParam(11)

            ' CnfgElcPrm.SRegParam(12)
            CnfgElcPrm.SRegParam(12) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLVltWrn.Value * 10 + 1000)
            ' CnfgElcPrm.SRegParam(13)
            CnfgElcPrm.SRegParam(13) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLVltShd.Value * 10 + 1000)
            ' CnfgElcPrm.SRegParam(14)
            CnfgElcPrm.SRegParam(14) = Convert.ToUInt16(NumUpDwn_Cnfg_GnHVltWrn.Value * 10 + 1000)
            ' CnfgElcPrm.SRegParam(15)
            CnfgElcPrm.SRegParam(15) = Convert.ToUInt16(NumUpDwn_Cnfg_GnHVltShd.Value * 10 + 1000)
            ' CnfgElcPrm.SRegParam(16)
            CnfgElcPrm.SRegParam(16) = Convert.ToUInt16(NumUpDwn_Cnfg_GnVltFlTmr.Value)
            ' CnfgElcPrm.SRegParam(17)
            CnfgElcPrm.SRegParam(17) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLFrqWrn.Value * 10 + 1000)
            ' CnfgElcPrm.SRegParam(18)
            CnfgElcPrm.SRegParam(18) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLFrqShd.Value * 10 + 1000)
            ' CnfgElcPrm.SRegParam(19)
            CnfgElcPrm.SRegParam(19) = Convert.ToUInt16(NumUpDwn_Cnfg_GnHFrqWrn.Value * 10 + 1000)
            ' CnfgElcPrm.SRegParam(20)
            CnfgElcPrm.SRegParam(20) = Convert.ToUInt16(NumUpDwn_Cnfg_GnHFrqShd.Value * 10 + 1000)
            ' CnfgElcPrm.SRegParam(21)
            CnfgElcPrm.SRegParam(21) = Convert.ToUInt16(NumUpDwn_Cnfg_GnFrqFlTmr.Value)
            ' CnfgElcPrm.SRegParam(22)

            ' CnfgElcPrm.SRegParam(23)

            ' CnfgElcPrm.SRegParam(24)

            ' CnfgElcPrm.SRegParam(25)

            ' CnfgElcPrm.SRegParam(26)

            ' CnfgElcPrm.SRegParam(27)
            CnfgElcPrm.SRegParam(27) = Convert.ToUInt16(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)
            ' CnfgElcPrm.SRegParam(28)
            CnfgElcPrm.SRegParam(28) = CUShort(CmbBx_Cnfg_GnUnBlAct.SelectedIndex)
            ' CnfgElcPrm.SRegParam(29)
            CnfgElcPrm.SRegParam(29) = Convert.ToUInt16(NumUpDwn_Cnfg_GnUnBlCur.Value * 10)
            ' CnfgElcPrm.SRegParam(30)
            CnfgElcPrm.SRegParam(30) = CUShort(CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex)
            ' CnfgElcPrm.SRegParam(31)
            CnfgElcPrm.SRegParam(31) = Convert.ToUInt16(NumUpDwn_Cnfg_GnRvPwWrn.Value)
            ' CnfgElcPrm.SRegParam(32)
            CnfgElcPrm.SRegParam(32) = Convert.ToUInt16(NumUpDwn_Cnfg_GnRvPwLdDmp.Value)
            ' CnfgElcPrm.SRegParam(33)
            CnfgElcPrm.SRegParam(33) = Convert.ToUInt16(NumUpDwn_Cnfg_GnRvPwTmr.Value)


            ' CnfgElcPrm.SRegParam(34)
            CnfgElcPrm.SRegParam(34) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrCur1.Value)
            ' CnfgElcPrm.SRegParam(35)
            CnfgElcPrm.SRegParam(35) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrCur2.Value)
            ' CnfgElcPrm.SRegParam(36)
            CnfgElcPrm.SRegParam(36) = CUShort(CmbBx_Cnfg_GnOvrCurAct.SelectedIndex)
            ' CnfgElcPrm.SRegParam(37)
            CnfgElcPrm.SRegParam(37) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrCurMul.Value)
            ' CnfgElcPrm.SRegParam(38)
            CnfgElcPrm.SRegParam(38) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrLdLDmp.Value)
            ' CnfgElcPrm.SRegParam(39)
            CnfgElcPrm.SRegParam(39) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrLdTmr.Value)
            ' CnfgElcPrm.SRegParam(40)
            CnfgElcPrm.SRegParam(40) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLdShLLim.Value)
            ' CnfgElcPrm.SRegParam(41)
            CnfgElcPrm.SRegParam(41) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLdShHLim.Value)


            ' CnfgElcPrm.SRegParam(42)
            CnfgElcPrm.SRegParam(42) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLdShAdDly.Value)
            ' CnfgElcPrm.SRegParam(43)
            CnfgElcPrm.SRegParam(43) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)
            ' CnfgElcPrm.SRegParam(44)

            ' CnfgElcPrm.SRegParam(45)
            CnfgElcPrm.SRegParam(45) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLnWait_Tmr.Value)
            ' CnfgElcPrm.SRegParam(46)

            ' CnfgElcPrm.SRegParam(47)
            CnfgElcPrm.SRegParam(47) = CUShort(CmbBx_Cnfg_Gens_ConTyp.SelectedIndex)
            ' CnfgElcPrm.SRegParam(48)

            ' CnfgElcPrm.SRegParam(49)

            ' CnfgElcPrm.SRegParam(50)

            ' CnfgElcPrm.SRegParam(51)

            ' CnfgElcPrm.SRegParam(52)

            ' CnfgElcPrm.SRegParam(53)
            CnfgElcPrm.SRegParam(53) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10)
            ' CnfgElcPrm.SRegParam(54)
            CnfgElcPrm.SRegParam(54) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10)
            ' CnfgElcPrm.SRegParam(55)
            CnfgElcPrm.SRegParam(55) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10)
            ' CnfgElcPrm.SRegParam(56)
            CnfgElcPrm.SRegParam(56) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10)
            ' CnfgElcPrm.SRegParam(57)
            CnfgElcPrm.SRegParam(57) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2)

            ' The same six controls are written to the same CnfgEngPrm registers again by
            ' GetPageEngineConfig. Whichever Sub runs, the registers reflect the current control
            ' values.
            CnfgEngPrm.SRegParam(73) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstract.Value)
            CnfgEngPrm.SRegParam(74) = Convert.ToUInt16(NumUpDwn_MultiLoadAdd.Value)
            CnfgEngPrm.SRegParam(80) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstractionStart.Value)
            CnfgEngPrm.SRegParam(81) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstractionWait.Value)
            CnfgEngPrm.SRegParam(82) = Convert.ToUInt16(NumUpDwn_MultiLoadAddStart.Value)
            CnfgEngPrm.SRegParam(83) = Convert.ToUInt16(NumUpDwn_MultiLoadAddWait.Value)

            ' These DRegParam slots receive the same one-decimal scaling as the nominal voltage
            ' and frequency registers above. For example, 50.0 is stored as 500.
            CnfgElcPrm.DRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_GnNomVlt3.Value * 10)
            CnfgElcPrm.DRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_GnNomFrq3.Value * 10)

            ' This current value is stored unscaled, like the other two overcurrent limits in
            ' SRegParam(34) and (35).
            CnfgElcPrm.DRegParam(2) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrCur3.Value)

            ' <<----- Speed 3 (RPM Setting)
            CnfgEngPrm.DRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_Rpm3.Value)

            CnfgElcPrm.DRegParam(4) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)


            ' These overload limits and the timer go into CnfgEngPrm and CnfgExtrPrm, not
            ' CnfgElcPrm, even though they come from the genset page. Any code that reads them
            ' back must look in those arrays.
            CnfgEngPrm.SRegParam(93) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit.Value)

            CnfgEngPrm.SRegParam(94) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrLdInductiveLimit.Value)
            CnfgExtrPrm.SRegParam(15) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrLdReactiveTmr.Value)
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Moves the mains page into CnfgElcPrm. It uses the same scaling patterns as
    ''' GetPageGensConfig: the voltage and frequency limits use Value * 10 + 1000, the contactor
    ''' timers use Value * 10, and the last timer uses Value * 2. It writes registers 6 to 11, 44,
    ''' 46 and 48 to 52, which the genset page leaves untouched.
    ''' </summary>
    Private Sub GetPageMainsConfig()


        ' Working copy of CnfgElcPrm.BitParam(0). This Sub changes only bit 0, leaving bits 1 to 3
        ' as the genset page set them.
        Dim bitVar As UInt16


        ' As in the genset Sub, a conversion failure ends the method silently. Values already
        ' assigned stay assigned.
        Try

            ' CnfgElcPrm.BitParam(0)
            bitVar = CnfgElcPrm.BitParam(0)
            ' Phase order for the mains side is bit 0, the counterpart of bit 1 set from the
            ' genset page.
            If ChckBx_Cnfg_Mains_PhsOrdr.Checked = True Then
                bitVar = bitVar Or BSET(0)
            Else
                bitVar = bitVar And BCLR(0)
            End If
            ' Written back before the registers, so the bit survives even if a later conversion
            ' throws.
            CnfgElcPrm.BitParam(0) = bitVar




            ' CnfgElcPrm.SRegParam(6)
            CnfgElcPrm.SRegParam(6) = Convert.ToUInt16(NumUpDwn_Cnfg_MnLVltLim.Value * 10 + 1000)
            ' CnfgElcPrm.SRegParam(7)
            CnfgElcPrm.SRegParam(7) = Convert.ToUInt16(NumUpDwn_Cnfg_MnHVltLim.Value * 10 + 1000)
            ' CnfgElcPrm.SRegParam(8)
            CnfgElcPrm.SRegParam(8) = Convert.ToUInt16(NumUpDwn_Cnfg_MnVltFl.Value)
            ' CnfgElcPrm.SRegParam(9)
            CnfgElcPrm.SRegParam(9) = Convert.ToUInt16(NumUpDwn_Cnfg_FrqLLim.Value * 10 + 1000)
            ' CnfgElcPrm.SRegParam(10)
            CnfgElcPrm.SRegParam(10) = Convert.ToUInt16(NumUpDwn_Cnfg_FrqHLim.Value * 10 + 1000)
            ' CnfgElcPrm.SRegParam(11)
            CnfgElcPrm.SRegParam(11) = Convert.ToUInt16(NumUpDwn_Cnfg_FrqFlTmr.Value)

            ' CnfgElcPrm.SRegParam(44)
            CnfgElcPrm.SRegParam(44) = Convert.ToUInt16(NumUpDwn_Cnfg_MnVltDrp.Value * 10)

            ' CnfgElcPrm.SRegParam(45)

            ' CnfgElcPrm.SRegParam(46)
            CnfgElcPrm.SRegParam(46) = CUShort(CmbBx_Cnfg_Mains_ConTyp.SelectedIndex)
            ' CnfgElcPrm.SRegParam(47)

            ' CnfgElcPrm.SRegParam(48)
            CnfgElcPrm.SRegParam(48) = Convert.ToUInt16(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10)
            ' CnfgElcPrm.SRegParam(49)
            CnfgElcPrm.SRegParam(49) = Convert.ToUInt16(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10)
            ' CnfgElcPrm.SRegParam(50)
            CnfgElcPrm.SRegParam(50) = Convert.ToUInt16(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10)
            ' CnfgElcPrm.SRegParam(51)
            CnfgElcPrm.SRegParam(51) = Convert.ToUInt16(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10)
            ' CnfgElcPrm.SRegParam(52)
            CnfgElcPrm.SRegParam(52) = Convert.ToUInt16(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2)

        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Moves the engine page into CnfgPrgPrm, CnfgElcPrm and CnfgEngPrm. Unlike the other two Subs,
    ''' it reports a failure in a message box. It touches three bit words: CnfgPrgPrm.BitParam(0),
    ''' CnfgEngPrm.BitParam(0) and CnfgPrgPrm.BitParam(3). Each word is loaded, masked and written
    ''' back separately.
    ''' </summary>
    Private Sub GetPageEngineConfig()

        ' Loaded at the start of the Try but written back only at the very end. Any exception in
        ' between therefore leaves CnfgPrgPrm.BitParam(3) unchanged.
        Dim bitPrgPrmVar As UInt16
        ' Reused for two different words. It first holds CnfgPrgPrm.BitParam(0) and is reloaded
        ' later from CnfgEngPrm.BitParam(0).
        Dim bitEngPrmVar As UInt16


        ' Any exception ends this method at that step and is shown by the Catch. Registers
        ' already assigned keep their new values; later ones, and bit words not yet written back,
        ' keep their old ones. Likely causes are a scaled result below 0 or above 65535
        ' (OverflowException from Convert.ToUInt16) or a combo box with no selection
        ' (SelectedIndex -1 passed to CUShort).
        Try

            ' CnfgPrgPrm.BitParam(3)
            bitPrgPrmVar = CnfgPrgPrm.BitParam(3)

            ' CnfgPrgPrm.BitParam(0)
            bitEngPrmVar = CnfgPrgPrm.BitParam(0)
            ' Bit 10 of CnfgPrgPrm.BitParam(0). This is not the same bit 10 that
            ' ChckBx_CanDisECMSpeed sets later in CnfgEngPrm.BitParam(0).
            If ChckBx_RpmSns_FFreq.Checked = True Then
                bitEngPrmVar = bitEngPrmVar Or BSET(10)
            Else
                bitEngPrmVar = bitEngPrmVar And BCLR(10)
            End If
            CnfgPrgPrm.BitParam(0) = bitEngPrmVar


            ' CnfgPrgPrm.SRegParam(22)
            If (CmbBx_PolNum_Rpm.SelectedIndex < 0) Then
                ' With no selection the register gets 0. Otherwise the index is shifted up by one,
                ' so the first item stores 1 and the third stores 3. The value 0 is therefore
                ' reserved for no selection.
                CnfgPrgPrm.SRegParam(22) = 0
            Else
                CnfgPrgPrm.SRegParam(22) = CUShort(CmbBx_PolNum_Rpm.SelectedIndex + 1)
            End If
            ' CnfgPrgPrm.SRegParam(23)
            CnfgPrgPrm.SRegParam(23) = Convert.ToUInt16(NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value)
            ' CnfgPrgPrm.SRegParam(24)

            ' CnfgPrgPrm.SRegParam(25)
            CnfgPrgPrm.SRegParam(25) = Convert.ToUInt16(NumUpDwn_Cnfg_LLim_Pmp.Value)
            ' CnfgPrgPrm.SRegParam(26)
            CnfgPrgPrm.SRegParam(26) = Convert.ToUInt16(NumUpDwn_Cnfg_HLim_Pmp.Value)


            ' CnfgElcPrm.SRegParam(22)
            CnfgElcPrm.SRegParam(22) = Convert.ToUInt16(NumUpDwn_Cnfg_WrnLVLim_Bat.Value * 10)
            ' CnfgElcPrm.SRegParam(23)
            CnfgElcPrm.SRegParam(23) = Convert.ToUInt16(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value * 10)
            ' CnfgElcPrm.SRegParam(24)
            CnfgElcPrm.SRegParam(24) = Convert.ToUInt16(NumUpDwn_Cnfg_WrnHVLim_Bat.Value * 10)
            ' CnfgElcPrm.SRegParam(25)
            CnfgElcPrm.SRegParam(25) = Convert.ToUInt16(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value * 10)
            ' CnfgElcPrm.SRegParam(26)
            CnfgElcPrm.SRegParam(26) = Convert.ToUInt16(NumUpDwn_Cnfg_VFlTmr_Bat.Value)

            ' <<----- Speed 1 (RPM Setting)
            CnfgEngPrm.SRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_Rpm1.Value)
            ' <<----- Speed 2 (RPM Setting)
            CnfgEngPrm.SRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_Rpm2.Value)
            ' CnfgEngPrm.SRegParam(2)
            CnfgEngPrm.SRegParam(2) = Convert.ToUInt16(NumUpDwn_Cnfg_WrnLLim_Rpm.Value * 10 + 1000)
            ' CnfgEngPrm.SRegParam(3)
            CnfgEngPrm.SRegParam(3) = Convert.ToUInt16(NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value * 10 + 1000)
            ' CnfgEngPrm.SRegParam(4)
            CnfgEngPrm.SRegParam(4) = Convert.ToUInt16(NumUpDwn_Cnfg_WrnHLim_Rpm.Value * 10 + 1000)
            ' CnfgEngPrm.SRegParam(5)
            CnfgEngPrm.SRegParam(5) = Convert.ToUInt16(NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value * 10 + 1000)
            ' CnfgEngPrm.SRegParam(6)
            CnfgEngPrm.SRegParam(6) = Convert.ToUInt16(NumUpDwn_Cnfg_FlTmr_Rpm.Value)
            ' CnfgEngPrm.SRegParam(7)
            CnfgEngPrm.SRegParam(7) = Convert.ToUInt16(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10)
            ' CnfgEngPrm.SRegParam(8)
            CnfgEngPrm.SRegParam(8) = CUShort(CmbBx_LosSgnl_AlrmLvl.SelectedIndex)
            ' CnfgEngPrm.SRegParam(9)
            CnfgEngPrm.SRegParam(9) = Convert.ToUInt16(NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value)


            ' CnfgEngPrm.SRegParam(10)
            CnfgEngPrm.SRegParam(10) = Convert.ToUInt16(NumUpDwn_Cnfg_VFlWrn_Chrg.Value * 10)
            ' CnfgEngPrm.SRegParam(11)
            CnfgEngPrm.SRegParam(11) = Convert.ToUInt16(NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value * 10)
            ' CnfgEngPrm.SRegParam(12)
            CnfgEngPrm.SRegParam(12) = Convert.ToUInt16(NumUpDwn_Cnfg_VFlDly_Chrg.Value)

            ' CnfgEngPrm.SRegParam(13)
            CnfgEngPrm.SRegParam(13) = Convert.ToUInt16(NumUpDwn_Cnfg_HtTemp.Value)

            ' CnfgEngPrm.SRegParam(14)
            CnfgEngPrm.SRegParam(14) = Convert.ToUInt16(NumUpDwn_Cnfg_FlWait_Tmr.Value)
            ' CnfgEngPrm.SRegParam(15)
            CnfgEngPrm.SRegParam(15) = Convert.ToUInt16(NumUpDwn_Cnfg_Prht_Tmr.Value)
            ' CnfgEngPrm.SRegParam(16)
            CnfgEngPrm.SRegParam(16) = Convert.ToUInt16(NumUpDwn_Cnfg_Tmr_Crnk.Value)
            ' CnfgEngPrm.SRegParam(17)
            CnfgEngPrm.SRegParam(17) = Convert.ToUInt16(NumUpDwn_Cnfg_RestTmr_Crnk.Value)
            ' CnfgEngPrm.SRegParam(18)
            CnfgEngPrm.SRegParam(18) = Convert.ToUInt16(NumUpDwn_Cnfg_EngHt_Tmr.Value)
            ' CnfgEngPrm.SRegParam(19)
            If (RdBtn_Cnfg_HtMth_Tmr.Checked = True) Then
                ' The register holds a two-way choice: 0 when the timer radio button is checked, 1
                ' for any other state.
                CnfgEngPrm.SRegParam(19) = 0
            Else
                CnfgEngPrm.SRegParam(19) = 1
            End If
            ' CnfgEngPrm.SRegParam(20)
            CnfgEngPrm.SRegParam(20) = Convert.ToUInt16(NumUpDwn_Cnfg_ColDwn_Tmr.Value)
            ' CnfgEngPrm.SRegParam(21)
            CnfgEngPrm.SRegParam(21) = Convert.ToUInt16(NumUpDwn_Cnfg_StpSlnd_Tmr.Value)
            ' CnfgEngPrm.SRegParam(22)
            CnfgEngPrm.SRegParam(22) = Convert.ToUInt16(NumUpDwn_Cnfg_StrtNum.Value)
            ' CnfgEngPrm.SRegParam(23)
            CnfgEngPrm.SRegParam(23) = Convert.ToUInt16(NumUpDwn_Cnfg_Chk_Tmr.Value)
            ' CnfgEngPrm.SRegParam(24)
            CnfgEngPrm.SRegParam(24) = Convert.ToUInt16(NumUpDwn_Cnfg_IdlSpd_Tmr.Value)


            ' Registers 84 to 90 are assigned between 24 and 25. Each assignment is independent,
            ' so the order matters only in deciding which values are already stored if a later
            ' conversion throws.
            CnfgEngPrm.SRegParam(84) = Convert.ToUInt16(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)


            CnfgEngPrm.SRegParam(85) = Convert.ToUInt16(NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value)


            CnfgEngPrm.SRegParam(86) = Convert.ToUInt16(NumUpDwn_Cnfg_MsgDly_J1939.Value)


            CnfgEngPrm.SRegParam(87) = Convert.ToUInt16(NumUpDwn_Cnfg_SpeedAbs_J1939.Value)


            ' One-decimal scaling, so 1.5 is stored as 15.
            CnfgEngPrm.SRegParam(88) = Convert.ToUInt16(NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10)

            ' CnfgEngPrm.SRegParam(89)
            CnfgEngPrm.SRegParam(89) = Convert.ToUInt16(NumUpDwn_Cnfg_SPNMask_J1939.Value)

            ' The SPN and FMI mask values are stored unscaled. Each must lie between 0 and 65535,
            ' or the conversion throws.
            CnfgEngPrm.SRegParam(90) = Convert.ToUInt16(NumUpDwn_Cnfg_FMIMask_J1939.Value)

            ' CnfgEngPrm.SRegParam(25)
            CnfgEngPrm.SRegParam(25) = Convert.ToUInt16(NumUpDwn_Cnfg_IdlHldOf_Tmr.Value)
            ' CnfgEngPrm.SRegParam(26)
            CnfgEngPrm.SRegParam(26) = Convert.ToUInt16(NumUpDwn_Cnfg__GsSlnd_Tmr.Value)
            ' CnfgEngPrm.SRegParam(27)
            CnfgEngPrm.SRegParam(27) = Convert.ToUInt16(NumUpDwn_Cnfg_Vlt_CrnkCt.Value)
            ' CnfgEngPrm.SRegParam(28)
            CnfgEngPrm.SRegParam(28) = Convert.ToUInt16(NumUpDwn_Cnfg_Frq_CrnkCt.Value)
            ' CnfgEngPrm.SRegParam(29)
            CnfgEngPrm.SRegParam(29) = Convert.ToUInt16(NumUpDwn_Cnfg_Rpm_CrnkCt.Value)
            ' CnfgEngPrm.SRegParam(30)
            CnfgEngPrm.SRegParam(30) = Convert.ToUInt16(NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10)
            ' CnfgEngPrm.SRegParam(31)
            CnfgEngPrm.SRegParam(31) = Convert.ToUInt16(NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value)


            ' Registers 32 and 33 are set here, and 34 and 35 are not written by this Sub. The
            ' consumption value keeps one decimal place, so 12.3 is stored as 123.
            CnfgEngPrm.SRegParam(32) = Convert.ToUInt16(NumUpDwn_Cnfg_Vlm_Tnk.Value)
            CnfgEngPrm.SRegParam(33) = Convert.ToUInt16(NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10)


            ' CnfgEngPrm.SRegParam(36)
            CnfgEngPrm.SRegParam(36) = Convert.ToUInt16(NumUpDwn_Cnfg_TOn_Colr.Value)
            ' CnfgEngPrm.SRegParam(37)
            CnfgEngPrm.SRegParam(37) = Convert.ToUInt16(NumUpDwn_Cnfg_TOf_Colr.Value)
            ' CnfgEngPrm.SRegParam(38)

            ' CnfgEngPrm.SRegParam(39)

            ' CnfgEngPrm.SRegParam(40)
            CnfgEngPrm.SRegParam(40) = Convert.ToUInt16(NumUpDwn_Cnfg_TOn_Htr.Value)
            ' CnfgEngPrm.SRegParam(41)
            CnfgEngPrm.SRegParam(41) = Convert.ToUInt16(NumUpDwn_Cnfg_TOf_Htr.Value)
            ' CnfgEngPrm.SRegParam(42)

            ' CnfgEngPrm.SRegParam(43)

            ' CnfgEngPrm.SRegParam(44)
            CnfgEngPrm.SRegParam(44) = Convert.ToUInt16(NumUpDwn_Cnfg_OvrRnTmr_Fan.Value)
            ' CnfgEngPrm.SRegParam(45)

            ' CnfgEngPrm.SRegParam(46)
            CnfgEngPrm.SRegParam(46) = Convert.ToUInt16(NumUpDwn_Cnfg_FnTOn_Cnpy.Value)
            ' CnfgEngPrm.SRegParam(47)
            CnfgEngPrm.SRegParam(47) = Convert.ToUInt16(NumUpDwn_Cnfg_FnTOf_Cnpy.Value)
            ' CnfgEngPrm.SRegParam(48)

            ' CnfgEngPrm.SRegParam(49)

            ' CnfgEngPrm.SRegParam(50)
            CnfgEngPrm.SRegParam(50) = Convert.ToUInt16(NumUpDwn_Cnfg_FnTOn_Amb.Value)
            ' CnfgEngPrm.SRegParam(51)
            CnfgEngPrm.SRegParam(51) = Convert.ToUInt16(NumUpDwn_Cnfg_FnTOf_Amb.Value)
            ' CnfgEngPrm.SRegParam(52)

            ' CnfgEngPrm.SRegParam(53)

            ' CnfgEngPrm.SRegParam(54)
            CnfgEngPrm.SRegParam(54) = Convert.ToUInt16(NumUpDwn_Cnfg_HrTSrvc1.Value)
            ' CnfgEngPrm.SRegParam(55)
            CnfgEngPrm.SRegParam(55) = Convert.ToUInt16(NumUpDwn_Cnfg_MtTSrvc1.Value)
            ' CnfgEngPrm.SRegParam(56)
            CnfgEngPrm.SRegParam(56) = CUShort(CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex)
            ' CnfgEngPrm.SRegParam(57)
            CnfgEngPrm.SRegParam(57) = Convert.ToUInt16(NumUpDwn_Cnfg_HrTSrvc2.Value)
            ' CnfgEngPrm.SRegParam(58)
            CnfgEngPrm.SRegParam(58) = Convert.ToUInt16(NumUpDwn_Cnfg_MtTSrvc2.Value)
            ' CnfgEngPrm.SRegParam(59)
            CnfgEngPrm.SRegParam(59) = CUShort(CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex)
            ' CnfgEngPrm.SRegParam(60)
            CnfgEngPrm.SRegParam(60) = Convert.ToUInt16(NumUpDwn_Cnfg_HrTSrvc3.Value)
            ' CnfgEngPrm.SRegParam(61)
            CnfgEngPrm.SRegParam(61) = Convert.ToUInt16(NumUpDwn_Cnfg_MtTSrvc3.Value)
            ' CnfgEngPrm.SRegParam(62)
            CnfgEngPrm.SRegParam(62) = CUShort(CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex)
            ' CnfgEngPrm.SRegParam(63)
            CnfgEngPrm.SRegParam(63) = CUShort(CmbBx_EngBrnd_J1939.SelectedIndex)
            ' CnfgEngPrm.SRegParam(64)
            CnfgEngPrm.SRegParam(64) = CUShort(CmbBx_EcuTyp_J1939.SelectedIndex)
            ' CnfgEngPrm.SRegParam(65)
            CnfgEngPrm.SRegParam(65) = Convert.ToUInt16(NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10 + 1000)
            ' CnfgEngPrm.SRegParam(66)
            CnfgEngPrm.SRegParam(66) = Convert.ToUInt16(NumUpDwn_Cnfg_HAirWrn_J1939.Value)
            ' CnfgEngPrm.SRegParam(67)
            CnfgEngPrm.SRegParam(67) = Convert.ToUInt16(NumUpDwn_Cnfg_HAirShd_J1939.Value)
            ' CnfgEngPrm.SRegParam(68)
            CnfgEngPrm.SRegParam(68) = Convert.ToUInt16(NumUpDwn_Cnfg_LColWrn_J1939.Value * 10)
            ' CnfgEngPrm.SRegParam(69)
            CnfgEngPrm.SRegParam(69) = Convert.ToUInt16(NumUpDwn_Cnfg_LColShd_J1939.Value * 10)

            ' CnfgEngPrm.SRegParam(70)
            CnfgEngPrm.SRegParam(70) = Convert.ToUInt16(NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10)
            ' CnfgEngPrm.SRegParam(71)
            CnfgEngPrm.SRegParam(71) = Convert.ToUInt16(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2)
            ' CnfgEngPrm.SRegParam(72)
            CnfgEngPrm.SRegParam(72) = Convert.ToUInt16(NumUpDwn_Cnfg_FillOutTmr.Value)


            ' Same six controls and registers as in GetPageGensConfig. The values come out
            ' identical whichever of the two Subs ran last.
            CnfgEngPrm.SRegParam(73) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstract.Value)
            CnfgEngPrm.SRegParam(74) = Convert.ToUInt16(NumUpDwn_MultiLoadAdd.Value)
            CnfgEngPrm.SRegParam(80) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstractionStart.Value)
            CnfgEngPrm.SRegParam(81) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstractionWait.Value)
            CnfgEngPrm.SRegParam(82) = Convert.ToUInt16(NumUpDwn_MultiLoadAddStart.Value)
            CnfgEngPrm.SRegParam(83) = Convert.ToUInt16(NumUpDwn_MultiLoadAddWait.Value)

            ' Reloads the variable from CnfgEngPrm.BitParam(0). The value it held for
            ' CnfgPrgPrm.BitParam(0) was already stored above, so reusing it here loses nothing.
            bitEngPrmVar = CnfgEngPrm.BitParam(0)

            ' Each checkbox below owns one bit of CnfgEngPrm.BitParam(0). Checked ORs the bit in,
            ' unchecked ANDs it out. The bits are independent, so their order does not matter.
            If ChckBx_LosSgnl_Chck.Checked = True Then
                bitEngPrmVar = bitEngPrmVar Or BSET(5)
            Else
                bitEngPrmVar = bitEngPrmVar And BCLR(5)
            End If

            If ChckBx_Cnfg_ChrgVlt_Inp.Checked = True Then
                bitEngPrmVar = bitEngPrmVar Or BSET(1)
            Else
                bitEngPrmVar = bitEngPrmVar And BCLR(1)
            End If

            If ChckBx_CrnkCtWOilPrs.Checked = True Then
                bitEngPrmVar = bitEngPrmVar Or BSET(0)
            Else
                bitEngPrmVar = bitEngPrmVar And BCLR(0)
            End If

            If ChckBx_CanEnb_J1939.Checked = True Then
                bitEngPrmVar = bitEngPrmVar Or BSET(2)
            Else
                bitEngPrmVar = bitEngPrmVar And BCLR(2)
            End If

            If ChckBx_CanDisECMSpeed.Checked = True Then
                bitEngPrmVar = bitEngPrmVar Or BSET(10)
            Else
                bitEngPrmVar = bitEngPrmVar And BCLR(10)
            End If

            If ChckBx_SpeedTggl_J1939.Checked = True Then
                bitEngPrmVar = bitEngPrmVar Or BSET(11)
            Else
                bitEngPrmVar = bitEngPrmVar And BCLR(11)
            End If

            ' Only index 1 sets bit 3. Index 0, any higher index and no selection (-1) all clear
            ' it. Adding a third item to this combo box would therefore not be distinguishable in
            ' the register.
            If (CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1) Then
                bitEngPrmVar = bitEngPrmVar Or BSET(3)
            Else
                bitEngPrmVar = bitEngPrmVar And BCLR(3)
            End If


            ' Same rule as the previous alarm-level combo box, applied to bit 4: only index 1 sets
            ' it.
            If (CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1) Then
                bitEngPrmVar = bitEngPrmVar Or BSET(4)
            Else
                bitEngPrmVar = bitEngPrmVar And BCLR(4)
            End If

            ' The three service checkboxes map to bits 7, 8 and 9 in order. Unchecking one clears
            ' its bit, rather than leaving the previous state.
            If ChckBx_Cnfg_Srvc1_Rst.Checked = True Then
                bitEngPrmVar = bitEngPrmVar Or BSET(7)
            Else
                bitEngPrmVar = bitEngPrmVar And BCLR(7)
            End If

            If ChckBx_Cnfg_Srvc2_Rst.Checked = True Then
                bitEngPrmVar = bitEngPrmVar Or BSET(8)
            Else
                bitEngPrmVar = bitEngPrmVar And BCLR(8)
            End If

            If ChckBx_Cnfg_Srvc3_Rst.Checked = True Then
                bitEngPrmVar = bitEngPrmVar Or BSET(9)
            Else
                bitEngPrmVar = bitEngPrmVar And BCLR(9)
            End If


            ' Stored only after all eleven bit decisions are made. An exception in any of them
            ' leaves the whole word at its old value.
            CnfgEngPrm.BitParam(0) = bitEngPrmVar


            ' Bit 12 is applied to the CnfgPrgPrm.BitParam(3) value loaded at the start of the
            ' Try, not to a fresh read.
            If ChckBx_Eng_Srv_Opt_MntDone.Checked = True Then
                bitPrgPrmVar = bitPrgPrmVar Or BSET(12)
            Else
                bitPrgPrmVar = bitPrgPrmVar And BCLR(12)
            End If


            CnfgPrgPrm.BitParam(3) = bitPrgPrmVar

        Catch ex As Exception
            ' The message shows the exception text with the method name prefixed, in an
            ' Information-style box titled with MsgBxPrgTitleStr. Execution then returns normally
            ' to the caller.
            MsgBox("GetPageEngineConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

#End Region

End Class
End Namespace
