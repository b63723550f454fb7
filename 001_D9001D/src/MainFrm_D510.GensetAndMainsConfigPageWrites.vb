' Fills the generator and mains configuration pages from parameter arrays already held in
' CnfgElcPrm, CnfgPrgPrm and CnfgEngPrm, so those arrays must be loaded before either method is
' called. Both methods read the same bit word, CnfgElcPrm.BitParam(0): bit 0 feeds the mains page
' and bits 1 to 3 feed the genset page. Register values reach checkboxes, combo boxes and numeric
' up-downs through the ChckBitOnValue, SetCmbBxIndex and SetNumUpDwnValue helpers. Values are
' scaled on the way in, some divided by 10 or 2 and limit registers first shifted by 1000. Neither
' method writes anything back to the arrays.
Option Strict Off
Option Explicit On
Imports System
Imports System.Math
Imports System.IO.Ports
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports DK_MultiControls
Imports System.Management
Imports System.Data.OleDb
Imports AxWMPLib
Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

#Region "GUI Pages"

#Region "Set PAGE Config Generators"
    ''' <summary>
    ''' Copies genset settings to the page in a fixed order. If any step throws, the controls filled
    ''' before it keep their new values and all later controls keep their old ones.
    ''' </summary>
    Private Sub SetPageGensConfig()
        Dim BitParameter As UInt16
        Dim tmp As Decimal = 0D

        Try

            ' The bit word is read once into a local, and bits 1 to 3 are tested from that copy.
            BitParameter = CnfgElcPrm.BitParam(0)

            'GENSET
            ChckBx_Cnfg_Gens_PhsOrdr.Checked = ChckBitOnValue(BitParameter, 1)

            ' Bit 2 set selects item 1, otherwise item 0, so the combo needs at least two items.
            ' Bit 3 below works the same way for the mains breaker combo.
            If ChckBitOnValue(BitParameter, 2) Then
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 0
            End If

            If ChckBitOnValue(BitParameter, 3) Then
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 0
            End If

            ' The register value is used directly as the combo index, with no scaling.
            SetCmbBxIndex(CmbBx_Cnfg_Gens_ConTyp, CnfgElcPrm.SRegParam(47))

            ' The D suffix keeps the division in Decimal, giving one decimal place: raw 2300 shows
            ' as 230.0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt1, CnfgElcPrm.SRegParam(2) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq1, CnfgElcPrm.SRegParam(3) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt2, CnfgElcPrm.SRegParam(4) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq2, CnfgElcPrm.SRegParam(5) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltTrns, CnfgElcPrm.SRegParam(1) / 10D)
            ' This one register comes from CnfgPrgPrm rather than CnfgElcPrm and is passed
            ' unscaled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltHys, CnfgPrgPrm.SRegParam(17))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFl_Tmr, CnfgElcPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFl_Tmr, CnfgElcPrm.SRegParam(21))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcTrns_Tmr, CnfgElcPrm.SRegParam(53) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcClPls_Tmr, CnfgElcPrm.SRegParam(54) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpPls_Tmr, CnfgElcPrm.SRegParam(55) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr, CnfgElcPrm.SRegParam(56) / 10D)
            ' Halving register values: raw 7 shows as 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr, CnfgElcPrm.SRegParam(57) / 2D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRevPow_Tmr, CnfgElcPrm.SRegParam(33))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLd_Tmr, CnfgElcPrm.SRegParam(39))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLnWait_Tmr, CnfgElcPrm.SRegParam(45))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAd_Dly, CnfgElcPrm.SRegParam(42))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAdSb_Dly, CnfgElcPrm.SRegParam(43) / 2D)

            ' Limit registers are stored offset by 1000 so that negative settings fit. Raw 1100
            ' gives 10.0, raw 900 gives -10.0, and raw 1000 gives 0.
            tmp = CDec((CnfgElcPrm.SRegParam(13) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltShd, tmp)

            tmp = CDec((CnfgElcPrm.SRegParam(12) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltWrn, tmp)

            tmp = CDec((CnfgElcPrm.SRegParam(14) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltWrn, tmp)

            tmp = CDec((CnfgElcPrm.SRegParam(15) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltShd, tmp)

            ' Register 16 was already sent to NumUpDwn_Cnfg_GnVltFl_Tmr, so two controls show the
            ' same value. Registers 21, 33, 39, 42 and 43 are also each shown twice further down.
            ' A scaling change to one of these must be made on both lines.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFlTmr, CnfgElcPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlVlt, CnfgElcPrm.SRegParam(27) / 10D)
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlAct, CnfgElcPrm.SRegParam(28))
            tmp = CDec((CnfgElcPrm.SRegParam(18) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqShd, tmp)
            tmp = CDec((CnfgElcPrm.SRegParam(17) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqWrn, tmp)
            tmp = CDec((CnfgElcPrm.SRegParam(19) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqWrn, tmp)
            tmp = CDec((CnfgElcPrm.SRegParam(20) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqShd, tmp)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFlTmr, CnfgElcPrm.SRegParam(21))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTPrm, CnfgElcPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur1, CnfgElcPrm.SRegParam(34))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur2, CnfgElcPrm.SRegParam(35))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCurMul, CnfgElcPrm.SRegParam(37))
            SetCmbBxIndex(CmbBx_Cnfg_GnOvrCurAct, CnfgElcPrm.SRegParam(36))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlCur, CnfgElcPrm.SRegParam(29) / 10D)
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlCurAct, CnfgElcPrm.SRegParam(30))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwWrn, CnfgElcPrm.SRegParam(31))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwLdDmp, CnfgElcPrm.SRegParam(32))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwTmr, CnfgElcPrm.SRegParam(33))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdLDmp, CnfgElcPrm.SRegParam(38))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdTmr, CnfgElcPrm.SRegParam(39))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShLLim, CnfgElcPrm.SRegParam(40))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShHLim, CnfgElcPrm.SRegParam(41))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdDly, CnfgElcPrm.SRegParam(42))
            ' Uses the same halving as the earlier read of register 43, so both controls agree.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdSbDly, CnfgElcPrm.SRegParam(43) / 2D)
            ' The multi-load values come from the engine array CnfgEngPrm and are passed unscaled.
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstract, CnfgEngPrm.SRegParam(73))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAdd, CnfgEngPrm.SRegParam(74))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionStart, CnfgEngPrm.SRegParam(80))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionWait, CnfgEngPrm.SRegParam(81))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddStart, CnfgEngPrm.SRegParam(82))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddWait, CnfgEngPrm.SRegParam(83))
            ' DRegParam is a separate array from SRegParam. Its entries 0 and 1 take the same
            ' divide-by-10 scaling as the single registers, while entries 2 and 4 are passed
            ' unscaled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt3, CnfgElcPrm.DRegParam(0) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq3, CnfgElcPrm.DRegParam(1) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur3, CnfgElcPrm.DRegParam(2))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm3, CnfgEngPrm.DRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdWarnLimit, CnfgElcPrm.DRegParam(4))

        Catch ex As Exception
            ' Shows the full exception text, including the stack, naming this method as the
            ' source.
            MessageBox.Show("SetPageGensConfig() ---> : " + ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub
#End Region

#Region "SetPageMainsConfig"
    ''' <summary>
    ''' Mains counterpart of SetPageGensConfig. It uses the same bit word, the same scaling rules
    ''' and the same partial-fill behaviour when an exception is thrown.
    ''' </summary>
    Private Sub SetPageMainsConfig()
        Dim BitParameter As UInt16
        Dim tmp As Decimal = 0D

        Try
            BitParameter = CnfgElcPrm.BitParam(0)

            ' Bit 0 of the shared word belongs to mains. The genset phase-order box uses bit 1.
            ChckBx_Cnfg_Mains_PhsOrdr.Checked = ChckBitOnValue(BitParameter, 0)
            SetCmbBxIndex(CmbBx_Cnfg_Mains_ConTyp, CnfgElcPrm.SRegParam(46))

            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl_Tmr, CnfgElcPrm.SRegParam(8))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnFrqFl_Tmr, CnfgElcPrm.SRegParam(11))
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcTrns_Tmr2, CnfgElcPrm.SRegParam(48) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcClsPls_Tmr2, CnfgElcPrm.SRegParam(49) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnPls_Tmr2, CnfgElcPrm.SRegParam(50) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcUVCoil_Tmr2, CnfgElcPrm.SRegParam(51) / 10D)
            ' The open/close fail timer is halved, as on the genset page: raw 9 shows as 4.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2, CnfgElcPrm.SRegParam(52) / 2D)

            ' Same 1000 offset as the genset limits: raw 1150 shows as 15.0.
            tmp = CDec((CnfgElcPrm.SRegParam(6) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnLVltLim, tmp)

            tmp = CDec((CnfgElcPrm.SRegParam(7) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnHVltLim, tmp)

            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltDrp, CnfgElcPrm.SRegParam(44) / 10D)
            ' Register 8 already feeds NumUpDwn_Cnfg_MnVltFl_Tmr, and register 11 on the last
            ' assignment repeats NumUpDwn_Cnfg_MnFrqFl_Tmr, so each value appears in two controls.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl, CnfgElcPrm.SRegParam(8))

            tmp = CDec((CnfgElcPrm.SRegParam(9) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqLLim, tmp)

            tmp = CDec((CnfgElcPrm.SRegParam(10) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqHLim, tmp)

            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqFlTmr, CnfgElcPrm.SRegParam(11))
        Catch ex As Exception
            ' Reports any failure with this method's name before the rest of the page is left
            ' unfilled.
            MessageBox.Show("SetPageMainsConfig() ---> : " + ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub
#End Region

#End Region

End Class
End Namespace
