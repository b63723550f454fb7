' Fills the genset and mains configuration pages of the form from parameter arrays held elsewhere
' on the class. Most values come from the electrical set CnfgElcPrm, and a few come from the
' engine set CnfgEngPrm and the program set CnfgPrgPrm. Each method reads raw register words,
' unpacks flags from the first bit word, rescales numbers into display units and pushes them
' through SetNumUpDwnValue and SetCmbBxIndex. Both page methods read bit word BitParam(0): bit 0
' belongs to the mains page and bits 1 to 4 to the genset page. Neither writes back to the arrays,
' so they must run after those arrays hold the values to show.
Option Strict Off
Option Explicit On

Imports DK.Ctrl
Imports DK
Imports DK.Ctrl.LedNum
Imports System.IO.Ports
Imports System.Management
Imports System.Math
Imports System.Threading.Thread
Imports AGauge
Imports System.Windows.Forms.DataVisualization.Charting
Namespace D9001D
#Region "print"
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Earth-current controls for the genset page: SetPageGensConfig fills the ratio and alarm
    ''' limit from DRegParam(5) and DRegParam(7), and the channel selection from DRegParam(6).
    ''' </summary>
    Friend WithEvents NumUpDwn_Cnfg_GnEarthCurRatio As NumericUpDown
    Friend WithEvents CmbBx_Cnfg_GnEarthCurChn As ComboBox
    Friend WithEvents NumUpDwn_Cnfg_GnEarthCurAlmLmt As NumericUpDown

    ''' <summary>
    ''' Loads every genset-page control in one pass inside a single Try, so an exception at any step
    ''' leaves the controls after it showing their previous values and reports the failure in a
    ''' message box instead of propagating it.
    ''' </summary>
    Private Sub SetPageGensConfig()

        Try
            Dim tmpVlt As Decimal = 0
            Dim BitPos As UShort
            Dim BitVal As Boolean
            ' All four flags on this page come from this one word, and bit 0 of it is read by
            ' SetPageMainsConfig instead.
            BitPos = CnfgElcPrm.BitParam(0)

            BitVal = ChckBitOnValue(BitPos, 1)
            Me.ChckBx_Cnfg_Gens_PhsOrdr.Checked = BitVal

            ' A set bit picks the second entry of the alarm-level list and a clear bit picks the
            ' first, so each of these lists needs at least two items.
            BitVal = ChckBitOnValue(BitPos, 2)
            If BitVal = True Then
                Me.CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 1
            Else
                Me.CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 0
            End If

            BitVal = ChckBitOnValue(BitPos, 3)
            If BitVal = True Then
                Me.CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 1
            Else
                Me.CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 0
            End If

            BitVal = ChckBitOnValue(BitPos, 4)
            If BitVal = True Then
                Me.CmbBx_Cnfg_GnEarthCurAlmLvl.SelectedIndex = 1
            Else
                Me.CmbBx_Cnfg_GnEarthCurAlmLvl.SelectedIndex = 0
            End If

            ' Raw register values are passed straight through as list indexes here and for every
            ' other combo box on the page.
            SetCmbBxIndex(Me.CmbBx_Cnfg_Gens_ConTyp, CnfgElcPrm.SRegParam(47))
            ' Values stored in tenths are divided by 10 as Decimal, so a raw 2300 shows as 230.0
            ' with no rounding.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnNomVlt1, CDec(CnfgElcPrm.SRegParam(2)) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnNomFrq1, CDec(CnfgElcPrm.SRegParam(3)) / 10)


            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnNomVlt2, CDec(CnfgElcPrm.SRegParam(4)) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnNomFrq2, CDec(CnfgElcPrm.SRegParam(5)) / 10)


            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnVltTrns, CDec(CnfgElcPrm.SRegParam(1)) / 10)
            ' Hysteresis comes from the program parameter set rather than the electrical one and
            ' is shown unscaled.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnVltHys, CnfgPrgPrm.SRegParam(17))
            ' Registers 16 and 21 each feed two controls, here and again further down, so both
            ' copies show the same value; the same holds for registers 33, 39, 42 and 43.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnVltFl_Tmr, CnfgElcPrm.SRegParam(16))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnFrqFl_Tmr, CnfgElcPrm.SRegParam(21))

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnCntcTrns_Tmr, CDec(CnfgElcPrm.SRegParam(53)) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnCntcClPls_Tmr, CDec(CnfgElcPrm.SRegParam(54)) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnCntcOpPls_Tmr, CDec(CnfgElcPrm.SRegParam(55)) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnCntcUVCoil_Tmr, CDec(CnfgElcPrm.SRegParam(56)) / 10)
            ' Values stored in half units are divided by 2, so a raw 7 shows as 3.5.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnCntcOpClFl_Tmr, CDec(CnfgElcPrm.SRegParam(57)) / 2)


            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnRevPow_Tmr, CnfgElcPrm.SRegParam(33))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnOvrLd_Tmr, CnfgElcPrm.SRegParam(39))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLnWait_Tmr, CnfgElcPrm.SRegParam(45))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLdAd_Dly, CnfgElcPrm.SRegParam(42))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLdAdSb_Dly, CDec(CnfgElcPrm.SRegParam(43)) / 2)

            ' Limit registers are coded in tenths around an offset of 1000, and the offset is
            ' removed before converting and scaling, so raw 1050 shows as 5.0 and raw 950 as -5.0.
            tmpVlt = CDec(CnfgElcPrm.SRegParam(13) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLVltShd, tmpVlt)

            tmpVlt = CDec(CnfgElcPrm.SRegParam(12) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLVltWrn, tmpVlt)

            tmpVlt = CDec(CnfgElcPrm.SRegParam(14) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnHVltWrn, tmpVlt)

            tmpVlt = CDec(CnfgElcPrm.SRegParam(15) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnHVltShd, tmpVlt)

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnVltFlTmr, CnfgElcPrm.SRegParam(16))

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnUnBlVlt, CDec(CnfgElcPrm.SRegParam(27)) / 10)

            SetCmbBxIndex(Me.CmbBx_Cnfg_GnUnBlAct, CnfgElcPrm.SRegParam(28))

            ' Frequency limits use the same offset coding; the low warning is read from register
            ' 17 and the low shutdown from 18, as with the voltage limits in 12 and 13.
            tmpVlt = CDec(CnfgElcPrm.SRegParam(18) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLFrqShd, tmpVlt)

            tmpVlt = CDec(CnfgElcPrm.SRegParam(17) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLFrqWrn, tmpVlt)

            tmpVlt = CDec(CnfgElcPrm.SRegParam(19) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnHFrqWrn, tmpVlt)

            tmpVlt = CDec(CnfgElcPrm.SRegParam(20) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnHFrqShd, tmpVlt)

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnFrqFlTmr, CnfgElcPrm.SRegParam(21))

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnCTPrm, CnfgElcPrm.SRegParam(0))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnOvrCur1, CnfgElcPrm.SRegParam(34))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnOvrCur2, CnfgElcPrm.SRegParam(35))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnOvrCurMul, CnfgElcPrm.SRegParam(37))

            SetCmbBxIndex(Me.CmbBx_Cnfg_GnOvrCurAct, CnfgElcPrm.SRegParam(36))

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnUnBlCur, CDec(CnfgElcPrm.SRegParam(29)) / 10)

            SetCmbBxIndex(Me.CmbBx_Cnfg_GnUnBlCurAct, CnfgElcPrm.SRegParam(30))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnRvPwWrn, CnfgElcPrm.SRegParam(31))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnRvPwLdDmp, CnfgElcPrm.SRegParam(32))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnRvPwTmr, CnfgElcPrm.SRegParam(33))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnOvrLdLDmp, CnfgElcPrm.SRegParam(38))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnOvrLdTmr, CnfgElcPrm.SRegParam(39))

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLdShLLim, CnfgElcPrm.SRegParam(40))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLdShHLim, CnfgElcPrm.SRegParam(41))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLdShAdDly, CnfgElcPrm.SRegParam(42))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnLdShAdSbDly, CDec(CnfgElcPrm.SRegParam(43)) / 2)


            ' Multi-genset load add and subtract settings are read from the engine parameter set
            ' and shown unscaled.
            SetNumUpDwnValue(Me.NumUpDwn_MultiLoadSubstract, CnfgEngPrm.SRegParam(73))
            SetNumUpDwnValue(Me.NumUpDwn_MultiLoadAdd, CnfgEngPrm.SRegParam(74))
            SetNumUpDwnValue(Me.NumUpDwn_MultiLoadSubstractionStart, CnfgEngPrm.SRegParam(80))
            SetNumUpDwnValue(Me.NumUpDwn_MultiLoadSubstractionWait, CnfgEngPrm.SRegParam(81))
            SetNumUpDwnValue(Me.NumUpDwn_MultiLoadAddStart, CnfgEngPrm.SRegParam(82))
            SetNumUpDwnValue(Me.NumUpDwn_MultiLoadAddWait, CnfgEngPrm.SRegParam(83))

            ' The third nominal voltage and frequency come from DRegParam but keep the same tenths
            ' scaling as the first two sets.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnNomVlt3, CDec(CnfgElcPrm.DRegParam(0)) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnNomFrq3, CDec(CnfgElcPrm.DRegParam(1)) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnOvrCur3, CnfgElcPrm.DRegParam(2))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Rpm3, CnfgEngPrm.DRegParam(0))

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnOvrLdWarnLimit, CnfgElcPrm.DRegParam(4))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnEarthCurRatio, CnfgElcPrm.DRegParam(5))
            SetCmbBxIndex(Me.CmbBx_Cnfg_GnEarthCurChn, CnfgElcPrm.DRegParam(6))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnEarthCurAlmLmt, CnfgElcPrm.DRegParam(7))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GnEarthCurFltDly, CnfgElcPrm.DRegParam(8))

        Catch ex As Exception

            ' The full exception text, including the stack trace, is shown with the method name so
            ' the failing step can be located.
            MessageBox.Show("SetPageGensConfig() ---> : " + ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)

        End Try

    End Sub
    ''' <summary>
    ''' Loads the mains-page controls the same way and with the same error handling, reading only
    ''' bit 0 of the shared bit word.
    ''' </summary>
    Private Sub SetPageMainsConfig()

        Try

            Dim tmpVlt As Decimal = 0
            Dim BitPos As UShort
            Dim BitVal As Boolean
            BitPos = CnfgElcPrm.BitParam(0)
            BitVal = ChckBitOnValue(BitPos, 0)
            Me.ChckBx_Cnfg_Mains_PhsOrdr.Checked = BitVal

            'תצורת מתח ותדר
            SetCmbBxIndex(Me.CmbBx_Cnfg_Mains_ConTyp, CnfgElcPrm.SRegParam(46))
            ' Registers 8 and 11 are also shown further down in NumUpDwn_Cnfg_MnVltFl and
            ' NumUpDwn_Cnfg_FrqFlTmr, keeping the duplicate controls in step.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_MnVltFl_Tmr, CnfgElcPrm.SRegParam(8))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_MnFrqFl_Tmr, CnfgElcPrm.SRegParam(11))


            ' תזמוני מקורית
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_CntcTrns_Tmr2, CDec(CnfgElcPrm.SRegParam(48)) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_CntcClsPls_Tmr2, CDec(CnfgElcPrm.SRegParam(49)) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_CntcOpnPls_Tmr2, CDec(CnfgElcPrm.SRegParam(50)) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_CntcUVCoil_Tmr2, CDec(CnfgElcPrm.SRegParam(51)) / 10)
            ' The open/close failure timer is in half units, like its genset counterpart in
            ' register 57.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2, CDec(CnfgElcPrm.SRegParam(52)) / 2)


            ' Mains limits use the same 1000 offset coding, so raw 1000 shows as 0.0.
            tmpVlt = CDec(CnfgElcPrm.SRegParam(6) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_MnLVltLim, tmpVlt)

            tmpVlt = CDec(CnfgElcPrm.SRegParam(7) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_MnHVltLim, tmpVlt)

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_MnVltDrp, CDec(CnfgElcPrm.SRegParam(44)) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_MnVltFl, CnfgElcPrm.SRegParam(8))

            tmpVlt = CDec(CnfgElcPrm.SRegParam(9) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_FrqLLim, tmpVlt)

            tmpVlt = CDec(CnfgElcPrm.SRegParam(10) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_FrqHLim, tmpVlt)

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_FrqFlTmr, CnfgElcPrm.SRegParam(11))

            ' The mains CT primary is read from DRegParam(3), while the genset CT primary is in
            ' SRegParam(0).
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_MainsCTPrm, CnfgElcPrm.DRegParam(3))

        Catch ex As Exception

            MessageBox.Show("SetPageMainsConfig() ---> : " + ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)

        End Try

    End Sub

End Class
#End Region
End Namespace
