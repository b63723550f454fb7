' Copies the loaded configuration parameter sets (CnfgElcPrm, CnfgPrgPrm and CnfgEngPrm) into the
' controls of the genset and mains configuration pages. Each of the two methods reads flag bits
' from BitParam(0), and register values from SRegParam and DRegParam. It rescales each raw value
' and hands it to SetNumUpDwnValue or SetCmbBxIndex. The parameter objects must already hold the
' device data before either method runs. An exception stops the remaining assignments and shows a
' message, while controls already set keep their new values.
Imports System.Resources
Imports D9001D.MainFrmm
Imports System.Windows.Forms
Imports System.Management

Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

#Region "Set Loaded Device Data Functions"

    ''' <summary>
    ''' Several registers here feed two controls each: 16, 21, 33, 39, 42 and 43. Those pairs always
    ''' show the same loaded value.
    ''' </summary>
    Private Sub SetPageGensConfig()
        Try
            Dim LclSingle As Decimal
            Dim LclUsht As UShort
            LclSingle = 0

            ' BitParam(0) is shared with the mains page. Bit 0 is read there for mains phase
            ' order, and bits 1 to 4 are read here.
            LclUsht = CnfgElcPrm.BitParam(0)
            ChckBx_Cnfg_Gens_PhsOrdr.Checked = ChckBitOnValue(LclUsht, 1)

            ' A set bit selects item 1 and a clear bit selects item 0, so each of these combo
            ' boxes needs at least two items.
            If ChckBitOnValue(LclUsht, 2) = True Then CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 1 Else CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 0 '2
            If ChckBitOnValue(LclUsht, 3) = True Then CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 1 Else CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 0 '3
            '*************************************************************************
            If ChckBitOnValue(LclUsht, 4) = True Then CmbBx_Cnfg_GnEarthCurAlmLvl.SelectedIndex = 1 Else CmbBx_Cnfg_GnEarthCurAlmLvl.SelectedIndex = 0 '4
            '*************************************************************************

            SetCmbBxIndex(CmbBx_Cnfg_Gens_ConTyp, CnfgElcPrm.SRegParam(47))

            ' Nominal values are stored in tenths. For example, a raw 2300 becomes 230.0.
            ' Converting to Decimal before dividing keeps the result exact.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt1, CDec(CInt(CnfgElcPrm.SRegParam(2))) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq1, CDec(CInt(CnfgElcPrm.SRegParam(3))) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt2, CDec(CInt(CnfgElcPrm.SRegParam(4))) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq2, CDec(CInt(CnfgElcPrm.SRegParam(5))) / 10)

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltTrns, CDec(CInt(CnfgElcPrm.SRegParam(1))) / 10)
            ' Hysteresis is read from the program parameter set rather than the electrical one,
            ' and it is passed unscaled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltHys, CInt(CnfgPrgPrm.SRegParam(17)))

            '------------------------------------------------------------------

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFl_Tmr, CInt(CnfgElcPrm.SRegParam(16)))
            ' SRegParam(16) and SRegParam(21) are written again to other controls further down, so
            ' each register appears in two places.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFl_Tmr, CInt(CnfgElcPrm.SRegParam(21)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcTrns_Tmr, CDec(CInt(CnfgElcPrm.SRegParam(53))) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcClPls_Tmr, CDec(CInt(CnfgElcPrm.SRegParam(54))) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpPls_Tmr, CDec(CInt(CnfgElcPrm.SRegParam(55))) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr, CDec(CInt(CnfgElcPrm.SRegParam(56))) / 10)
            ' This timer is stored in half units. For example, a raw 7 becomes 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr, CDec(CInt(CnfgElcPrm.SRegParam(57))) / 2)

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRevPow_Tmr, CInt(CnfgElcPrm.SRegParam(33)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLd_Tmr, CInt(CnfgElcPrm.SRegParam(39)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLnWait_Tmr, CInt(CnfgElcPrm.SRegParam(45)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAd_Dly, CInt(CnfgElcPrm.SRegParam(42)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAdSb_Dly, CDec(CInt(CnfgElcPrm.SRegParam(43))) / 2)

            '----------------------------------------------------------------------------------------------
            LclSingle = CDec(CInt(CnfgElcPrm.SRegParam(13)) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltShd, LclSingle)
            ' Limit registers hold the value plus 1000, in tenths. For example, a raw 950 gives
            ' (950-1000)/10 = -5.0 and a raw 1100 gives 10.0, so a raw value below 1000 yields a
            ' negative setting.
            LclSingle = CDec(CInt(CnfgElcPrm.SRegParam(12)) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltWrn, LclSingle)
            LclSingle = CDec(CInt(CnfgElcPrm.SRegParam(14)) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltWrn, LclSingle)
            LclSingle = CDec(CInt(CnfgElcPrm.SRegParam(15)) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltShd, LclSingle)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFlTmr, CInt(CnfgElcPrm.SRegParam(16)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlVlt, CDec(CInt(CnfgElcPrm.SRegParam(27))) / 10)
            ' The raw register value is used directly as the combo box index.
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlAct, CnfgElcPrm.SRegParam(28))


            ' Frequency limits use the same plus-1000, tenths encoding. The registers are read in
            ' the order 18, 17, 19, 20 to match the low shutdown, low warning, high warning and
            ' high shutdown controls.
            LclSingle = CDec(CInt(CnfgElcPrm.SRegParam(18)) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqShd, LclSingle)
            LclSingle = CDec(CInt(CnfgElcPrm.SRegParam(17)) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqWrn, LclSingle)
            LclSingle = CDec(CInt(CnfgElcPrm.SRegParam(19)) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqWrn, LclSingle)
            LclSingle = CDec(CInt(CnfgElcPrm.SRegParam(20)) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqShd, LclSingle)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFlTmr, CInt(CnfgElcPrm.SRegParam(21)))
            '-----------------------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTPrm, CInt(CnfgElcPrm.SRegParam(0)))
            ' Overcurrent levels and the multiplier are passed without scaling.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur1, CInt(CnfgElcPrm.SRegParam(34)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur2, CInt(CnfgElcPrm.SRegParam(35)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCurMul, CInt(CnfgElcPrm.SRegParam(37)))

            SetCmbBxIndex(CmbBx_Cnfg_GnOvrCurAct, CnfgElcPrm.SRegParam(36))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlCur, CDec(CInt(CnfgElcPrm.SRegParam(29))) / 10)
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlCurAct, CnfgElcPrm.SRegParam(30))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwWrn, CInt(CnfgElcPrm.SRegParam(31)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwLdDmp, CInt(CnfgElcPrm.SRegParam(32)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwTmr, CInt(CnfgElcPrm.SRegParam(33)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdLDmp, CInt(CnfgElcPrm.SRegParam(38)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdTmr, CInt(CnfgElcPrm.SRegParam(39)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShLLim, CInt(CnfgElcPrm.SRegParam(40)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShHLim, CInt(CnfgElcPrm.SRegParam(41)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdDly, CInt(CnfgElcPrm.SRegParam(42)))
            ' This uses the same half-unit scaling as register 43 above: a raw 9 becomes 4.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdSbDly, CDec(CInt(CnfgElcPrm.SRegParam(43))) / 2)

            ' The multi-load add and subtract settings come from the engine parameter set
            ' (registers 73, 74 and 80 to 83) and are not scaled.
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstract, CInt(CnfgEngPrm.SRegParam(73)))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAdd, CInt(CnfgEngPrm.SRegParam(74)))

            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionStart, CInt(CnfgEngPrm.SRegParam(80)))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionWait, CInt(CnfgEngPrm.SRegParam(81)))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddStart, CInt(CnfgEngPrm.SRegParam(82)))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddWait, CInt(CnfgEngPrm.SRegParam(83)))


            ' The third nominal voltage and frequency are stored in the DRegParam block but use
            ' the same tenths scaling as the first two sets.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt3, CDec(CInt(CnfgElcPrm.DRegParam(0))) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq3, CDec(CInt(CnfgElcPrm.DRegParam(1))) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur3, CInt(CnfgElcPrm.DRegParam(2)))
            ' This reads DRegParam(0) of the engine set, which is separate from the electrical
            ' DRegParam(0) used for the third nominal voltage.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm3, CInt(CnfgEngPrm.DRegParam(0)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdWarnLimit, CInt(CnfgElcPrm.DRegParam(4)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnEarthCurRatio, CInt(CnfgElcPrm.DRegParam(5)))
            ' The earth current channel register is used directly as the combo box index.
            SetCmbBxIndex(CmbBx_Cnfg_GnEarthCurChn, CnfgElcPrm.DRegParam(6))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnEarthCurAlmLmt, CInt(CnfgElcPrm.DRegParam(7)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnEarthCurFltDly, CInt(CnfgElcPrm.DRegParam(8)))

        Catch ex As Exception
            ' The message shows the full exception text. No control after the failing call is
            ' updated.
            MessageBox.Show("SetPageGensConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the mains configuration page. It reads the same BitParam(0) word as the genset page
    ''' but uses only bit 0.
    ''' </summary>
    Private Sub SetPageMainsConfig()
        Try
            Dim LclUsht As UShort
            Dim LclSingle As Decimal
            LclSingle = 0
            LclUsht = CnfgElcPrm.BitParam(0)
            ChckBx_Cnfg_Mains_PhsOrdr.Checked = ChckBitOnValue(LclUsht, 0)


            SetCmbBxIndex(CmbBx_Cnfg_Mains_ConTyp, CnfgElcPrm.SRegParam(46))


            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl_Tmr, CInt(CnfgElcPrm.SRegParam(8)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnFrqFl_Tmr, CInt(CnfgElcPrm.SRegParam(11)))

            ' Registers 48 to 52 use the same scaling as the genset contactor timers in registers
            ' 53 to 57: tenths, except half units for the open/close failure timer.
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcTrns_Tmr2, CDec(CInt(CnfgElcPrm.SRegParam(48))) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcClsPls_Tmr2, CDec(CInt(CnfgElcPrm.SRegParam(49))) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnPls_Tmr2, CDec(CInt(CnfgElcPrm.SRegParam(50))) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcUVCoil_Tmr2, CDec(CInt(CnfgElcPrm.SRegParam(51))) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2, CDec(CInt(CnfgElcPrm.SRegParam(52))) / 2)

            ' Mains voltage limits use the plus-1000, tenths encoding. For example, a raw 1150
            ' gives 15.0.
            LclSingle = CDec(CInt(CnfgElcPrm.SRegParam(6)) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnLVltLim, LclSingle)
            LclSingle = CDec(CInt(CnfgElcPrm.SRegParam(7)) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnHVltLim, LclSingle)
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltDrp, CDec(CInt(CnfgElcPrm.SRegParam(44))) / 10)
            ' SRegParam(8) was already shown at the voltage fail timer above, and SRegParam(11) is
            ' likewise repeated below. Each pair of controls mirrors one register.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl, CInt(CnfgElcPrm.SRegParam(8)))

            LclSingle = CDec(CInt(CnfgElcPrm.SRegParam(9)) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqLLim, LclSingle)
            LclSingle = CDec(CInt(CnfgElcPrm.SRegParam(10)) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqHLim, LclSingle)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqFlTmr, CInt(CnfgElcPrm.SRegParam(11)))

            ' The mains CT primary value is DRegParam(3), which sits between the genset entries
            ' DRegParam(2) and DRegParam(4).
            SetNumUpDwnValue(NumUpDwn_Cnfg_MainsCTPrm, CInt(CnfgElcPrm.DRegParam(3)))

        Catch ex As Exception
            ' As on the genset page, a failure leaves the later mains controls with their previous
            ' values.
            MessageBox.Show("SetPageMainsConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub

#End Region

End Class
End Namespace
