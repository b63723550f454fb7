' Fills the generator and mains configuration pages of the form from register values already held
' in CnfgElcPrm, CnfgEngPrm and CnfgPrgPrm. Each method first reads flag bits from BitParam(0),
' then single registers (SRegParam) and, for the generator page, double registers (DRegParam). Raw
' integers are scaled into display units and pushed into controls through SetNumUpDwnValue and
' SetCmbBxIndex. The parameter arrays must be loaded before either method runs. Both methods only
' read those arrays.
Option Strict On
Imports System.Math
Imports System.String
Imports System.IO.Ports
Imports System.Resources
Imports D9001D.ModbusRTU
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports D9001D.MainFrm_D101.UserCnfg

Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies generator settings into the page's controls. Several registers feed two controls
    ''' each, so both controls always show the same value.
    ''' </summary>
    Private Sub SetPageGensConfig()
        Try
            Dim regValue As UShort
            Dim regValueDecimal As Decimal = 0

            'generators Electrical parameters configuration
            'SRegs
            regValue = CnfgElcPrm.BitParam(0)
            'Input configuration
            ChckBx_Cnfg_Gens_PhsOrdr.Checked = ChckBitOnValue(regValue, 1)
            ' Bit 2 picks between the first two combo entries: set gives index 1, clear gives
            ' index 0. Bit 3 below does the same for the mains breaker auxiliary alarm level.
            If ChckBitOnValue(regValue, 2) = True Then
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 0
            End If

            If ChckBitOnValue(regValue, 3) = True Then
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 0
            End If

            ' The raw register value is used directly as the combo index, so register 47 must
            ' match the order of the combo's items.
            SetCmbBxIndex(CmbBx_Cnfg_Gens_ConTyp, CnfgElcPrm.SRegParam(47))
            ' Converting to Decimal before dividing keeps the tenth exactly. Values are stored in
            ' tenths, so a raw 2300 shows as 230.0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt1, CDec(CnfgElcPrm.SRegParam(2)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq1, CDec(CnfgElcPrm.SRegParam(3)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt2, CDec(CnfgElcPrm.SRegParam(4)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq2, CDec(CnfgElcPrm.SRegParam(5)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltTrns, CDec(CnfgElcPrm.SRegParam(1)) / 10)
            ' Hysteresis is read from the program parameter set, not the electrical one used by
            ' its neighbours, and is shown unscaled as a percentage.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltHys, CDec(CnfgPrgPrm.SRegParam(17))) '%
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFl_Tmr, CDec(CnfgElcPrm.SRegParam(16))) 'sec
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFl_Tmr, CDec(CnfgElcPrm.SRegParam(21))) 'sec
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcTrns_Tmr, CDec(CnfgElcPrm.SRegParam(53)) / 10) 'sec
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcClPls_Tmr, CDec(CnfgElcPrm.SRegParam(54)) / 10) 'sec
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpPls_Tmr, CDec(CnfgElcPrm.SRegParam(55)) / 10) 'sec
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr, CDec(CnfgElcPrm.SRegParam(56)) / 10) 'sec
            ' Open/close failure timers are held in half-second steps, so a raw 7 shows as 3.5 s.
            ' The same scaling applies to register 43 below.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr, CDec(CnfgElcPrm.SRegParam(57)) / 2) 'sec
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRevPow_Tmr, CDec(CnfgElcPrm.SRegParam(33))) 'sec
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLd_Tmr, CDec(CnfgElcPrm.SRegParam(39))) 'sec
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLnWait_Tmr, CDec(CnfgElcPrm.SRegParam(45))) 'sec
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAd_Dly, CDec(CnfgElcPrm.SRegParam(42))) 'sec
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAdSb_Dly, CDec(CnfgElcPrm.SRegParam(43)) / 2) 'sec
            ' Limit registers are offset by 1000 and stored in tenths. A raw 1100 shows as 10.0
            ' and a raw 900 as -10.0, so values below 1000 show as negative. Register 13 is the
            ' low shutdown and 12 the low warning, so register order does not follow screen order.
            regValueDecimal = CDec(CnfgElcPrm.SRegParam(13) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltShd, regValueDecimal)
            regValueDecimal = CDec(CnfgElcPrm.SRegParam(12) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltWrn, regValueDecimal)
            regValueDecimal = CDec(CnfgElcPrm.SRegParam(14) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltWrn, regValueDecimal)
            regValueDecimal = CDec(CnfgElcPrm.SRegParam(15) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltShd, regValueDecimal)
            ' Register 16 was already shown at the voltage fail timer above; this is a second
            ' control for the same register.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFlTmr, CDec(CnfgElcPrm.SRegParam(16))) 'sec
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlVlt, CDec(CnfgElcPrm.SRegParam(27)) / 10)
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlAct, CnfgElcPrm.SRegParam(28))
            ' Frequency limits use the same 1000 offset and tenths. Register 18 is the low
            ' shutdown, ahead of 17, the low warning.
            regValueDecimal = CDec(CnfgElcPrm.SRegParam(18) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqShd, regValueDecimal)
            regValueDecimal = CDec(CnfgElcPrm.SRegParam(17) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqWrn, regValueDecimal)
            regValueDecimal = CDec(CnfgElcPrm.SRegParam(19) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqWrn, regValueDecimal)
            regValueDecimal = CDec(CnfgElcPrm.SRegParam(20) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqShd, regValueDecimal)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFlTmr, CDec(CnfgElcPrm.SRegParam(21))) 'sec
            ' The current transformer primary is shown as the raw register value, without scaling.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTPrm, CDec(CnfgElcPrm.SRegParam(0)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur1, CDec(CnfgElcPrm.SRegParam(34)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur2, CDec(CnfgElcPrm.SRegParam(35)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCurMul, CDec(CnfgElcPrm.SRegParam(37)))
            SetCmbBxIndex(CmbBx_Cnfg_GnOvrCurAct, CnfgElcPrm.SRegParam(36))
            ' The unbalance current is in tenths, unlike the overcurrent registers 34 and 35
            ' above, which are shown raw.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlCur, CDec(CnfgElcPrm.SRegParam(29)) / 10)
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlCurAct, CnfgElcPrm.SRegParam(30))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwWrn, CDec(CnfgElcPrm.SRegParam(31))) '% Nominal power 
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwLdDmp, CDec(CnfgElcPrm.SRegParam(32))) '% Nominal power 
            ' Registers 33, 39, 42 and 43 repeat values already placed in the timer controls
            ' above.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwTmr, CDec(CnfgElcPrm.SRegParam(33))) 'sec
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdLDmp, CDec(CnfgElcPrm.SRegParam(38)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdTmr, CDec(CnfgElcPrm.SRegParam(39)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShLLim, CDec(CnfgElcPrm.SRegParam(40)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShHLim, CDec(CnfgElcPrm.SRegParam(41)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdDly, CDec(CnfgElcPrm.SRegParam(42)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdSbDly, CDec(CnfgElcPrm.SRegParam(43)) / 2)

            'MultiLoad
            'Sreg
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstract, CDec(CnfgEngPrm.SRegParam(73)))
            ' Multi-load values come from the engine parameter set (registers 73, 74 and 80 to 83)
            ' and are shown unscaled.
            SetNumUpDwnValue(NumUpDwn_MultiLoadAdd, CDec(CnfgEngPrm.SRegParam(74)))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionStart, CDec(CnfgEngPrm.SRegParam(80)))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionWait, CDec(CnfgEngPrm.SRegParam(81)))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddStart, CDec(CnfgEngPrm.SRegParam(82)))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddWait, CDec(CnfgEngPrm.SRegParam(83)))
            'DRegs
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt3, CDec(CnfgElcPrm.DRegParam(0)) / 10)
            ' The third nominal voltage and frequency come from double registers and are in
            ' tenths, like their single-register counterparts. The RPM value is read from the
            ' engine set's double register 0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq3, CDec(CnfgElcPrm.DRegParam(1)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur3, CDec(CnfgElcPrm.DRegParam(2)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm3, CDec(CnfgEngPrm.DRegParam(0)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdWarnLimit, CDec(CnfgElcPrm.DRegParam(4)))

        Catch ex As Exception
            ' Any exception skips every assignment after the failing one, so controls already set
            ' keep their new values. The message shows the full exception text.
            MessageBox.Show("SetPageGensConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try

    End Sub

    ''' <summary>
    ''' Mains counterpart of the generator page. It reads the same BitParam(0), but its phase order
    ''' flag is bit 0.
    ''' </summary>
    Private Sub SetPageMainsConfig()
        Try
            Dim regValue As UShort
            Dim regValueDecimal As Decimal = 0

            'Mains Electrical parameters configuration
            'SRegs
            regValue = CnfgElcPrm.BitParam(0)
            'Input configuration
            ChckBx_Cnfg_Mains_PhsOrdr.Checked = ChckBitOnValue(regValue, 0)
            ' The mains connection type uses register 46 as a raw combo index, next to the
            ' generator's register 47.
            SetCmbBxIndex(CmbBx_Cnfg_Mains_ConTyp, CnfgElcPrm.SRegParam(46))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl_Tmr, CDec(CnfgElcPrm.SRegParam(8))) 'sec
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnFrqFl_Tmr, CDec(CnfgElcPrm.SRegParam(11))) 'sec
            ' Mains contactor timers use registers 48 to 51 in tenths and register 52 in
            ' half-seconds, mirroring the generator's 53 to 57.
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcTrns_Tmr2, CDec(CnfgElcPrm.SRegParam(48)) / 10) 'sec
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcClsPls_Tmr2, CDec(CnfgElcPrm.SRegParam(49)) / 10) 'sec
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnPls_Tmr2, CDec(CnfgElcPrm.SRegParam(50)) / 10) 'sec
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcUVCoil_Tmr2, CDec(CnfgElcPrm.SRegParam(51)) / 10) 'sec
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2, CDec(CnfgElcPrm.SRegParam(52)) / 2) 'sec
            ' Mains voltage limits use the same 1000 offset and tenths as the generator limits, so
            ' a raw 1050 shows as 5.0.
            regValueDecimal = CDec(CnfgElcPrm.SRegParam(6) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnLVltLim, regValueDecimal)
            regValueDecimal = CDec(CnfgElcPrm.SRegParam(7) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnHVltLim, regValueDecimal)
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltDrp, CDec(CnfgElcPrm.SRegParam(44)) / 10)
            ' Register 8 fills both this control and the voltage fail timer above, just as
            ' register 11 does for the two frequency fail timers.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl, CDec(CnfgElcPrm.SRegParam(8)))
            regValueDecimal = CDec(CnfgElcPrm.SRegParam(9) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqLLim, regValueDecimal)
            regValueDecimal = CDec(CnfgElcPrm.SRegParam(10) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqHLim, regValueDecimal)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqFlTmr, CDec(CnfgElcPrm.SRegParam(11))) 'sec

        Catch ex As Exception
            ' As on the generator page, a failure leaves the remaining mains controls unchanged
            ' and reports the exception text.
            MessageBox.Show("SetPageMainsConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try

    End Sub

End Class
End Namespace
