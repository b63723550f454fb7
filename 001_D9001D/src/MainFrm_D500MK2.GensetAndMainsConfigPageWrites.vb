' Fills the genset and mains configuration pages of the form from register arrays that are already
' loaded in CnfgElcPrm, CnfgEngPrm, CnfgPrgPrm and CnfgExtrPrm. Each setter reads flags from the
' bit word CnfgElcPrm.BitParam(0), then reads SRegParam and DRegParam entries and scales them into
' display units. It passes them to SetNumUpDwnValue or SetCmbBxIndex, or sets check boxes and
' combo indexes directly. The arrays must be filled before either setter runs, because the
' controls only mirror their current contents. An exception shows a message box and leaves every
' later control on the page with its previous value.
Option Strict Off
Option Explicit On

Imports System.IO.Ports
Imports System.Resources
Imports AquaGaugeForm


Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

#Region "Page Setters"


    ''' <summary>
    ''' Controls are filled top to bottom in one Try block, so a failure partway through leaves the
    ''' rest of the genset page unchanged.
    ''' </summary>
    Private Sub SetPageGensConfig()
        Try
            Dim dMinVal As Decimal = 0D
            ' Array indexes are zero-based, so index n holds the register the trailing comments
            ' number n+1. Here index 0 is Register 1.
            Dim wRegVal As UShort = CnfgElcPrm.BitParam(0)          ' Register 1
            ' BitMask Bits (0->15)
            ChckBx_Cnfg_Gens_PhsOrdr.Checked = ChckBitOnValue(wRegVal, 1)

            ' A set bit selects item 1 and a clear bit selects item 0. Each of these alarm-level
            ' combos must therefore hold at least two items.
            If ChckBitOnValue(wRegVal, 2) Then
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 0
            End If
            If ChckBitOnValue(wRegVal, 3) Then
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 0
            End If
            If ChckBitOnValue(wRegVal, 4) Then
                CmbBx_Cnfg_GnEarthCurAlmLvl.SelectedIndex = 1
            Else
                CmbBx_Cnfg_GnEarthCurAlmLvl.SelectedIndex = 0
            End If

            ' The raw register value is passed as the combo index without scaling, so it must fall
            ' within the combo's item range.
            SetCmbBxIndex(CmbBx_Cnfg_Gens_ConTyp, CnfgElcPrm.SRegParam(47))                '  Register 48
            ' Dividing by 10 gives one decimal place. For example, a raw 2300 is shown as 230.0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt1, CDec(CnfgElcPrm.SRegParam(2)) / 10D)           ' Register 3
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq1, CDec(CnfgElcPrm.SRegParam(3)) / 10D)          ' Register 4
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt2, CDec(CnfgElcPrm.SRegParam(4)) / 10D)          ' Register 5
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq2, CDec(CnfgElcPrm.SRegParam(5)) / 10D)          ' Register 6
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltTrns, CDec(CnfgElcPrm.SRegParam(1)) / 10D)          ' Register 2

            ' This value comes from CnfgPrgPrm rather than the electrical array, and it is passed
            ' unscaled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltHys, CDec(CnfgPrgPrm.SRegParam(17)))                ' Register 278
            ' Register 17 is also written to NumUpDwn_Cnfg_GnVltFlTmr further down. Register 22 on
            ' the next line is likewise repeated into NumUpDwn_Cnfg_GnFrqFlTmr.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFl_Tmr, CDec(CnfgElcPrm.SRegParam(16)))             ' Register 17
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFl_Tmr, CDec(CnfgElcPrm.SRegParam(21)))             ' Register 22

            ' Generator Contactor Transition Delays
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcTrns_Tmr, CDec(CnfgElcPrm.SRegParam(53)) / 10D)        ' Register 54
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcClPls_Tmr, CDec(CnfgElcPrm.SRegParam(54)) / 10D)       ' Register 55
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpPls_Tmr, CDec(CnfgElcPrm.SRegParam(55)) / 10D)       ' Register 56
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr, CDec(CnfgElcPrm.SRegParam(56)) / 10D)      ' Register 57
            ' This fail timer is halved instead of divided by 10, so it moves in half steps. A raw
            ' 7 is shown as 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr, CDec(CnfgElcPrm.SRegParam(57)) / 2D)      ' Register 58

            ' Registers 34 and 40 are written again below to NumUpDwn_Cnfg_GnRvPwTmr and
            ' NumUpDwn_Cnfg_GnOvrLdTmr, so each value appears in two controls.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRevPow_Tmr, CDec(CnfgElcPrm.SRegParam(33)))            ' Register 34
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLd_Tmr, CDec(CnfgElcPrm.SRegParam(39)))             ' Register 40
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLnWait_Tmr, CDec(CnfgElcPrm.SRegParam(45)))            ' Register 46

            ' Register 43 goes in unscaled, but Register 44 on the next line is halved. The same
            ' pair is repeated into the load-shedding controls further down.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAd_Dly, CDec(CnfgElcPrm.SRegParam(42)))              ' Register 43
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAdSb_Dly, CDec(CnfgElcPrm.SRegParam(43)) / 2D)       ' Register 44

            ' Limits are stored offset by 1000 tenths, so the offset is subtracted before scaling.
            ' A raw 1150 gives 15.0, and a raw 900 gives -10.0. The control must therefore accept
            ' negative values.
            dMinVal = CDec(CnfgElcPrm.SRegParam(13) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltShd, dMinVal)                                      ' Register 14

            dMinVal = CDec(CnfgElcPrm.SRegParam(12) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltWrn, dMinVal)                                      ' Register 13

            dMinVal = CDec(CnfgElcPrm.SRegParam(14) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltWrn, dMinVal)                                      ' Register 15

            dMinVal = CDec(CnfgElcPrm.SRegParam(15) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltShd, dMinVal)                                      ' Register 16

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFlTmr, CDec(CnfgElcPrm.SRegParam(16)))              ' Register 17
            ' The unbalance voltage is scaled by 10 with no offset, unlike the limits around it.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlVlt, CDec(CnfgElcPrm.SRegParam(27)) / 10D)         ' Register 28
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlAct, CnfgElcPrm.SRegParam(28))                           ' Register 29

            dMinVal = CDec(CnfgElcPrm.SRegParam(18) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqShd, dMinVal)                                      ' Register 19

            dMinVal = CDec(CnfgElcPrm.SRegParam(17) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqWrn, dMinVal)                                      ' Register 18

            ' The high frequency warning limit is read from register 20, like the limits around it.
            dMinVal = CDec(CnfgElcPrm.SRegParam(19) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqWrn, dMinVal)                                      ' Register 20

            dMinVal = CDec(CnfgElcPrm.SRegParam(20) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqShd, dMinVal)                                      ' Register 21

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFlTmr, CDec(CnfgElcPrm.SRegParam(21)))              ' Register 22
            ' The genset CT primary is taken from single register 1 unscaled. The mains page takes
            ' its CT primary from a double register instead.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTPrm, CDec(CnfgElcPrm.SRegParam(0)))                  ' Register 1
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur1, CDec(CnfgElcPrm.SRegParam(34)))               ' Register 35
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur2, CDec(CnfgElcPrm.SRegParam(35)))               ' Register 36
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCurMul, CDec(CnfgElcPrm.SRegParam(37)))             ' Register 38
            SetCmbBxIndex(CmbBx_Cnfg_GnOvrCurAct, CnfgElcPrm.SRegParam(36))                         ' Register 37
            ' The unbalance current is in tenths, while the overcurrent and multiplier values
            ' above are passed unscaled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlCur, CDec(CnfgElcPrm.SRegParam(29)) / 10D)         ' Register 30
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlCurAct, CnfgElcPrm.SRegParam(30))                        ' Register 31
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwWrn, CDec(CnfgElcPrm.SRegParam(31)))               ' Register 32
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwLdDmp, CDec(CnfgElcPrm.SRegParam(32)))             ' Register 33
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwTmr, CDec(CnfgElcPrm.SRegParam(33)))               ' Register 34
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdLDmp, CDec(CnfgElcPrm.SRegParam(38)))             ' Register 39
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdTmr, CDec(CnfgElcPrm.SRegParam(39)))              ' Register 40
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShLLim, CDec(CnfgElcPrm.SRegParam(40)))              ' Register 41
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShHLim, CDec(CnfgElcPrm.SRegParam(41)))              ' Register 42
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdDly, CDec(CnfgElcPrm.SRegParam(42)))             ' Register 43
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdSbDly, CDec(CnfgElcPrm.SRegParam(43)) / 2D)      ' Register 44

            ' These multi-load values come from the engine array and are all passed unscaled.
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstract, CDec(CnfgEngPrm.SRegParam(73)))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAdd, CDec(CnfgEngPrm.SRegParam(74)))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionStart, CDec(CnfgEngPrm.SRegParam(80)))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionWait, CDec(CnfgEngPrm.SRegParam(81)))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddStart, CDec(CnfgEngPrm.SRegParam(82)))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddWait, CDec(CnfgEngPrm.SRegParam(83)))

            ' Mux Stuff
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt3, CDec(CnfgElcPrm.DRegParam(0)) / 10D)          ' Register 1
            ' The double-register nominal values use the same scale of 10 as the single-register
            ' nominals above.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq3, CDec(CnfgElcPrm.DRegParam(1)) / 10D)          ' Register 2
            ' The third overcurrent value is passed unscaled, like the first two.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur3, CDec(CnfgElcPrm.DRegParam(2)))                ' Register 3
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm3, CDec(CnfgEngPrm.DRegParam(0)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdWarnLimit, CDec(CnfgElcPrm.DRegParam(4)))        ' Register 5

            ' This block runs only when PrmTypInfo(0) equals one of these two values. For any
            ' other value, the earth-current, DC-current and extra timer controls keep whatever
            ' they already showed.
            If MBVariable.PrmTypInfo(0) = 54530 Or MBVariable.PrmTypInfo(0) = 54546 Then
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnDcCurrRatio, CDec(CnfgElcPrm.DRegParam(9)))        ' Register 10
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnEarthCurRatio, CDec(CnfgElcPrm.DRegParam(5)))      ' Register 6
                SetCmbBxIndex(CmbBx_Cnfg_GnEarthCurChn, CnfgElcPrm.DRegParam(6))                    ' Register 7
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnEarthCurAlmLmt, CDec(CnfgElcPrm.DRegParam(7)))     ' Register 8
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnEarthCurFltDly, CDec(CnfgElcPrm.DRegParam(8)))     ' Register 9

                ' The unbalance voltage and current timers are read from the engine array, while
                ' the overcurrent timer between them comes from the electrical double registers.
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnbVltTmr, CDec(CnfgEngPrm.SRegParam(92)))         ' Register 93
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnOverCurTmr, CDec(CnfgElcPrm.DRegParam(10)))        ' Register 11
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnbCurTmr, CDec(CnfgEngPrm.SRegParam(91)))         ' Register 92
            End If

            ' These reactive overload limits are set whatever the PrmTypInfo check found.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit, CDec(CnfgEngPrm.SRegParam(93)))              ' Register 94
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdInductiveLimit, CDec(CnfgEngPrm.SRegParam(94)))              ' Register 95
            ' The reactive timer is the only value here read from CnfgExtrPrm, and it is passed
            ' unscaled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdReactiveTmr, CDec(CnfgExtrPrm.SRegParam(15)))

        Catch ex As Exception
            ' The message carries the full exception text, including the stack trace, and names
            ' the method that failed.
            MessageBox.Show("SetPageGensConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the mains page from the same electrical arrays. Like the genset setter, it stops at
    ''' the first exception.
    ''' </summary>
    Private Sub SetPageMainsConfig()
        Try
            Dim dMinVal As Decimal = 0D
            ' Mains phase order uses bit 0 of this word. The genset setter reads bits 1 to 4 of
            ' the same word.
            Dim wRegVal As UShort = CnfgElcPrm.BitParam(0)          ' Register 1
            ' BitMask Bits (0->15)
            ChckBx_Cnfg_Mains_PhsOrdr.Checked = ChckBitOnValue(wRegVal, 0)

            ' The mains connection type is Register 47, one register before the genset connection
            ' type.
            SetCmbBxIndex(CmbBx_Cnfg_Mains_ConTyp, CnfgElcPrm.SRegParam(46))
            ' Register 47
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl_Tmr, CDec(CnfgElcPrm.SRegParam(8)))              ' Register 9
            ' Registers 9 and 12 are each shown twice: here and in NumUpDwn_Cnfg_MnVltFl and
            ' NumUpDwn_Cnfg_FrqFlTmr below.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnFrqFl_Tmr, CDec(CnfgElcPrm.SRegParam(11)))             ' Register 12

            ' contactor delays
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcTrns_Tmr2, CDec(CnfgElcPrm.SRegParam(48)) / 10D)     ' Register 49
            ' The mains contactor delays are in tenths, matching the genset contactor delays in
            ' Registers 54 to 57.
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcClsPls_Tmr2, CDec(CnfgElcPrm.SRegParam(49)) / 10D)   ' Register 50
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnPls_Tmr2, CDec(CnfgElcPrm.SRegParam(50)) / 10D)   ' Register 51
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcUVCoil_Tmr2, CDec(CnfgElcPrm.SRegParam(51)) / 10D)   ' Register 52
            ' As on the genset page, the open/close fail timer is halved rather than divided by
            ' 10.
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2, CDec(CnfgElcPrm.SRegParam(52)) / 2D)  ' Register 53

            ' The same 1000-tenths offset applies. A raw 920 gives a low limit of -8.0.
            dMinVal = CDec(CnfgElcPrm.SRegParam(6) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnLVltLim, dMinVal)                                      ' Register 7

            dMinVal = CDec(CnfgElcPrm.SRegParam(7) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnHVltLim, dMinVal)                                      ' Register 8

            ' The voltage drop is stored in plain tenths without the 1000 offset, so a raw 50 is
            ' shown as 5.0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltDrp, CDec(CnfgElcPrm.SRegParam(44)) / 10D)          ' Register 45
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl, CDec(CnfgElcPrm.SRegParam(8)))                  ' Register 9

            dMinVal = CDec(CnfgElcPrm.SRegParam(9) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqLLim, dMinVal)                                        ' Register 10

            dMinVal = CDec(CnfgElcPrm.SRegParam(10) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqHLim, dMinVal)                                        ' Register 11
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqFlTmr, CDec(CnfgElcPrm.SRegParam(11)))                ' Register 12

            ' The mains CT primary is read from double register 4 and passed unscaled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MainsCTPrm, CDec(CnfgElcPrm.DRegParam(3)))               ' Register 4

        Catch ex As Exception
            ' Errors are reported the same way as on the genset page, with this method's name in
            ' the text.
            MessageBox.Show("SetPageMainsConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub

#End Region

End Class
End Namespace
