' Fills the generator and mains configuration pages of this form from parameter arrays held by
' CnfgElcPrm, CnfgEngPrm and CnfgPrgPrm. Raw register values are turned into display values by one
' of a few rules: taken as they are, divided by 10, divided by 2, or shifted down by 1000 and then
' divided by 10. Both methods read the same flag word, CnfgElcPrm.BitParam(0), and neither writes
' anything back. Each shows whatever the arrays hold when it is called, so the arrays must be
' loaded first.
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.Win32

Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies genset settings from the parameter arrays into the genset page controls, one control
    ''' at a time, in the order they are listed.
    ''' </summary>
    Private Sub SetPageGensConfig()

        Try

            Dim tmpVal As UInt16
            Dim tmpdecVal As Decimal = Nothing

            ' This one flag word holds flags for both pages. SetPageMainsConfig reads it again for
            ' the mains phase order.
            tmpVal = CnfgElcPrm.BitParam(0)

            'Genset
            ChckBx_Cnfg_Gens_PhsOrdr.Checked = ChckBitOnValue(tmpVal, 1) 'Phase Order
            ' A set flag selects index 1 and a clear flag selects index 0, so the combo box acts
            ' as a two-way choice.
            If ChckBitOnValue(tmpVal, 2) Then  'Aux 1
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 0
            End If
            ' The genset routine also sets the mains aux alarm combo box here, and
            ' SetPageMainsConfig does not touch it.
            If ChckBitOnValue(tmpVal, 3) Then  'Aux 2
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 0
            End If

            SetCmbBxIndex(CmbBx_Cnfg_Gens_ConTyp, CnfgElcPrm.SRegParam(47))

            ' Converting to Decimal first makes the quotient a Decimal, so raw 2305 shows as
            ' 230.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt1, (CDec(CnfgElcPrm.SRegParam(2)) / 10))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq1, (CDec(CnfgElcPrm.SRegParam(3)) / 10))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt2, (CDec(CnfgElcPrm.SRegParam(4)) / 10))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq2, (CDec(CnfgElcPrm.SRegParam(5)) / 10))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltTrns, (CDec(CnfgElcPrm.SRegParam(1)) / 10))
            ' This value comes from CnfgPrgPrm, not CnfgElcPrm. Its index 17 is not the same as
            ' CnfgElcPrm register 17, which is read below for the low frequency warning.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltHys, CnfgPrgPrm.SRegParam(17))
            ' Register 16 also fills NumUpDwn_Cnfg_GnVltFlTmr further down. Registers 21, 33, 39,
            ' 42 and 43 each feed two boxes in the same way, so each pair shows one value after
            ' this runs.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFl_Tmr, CnfgElcPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFl_Tmr, CnfgElcPrm.SRegParam(21))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcTrns_Tmr, (CDec(CnfgElcPrm.SRegParam(53)) / 10))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcClPls_Tmr, (CDec(CnfgElcPrm.SRegParam(54)) / 10))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpPls_Tmr, (CDec(CnfgElcPrm.SRegParam(55)) / 10))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr, (CDec(CnfgElcPrm.SRegParam(56)) / 10))
            ' Scaled by half rather than by tenths, so raw 7 shows as 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr, (CDec(CnfgElcPrm.SRegParam(57)) / 2))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRevPow_Tmr, CnfgElcPrm.SRegParam(33))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLd_Tmr, CnfgElcPrm.SRegParam(39))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLnWait_Tmr, CnfgElcPrm.SRegParam(45))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAd_Dly, CnfgElcPrm.SRegParam(42))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAdSb_Dly, (CDec(CnfgElcPrm.SRegParam(43)) / 2))

            'Low Voltage Shutdown
            tmpdecVal = (CDec(CnfgElcPrm.SRegParam(13) - 1000) / 10)
            ' The 1000 is subtracted before CDec and the division by 10 comes after it. So raw 950
            ' shows -5.0, raw 1000 shows 0.0 and raw 1100 shows 10.0. Registers 12 to 15 and 17 to
            ' 20 all use this offset rule.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltShd, tmpdecVal)
            tmpdecVal = (CDec(CnfgElcPrm.SRegParam(12) - 1000) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltWrn, tmpdecVal)
            'Heigh Voltage Shutdown
            tmpdecVal = (CDec(CnfgElcPrm.SRegParam(14) - 1000) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltWrn, tmpdecVal)
            tmpdecVal = (CDec(CnfgElcPrm.SRegParam(15) - 1000) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltShd, tmpdecVal)

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFlTmr, CnfgElcPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlVlt, (CDec(CnfgElcPrm.SRegParam(27)) / 10))
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlAct, CnfgElcPrm.SRegParam(28))

            'Low Freq. Shutdown
            tmpdecVal = (CDec(CnfgElcPrm.SRegParam(18) - 1000) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqShd, tmpdecVal)
            tmpdecVal = (CDec(CnfgElcPrm.SRegParam(17) - 1000) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqWrn, tmpdecVal)
            'High Freq. Shutdown
            tmpdecVal = (CDec(CnfgElcPrm.SRegParam(19) - 1000) / 10)
            ' This value is read at register 19, after the low frequency pair. Changing that
            ' index changes which register fills this box.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqWrn, tmpdecVal)
            tmpdecVal = (CDec(CnfgElcPrm.SRegParam(20) - 1000) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqShd, tmpdecVal)

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFlTmr, CnfgElcPrm.SRegParam(21))
            'Over Current Delayed & Instance Shutdown
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTPrm, CnfgElcPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur1, CnfgElcPrm.SRegParam(34))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur2, CnfgElcPrm.SRegParam(35))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCurMul, CnfgElcPrm.SRegParam(37))
            SetCmbBxIndex(CmbBx_Cnfg_GnOvrCurAct, CnfgElcPrm.SRegParam(36))

            'GenUnblockCurrent Action
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlCur, (CDec(CnfgElcPrm.SRegParam(29)) / 10))
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlCurAct, CnfgElcPrm.SRegParam(30))

            'Reverse Power Delayed & Instance Shutdown
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwWrn, CnfgElcPrm.SRegParam(31))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwLdDmp, CnfgElcPrm.SRegParam(32))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwTmr, CnfgElcPrm.SRegParam(33))

            'Over Load Delayed & Instance Shutdown
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdLDmp, CnfgElcPrm.SRegParam(38))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdTmr, CnfgElcPrm.SRegParam(39))

            'Gen.Load Shedding
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShLLim, CnfgElcPrm.SRegParam(40))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShHLim, CnfgElcPrm.SRegParam(41))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdDly, CnfgElcPrm.SRegParam(42))
            ' Register 43 is divided by 2 here as for NumUpDwn_Cnfg_GnLdAdSb_Dly, so raw 20 shows
            ' as 10.0 in both.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdSbDly, (CDec(CnfgElcPrm.SRegParam(43)) / 2))

            ' The multi-load settings are read unscaled from the engine array at indices 73, 74
            ' and 80 to 83.
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstract, CnfgEngPrm.SRegParam(73))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAdd, CnfgEngPrm.SRegParam(74))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionStart, CnfgEngPrm.SRegParam(80))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionWait, CnfgEngPrm.SRegParam(81))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddStart, CnfgEngPrm.SRegParam(82))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddWait, CnfgEngPrm.SRegParam(83))

            ' These come from the DRegParam array rather than SRegParam. Voltage and frequency
            ' still use the tenths scaling, and the other values are shown raw.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt3, CDec(CnfgElcPrm.DRegParam(0)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq3, CDec(CnfgElcPrm.DRegParam(1)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur3, CnfgElcPrm.DRegParam(2))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm3, CnfgEngPrm.DRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdWarnLimit, CnfgElcPrm.DRegParam(4))

            ' These three timers come from different arrays: engine registers 92 and 91, and
            ' electrical DRegParam 10.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnbVltTmr, CnfgEngPrm.SRegParam(92))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOverCurTmr, CnfgElcPrm.DRegParam(10))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnbCurTmr, CnfgEngPrm.SRegParam(91))

        Catch ex As Exception
            ' Any exception stops the filling at the step that failed. Controls after that point
            ' keep whatever values they already had, and the full exception text is shown.
            MessageBox.Show("SetPageGensConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try

    End Sub

    ''' <summary>
    ''' Copies mains settings from CnfgElcPrm into the mains page controls, using the same scaling
    ''' rules as the genset page.
    ''' </summary>
    Private Sub SetPageMainsConfig()
        Try

            Dim tmpVal As UInt16
            Dim tmpdecVal As Decimal = Nothing

            tmpVal = CnfgElcPrm.BitParam(0)
            ' Position 0 of the shared flag word is the mains phase order, while SetPageGensConfig
            ' reads positions 1 to 3.
            ChckBx_Cnfg_Mains_PhsOrdr.Checked = ChckBitOnValue(tmpVal, 0) 'Phase Order

            SetCmbBxIndex(CmbBx_Cnfg_Mains_ConTyp, CnfgElcPrm.SRegParam(46))

            ' Registers 8 and 11 each fill two boxes on this page: this one and
            ' NumUpDwn_Cnfg_MnVltFl or NumUpDwn_Cnfg_FrqFlTmr below.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl_Tmr, CnfgElcPrm.SRegParam(8))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnFrqFl_Tmr, CnfgElcPrm.SRegParam(11))
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcTrns_Tmr2, (CDec(CnfgElcPrm.SRegParam(48)) / 10))
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcClsPls_Tmr2, (CDec(CnfgElcPrm.SRegParam(49)) / 10))
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnPls_Tmr2, (CDec(CnfgElcPrm.SRegParam(50)) / 10))
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcUVCoil_Tmr2, (CDec(CnfgElcPrm.SRegParam(51)) / 10))
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2, (CDec(CnfgElcPrm.SRegParam(52)) / 2))
            'Low Voltage Shutdown
            tmpdecVal = (CDec(CnfgElcPrm.SRegParam(6) - 1000) / 10)
            ' The mains limits in registers 6, 7, 9 and 10 use the 1000 offset rule, so raw 900
            ' shows as -10.0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnLVltLim, tmpdecVal)
            'Heigh Voltage Shutdown
            tmpdecVal = (CDec(CnfgElcPrm.SRegParam(7) - 1000) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnHVltLim, tmpdecVal)
            ' Register 44 has no offset and is only divided by 10, so raw 50 shows as 5.0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltDrp, (CDec(CnfgElcPrm.SRegParam(44)) / 10))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl, CnfgElcPrm.SRegParam(8))
            'Low Freq. Shutdown
            tmpdecVal = (CDec(CnfgElcPrm.SRegParam(9) - 1000) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqLLim, tmpdecVal)
            'High Freq. Shutdown
            tmpdecVal = (CDec(CnfgElcPrm.SRegParam(10) - 1000) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqHLim, tmpdecVal)

            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqFlTmr, CnfgElcPrm.SRegParam(11))

        Catch ex As Exception
            ' As on the genset page, a failure leaves the remaining mains controls unchanged and
            ' reports the exception text.
            MessageBox.Show("SetPageMainsConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub

End Class

End Namespace
