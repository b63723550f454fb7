' Fills the genset and mains configuration pages from configuration register arrays. Each value is
' read from CnfgElcPrm, CnfgEngPrm or CnfgPrgPrm, rescaled to display units and placed into a
' NumericUpDown, combo box or checkbox. Two encodings recur: a plain scale-down by 10 or 2, and an
' offset form where 1000 is subtracted before dividing by 10. The arrays must already hold the
' device values before either routine runs. Option Strict Off lets the Double results of "/" flow
' into Decimal variables and the setters without explicit casts.
Option Strict Off
Option Explicit On

Imports System
Imports System.IO.Ports
Imports System.ComponentModel       'Backgroundworker
Imports System.Drawing.Printing     'Printdocument

Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

#Region "Page Configuration"

    ''' <summary>
    ''' Loads every genset-page control in one pass; the tab's layout decides the order, and no
    ''' value depends on another.
    ''' </summary>
    Private Sub SetPageGensConfig()

        Dim tmpUShort As UShort
        Dim tmpDecimal As Decimal

        Try

            tmpDecimal = 0

            ' BitParam(0) is one flag word shared with the mains page: this page tests bits 1, 2
            ' and 3, and SetPageMainsConfig tests bit 0.
            tmpUShort = CnfgElcPrm.BitParam(0)
            ChckBx_Cnfg_Gens_PhsOrdr.Checked = ChckBitOnValue(tmpUShort, 1)

            ' A set bit selects item 1 and a clear bit selects item 0, so the order of the first
            ' two combo items carries the meaning.
            If ChckBitOnValue(tmpUShort, 2) = True Then
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 0
            End If

            If ChckBitOnValue(tmpUShort, 3) = True Then
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 0
            End If

            SetCmbBxIndex(CmbBx_Cnfg_Gens_ConTyp, CnfgElcPrm.SRegParam(47))

            ' Registers scaled in tenths: a raw 2300 shows as 230.0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt1, CnfgElcPrm.SRegParam(2) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq1, CnfgElcPrm.SRegParam(3) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt2, CnfgElcPrm.SRegParam(4) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq2, CnfgElcPrm.SRegParam(5) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltTrns, CnfgElcPrm.SRegParam(1) / 10)
            ' The hysteresis comes from the program array CnfgPrgPrm rather than the electrical
            ' one and is shown unscaled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltHys, CnfgPrgPrm.SRegParam(17))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFl_Tmr, CnfgElcPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFl_Tmr, CnfgElcPrm.SRegParam(21))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcTrns_Tmr, CnfgElcPrm.SRegParam(53) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcClPls_Tmr, CnfgElcPrm.SRegParam(54) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpPls_Tmr, CnfgElcPrm.SRegParam(55) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr, CnfgElcPrm.SRegParam(56) / 10)
            ' Half-unit scaling: a raw 7 shows as 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr, CnfgElcPrm.SRegParam(57) / 2)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRevPow_Tmr, CnfgElcPrm.SRegParam(33))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLd_Tmr, CnfgElcPrm.SRegParam(39))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLnWait_Tmr, CnfgElcPrm.SRegParam(45))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAd_Dly, CnfgElcPrm.SRegParam(42))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAdSb_Dly, CnfgElcPrm.SRegParam(43) / 2)

            ' Offset encoding: a raw 1100 gives (1100 - 1000) / 10 = 10, and a raw 900 gives -10,
            ' so these controls need a range that reaches below zero.
            tmpDecimal = (CnfgElcPrm.SRegParam(13) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltShd, tmpDecimal)
            tmpDecimal = (CnfgElcPrm.SRegParam(12) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltWrn, tmpDecimal)
            tmpDecimal = (CnfgElcPrm.SRegParam(14) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltWrn, tmpDecimal)
            tmpDecimal = (CnfgElcPrm.SRegParam(15) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltShd, tmpDecimal)

            ' Register 16 already fed NumUpDwn_Cnfg_GnVltFl_Tmr above, so two controls mirror one
            ' register. Changing the scaling of only one of them would make them disagree.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFlTmr, CnfgElcPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlVlt, CnfgElcPrm.SRegParam(27) / 10)

            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlAct, CnfgElcPrm.SRegParam(28))

            ' Frequency limits use the same 1000-offset, tenths encoding as the voltage limits.
            tmpDecimal = (CnfgElcPrm.SRegParam(18) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqShd, tmpDecimal)
            tmpDecimal = (CnfgElcPrm.SRegParam(17) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqWrn, tmpDecimal)
            tmpDecimal = (CnfgElcPrm.SRegParam(19) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqWrn, tmpDecimal)
            tmpDecimal = (CnfgElcPrm.SRegParam(20) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqShd, tmpDecimal)

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFlTmr, CnfgElcPrm.SRegParam(21))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTPrm, CnfgElcPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur1, CnfgElcPrm.SRegParam(34))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur2, CnfgElcPrm.SRegParam(35))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCurMul, CnfgElcPrm.SRegParam(37))

            SetCmbBxIndex(CmbBx_Cnfg_GnOvrCurAct, CnfgElcPrm.SRegParam(36))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlCur, CnfgElcPrm.SRegParam(29) / 10)

            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlCurAct, CnfgElcPrm.SRegParam(30))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwWrn, CnfgElcPrm.SRegParam(31))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwLdDmp, CnfgElcPrm.SRegParam(32))
            ' Registers 33, 39, 42 and 43 are each shown a second time here, with the same scaling
            ' as their first use.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwTmr, CnfgElcPrm.SRegParam(33))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdLDmp, CnfgElcPrm.SRegParam(38))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdTmr, CnfgElcPrm.SRegParam(39))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShLLim, CnfgElcPrm.SRegParam(40))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShHLim, CnfgElcPrm.SRegParam(41))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdDly, CnfgElcPrm.SRegParam(42))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdSbDly, CnfgElcPrm.SRegParam(43) / 2)
            ' The multi-load add and subtract settings come from the engine array CnfgEngPrm and
            ' are passed through unscaled.
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstract, CnfgEngPrm.SRegParam(73))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAdd, CnfgEngPrm.SRegParam(74))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionStart, CnfgEngPrm.SRegParam(80))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionWait, CnfgEngPrm.SRegParam(81))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddStart, CnfgEngPrm.SRegParam(82))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddWait, CnfgEngPrm.SRegParam(83))

            ' The third nominal set lives in DRegParam, not SRegParam. Voltage and frequency are
            ' in tenths, while current, rpm and the overload warning limit are unscaled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt3, CnfgElcPrm.DRegParam(0) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq3, CnfgElcPrm.DRegParam(1) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur3, CnfgElcPrm.DRegParam(2))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm3, CnfgEngPrm.DRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdWarnLimit, CnfgElcPrm.DRegParam(4))

        Catch ex As Exception
            ' Any exception ends the pass. Controls set before the failure keep their new values
            ' and the rest keep whatever they showed before.
            MessageBox.Show("SetPageGensConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try

    End Sub

    ''' <summary>
    ''' Same read-scale-display pattern as the genset page, applied to the mains registers.
    ''' </summary>
    Private Sub SetPageMainsConfig()

        Dim tmpUShort As UShort
        Dim tmpDecimal As Decimal

        Try

            tmpDecimal = 0

            tmpUShort = CnfgElcPrm.BitParam(0)
            ' Bit 0 of the shared flag word, which the genset page leaves alone.
            ChckBx_Cnfg_Mains_PhsOrdr.Checked = ChckBitOnValue(tmpUShort, 0)

            SetCmbBxIndex(CmbBx_Cnfg_Mains_ConTyp, CnfgElcPrm.SRegParam(46))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl_Tmr, CnfgElcPrm.SRegParam(8))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnFrqFl_Tmr, CnfgElcPrm.SRegParam(11))
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcTrns_Tmr2, CnfgElcPrm.SRegParam(48) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcClsPls_Tmr2, CnfgElcPrm.SRegParam(49) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnPls_Tmr2, CnfgElcPrm.SRegParam(50) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcUVCoil_Tmr2, CnfgElcPrm.SRegParam(51) / 10)
            ' Half-unit scaling again: a raw 10 shows as 5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2, CnfgElcPrm.SRegParam(52) / 2)

            ' The 1000-offset encoding: a raw 1150 shows as 15 and a raw 850 as -15.
            tmpDecimal = (CnfgElcPrm.SRegParam(6) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnLVltLim, tmpDecimal)
            tmpDecimal = (CnfgElcPrm.SRegParam(7) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnHVltLim, tmpDecimal)

            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltDrp, CnfgElcPrm.SRegParam(44) / 10)
            ' Register 8 also fed NumUpDwn_Cnfg_MnVltFl_Tmr above, and register 11 likewise feeds
            ' two controls.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl, CnfgElcPrm.SRegParam(8))

            tmpDecimal = (CnfgElcPrm.SRegParam(9) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqLLim, tmpDecimal)
            tmpDecimal = (CnfgElcPrm.SRegParam(10) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqHLim, tmpDecimal)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqFlTmr, CnfgElcPrm.SRegParam(11))

        Catch ex As Exception
            ' As on the genset page, a failure leaves the page partly updated.
            MessageBox.Show("SetPageMainsConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try

    End Sub

#End Region

End Class
End Namespace
