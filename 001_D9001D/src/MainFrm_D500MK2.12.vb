' Copies the generator and mains settings shown on the configuration form into the shared
' parameter structures as 16-bit register values. Each of the two methods reads the controls and
' writes fixed indexes of SRegParam, DRegParam and BitParam. Decimal entries are scaled by 10 or
' by 2, and limit fields also get 1000 added. Both methods read and rewrite the same BitParam(0)
' word, each through its own indexes of BSET and BCLR. Any conversion or access error ends the
' method and shows its message, while registers already written keep their new values.
Option Explicit On
Option Strict On

Imports System
Imports System.Math
Imports System.Array
Imports System.Single
Imports System.Threading
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.CallType
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Data.OleDb
Imports AquaGauge
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports Timer = System.Threading.Timer

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' In this file it serves only as register index 19 of CnfgElcPrm.SRegParam, between the writes
    ''' to 18 and 20.
    ''' </summary>
    Public Const HarmChnIxMax As Integer = 19

    'Structure point de memoire configuration programmateur
    Public CnfgPrgPrm As ConfigStrctr.CnfPrmStrctr
    ''' <summary>
    ''' Electrical, engine and extra parameter sets; GetPageGensConfig writes into all three and
    ''' into CnfgPrgPrm, while GetPageMainsConfig writes only into the electrical set.
    ''' </summary>
    Public CnfgElcPrm As ConfigStrctr.ElcPrmStrctr
    Public CnfgEngPrm As ConfigStrctr.EngPrmStrctr
    Public CnfgExtrPrm As ConfigStrctr.ExtraPrmStrctr

    ''' <summary>
    ''' Mask tables indexed by flag position: a flag is set by ORing with BSET(n) and cleared by
    ''' ANDing with BCLR(n). They must be filled before either method runs, or the first use throws
    ''' and is reported by the Catch.
    ''' </summary>
    Private BSET() As UShort
    Private BCLR() As UShort

    ''' <summary>
    ''' Controls read by the two methods below. Their Value is a Decimal, so CUShort rounds it and
    ''' throws OverflowException if the scaled result falls outside 0 to 65535.
    ''' </summary>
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
    Friend WithEvents NumUpDwn_Cnfg_GnDcCurrRatio As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnUnbVltTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnOverCurTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnUnbCurTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnOvrLdReactiveTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnOvrLdInductiveLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit As System.Windows.Forms.NumericUpDown

    ''' <summary>
    ''' Reads the generator page into the parameter structures. Flags are changed on a local copy of
    ''' BitParam(0) and stored back once, so bits not addressed by masks 1 to 4 keep their current
    ''' value.
    ''' </summary>
    Private Sub GetPageGensConfig()
        Dim BitWrd As UShort
        Dim ErrEx As Exception
        Dim Cond As Boolean
        Try
            BitWrd = CnfgElcPrm.BitParam(0)
            Cond = ChckBx_Cnfg_Gens_PhsOrdr.Checked
            If Cond Then
                BitWrd = BitWrd Or BSET(1)
            Else
                BitWrd = BitWrd And BCLR(1)
            End If
            ' An alarm level combo at index 0, or with no selection (-1), clears the flag; any
            ' later entry sets it.
            Cond = CmbBx_GensetCBAuxAlarmLevel.SelectedIndex > 0
            If Cond Then
                BitWrd = BitWrd Or BSET(2)
            Else
                BitWrd = BitWrd And BCLR(2)
            End If
            Cond = CmbBx_MainsCBAuxAlarmLevel.SelectedIndex > 0
            If Cond Then
                BitWrd = BitWrd Or BSET(3)
            Else
                BitWrd = BitWrd And BCLR(3)
            End If
            Cond = CmbBx_Cnfg_GnEarthCurAlmLvl.SelectedIndex > 0
            If Cond Then
                BitWrd = BitWrd Or BSET(4)
            Else
                BitWrd = BitWrd And BCLR(4)
            End If
            CnfgElcPrm.BitParam(0) = BitWrd
            ' This value goes into the programmer parameter set at index 17, not into the
            ' electrical set.
            CnfgPrgPrm.SRegParam(17) = CUShort(NumUpDwn_Cnfg_GnVltHys.Value)
            CnfgElcPrm.SRegParam(0) = CUShort(NumUpDwn_Cnfg_GnCTPrm.Value)
            ' Scaling by 10 stores one decimal place as an integer: 230.5 becomes 2305.
            CnfgElcPrm.SRegParam(1) = CUShort(NumUpDwn_Cnfg_GnVltTrns.Value * 10)
            CnfgElcPrm.SRegParam(2) = CUShort(NumUpDwn_Cnfg_GnNomVlt1.Value * 10)
            CnfgElcPrm.SRegParam(3) = CUShort(NumUpDwn_Cnfg_GnNomFrq1.Value * 10)
            CnfgElcPrm.SRegParam(4) = CUShort(NumUpDwn_Cnfg_GnNomVlt2.Value * 10)
            CnfgElcPrm.SRegParam(5) = CUShort(NumUpDwn_Cnfg_GnNomFrq2.Value * 10)
            ' Limit fields are stored as value*10 + 1000, so an entry of -5.0 becomes 950 and 12.5
            ' becomes 1125. An entry below -100 makes the result negative, so CUShort throws and
            ' ends the method.
            CnfgElcPrm.SRegParam(12) = CUShort(NumUpDwn_Cnfg_GnLVltWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(13) = CUShort(NumUpDwn_Cnfg_GnLVltShd.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(14) = CUShort(NumUpDwn_Cnfg_GnHVltWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(15) = CUShort(NumUpDwn_Cnfg_GnHVltShd.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(16) = CUShort(NumUpDwn_Cnfg_GnVltFlTmr.Value)
            CnfgElcPrm.SRegParam(17) = CUShort(NumUpDwn_Cnfg_GnLFrqWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(18) = CUShort(NumUpDwn_Cnfg_GnLFrqShd.Value * 10 + 1000)
            ' HarmChnIxMax is 19, so this fills register 19 and keeps the run from 17 to 20
            ' contiguous.
            CnfgElcPrm.SRegParam(HarmChnIxMax) = CUShort(NumUpDwn_Cnfg_GnHFrqWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(20) = CUShort(NumUpDwn_Cnfg_GnHFrqShd.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(21) = CUShort(NumUpDwn_Cnfg_GnFrqFlTmr.Value)
            CnfgElcPrm.SRegParam(27) = CUShort(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)
            ' SelectedIndex is stored directly. With no selection it is -1, so CUShort throws and
            ' every later register is left unwritten.
            CnfgElcPrm.SRegParam(28) = CUShort(CmbBx_Cnfg_GnUnBlAct.SelectedIndex)
            CnfgElcPrm.SRegParam(29) = CUShort(NumUpDwn_Cnfg_GnUnBlCur.Value * 10)
            CnfgElcPrm.SRegParam(30) = CUShort(CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex)
            CnfgElcPrm.SRegParam(31) = CUShort(NumUpDwn_Cnfg_GnRvPwWrn.Value)
            CnfgElcPrm.SRegParam(32) = CUShort(NumUpDwn_Cnfg_GnRvPwLdDmp.Value)
            CnfgElcPrm.SRegParam(33) = CUShort(NumUpDwn_Cnfg_GnRvPwTmr.Value)
            CnfgElcPrm.SRegParam(34) = CUShort(NumUpDwn_Cnfg_GnOvrCur1.Value)
            CnfgElcPrm.SRegParam(35) = CUShort(NumUpDwn_Cnfg_GnOvrCur2.Value)
            CnfgElcPrm.SRegParam(36) = CUShort(CmbBx_Cnfg_GnOvrCurAct.SelectedIndex)
            CnfgElcPrm.SRegParam(37) = CUShort(NumUpDwn_Cnfg_GnOvrCurMul.Value)
            CnfgElcPrm.SRegParam(38) = CUShort(NumUpDwn_Cnfg_GnOvrLdLDmp.Value)
            CnfgElcPrm.SRegParam(39) = CUShort(NumUpDwn_Cnfg_GnOvrLdTmr.Value)
            CnfgElcPrm.SRegParam(40) = CUShort(NumUpDwn_Cnfg_GnLdShLLim.Value)
            CnfgElcPrm.SRegParam(41) = CUShort(NumUpDwn_Cnfg_GnLdShHLim.Value)
            CnfgElcPrm.SRegParam(42) = CUShort(NumUpDwn_Cnfg_GnLdShAdDly.Value)
            ' Scaled by 2 instead of 10: 7.5 becomes 15.
            CnfgElcPrm.SRegParam(43) = CUShort(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)
            CnfgElcPrm.SRegParam(45) = CUShort(NumUpDwn_Cnfg_GnLnWait_Tmr.Value)
            CnfgElcPrm.SRegParam(47) = CUShort(CmbBx_Cnfg_Gens_ConTyp.SelectedIndex)
            CnfgElcPrm.SRegParam(53) = CUShort(NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(54) = CUShort(NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(55) = CUShort(NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(56) = CUShort(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(57) = CUShort(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2)
            ' Multi-load values go into the engine parameter set at indexes 73, 74 and 80 to 83.
            CnfgEngPrm.SRegParam(73) = CUShort(NumUpDwn_MultiLoadSubstract.Value)
            CnfgEngPrm.SRegParam(74) = CUShort(NumUpDwn_MultiLoadAdd.Value)
            CnfgEngPrm.SRegParam(80) = CUShort(NumUpDwn_MultiLoadSubstractionStart.Value)
            CnfgEngPrm.SRegParam(81) = CUShort(NumUpDwn_MultiLoadSubstractionWait.Value)
            CnfgEngPrm.SRegParam(82) = CUShort(NumUpDwn_MultiLoadAddStart.Value)
            CnfgEngPrm.SRegParam(83) = CUShort(NumUpDwn_MultiLoadAddWait.Value)
            ' DRegParam indexes are written out of numeric order (9 before 5); each index is
            ' distinct, so the order has no effect on the result.
            CnfgElcPrm.DRegParam(0) = CUShort(NumUpDwn_Cnfg_GnNomVlt3.Value * 10)
            CnfgElcPrm.DRegParam(1) = CUShort(NumUpDwn_Cnfg_GnNomFrq3.Value * 10)
            CnfgElcPrm.DRegParam(2) = CUShort(NumUpDwn_Cnfg_GnOvrCur3.Value)
            CnfgEngPrm.DRegParam(0) = CUShort(NumUpDwn_Cnfg_Rpm3.Value)
            CnfgElcPrm.DRegParam(4) = CUShort(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)
            CnfgElcPrm.DRegParam(9) = CUShort(NumUpDwn_Cnfg_GnDcCurrRatio.Value)
            CnfgElcPrm.DRegParam(5) = CUShort(NumUpDwn_Cnfg_GnEarthCurRatio.Value)
            CnfgElcPrm.DRegParam(6) = CUShort(CmbBx_Cnfg_GnEarthCurChn.SelectedIndex)
            CnfgElcPrm.DRegParam(7) = CUShort(NumUpDwn_Cnfg_GnEarthCurAlmLmt.Value)
            CnfgElcPrm.DRegParam(8) = CUShort(NumUpDwn_Cnfg_GnEarthCurFltDly.Value)
            ' Timers and reactive-load limits are split across the engine set (91 to 94) and the
            ' extra set (15), with DRegParam(10) in between.
            CnfgEngPrm.SRegParam(92) = CUShort(NumUpDwn_Cnfg_GnUnbVltTmr.Value)
            CnfgElcPrm.DRegParam(10) = CUShort(NumUpDwn_Cnfg_GnOverCurTmr.Value)
            CnfgEngPrm.SRegParam(91) = CUShort(NumUpDwn_Cnfg_GnUnbCurTmr.Value)
            CnfgEngPrm.SRegParam(93) = CUShort(NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit.Value)
            CnfgEngPrm.SRegParam(94) = CUShort(NumUpDwn_Cnfg_GnOvrLdInductiveLimit.Value)
            CnfgExtrPrm.SRegParam(15) = CUShort(NumUpDwn_Cnfg_GnOvrLdReactiveTmr.Value)
        Catch ErrEx
            ' Cond is forced True, so the message box reports the exception that ended the
            ' method early.
            Cond = True
            If Cond Then MsgBox("GetPageGensConfig() : ---> " & ErrEx.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the mains page. It shares BitParam(0) with GetPageGensConfig but changes it only
    ''' through mask index 0, leaving the other flag positions to that method.
    ''' </summary>
    Private Sub GetPageMainsConfig()
        Dim BitWrd As UShort
        Dim ErrEx As Exception
        Dim Cond As Boolean
        Try
            BitWrd = CnfgElcPrm.BitParam(0)
            Cond = ChckBx_Cnfg_Mains_PhsOrdr.Checked
            If Cond Then
                BitWrd = BitWrd Or BSET(0)
            Else
                BitWrd = BitWrd And BCLR(0)
            End If
            CnfgElcPrm.BitParam(0) = BitWrd
            ' Mains limits use the same value*10 + 1000 encoding as the generator limits: 95.0
            ' becomes 1950.
            CnfgElcPrm.SRegParam(6) = CUShort(NumUpDwn_Cnfg_MnLVltLim.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(7) = CUShort(NumUpDwn_Cnfg_MnHVltLim.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(8) = CUShort(NumUpDwn_Cnfg_MnVltFl.Value)
            CnfgElcPrm.SRegParam(9) = CUShort(NumUpDwn_Cnfg_FrqLLim.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(10) = CUShort(NumUpDwn_Cnfg_FrqHLim.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(11) = CUShort(NumUpDwn_Cnfg_FrqFlTmr.Value)
            CnfgElcPrm.SRegParam(44) = CUShort(NumUpDwn_Cnfg_MnVltDrp.Value * 10)
            CnfgElcPrm.SRegParam(46) = CUShort(CmbBx_Cnfg_Mains_ConTyp.SelectedIndex)
            CnfgElcPrm.SRegParam(48) = CUShort(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(49) = CUShort(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(50) = CUShort(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(51) = CUShort(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10)
            ' This timer is scaled by 2, like register 57 on the generator page.
            CnfgElcPrm.SRegParam(52) = CUShort(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2)
            CnfgElcPrm.DRegParam(3) = CUShort(NumUpDwn_Cnfg_MainsCTPrm.Value)
        Catch ErrEx
            ' Same reporting as in GetPageGensConfig; registers assigned before the failure keep
            ' their new values.
            Cond = True
            If Cond Then MsgBox("GetPageMainsConfig() : ---> " & ErrEx.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
End Class
End Namespace
