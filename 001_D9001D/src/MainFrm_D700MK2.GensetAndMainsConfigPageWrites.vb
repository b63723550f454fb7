' Loads stored generator and mains configuration values from the CnfgElcPrm, CnfgPrgPrm and
' CnfgEngPrm parameter sets into the controls of two configuration pages on the form. Each method
' first reads the shared flag word BitParam(0) to set check boxes and two-choice combo boxes. It
' then converts raw SRegParam and DRegParam register values into display units before passing them
' to SetNumUpDwnValue or SetCmbBxIndex. Three conversions appear: divide by 10, divide by 2, or
' subtract 1000 and then divide by 10. If an exception occurs, it is shown in a message box,
' controls already filled keep their new values, and the rest are skipped.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports DK_MultiControls
Imports System.Configuration

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

#Region " Set Configuration Menus Functions "

#Region " Generator configuration Functions "

    ''' <summary>
    ''' Fills the generator page. Several registers feed two controls each (SRegParam 16, 21, 33,
    ''' 39, 42 and 43), so paired controls on the page always show the same stored value after this
    ''' runs.
    ''' </summary>
    Private Sub SetPageGensConfig()

        Try

            ' Holds each offset-decoded limit between the subtraction and the call that shows it.
            Dim TmpRegStatus As Decimal = 0
            Dim TmpShrtWrd As UInt16

            ' BitParam(0) is shared with SetPageMainsConfig: this method reads bits 1, 2, 3, 4 and
            ' 10, and the mains page reads bit 0.
            TmpShrtWrd = CnfgElcPrm.BitParam(0)

            ChckBx_Cnfg_Gens_PhsOrdr.Checked = ChckBitOnValue(TmpShrtWrd, 1)
            ChckBx_Cnfg_ChrgVltII_Inp.Checked = ChckBitOnValue(TmpShrtWrd, 10)

            ' A set bit selects item 1 and a clear bit selects item 0, so each of these combo
            ' boxes needs at least two items.
            If ChckBitOnValue(TmpShrtWrd, 2) Then
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 0
            End If

            If ChckBitOnValue(TmpShrtWrd, 3) Then
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 0
            End If

            If ChckBitOnValue(TmpShrtWrd, 4) Then
                CmbBx_Cnfg_GnEarthCurAlmLvl.SelectedIndex = 1
            Else
                CmbBx_Cnfg_GnEarthCurAlmLvl.SelectedIndex = 0
            End If

            SetCmbBxIndex(CmbBx_Cnfg_Gens_ConTyp, CnfgElcPrm.SRegParam(47))

            ' These registers hold tenths, and VB's "/" is floating division, so the fraction
            ' survives: a raw 2300 is shown as 230.0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt1, CnfgElcPrm.SRegParam(2) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq1, CnfgElcPrm.SRegParam(3) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt2, CnfgElcPrm.SRegParam(4) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq2, CnfgElcPrm.SRegParam(5) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltTrns, CnfgElcPrm.SRegParam(1) / 10)
            ' Unlike its neighbours, this value comes from CnfgPrgPrm rather than CnfgElcPrm and
            ' is shown unscaled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltHys, CnfgPrgPrm.SRegParam(17))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFl_Tmr, CnfgElcPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFl_Tmr, CnfgElcPrm.SRegParam(21))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcTrns_Tmr, CnfgElcPrm.SRegParam(53) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcClPls_Tmr, CnfgElcPrm.SRegParam(54) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpPls_Tmr, CnfgElcPrm.SRegParam(55) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr, CnfgElcPrm.SRegParam(56) / 10)
            ' This register counts half units, so a raw 6 is shown as 3.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr, CnfgElcPrm.SRegParam(57) / 2)

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRevPow_Tmr, CnfgElcPrm.SRegParam(33))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLd_Tmr, CnfgElcPrm.SRegParam(39))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLnWait_Tmr, CnfgElcPrm.SRegParam(45))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAd_Dly, CnfgElcPrm.SRegParam(42))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAdSb_Dly, CnfgElcPrm.SRegParam(43) / 2)

            ' Offset-encoded limit: 1000 means zero, and each step is a tenth. For example, raw
            ' 800 gives (800 - 1000) / 10 = -20.0 and raw 1150 gives 15.0, so negative limits need
            ' no signed register.
            TmpRegStatus = (CnfgElcPrm.SRegParam(13) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltShd, TmpRegStatus)

            TmpRegStatus = (CnfgElcPrm.SRegParam(12) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltWrn, TmpRegStatus)

            TmpRegStatus = (CnfgElcPrm.SRegParam(14) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltWrn, TmpRegStatus)

            TmpRegStatus = (CnfgElcPrm.SRegParam(15) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltShd, TmpRegStatus)

            ' Same register as the voltage-fail timer above. The two controls are filled from one
            ' value, and later edits to either map back to that one register.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFlTmr, CnfgElcPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlVlt, CnfgElcPrm.SRegParam(27) / 10)

            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlAct, CnfgElcPrm.SRegParam(28))

            TmpRegStatus = (CnfgElcPrm.SRegParam(18) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqShd, TmpRegStatus)

            TmpRegStatus = (CnfgElcPrm.SRegParam(17) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqWrn, TmpRegStatus)

            TmpRegStatus = (CnfgElcPrm.SRegParam(19) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqWrn, TmpRegStatus)

            TmpRegStatus = (CnfgElcPrm.SRegParam(20) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqShd, TmpRegStatus)

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFlTmr, CnfgElcPrm.SRegParam(21))

            ' Current and power values from here down are passed through unscaled, except the
            ' unbalance current, which is in tenths.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTPrm, CnfgElcPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur1, CnfgElcPrm.SRegParam(34))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur2, CnfgElcPrm.SRegParam(35))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCurMul, CnfgElcPrm.SRegParam(37))

            SetCmbBxIndex(CmbBx_Cnfg_GnOvrCurAct, CnfgElcPrm.SRegParam(36))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlCur, CnfgElcPrm.SRegParam(29) / 10)

            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlCurAct, CnfgElcPrm.SRegParam(30))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwWrn, CnfgElcPrm.SRegParam(31))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwLdDmp, CnfgElcPrm.SRegParam(32))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwTmr, CnfgElcPrm.SRegParam(33))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdLDmp, CnfgElcPrm.SRegParam(38))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdTmr, CnfgElcPrm.SRegParam(39))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShLLim, CnfgElcPrm.SRegParam(40))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShHLim, CnfgElcPrm.SRegParam(41))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdDly, CnfgElcPrm.SRegParam(42))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdSbDly, CnfgElcPrm.SRegParam(43) / 2)
            ' Multi-load step and timing values come from the engine parameter set (indices 73, 74
            ' and 80 to 83) and are not scaled.
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstract, CnfgEngPrm.SRegParam(73))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAdd, CnfgEngPrm.SRegParam(74))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionStart, CnfgEngPrm.SRegParam(80))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionWait, CnfgEngPrm.SRegParam(81))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddStart, CnfgEngPrm.SRegParam(82))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddWait, CnfgEngPrm.SRegParam(83))

            ' Double-register values: the third nominal voltage and frequency keep the
            ' divide-by-10 scaling, while the remaining DRegParam values are shown raw.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt3, CnfgElcPrm.DRegParam(0) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq3, CnfgElcPrm.DRegParam(1) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur3, CnfgElcPrm.DRegParam(2))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm3, CnfgEngPrm.DRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdWarnLimit, CnfgElcPrm.DRegParam(4))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnEarthCurRatio, CnfgElcPrm.DRegParam(5))
            SetCmbBxIndex(CmbBx_Cnfg_GnEarthCurChn, CnfgElcPrm.DRegParam(6))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnEarthCurAlmLmt, CnfgElcPrm.DRegParam(7))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnEarthCurFltDly, CnfgElcPrm.DRegParam(8))

        Catch ex As Exception
            ' Reports the full exception text. Controls set before the failing line stay updated,
            ' and those after it keep whatever they showed before.
            MessageBox.Show("SetPageGensConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try

    End Sub

#End Region

#Region " Mains Configuration Menu "

    ''' <summary>
    ''' Fills the mains page using the same decoding rules as the generator page. SRegParam(8) and
    ''' SRegParam(11) each feed two controls.
    ''' </summary>
    Private Sub SetPageMainsConfig()

        Try

            Dim TmpRegStatus As Decimal = 0
            Dim TmpShrtWrd As UInt16

            TmpShrtWrd = CnfgElcPrm.BitParam(0)
            ' Bit 0 of the shared flag word is the mains phase-order setting, and bits 1 and above
            ' belong to the generator page.
            ChckBx_Cnfg_Mains_PhsOrdr.Checked = ChckBitOnValue(TmpShrtWrd, 0)

            SetCmbBxIndex(CmbBx_Cnfg_Mains_ConTyp, CnfgElcPrm.SRegParam(46))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl_Tmr, CnfgElcPrm.SRegParam(8))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnFrqFl_Tmr, CnfgElcPrm.SRegParam(11))

            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcTrns_Tmr2, CnfgElcPrm.SRegParam(48) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcClsPls_Tmr2, CnfgElcPrm.SRegParam(49) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnPls_Tmr2, CnfgElcPrm.SRegParam(50) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcUVCoil_Tmr2, CnfgElcPrm.SRegParam(51) / 10)
            ' Half-unit register, as on the generator page: a raw 10 is shown as 5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2, CnfgElcPrm.SRegParam(52) / 2)

            ' Offset-encoded like the generator limits: raw 900 gives (900 - 1000) / 10 = -10.0.
            TmpRegStatus = (CnfgElcPrm.SRegParam(6) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnLVltLim, TmpRegStatus)

            TmpRegStatus = (CnfgElcPrm.SRegParam(7) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnHVltLim, TmpRegStatus)

            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltDrp, CnfgElcPrm.SRegParam(44) / 10)
            ' Repeats SRegParam(8), already shown in NumUpDwn_Cnfg_MnVltFl_Tmr.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl, CnfgElcPrm.SRegParam(8))

            TmpRegStatus = (CnfgElcPrm.SRegParam(9) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqLLim, TmpRegStatus)

            TmpRegStatus = (CnfgElcPrm.SRegParam(10) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqHLim, TmpRegStatus)

            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqFlTmr, CnfgElcPrm.SRegParam(11))
            ' The mains CT primary sits in DRegParam(3), between generator entries 2 and 4, and is
            ' shown unscaled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MainsCTPrm, CnfgElcPrm.DRegParam(3))

        Catch ex As Exception
            ' Same reporting as the generator page. Mains controls after the failing line are left
            ' unchanged.
            MessageBox.Show("SetPageMainsConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try

    End Sub

#End Region

#End Region

End Class
End Namespace
