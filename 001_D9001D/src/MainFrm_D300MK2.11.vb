' Copies the generator and mains configuration pages of the form into in-memory parameter register
' arrays. Numeric and combo box values are scaled, offset or used as indices and stored as UInt16
' register words, and checkboxes and combo choices are folded into bits of BitParam(0).
' GetPageGensConfig and GetPageMainsConfig both read-modify-write the same BitParam(0) word but
' touch different bits, so either may run first. BSET and BCLR must be filled before either method
' is called.
Imports System.Timers
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public constant with the value 19.
    ''' </summary>
    Public Const HarmChnIxMax As Integer = 19
    ''' <summary>
    ''' The four parameter structures below are the destinations written by the GetPage methods;
    ''' each control value ends up in a fixed register slot of one of them.
    ''' </summary>
    Public CnfgPrgPrm As ConfigStrctr.CnfPrmStrctr
    Public CnfgElcPrm As ConfigStrctr.ElcPrmStrctr
    Public CnfgEngPrm As ConfigStrctr.EngPrmStrctr
    Public CnfgExtrPrm As ConfigStrctr.ExtraPrmStrctr

    ''' <summary>
    ''' Controls declared in this part of the form and read by the GetPage methods below.
    ''' </summary>
    Friend WithEvents NumUpDwn_Cnfg_CntcClsPls_Tmr2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_CntcTrns_Tmr2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents CmbBx_MainsCBAuxAlarmLevel As System.Windows.Forms.ComboBox
    Friend WithEvents NumUpDwn_Cnfg_GnUnbVltTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnOverCurTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnUnbCurTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnOvrLdReactiveTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnOvrLdInductiveLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit As System.Windows.Forms.NumericUpDown

#Region "Page Config Generator"
#Region "Page Config Generator Variables"
    ''' <summary>
    ''' Per-bit masks indexed by bit number: BSET(n) is ORed in to set a flag and BCLR(n) is ANDed
    ''' in to clear it, so BCLR(n) must hold the complement of BSET(n).
    ''' </summary>
    Private BSET() As UInt16
    Private BCLR() As UInt16
#End Region
#Region "Page Config Generator Procedure"
    'Get Page Config Generator Parameters
    Private Sub GetPageGensConfig()
        ' Working copy of the config bit word, so that bits the page doesn't own keep their
        ' current values.
        Dim TmpBit As UInt16
        Try
            '-------------- Elecric CFG Prm registers ---------------
            '----->Sre0: Element000 , Config bits
            TmpBit = CnfgElcPrm.BitParam(0)
            ' Bits 1 to 3 belong to this page; bit 0 is left to GetPageMainsConfig.
            If ChckBx_Cnfg_Gens_PhsOrdr.Checked = True Then
                TmpBit = TmpBit Or BSET(1)
            Else
                TmpBit = TmpBit And BCLR(1)
            End If
            ' Only index 0 clears the flag; any higher index sets it, and no selection (-1) also
            ' clears it.
            If CmbBx_GensetCBAuxAlarmLevel.SelectedIndex > 0 Then
                TmpBit = TmpBit Or BSET(2)
            Else
                TmpBit = TmpBit And BCLR(2)
            End If
            If CmbBx_MainsCBAuxAlarmLevel.SelectedIndex > 0 Then
                TmpBit = TmpBit Or BSET(3)
            Else
                TmpBit = TmpBit And BCLR(3)
            End If
            ' Written back once, after all three bits are decided.
            CnfgElcPrm.BitParam(0) = TmpBit
            'Measurement tolerance in [%]
            CnfgPrgPrm.SRegParam(17) = Convert.ToUInt16(NumUpDwn_Cnfg_GnVltHys.Value)
            ' Stored as whole units: Convert.ToUInt16 rounds a decimal to the nearest integer,
            ' with halves going to the even value.
            CnfgElcPrm.SRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCTPrm.Value)
            'Voltage transformer primary voltage
            CnfgElcPrm.SRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_GnVltTrns.Value * 10)
            'Indirect (%) Element002
            CnfgElcPrm.SRegParam(2) = Convert.ToUInt16(NumUpDwn_Cnfg_GnNomVlt1.Value * 10)
            'Indirect (%) Element003
            CnfgElcPrm.SRegParam(3) = Convert.ToUInt16(NumUpDwn_Cnfg_GnNomFrq1.Value * 10)
            'Indirect (%) Element004
            CnfgElcPrm.SRegParam(4) = Convert.ToUInt16(NumUpDwn_Cnfg_GnNomVlt2.Value * 10)
            'Indirect (%) Element005
            CnfgElcPrm.SRegParam(5) = Convert.ToUInt16(NumUpDwn_Cnfg_GnNomFrq2.Value * 10)
            ' Adding 1000 after scaling lets negative settings fit an unsigned register: -12.5
            ' becomes 875 and 10.0 becomes 1100. Anything below -100.0 gives a negative result,
            ' and Convert.ToUInt16 throws OverflowException.
            CnfgElcPrm.SRegParam(12) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLVltWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(13) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLVltShd.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(14) = Convert.ToUInt16(NumUpDwn_Cnfg_GnHVltWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(15) = Convert.ToUInt16(NumUpDwn_Cnfg_GnHVltShd.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(16) = Convert.ToUInt16(NumUpDwn_Cnfg_GnVltFlTmr.Value)
            CnfgElcPrm.SRegParam(17) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLFrqWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(18) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLFrqShd.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(HarmChnIxMax) = Convert.ToUInt16(NumUpDwn_Cnfg_GnHFrqWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(20) = Convert.ToUInt16(NumUpDwn_Cnfg_GnHFrqShd.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(21) = Convert.ToUInt16(NumUpDwn_Cnfg_GnFrqFlTmr.Value)
            CnfgElcPrm.SRegParam(27) = Convert.ToUInt16(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)
            ' A combo box choice is stored as its index. With nothing selected the index is -1,
            ' and CUShort throws, which aborts the remaining writes.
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
            ' Doubling stores half-step values as integers, so 2.5 becomes 5.
            CnfgElcPrm.SRegParam(43) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)
            CnfgElcPrm.SRegParam(45) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLnWait_Tmr.Value)
            CnfgElcPrm.SRegParam(47) = CUShort(CmbBx_Cnfg_Gens_ConTyp.SelectedIndex)
            CnfgElcPrm.SRegParam(53) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(54) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(55) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(56) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(57) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2)

            ' These multi-load values go into the engine register group, not the electric one,
            ' even though they are taken from this page.
            CnfgEngPrm.SRegParam(73) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstract.Value)
            CnfgEngPrm.SRegParam(74) = Convert.ToUInt16(NumUpDwn_MultiLoadAdd.Value)
            CnfgEngPrm.SRegParam(80) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstractionStart.Value)
            CnfgEngPrm.SRegParam(81) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstractionWait.Value)
            CnfgEngPrm.SRegParam(82) = Convert.ToUInt16(NumUpDwn_MultiLoadAddStart.Value)
            CnfgEngPrm.SRegParam(83) = Convert.ToUInt16(NumUpDwn_MultiLoadAddWait.Value)

            ' The secondary D registers take the same UInt16 scaling as the S registers above.
            CnfgElcPrm.DRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_GnNomVlt3.Value * 10)
            CnfgElcPrm.DRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_GnNomFrq3.Value * 10)
            CnfgElcPrm.DRegParam(2) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrCur3.Value)
            CnfgEngPrm.DRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_Rpm3.Value)
            CnfgElcPrm.DRegParam(4) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)


            ' The remaining timers and limits are spread over the engine, electric D and extra
            ' register groups. Their slots are fixed by index here and must match wherever the
            ' registers are read back.
            CnfgEngPrm.SRegParam(92) = Convert.ToUInt16(NumUpDwn_Cnfg_GnUnbVltTmr.Value)
            CnfgElcPrm.DRegParam(10) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOverCurTmr.Value)

            CnfgEngPrm.SRegParam(91) = Convert.ToUInt16(NumUpDwn_Cnfg_GnUnbCurTmr.Value)

            CnfgEngPrm.SRegParam(93) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit.Value)
            CnfgEngPrm.SRegParam(94) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrLdInductiveLimit.Value)
            CnfgExtrPrm.SRegParam(15) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrLdReactiveTmr.Value)

        Catch ex As Exception
            ' A failed conversion stops the method at that line. Registers already written keep
            ' their new values and later ones keep their old values, and the error is shown only
            ' when DisplayMode is at least Mode4_15.
            If DisplayMode >= Mode4_15 Then MsgBox("GetPageGensConfig() : ---> " & ex.Message, _
            MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' The same pattern as GetPageGensConfig, for the mains page. It owns bit 0 of BitParam(0) and
    ''' electric registers 6 to 11, 44, 46 and 48 to 52.
    ''' </summary>
    Private Sub GetPageMainsConfig()
        Dim TmpBit As UInt16
        Try
            '-------------- Elecric CFG Prm registers ---------------
            '----->Sre0: Element000 , Config bits
            TmpBit = CnfgElcPrm.BitParam(0)
            ' Only bit 0 changes here; bits 1 to 3 set by the generator page are kept through the
            ' read-modify-write.
            If ChckBx_Cnfg_Mains_PhsOrdr.Checked = True Then
                TmpBit = TmpBit Or BSET(0)
            Else
                TmpBit = TmpBit And BCLR(0)
            End If
            CnfgElcPrm.BitParam(0) = TmpBit
            ' The mains limits use the same ×10 and +1000 coding as the generator limits, so 90.0
            ' is stored as 1900.
            CnfgElcPrm.SRegParam(6) = Convert.ToUInt16(NumUpDwn_Cnfg_MnLVltLim.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(7) = Convert.ToUInt16(NumUpDwn_Cnfg_MnHVltLim.Value * 10 + 1000)
            ' Timers without a factor are stored in the control's own units, rounded to whole
            ' numbers.
            CnfgElcPrm.SRegParam(8) = Convert.ToUInt16(NumUpDwn_Cnfg_MnVltFl.Value)
            CnfgElcPrm.SRegParam(9) = Convert.ToUInt16(NumUpDwn_Cnfg_FrqLLim.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(10) = Convert.ToUInt16(NumUpDwn_Cnfg_FrqHLim.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(11) = Convert.ToUInt16(NumUpDwn_Cnfg_FrqFlTmr.Value)
            ' This value is scaled by 10 without the 1000 offset, so a negative setting overflows
            ' instead of being stored.
            CnfgElcPrm.SRegParam(44) = Convert.ToUInt16(NumUpDwn_Cnfg_MnVltDrp.Value * 10)
            CnfgElcPrm.SRegParam(46) = CUShort(CmbBx_Cnfg_Mains_ConTyp.SelectedIndex)
            ' The contactor timers are scaled by 10 like the generator ones in registers 53 to 56,
            ' and the fail timer is doubled as in register 57.
            CnfgElcPrm.SRegParam(48) = Convert.ToUInt16(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(49) = Convert.ToUInt16(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(50) = Convert.ToUInt16(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(51) = Convert.ToUInt16(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(52) = Convert.ToUInt16(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2)
        Catch ex As Exception
            ' As in GetPageGensConfig, a conversion error leaves the mains registers partly
            ' updated, and it is reported only at the higher display mode.
            If DisplayMode >= Mode4_15 Then MsgBox("GetPageMainsConfig() : ---> " & ex.Message, _
            MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region
#End Region

End Class
End Namespace
