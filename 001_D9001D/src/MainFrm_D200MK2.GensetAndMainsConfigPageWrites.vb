' Fills the generator and mains configuration pages from parameter register blocks already held in
' memory, copying each register into its on-screen control. Values go through SetNumUpDwnValue or
' SetCmbBxIndex, sometimes after scaling or removing an offset. Both methods read the same word,
' CnfgElcPrm.BitParam(0): the generator page tests positions 1 to 3 and the mains page tests
' position 0, so the two pages share that word without overlapping flags. Nothing is written back
' to the registers here, so the blocks should already hold the wanted values before either method
' runs.
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

#Region " METHODS "

#Region " SETUP CONTROLS METHODS........................................................."
    ''' <summary>
    ''' Copies generator settings into the generator page. Registers 16, 21, 33, 39, 42 and 43 each
    ''' feed two controls with the same scaling, so both controls in each pair show the same source
    ''' value.
    ''' </summary>
    Private Sub SetPageGensConfig()
        ' Any exception jumps to the message box and skips the remaining assignments, so controls
        ' after the failing line keep whatever values they held before.
        Try
            Dim dcmlTemp As Decimal = 0
            Dim us2BitParamTemp As UInt16

            ' The flag word is copied once so the three tests below read the same value.
            us2BitParamTemp = CnfgElcPrm.BitParam(0)
            ChckBx_Cnfg_Gens_PhsOrdr.Checked = ChckBitOnValue(us2BitParamTemp, 1)
            ' The flags at positions 2 and 3 select only index 0 or 1, so no other alarm level
            ' index is reachable from here.
            If ChckBitOnValue(us2BitParamTemp, 2) Then
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 0
            End If
            If ChckBitOnValue(us2BitParamTemp, 3) Then
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 0
            End If
            ' The raw register value is passed as the list index without scaling.
            SetCmbBxIndex(Me.CmbBx_Cnfg_Gens_ConTyp, CnfgElcPrm.SRegParam(47))
            ' VB's / operator divides in floating point, so a register of 2305 shows as 230.5
            ' rather than being truncated to 230.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnNomVlt1, CnfgElcPrm.SRegParam(2) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnNomFrq1, CnfgElcPrm.SRegParam(3) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnNomVlt2, CnfgElcPrm.SRegParam(4) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnNomFrq2, CnfgElcPrm.SRegParam(5) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnVltTrns, CnfgElcPrm.SRegParam(1) / 10)
            ' Unlike its neighbours, the hysteresis value comes from CnfgPrgPrm, not CnfgElcPrm,
            ' and is shown unscaled.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnVltHys, CnfgPrgPrm.SRegParam(17))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnVltFl_Tmr, CnfgElcPrm.SRegParam(16))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnFrqFl_Tmr, CnfgElcPrm.SRegParam(21))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnCntcTrns_Tmr, CnfgElcPrm.SRegParam(53) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnCntcClPls_Tmr, CnfgElcPrm.SRegParam(54) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnCntcOpPls_Tmr, CnfgElcPrm.SRegParam(55) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnCntcUVCoil_Tmr, CnfgElcPrm.SRegParam(56) / 10)
            ' Halving keeps the half step: a register of 7 shows as 3.5.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnCntcOpClFl_Tmr, CnfgElcPrm.SRegParam(57) / 2)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnRevPow_Tmr, CnfgElcPrm.SRegParam(33))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnOvrLd_Tmr, CnfgElcPrm.SRegParam(39))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLnWait_Tmr, CnfgElcPrm.SRegParam(45))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLdAd_Dly, CnfgElcPrm.SRegParam(42))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLdAdSb_Dly, CnfgElcPrm.SRegParam(43) / 2)

            ' Limit registers are stored offset by 1000 and divided by ten: 1150 gives (1150 -
            ' 1000) / 10 = 15, while 950 gives -5, so registers below 1000 produce negative
            ' values.
            dcmlTemp = (CnfgElcPrm.SRegParam(13) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLVltShd, dcmlTemp)
            dcmlTemp = (CnfgElcPrm.SRegParam(12) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLVltWrn, dcmlTemp)
            dcmlTemp = (CnfgElcPrm.SRegParam(14) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnHVltWrn, dcmlTemp)
            dcmlTemp = (CnfgElcPrm.SRegParam(15) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnHVltShd, dcmlTemp)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnVltFlTmr, CnfgElcPrm.SRegParam(16))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnUnBlVlt, CnfgElcPrm.SRegParam(27) / 10)
            SetCmbBxIndex(Me.CmbBx_Cnfg_GnUnBlAct, CnfgElcPrm.SRegParam(28))

            dcmlTemp = (CnfgElcPrm.SRegParam(18) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLFrqShd, dcmlTemp)
            dcmlTemp = (CnfgElcPrm.SRegParam(17) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLFrqWrn, dcmlTemp)
            dcmlTemp = (CnfgElcPrm.SRegParam(19) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnHFrqWrn, dcmlTemp)
            dcmlTemp = (CnfgElcPrm.SRegParam(20) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnHFrqShd, dcmlTemp)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnFrqFlTmr, CnfgElcPrm.SRegParam(21))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnCTPrm, CnfgElcPrm.SRegParam(0))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnOvrCur1, CnfgElcPrm.SRegParam(34))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnOvrCur2, CnfgElcPrm.SRegParam(35))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnOvrCurMul, CnfgElcPrm.SRegParam(37))
            SetCmbBxIndex(Me.CmbBx_Cnfg_GnOvrCurAct, CnfgElcPrm.SRegParam(36))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnUnBlCur, CnfgElcPrm.SRegParam(29) / 10)
            SetCmbBxIndex(Me.CmbBx_Cnfg_GnUnBlCurAct, CnfgElcPrm.SRegParam(30))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnRvPwWrn, CnfgElcPrm.SRegParam(31))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnRvPwLdDmp, CnfgElcPrm.SRegParam(32))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnRvPwTmr, CnfgElcPrm.SRegParam(33))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnOvrLdLDmp, CnfgElcPrm.SRegParam(38))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnOvrLdTmr, CnfgElcPrm.SRegParam(39))

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLdShLLim, CnfgElcPrm.SRegParam(40))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLdShHLim, CnfgElcPrm.SRegParam(41))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLdShAdDly, CnfgElcPrm.SRegParam(42))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLdShAdSbDly, CnfgElcPrm.SRegParam(43) / 2)

            ' Multi-load settings come from the engine block CnfgEngPrm and are shown unscaled.
            SetNumUpDwnValue(Me.NumUpDwn_MultiLoadSubstract, CnfgEngPrm.SRegParam(73))
            SetNumUpDwnValue(Me.NumUpDwn_MultiLoadAdd, CnfgEngPrm.SRegParam(74))
            SetNumUpDwnValue(Me.NumUpDwn_MultiLoadSubstractionStart, CnfgEngPrm.SRegParam(80))
            SetNumUpDwnValue(Me.NumUpDwn_MultiLoadSubstractionWait, CnfgEngPrm.SRegParam(81))
            SetNumUpDwnValue(Me.NumUpDwn_MultiLoadAddStart, CnfgEngPrm.SRegParam(82))
            SetNumUpDwnValue(Me.NumUpDwn_MultiLoadAddWait, CnfgEngPrm.SRegParam(83))


            ' The third nominal set comes from the DRegParam arrays rather than SRegParam, with
            ' the same divide-by-ten scaling for voltage and frequency.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnNomVlt3, CnfgElcPrm.DRegParam(0) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnNomFrq3, CnfgElcPrm.DRegParam(1) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnOvrCur3, CnfgElcPrm.DRegParam(2))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Rpm3, CnfgEngPrm.DRegParam(0))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnOvrLdWarnLimit, CnfgElcPrm.DRegParam(4))
            ' Timers in this group alternate between CnfgEngPrm single registers and a CnfgElcPrm
            ' double register.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnUnbVltTmr, CnfgEngPrm.SRegParam(92))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnOverCurTmr, CnfgElcPrm.DRegParam(10))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnUnbCurTmr, CnfgEngPrm.SRegParam(91))

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit, CnfgEngPrm.SRegParam(93))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnOvrLdInductiveLimit, CnfgEngPrm.SRegParam(94))
            ' The reactive overload timer is the only value read from CnfgExtrPrm.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnOvrLdReactiveTmr, CnfgExtrPrm.SRegParam(15))

        Catch ex As Exception
            ' The message names the method and includes the full exception text with its stack
            ' trace.
            MessageBox.Show("SetPageGensConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub
#End Region



#Region " SETUP CONTROLS METHODS........................................................."
    ''' <summary>
    ''' Copies mains settings into the mains page using the same scaling rules as the generator
    ''' page; registers 8 and 11 each feed two controls.
    ''' </summary>
    Private Sub SetPageMainsConfig()
        Try
            Dim dcmlTemp As Decimal = 0
            Dim us2BitParamTemp As UInt16

            us2BitParamTemp = CnfgElcPrm.BitParam(0)
            ' Position 0 of the shared flag word belongs to the mains phase-order box, while
            ' positions 1 to 3 are read by SetPageGensConfig.
            ChckBx_Cnfg_Mains_PhsOrdr.Checked = ChckBitOnValue(us2BitParamTemp, 0)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Mains_ConTyp, CnfgElcPrm.SRegParam(46))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_MnVltFl_Tmr, CnfgElcPrm.SRegParam(8))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_MnFrqFl_Tmr, CnfgElcPrm.SRegParam(11))
            ' Contactor timers 48 to 51 are divided by ten and 52 by two, the same pattern as
            ' generator registers 53 to 57.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_CntcTrns_Tmr2, CnfgElcPrm.SRegParam(48) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_CntcClsPls_Tmr2, CnfgElcPrm.SRegParam(49) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_CntcOpnPls_Tmr2, CnfgElcPrm.SRegParam(50) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_CntcUVCoil_Tmr2, CnfgElcPrm.SRegParam(51) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2, CnfgElcPrm.SRegParam(52) / 2)
            ' Same 1000 offset as the generator limits: a register of 1100 shows as 10.
            dcmlTemp = (CnfgElcPrm.SRegParam(6) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_MnLVltLim, dcmlTemp)
            dcmlTemp = (CnfgElcPrm.SRegParam(7) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_MnHVltLim, dcmlTemp)
            ' The voltage drop register has no offset, only the divide by ten.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_MnVltDrp, CnfgElcPrm.SRegParam(44) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_MnVltFl, CnfgElcPrm.SRegParam(8))
            dcmlTemp = (CnfgElcPrm.SRegParam(9) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_FrqLLim, dcmlTemp)
            dcmlTemp = (CnfgElcPrm.SRegParam(10) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_FrqHLim, dcmlTemp)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_FrqFlTmr, CnfgElcPrm.SRegParam(11))
        Catch ex As Exception
            ' A failure here leaves the earlier mains controls updated and the later ones
            ' unchanged.
            MessageBox.Show("SetPageMainsConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub
#End Region

#End Region

End Class
End Namespace
