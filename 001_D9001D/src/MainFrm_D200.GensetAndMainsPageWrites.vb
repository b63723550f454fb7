' Fills the genset and mains configuration pages from register values already held in CnfgElcPrm,
' CnfgEngPrm and CnfgPrgPrm. Each method reads a bit mask and numbered registers, converts each
' raw value into display units, and pushes it into a check box, combo box or numeric up-down
' through ChckBitOnValue, SetCmbBxIndex and SetNumUpDwnValue. The parameter objects must be loaded
' before either method runs, and nothing here writes back to them. An exception stops the
' remaining controls from being filled and is reported in a message box.
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

    Private Sub SetPageGensConfig()

        Try
            Dim myBitMsk As UInt16

            Dim _tmp As Decimal = 0
            ' One bit-mask word feeds several controls: bit 1 sets the phase-order box, while bits
            ' 2 and 3 pick combo index 1 when set and 0 when clear.
            myBitMsk = CnfgElcPrm.BitParam(0)
            ChckBx_Cnfg_Gens_PhsOrdr.Checked = ChckBitOnValue(myBitMsk, 1)

            If (ChckBitOnValue(myBitMsk, 2)) Then
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 0
            End If

            If (ChckBitOnValue(myBitMsk, 3)) Then
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 0
            End If

            SetCmbBxIndex(CmbBx_Cnfg_Gens_ConTyp, CnfgElcPrm.SRegParam(47))

            ' A raw register divided by 10 gives one decimal place, so a raw 2300 shows as 230.0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt1, CDec(CnfgElcPrm.SRegParam(2)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq1, CDec(CnfgElcPrm.SRegParam(3)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt2, CDec(CnfgElcPrm.SRegParam(4)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq2, CDec(CnfgElcPrm.SRegParam(5)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltTrns, CDec(CnfgElcPrm.SRegParam(1)) / 10)

            ' This hysteresis value comes from CnfgPrgPrm register 17, not from CnfgElcPrm
            ' register 17, which feeds the low-frequency warning further down.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltHys, CnfgPrgPrm.SRegParam(17))
            ' Registers 16 and 21 each feed two controls on this page, here and again later, so
            ' both controls always show the same value after a fill.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFl_Tmr, CnfgElcPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFl_Tmr, CnfgElcPrm.SRegParam(21))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcTrns_Tmr, CDec(CnfgElcPrm.SRegParam(53)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcClPls_Tmr, CDec(CnfgElcPrm.SRegParam(54)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpPls_Tmr, CDec(CnfgElcPrm.SRegParam(55)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr, CDec(CnfgElcPrm.SRegParam(56)) / 10)
            ' Halving gives half-unit steps, so a raw 7 shows as 3.5; this differs from the
            ' divide-by-10 timers above it.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr, CDec(CnfgElcPrm.SRegParam(57)) / 2)

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRevPow_Tmr, CnfgElcPrm.SRegParam(33))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLd_Tmr, CnfgElcPrm.SRegParam(39))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLnWait_Tmr, CnfgElcPrm.SRegParam(45))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAd_Dly, CnfgElcPrm.SRegParam(42))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAdSb_Dly, CDec(CnfgElcPrm.SRegParam(43)) / 2)

            ' Limits are stored with an offset of 1000 in tenths, so subtracting 1000 before
            ' scaling centres them on zero: raw 1100 shows 10.0 and raw 900 shows -10.0.
            _tmp = CDec((CnfgElcPrm.SRegParam(13) - 1000)) / 10

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltShd, _tmp)
            _tmp = CDec((CnfgElcPrm.SRegParam(12) - 1000)) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltWrn, _tmp)
            _tmp = CDec((CnfgElcPrm.SRegParam(14) - 1000)) / 10

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltWrn, _tmp)
            _tmp = CDec((CnfgElcPrm.SRegParam(15) - 1000)) / 10

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltShd, _tmp)
            ' Register 16 again, matching the earlier voltage-fail timer control.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFlTmr, CnfgElcPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlVlt, CDec(CnfgElcPrm.SRegParam(27)) / 10)
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlAct, CnfgElcPrm.SRegParam(28))

            _tmp = CDec((CnfgElcPrm.SRegParam(18) - 1000)) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqShd, _tmp)
            _tmp = CDec((CnfgElcPrm.SRegParam(17) - 1000)) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqWrn, _tmp)
            _tmp = CDec((CnfgElcPrm.SRegParam(19) - 1000)) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqWrn, _tmp)
            _tmp = CDec((CnfgElcPrm.SRegParam(20) - 1000)) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqShd, _tmp)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFlTmr, CnfgElcPrm.SRegParam(21))
            ' Unscaled registers go straight to their controls, so the raw value is the displayed
            ' value.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTPrm, CnfgElcPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur1, CnfgElcPrm.SRegParam(34))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur2, CnfgElcPrm.SRegParam(35))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCurMul, CnfgElcPrm.SRegParam(37))

            SetCmbBxIndex(CmbBx_Cnfg_GnOvrCurAct, CnfgElcPrm.SRegParam(36))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlCur, CDec(CnfgElcPrm.SRegParam(29)) / 10)
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlCurAct, CnfgElcPrm.SRegParam(30))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwWrn, CnfgElcPrm.SRegParam(31))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwLdDmp, CnfgElcPrm.SRegParam(32))
            ' Registers 33, 39, 42 and 43 are each shown a second time here, keeping the two sets
            ' of controls identical; register 43 is halved in both places.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwTmr, CnfgElcPrm.SRegParam(33))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdLDmp, CnfgElcPrm.SRegParam(38))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdTmr, CnfgElcPrm.SRegParam(39))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShLLim, CnfgElcPrm.SRegParam(40))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShHLim, CnfgElcPrm.SRegParam(41))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdDly, CnfgElcPrm.SRegParam(42))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdSbDly, CDec(CnfgElcPrm.SRegParam(43)) / 2)


            ' These multi-load values come from the engine parameter object and are shown
            ' unscaled.
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstract, CnfgEngPrm.SRegParam(73))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAdd, CnfgEngPrm.SRegParam(74))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionStart, CnfgEngPrm.SRegParam(80))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionWait, CnfgEngPrm.SRegParam(81))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddStart, CnfgEngPrm.SRegParam(82))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddWait, CnfgEngPrm.SRegParam(83))


            ' The DReg registers hold a third nominal set; only voltage and frequency are scaled
            ' by 10, while current, rpm and the overload warning limit are shown raw.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt3, CDec(CnfgElcPrm.DRegParam(0)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq3, CDec(CnfgElcPrm.DRegParam(1)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur3, CnfgElcPrm.DRegParam(2))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm3, CnfgEngPrm.DRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdWarnLimit, CnfgElcPrm.DRegParam(4))


        Catch ex As Exception
            ' Controls set before the failing line keep their new values and the rest keep their
            ' old ones, so the page can be partly filled after an error.
            MessageBox.Show("SetPageGensConfig() ---> : " + ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try

    End Sub


    Private Sub SetPageMainsConfig()

        Try
            Dim _tmp As Decimal = 0
            Dim myBitMsk As UInt16
            myBitMsk = CnfgElcPrm.BitParam(0)
            ' Uses bit 0 of the same BitParam(0) word whose bits 1 to 3 drive the genset page.
            ChckBx_Cnfg_Mains_PhsOrdr.Checked = ChckBitOnValue(myBitMsk, 0)

            ' Register 46 holds the mains connection type, beside register 47 for the genset.
            SetCmbBxIndex(CmbBx_Cnfg_Mains_ConTyp, CnfgElcPrm.SRegParam(46))

            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl_Tmr, CnfgElcPrm.SRegParam(8))

            SetNumUpDwnValue(NumUpDwn_Cnfg_MnFrqFl_Tmr, CnfgElcPrm.SRegParam(11))

            ' Registers 48 to 52 are the mains contactor timers, following the same scaling as
            ' genset registers 53 to 57: four in tenths and the last in halves.
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcTrns_Tmr2, CDec(CnfgElcPrm.SRegParam(48)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcClsPls_Tmr2, CDec(CnfgElcPrm.SRegParam(49)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnPls_Tmr2, CDec(CnfgElcPrm.SRegParam(50)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcUVCoil_Tmr2, CDec(CnfgElcPrm.SRegParam(51)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2, CDec(CnfgElcPrm.SRegParam(52)) / 2)


            ' Same offset-1000 coding as the genset limits: raw 950 shows -5.0 and raw 1050 shows
            ' 5.0.
            _tmp = CDec((CnfgElcPrm.SRegParam(6) - 1000)) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnLVltLim, _tmp)
            _tmp = CDec((CnfgElcPrm.SRegParam(7) - 1000)) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnHVltLim, _tmp)
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltDrp, CDec(CnfgElcPrm.SRegParam(44)) / 10)
            ' Register 8 also feeds the timer control set above, as register 11 does below, so
            ' each pair always matches.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl, CnfgElcPrm.SRegParam(8))

            _tmp = CDec((CnfgElcPrm.SRegParam(9) - 1000)) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqLLim, _tmp)
            _tmp = CDec((CnfgElcPrm.SRegParam(10) - 1000)) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqHLim, _tmp)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqFlTmr, CnfgElcPrm.SRegParam(11))

        Catch ex As Exception
            ' As on the genset page, an exception leaves the mains page partly filled.
            MessageBox.Show("SetPageMainsConfig() ---> : " + ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try

    End Sub


End Class
End Namespace
