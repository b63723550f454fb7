' Loads the genset and mains configuration pages of the form from the parameter arrays of
' CnfgElcPrm, CnfgEngPrm and CnfgPrgPrm. Each routine first reads flags from BitParam(0) into a
' check box and alarm-level combo boxes. It then converts raw register values into display units
' and passes them to SetNumUpDwnValue or SetCmbBxIndex. The arrays are only read here, never
' written. Any exception stops the routine at the failing control and is shown in a message box.
Imports Microsoft.VisualBasic.PowerPacks
Imports D9001D.D700Command_D710
Imports DT_Logo

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills every genset control in one pass. Bits 1 to 4 of BitParam(0) are used here, while bit
    ''' 0 belongs to the mains page.
    ''' </summary>
    Private Sub SetPageGensConfig()

        Try

            Dim Parm_Val As Decimal
            Dim Bit_Parm As UInt16

            Parm_Val = 0.0

            Bit_Parm = CnfgElcPrm.BitParam(0)

            ' Bit 1 sets the phase order check box directly.
            ChckBx_Cnfg_Gens_PhsOrdr.Checked = ChckBitOnValue(Bit_Parm, 1)

            'the following check handles the selection when the setting menus press in digital satge. 
            If ChckBitOnValue(Bit_Parm, 2) = True Then
                ' A set bit selects index 1 and a clear bit selects index 0, so each of these
                ' combo boxes needs at least two entries.
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 0
            End If
            If ChckBitOnValue(Bit_Parm, 3) = True Then
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 0
            End If
            If ChckBitOnValue(Bit_Parm, 4) = True Then
                CmbBx_Cnfg_GnEarthCurAlmLvl.SelectedIndex = 1
            Else
                CmbBx_Cnfg_GnEarthCurAlmLvl.SelectedIndex = 0
            End If


            ' Most nominal values and contactor timers are stored as tenths, so with CDec before
            ' the division a raw 2300 shows as 230.0 with no integer rounding.
            SetCmbBxIndex(CmbBx_Cnfg_Gens_ConTyp, CnfgElcPrm.SRegParam(47))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt1, CDec(CnfgElcPrm.SRegParam(2)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq1, CDec(CnfgElcPrm.SRegParam(3)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt2, CDec(CnfgElcPrm.SRegParam(4)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq2, CDec(CnfgElcPrm.SRegParam(5)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltTrns, CDec(CnfgElcPrm.SRegParam(1)) / 10)
            ' This is the only value on the page read from CnfgPrgPrm, and it is passed unscaled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltHys, CnfgPrgPrm.SRegParam(17))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFl_Tmr, CnfgElcPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFl_Tmr, CnfgElcPrm.SRegParam(21))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcTrns_Tmr, CDec(CnfgElcPrm.SRegParam(53)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcClPls_Tmr, CDec(CnfgElcPrm.SRegParam(54)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpPls_Tmr, CDec(CnfgElcPrm.SRegParam(55)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr, CDec(CnfgElcPrm.SRegParam(56)) / 10)
            ' This timer and the load add/subtract delay are stored in halves, so a raw 7 shows as
            ' 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr, CDec(CnfgElcPrm.SRegParam(57)) / 2)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRevPow_Tmr, CnfgElcPrm.SRegParam(33))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLd_Tmr, CnfgElcPrm.SRegParam(39))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLnWait_Tmr, CnfgElcPrm.SRegParam(45))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAd_Dly, CnfgElcPrm.SRegParam(42))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAdSb_Dly, CDec(CnfgElcPrm.SRegParam(43)) / 2)

            ' Voltage limits are stored offset by 1000 in tenths, so a raw 1100 shows as 10.0 and
            ' a raw 900 shows as -10.0.
            Parm_Val = CDec(CnfgElcPrm.SRegParam(13) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltShd, Parm_Val)
            Parm_Val = CDec(CnfgElcPrm.SRegParam(12) - 1000) / 10

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltWrn, Parm_Val)
            Parm_Val = CDec(CnfgElcPrm.SRegParam(14) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltWrn, Parm_Val)
            Parm_Val = CDec(CnfgElcPrm.SRegParam(15) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltShd, Parm_Val)
            ' Register 16 was already loaded into the genset voltage fail timer control. Registers
            ' 21, 33, 39, 42 and 43 are also each shown in two controls, so a change to one
            ' register's scaling must be made in both places.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFlTmr, CnfgElcPrm.SRegParam(16))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlVlt, CDec(CnfgElcPrm.SRegParam(27)) / 10)

            ' Combo box indexes take the raw register value unchanged, so the stored number must
            ' match the list position.
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlAct, CnfgElcPrm.SRegParam(28))

            ' Frequency limits use the same offset of 1000 and scale of tenths as the voltage
            ' limits above.
            Parm_Val = CDec(CnfgElcPrm.SRegParam(18) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqShd, Parm_Val)
            Parm_Val = CDec(CnfgElcPrm.SRegParam(17) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqWrn, Parm_Val)
            Parm_Val = CDec(CnfgElcPrm.SRegParam(19) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqWrn, Parm_Val)
            Parm_Val = CDec(CnfgElcPrm.SRegParam(20) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqShd, Parm_Val)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFlTmr, CnfgElcPrm.SRegParam(21))

            ' Current transformer, overcurrent, reverse power and overload values are shown as raw
            ' register values.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTPrm, CnfgElcPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur1, CnfgElcPrm.SRegParam(34))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur2, CnfgElcPrm.SRegParam(35))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCurMul, CnfgElcPrm.SRegParam(37))

            SetCmbBxIndex(CmbBx_Cnfg_GnOvrCurAct, CnfgElcPrm.SRegParam(36))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlCur, CDec(CnfgElcPrm.SRegParam(29)) / 10)
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlCurAct, CnfgElcPrm.SRegParam(30))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwWrn, CnfgElcPrm.SRegParam(31))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwLdDmp, CnfgElcPrm.SRegParam(32))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwTmr, CnfgElcPrm.SRegParam(33))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdLDmp, CnfgElcPrm.SRegParam(38))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdTmr, CnfgElcPrm.SRegParam(39))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShLLim, CnfgElcPrm.SRegParam(40))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShHLim, CnfgElcPrm.SRegParam(41))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdDly, CnfgElcPrm.SRegParam(42))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdSbDly, CDec(CnfgElcPrm.SRegParam(43)) / 2)

            ' The multi-load settings come from CnfgEngPrm registers 73, 74 and 80 to 83,
            ' unscaled.
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstract, CnfgEngPrm.SRegParam(73))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAdd, CnfgEngPrm.SRegParam(74))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionStart, CnfgEngPrm.SRegParam(80))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionWait, CnfgEngPrm.SRegParam(81))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddStart, CnfgEngPrm.SRegParam(82))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddWait, CnfgEngPrm.SRegParam(83))

            ' DRegParam is a separate array. Only its first two entries, the third nominal voltage
            ' and frequency, are scaled by 10.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt3, CDec(CnfgElcPrm.DRegParam(0)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq3, CDec(CnfgElcPrm.DRegParam(1)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur3, CnfgElcPrm.DRegParam(2))
            ' This value comes from CnfgEngPrm rather than CnfgElcPrm, at the same index 0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm3, CnfgEngPrm.DRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdWarnLimit, CnfgElcPrm.DRegParam(4))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnEarthCurRatio, CnfgElcPrm.DRegParam(5))
            SetCmbBxIndex(CmbBx_Cnfg_GnEarthCurChn, CnfgElcPrm.DRegParam(6))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnEarthCurAlmLmt, CnfgElcPrm.DRegParam(7))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnEarthCurFltDly, CnfgElcPrm.DRegParam(8))

        Catch ex As Exception

            ' Controls after the failing line keep their previous values, because the rest of the
            ' Try block is skipped.
            MessageBox.Show("SetPageGensConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)

        End Try

    End Sub

    ''' <summary>
    ''' Fills the mains page from the same CnfgElcPrm arrays, using bit 0 of BitParam(0) and mains
    ''' registers 6 to 11 and 44 to 52.
    ''' </summary>
    Private Sub SetPageMainsConfig()

        Try

            Dim Parm_Val As Decimal
            Dim Bit_Parm As UInt16

            Parm_Val = 0.0

            Bit_Parm = CnfgElcPrm.BitParam(0)

            ' Bit 0 holds the mains phase order, next to the genset bits 1 to 4.
            ChckBx_Cnfg_Mains_PhsOrdr.Checked = ChckBitOnValue(Bit_Parm, 0)
            SetCmbBxIndex(CmbBx_Cnfg_Mains_ConTyp, CnfgElcPrm.SRegParam(46))

            ' Registers 8 and 11 are shown again further down in NumUpDwn_Cnfg_MnVltFl and
            ' NumUpDwn_Cnfg_FrqFlTmr.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl_Tmr, CnfgElcPrm.SRegParam(8))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnFrqFl_Tmr, CnfgElcPrm.SRegParam(11))
            ' Mains contactor timers follow the genset scheme: tenths for registers 48 to 51 and
            ' halves for register 52.
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcTrns_Tmr2, CDec(CnfgElcPrm.SRegParam(48)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcClsPls_Tmr2, CDec(CnfgElcPrm.SRegParam(49)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnPls_Tmr2, CDec(CnfgElcPrm.SRegParam(50)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcUVCoil_Tmr2, CDec(CnfgElcPrm.SRegParam(51)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2, CDec(CnfgElcPrm.SRegParam(52)) / 2)

            ' Mains voltage limits use the offset of 1000 and tenths, so a raw 1050 shows as 5.0.
            Parm_Val = CDec(CnfgElcPrm.SRegParam(6) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnLVltLim, Parm_Val)
            Parm_Val = CDec(CnfgElcPrm.SRegParam(7) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnHVltLim, Parm_Val)
            ' The voltage drop value is in tenths but has no offset, unlike the limits around it.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltDrp, CDec(CnfgElcPrm.SRegParam(44)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl, CnfgElcPrm.SRegParam(8))

            ' Mains frequency limits follow the same offset and scaling rule, so a raw 980 shows
            ' as -2.0.
            Parm_Val = CDec(CnfgElcPrm.SRegParam(9) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqLLim, Parm_Val)
            Parm_Val = CDec(CnfgElcPrm.SRegParam(10) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqHLim, Parm_Val)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqFlTmr, CnfgElcPrm.SRegParam(11))

            ' The mains current transformer value is taken raw from DRegParam(3), the one entry
            ' between the genset entries 2 and 4.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MainsCTPrm, CnfgElcPrm.DRegParam(3))

        Catch ex As Exception
            ' As on the genset page, a failure here leaves any later mains controls with their
            ' previous values.
            MessageBox.Show("SetPageMainsConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try

    End Sub

End Class
End Namespace
