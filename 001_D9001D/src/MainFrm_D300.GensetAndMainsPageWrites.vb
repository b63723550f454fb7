' Fills the genset and mains configuration pages from parameter objects that the form already
' holds (CnfgElcPrm, CnfgEngPrm, CnfgPrgPrm). Each method reads one shared flag word into check
' boxes and alarm-level combo boxes, then converts raw register values into display units before
' passing them to SetNumUpDwnValue or SetCmbBxIndex. Conversions are plain, divide by 10, divide
' by 2, or subtract 1000 and then divide by 10. Both methods only read the parameter objects and
' show whatever values they hold when called.
Imports System.Net.Sockets
Imports System.IO.Ports
Imports System.Management
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Copies the genset section of the electrical parameters, and some engine and program
    ''' parameters, into the genset page controls. Several registers are shown in two controls, so
    ''' both copies stay in step after a refresh.
    ''' </summary>
    Private Sub SetPageGensConfig()
        Try
            Dim Value2Show As Decimal = 0
            Dim U16tmp1 As UInt16
            ' Flag word 0 is shared with SetPageMainsConfig, which reads a different bit of it for
            ' the mains phase-order check box.
            U16tmp1 = CnfgElcPrm.BitParam(0)


            ChckBx_Cnfg_Gens_PhsOrdr.Checked = ChckBitOnValue(U16tmp1, 1)
            ' The alarm-level combo has only two states: index 1 when the flag is set and index 0
            ' otherwise.
            If ChckBitOnValue(U16tmp1, 2) Then
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 0
            End If

            If ChckBitOnValue(U16tmp1, 3) Then
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 0
            End If

            ' The raw register value is passed on as the combo index, so the register's numbering
            ' must match the order of the combo items.
            SetCmbBxIndex(CmbBx_Cnfg_Gens_ConTyp, CnfgElcPrm.SRegParam(47))


            ' Registers in tenths are divided by 10, so a raw 2300 shows as 230.0 and a raw 500
            ' shows as 50.0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt1, CDec(CnfgElcPrm.SRegParam(2)) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq1, CDec(CnfgElcPrm.SRegParam(3)) / 10D)

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt2, CDec(CnfgElcPrm.SRegParam(4)) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq2, CDec(CnfgElcPrm.SRegParam(5)) / 10D)


            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltTrns, CDec(CnfgElcPrm.SRegParam(1)) / 10D)


            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltHys, CDec(CnfgPrgPrm.SRegParam(17)))

            ' Register 16 is shown here and again in NumUpDwn_Cnfg_GnVltFlTmr, and register 21
            ' also fills NumUpDwn_Cnfg_GnFrqFlTmr.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFl_Tmr, CDec(CnfgElcPrm.SRegParam(16)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFl_Tmr, CDec(CnfgElcPrm.SRegParam(21)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcTrns_Tmr, CDec(CnfgElcPrm.SRegParam(53)) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcClPls_Tmr, CDec(CnfgElcPrm.SRegParam(54)) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpPls_Tmr, CDec(CnfgElcPrm.SRegParam(55)) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr, CDec(CnfgElcPrm.SRegParam(56)) / 10D)

            ' This timer is held in halves, so a raw 7 shows as 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr, CDec(CnfgElcPrm.SRegParam(57)) / 2D)

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRevPow_Tmr, CDec(CnfgElcPrm.SRegParam(33)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLd_Tmr, CDec(CnfgElcPrm.SRegParam(39)))


            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLnWait_Tmr, CDec(CnfgElcPrm.SRegParam(45)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAd_Dly, CDec(CnfgElcPrm.SRegParam(42)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAdSb_Dly, (CDec(CnfgElcPrm.SRegParam(43)) / 2D))

            ' Limits are stored as 1000 plus tenths. The 1000 is subtracted from the raw value
            ' before the Decimal conversion, so a raw 1085 shows as 8.5 and a raw 950 shows as
            ' -5.0.
            Value2Show = (CDec(CnfgElcPrm.SRegParam(13) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltShd, Value2Show)
            Value2Show = (CDec(CnfgElcPrm.SRegParam(12) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltWrn, Value2Show)
            Value2Show = (CDec(CnfgElcPrm.SRegParam(14) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltWrn, Value2Show)
            Value2Show = (CDec(CnfgElcPrm.SRegParam(15) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltShd, Value2Show)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFlTmr, CDec(CnfgElcPrm.SRegParam(16)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlVlt, (CDec(CnfgElcPrm.SRegParam(27)) / 10D))
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlAct, CnfgElcPrm.SRegParam(28))

            Value2Show = (CDec(CnfgElcPrm.SRegParam(18) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqShd, Value2Show)
            Value2Show = (CDec(CnfgElcPrm.SRegParam(17) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqWrn, Value2Show)
            Value2Show = (CDec(CnfgElcPrm.SRegParam(19) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqWrn, Value2Show)
            Value2Show = (CDec(CnfgElcPrm.SRegParam(20) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqShd, Value2Show)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFlTmr, CDec(CnfgElcPrm.SRegParam(21)))


            ' These values are shown unscaled, with no offset or divisor.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTPrm, CDec(CnfgElcPrm.SRegParam(0)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur1, CDec(CnfgElcPrm.SRegParam(34)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur2, CDec(CnfgElcPrm.SRegParam(35)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCurMul, CDec(CnfgElcPrm.SRegParam(37)))
            SetCmbBxIndex(CmbBx_Cnfg_GnOvrCurAct, CnfgElcPrm.SRegParam(36))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlCur, (CDec(CnfgElcPrm.SRegParam(29)) / 10D))
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlCurAct, CnfgElcPrm.SRegParam(30))


            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwWrn, CDec(CnfgElcPrm.SRegParam(31)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwLdDmp, CDec(CnfgElcPrm.SRegParam(32)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwTmr, CDec(CnfgElcPrm.SRegParam(33)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdLDmp, CDec(CnfgElcPrm.SRegParam(38)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdTmr, CDec(CnfgElcPrm.SRegParam(39)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShLLim, CDec(CnfgElcPrm.SRegParam(40)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShHLim, CDec(CnfgElcPrm.SRegParam(41)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdDly, CDec(CnfgElcPrm.SRegParam(42)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdSbDly, (CDec(CnfgElcPrm.SRegParam(43)) / 2D))

            '#Region "MultiLoad"
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstract, CDec(CnfgEngPrm.SRegParam(73)))
            ' This line and the one before it read engine-parameter registers 73 and 74. Registers
            ' 80 to 83 follow, all unscaled.
            SetNumUpDwnValue(NumUpDwn_MultiLoadAdd, CDec(CnfgEngPrm.SRegParam(74)))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionStart, CDec(CnfgEngPrm.SRegParam(80)))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionWait, CDec(CnfgEngPrm.SRegParam(81)))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddStart, CDec(CnfgEngPrm.SRegParam(82)))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddWait, CDec(CnfgEngPrm.SRegParam(83)))
            '#End Region

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt3, (CDec(CnfgElcPrm.DRegParam(0)) / 10D))
            ' These come from the DRegParam set rather than SRegParam. Voltage and frequency use
            ' the same divide-by-10 scaling as the first two nominal sets.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq3, (CDec(CnfgElcPrm.DRegParam(1)) / 10D))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur3, CDec(CnfgElcPrm.DRegParam(2)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm3, CDec(CnfgEngPrm.DRegParam(0)))
            'Load per Generator
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdWarnLimit, CDec(CnfgElcPrm.DRegParam(4)))
        Catch ex As Exception
            ' Any exception ends the method at that step. Controls set before the failure keep
            ' their new values, and the rest keep their old ones.
            MessageBox.Show("SetPageGensConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the mains section of the electrical parameters into the mains page controls, using
    ''' the same scaling rules as the genset page.
    ''' </summary>
    Private Sub SetPageMainsConfig()
        Try
            Dim Value2Show As Decimal = 0
            Dim U16tmp1 As UInt16

            U16tmp1 = CnfgElcPrm.BitParam(0)

            ' The mains phase-order check box uses bit 0 of the shared flag word, while the genset
            ' box uses bit 1.
            ChckBx_Cnfg_Mains_PhsOrdr.Checked = ChckBitOnValue(U16tmp1, 0)

            SetCmbBxIndex(CmbBx_Cnfg_Mains_ConTyp, CnfgElcPrm.SRegParam(46))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl_Tmr, CDec(CnfgElcPrm.SRegParam(8)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnFrqFl_Tmr, CDec(CnfgElcPrm.SRegParam(11)))

            ' The mains contactor timers use registers 48 to 51, in tenths, and register 52, in
            ' halves. They mirror genset registers 53 to 57.
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcTrns_Tmr2, (CDec(CnfgElcPrm.SRegParam(48)) / 10D))
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcClsPls_Tmr2, (CDec(CnfgElcPrm.SRegParam(49)) / 10D))
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnPls_Tmr2, (CDec(CnfgElcPrm.SRegParam(50)) / 10D))
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcUVCoil_Tmr2, (CDec(CnfgElcPrm.SRegParam(51)) / 10D))

            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2, (CDec(CnfgElcPrm.SRegParam(52)) / 2D))
            ' This uses the same offset rule as the genset limits: a raw 1120 shows as 12.0.
            Value2Show = (CDec(CnfgElcPrm.SRegParam(6) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnLVltLim, Value2Show)
            Value2Show = (CDec(CnfgElcPrm.SRegParam(7) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnHVltLim, Value2Show)
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltDrp, (CDec(CnfgElcPrm.SRegParam(44)) / 10D))
            ' Register 8 also fills NumUpDwn_Cnfg_MnVltFl_Tmr, and register 11 fills both
            ' frequency-fail timer controls.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl, CDec(CnfgElcPrm.SRegParam(8)))

            Value2Show = (CDec(CnfgElcPrm.SRegParam(9) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqLLim, Value2Show)
            Value2Show = (CDec(CnfgElcPrm.SRegParam(10) - 1000) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqHLim, Value2Show)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqFlTmr, CDec(CnfgElcPrm.SRegParam(11)))
        Catch ex As Exception
            ' As on the genset page, a failure stops the remaining assignments and reports the
            ' full exception text.
            MessageBox.Show("SetPageMainsConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub
End Class
End Namespace
