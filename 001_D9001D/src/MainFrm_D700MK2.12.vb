' Reads the generator and mains settings from the configuration page controls and packs them into
' the parameter register arrays of CnfgElcPrm, CnfgPrgPrm and CnfgEngPrm. Check boxes and combo
' selections become single bits in BitParam(0), set with a BSET mask and cleared with a BCLR mask.
' Numeric values are scaled by 10 or 2 before conversion to UShort, and limit values also get an
' offset of 1000. Both methods read, modify and write back the same BitParam(0) word, and each
' touches only its own bits, so calling them in either order gives the same word.
Imports System.Management
Imports System.IO.Ports
Imports System.Drawing

Namespace D9001D

Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Besides its own meaning, its value of 19 serves as the SRegParam index for the generator
    ''' high-frequency warning limit in GetPageGensConfig.
    ''' </summary>
    Public Const HarmChnIxMax As Integer = 19
    ''' <summary>
    ''' Engine parameter block; GetPageGensConfig writes the multi-load registers and DRegParam(0)
    ''' here even though they sit on the generator page.
    ''' </summary>
    Public CnfgEngPrm As ConfigStrctr.EngPrmStrctr
    ''' <summary>
    ''' Bit masks indexed by bit number: OR with BSET(n) sets bit n. Both arrays must be filled
    ''' before either Get method runs, otherwise the first use throws and the Catch handler reports
    ''' it.
    ''' </summary>
    Dim BSET() As UShort
    ''' <summary>
    ''' Partner of BSET: AND with BCLR(n) clears bit n and keeps every other bit.
    ''' </summary>
    Dim BCLR() As UShort

#Region "Config Page"
    'Config Page:
    Friend WithEvents NumUpDwn_Cnfg_GnLVltShd As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnLVltWrn As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnHFrqShd As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnHFrqWrn As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnLFrqShd As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnLFrqWrn As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_MnHVltLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_MnLVltLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_FrqHLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_FrqLLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChckBx_Cnfg_ChrgVltII_Inp As System.Windows.Forms.CheckBox
#End Region

#Region "GetPage "
    ''' <summary>
    ''' Copies the generator settings from the page into the parameter registers. Each register is
    ''' filled in turn, so an exception stops the rest: registers already written keep their new
    ''' values, later ones keep their old values, and the exception is reported by the Catch below.
    ''' </summary>
    Private Sub GetPageGensConfig()
        Try
            ' Starts from the current word rather than zero, so bits owned by GetPageMainsConfig,
            ' such as bit 0, survive this method.
            Dim Gens_BitParam As UShort = CnfgElcPrm.BitParam(0)
            If (ChckBx_Cnfg_Gens_PhsOrdr.Checked = True) Then
                Gens_BitParam = Gens_BitParam Or BSET(1)
            Else
                Gens_BitParam = Gens_BitParam And BCLR(1)
            End If
            If (ChckBx_Cnfg_ChrgVltII_Inp.Checked = True) Then
                Gens_BitParam = Gens_BitParam Or BSET(10)
            Else
                Gens_BitParam = Gens_BitParam And BCLR(10)
            End If
            ' Any choice past the first item sets the bit. Index 0, or no selection (-1), clears
            ' it.
            If (Me.CmbBx_GensetCBAuxAlarmLevel.SelectedIndex > 0) Then
                Gens_BitParam = Gens_BitParam Or BSET(2)
            Else
                Gens_BitParam = Gens_BitParam And BCLR(2)
            End If
            If (Me.CmbBx_MainsCBAuxAlarmLevel.SelectedIndex > 0) Then
                Gens_BitParam = Gens_BitParam Or BSET(3)
            Else
                Gens_BitParam = Gens_BitParam And BCLR(3)
            End If
            If (Me.CmbBx_Cnfg_GnEarthCurAlmLvl.SelectedIndex > 0) Then
                Gens_BitParam = Gens_BitParam Or BSET(4)
            Else
                Gens_BitParam = Gens_BitParam And BCLR(4)
            End If
            CnfgElcPrm.BitParam(0) = Gens_BitParam

            ' This register goes to the program parameter block, not to CnfgElcPrm like the rest.
            Me.CnfgPrgPrm.SRegParam(17) = Convert.ToUInt16(NumUpDwn_Cnfg_GnVltHys.Value)

            CnfgElcPrm.SRegParam(0) = Convert.ToUInt16(Me.NumUpDwn_Cnfg_GnCTPrm.Value)
            ' Scaling by 10 keeps one decimal place in an integer register, so 230.5 is stored as
            ' 2305. Convert.ToUInt16 on a Decimal rounds to the nearest whole number and throws
            ' OverflowException outside 0..65535.
            CnfgElcPrm.SRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_GnVltTrns.Value * 10)
            CnfgElcPrm.SRegParam(2) = Convert.ToUInt16(NumUpDwn_Cnfg_GnNomVlt1.Value * 10)
            CnfgElcPrm.SRegParam(3) = Convert.ToUInt16(NumUpDwn_Cnfg_GnNomFrq1.Value * 10)
            CnfgElcPrm.SRegParam(4) = Convert.ToUInt16(NumUpDwn_Cnfg_GnNomVlt2.Value * 10)
            CnfgElcPrm.SRegParam(5) = Convert.ToUInt16(NumUpDwn_Cnfg_GnNomFrq2.Value * 10)
            ' The +1000 offset lets negative settings fit an unsigned register. For example, -15.5
            ' gives -155 + 1000 = 845, and 0 gives 1000. A value below -100.0 would give a
            ' negative result and overflow.
            CnfgElcPrm.SRegParam(12) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLVltWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(13) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLVltShd.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(14) = Convert.ToUInt16(NumUpDwn_Cnfg_GnHVltWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(15) = Convert.ToUInt16(NumUpDwn_Cnfg_GnHVltShd.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(16) = Convert.ToUInt16(NumUpDwn_Cnfg_GnVltFlTmr.Value)
            CnfgElcPrm.SRegParam(17) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLFrqWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(18) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLFrqShd.Value * 10 + 1000)
            ' HarmChnIxMax is 19, so this fills SRegParam(19), between registers 18 and 20.
            CnfgElcPrm.SRegParam(HarmChnIxMax) = Convert.ToUInt16(NumUpDwn_Cnfg_GnHFrqWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(20) = Convert.ToUInt16(NumUpDwn_Cnfg_GnHFrqShd.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(21) = Convert.ToUInt16(NumUpDwn_Cnfg_GnFrqFlTmr.Value)
            CnfgElcPrm.SRegParam(27) = Convert.ToUInt16(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)
            ' Stores the combo position as-is, so the order of items in the combo box must match
            ' the codes the register expects.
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
            ' Scaling by 2 stores half-unit steps, so 1.5 becomes 3.
            CnfgElcPrm.SRegParam(43) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)
            CnfgElcPrm.SRegParam(45) = Convert.ToUInt16(Me.NumUpDwn_Cnfg_GnLnWait_Tmr.Value)
            CnfgElcPrm.SRegParam(47) = CUShort(Me.CmbBx_Cnfg_Gens_ConTyp.SelectedIndex)
            CnfgElcPrm.SRegParam(53) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(54) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(55) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(56) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(57) = Convert.ToUInt16(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2)
            Me.CnfgEngPrm.SRegParam(73) = Convert.ToUInt16(Me.NumUpDwn_MultiLoadSubstract.Value)
            Me.CnfgEngPrm.SRegParam(74) = Convert.ToUInt16(Me.NumUpDwn_MultiLoadAdd.Value)
            Me.CnfgEngPrm.SRegParam(80) = Convert.ToUInt16(Me.NumUpDwn_MultiLoadSubstractionStart.Value)
            Me.CnfgEngPrm.SRegParam(81) = Convert.ToUInt16(Me.NumUpDwn_MultiLoadSubstractionWait.Value)
            Me.CnfgEngPrm.SRegParam(82) = Convert.ToUInt16(Me.NumUpDwn_MultiLoadAddStart.Value)
            Me.CnfgEngPrm.SRegParam(83) = Convert.ToUInt16(Me.NumUpDwn_MultiLoadAddWait.Value)
            ' The DRegParam registers use the same scaling rules as the SRegParam registers:
            ' nominal voltage and frequency ×10, the rest unscaled.
            CnfgElcPrm.DRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_GnNomVlt3.Value * 10)
            CnfgElcPrm.DRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_GnNomFrq3.Value * 10)
            CnfgElcPrm.DRegParam(2) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrCur3.Value)
            ' The third RPM value goes to the engine block's DRegParam(0), not to the electrical
            ' block.
            CnfgEngPrm.DRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_Rpm3.Value)
            CnfgElcPrm.DRegParam(4) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)
            CnfgElcPrm.DRegParam(5) = Convert.ToUInt16(NumUpDwn_Cnfg_GnEarthCurRatio.Value)
            CnfgElcPrm.DRegParam(6) = CUShort(CmbBx_Cnfg_GnEarthCurChn.SelectedIndex)
            CnfgElcPrm.DRegParam(7) = Convert.ToUInt16(NumUpDwn_Cnfg_GnEarthCurAlmLmt.Value)
            CnfgElcPrm.DRegParam(8) = Convert.ToUInt16(NumUpDwn_Cnfg_GnEarthCurFltDly.Value)

        Catch ex As Exception
            ' Nothing is rethrown, so the caller carries on with whatever registers were already
            ' updated before the failing line.
            MsgBox("GetPageGensConfig() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Mains counterpart of GetPageGensConfig. It uses the same bit-mask and scaling rules and
    ''' writes mains registers only, apart from bit 0 of the shared BitParam(0) word.
    ''' </summary>
    Private Sub GetPageMainsConfig()
        Try
            ' Same word that GetPageGensConfig edits. Only bit 0 is changed here, so generator
            ' bits 1 to 4 and 10 are preserved.
            Dim Mains_BitParam As UShort = CnfgElcPrm.BitParam(0)
            If (ChckBx_Cnfg_Mains_PhsOrdr.Checked = True) Then
                Mains_BitParam = Mains_BitParam Or BSET(0)
            Else
                Mains_BitParam = Mains_BitParam And BCLR(0)
            End If
            CnfgElcPrm.BitParam(0) = Mains_BitParam

            ' Same offset encoding as the generator limits: 10.0 becomes 1100 and -10.0 becomes
            ' 900.
            CnfgElcPrm.SRegParam(6) = Convert.ToUInt16(NumUpDwn_Cnfg_MnLVltLim.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(7) = Convert.ToUInt16(NumUpDwn_Cnfg_MnHVltLim.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(8) = Convert.ToUInt16(NumUpDwn_Cnfg_MnVltFl.Value)
            CnfgElcPrm.SRegParam(9) = Convert.ToUInt16(NumUpDwn_Cnfg_FrqLLim.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(10) = Convert.ToUInt16(NumUpDwn_Cnfg_FrqHLim.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(11) = Convert.ToUInt16(NumUpDwn_Cnfg_FrqFlTmr.Value)
            CnfgElcPrm.SRegParam(44) = Convert.ToUInt16(NumUpDwn_Cnfg_MnVltDrp.Value * 10)
            CnfgElcPrm.SRegParam(46) = CUShort(CmbBx_Cnfg_Mains_ConTyp.SelectedIndex)
            ' Mains contactor timers are stored ×10, the same as the generator timers in registers
            ' 53 to 56.
            CnfgElcPrm.SRegParam(48) = Convert.ToUInt16(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(49) = Convert.ToUInt16(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(50) = Convert.ToUInt16(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(51) = Convert.ToUInt16(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10)
            ' The open/close failure timer uses ×2 scaling, the same as its generator counterpart
            ' in register 57.
            CnfgElcPrm.SRegParam(52) = Convert.ToUInt16(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2)
            ' Mains CT primary is stored unscaled in a D register, while the generator CT primary
            ' sits in SRegParam(0).
            CnfgElcPrm.DRegParam(3) = Convert.ToUInt16(NumUpDwn_Cnfg_MainsCTPrm.Value)
        Catch ex As Exception
            MsgBox("GetPageMainsConfig() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub


#End Region

End Class
End Namespace
