Option Explicit On
Option Strict On
Imports System.Threading
Imports System.IO.Ports
Imports Microsoft.VisualBasic.CallType


Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    '   --------------------- Page Form Load Method ---------------------
    '#*******************************************************************
    '#
    '#      Name of the method:
    '#      -------------------
    '#      SetPageGensConfig
    '#
    '#      Parameters:
    '#      -----------
    '#      inputs  :   none
    '#      outputs :   none
    '#
    '#      Global Variables Used:
    '#      ----------------------
    '#
    '#      Exceptions:
    '#      -----------
    '#      None
    '#
    '#      Description:
    '#      ------------
    '#      This Method sets the connected control values to the
    '#       sent system vrbls over Geni CCB.
    '#
    '#*******************************************************************
    Private Sub SetPageGensConfig()

        ' The first exception stops the fill. Controls after the failing line keep whatever they
        ' held before, and the full exception text goes to the message box.
        Try

            ' Holds one tolerance at a time. These registers are offset by 1000 and counted in
            ' tenths of a percent, so a raw 1050 shows as 5.0 and a raw 950 shows as -5.0. The
            ' subtraction happens before the conversion to Decimal.
            Dim ToleranceDiv As Decimal = 0
            Dim HiPsRegister As UShort

            '
            '============================ Page MCB/GCB ========================================================================================
            '
            HiPsRegister = CnfgElcPrm.BitParam(0)

            ' BitParam(0) is one packed word shared by both pages. Bit 1 is the generator phase
            ' order here, and bit 0 is read for the mains phase order.
            ChckBx_Cnfg_Gens_PhsOrdr.Checked = ChckBitOnValue(HiPsRegister, 1)

            ' Bit 2 set selects the second alarm-level entry and clear selects the first, so the
            ' combo items must stay in that order.
            If (ChckBitOnValue(HiPsRegister, 2) = True) Then
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 0
            End If

            ' Bit 3 follows the same two-entry rule as bit 2, applied to the mains breaker
            ' auxiliary alarm level.
            If (ChckBitOnValue(HiPsRegister, 3) = True) Then
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 0
            End If
            ' The raw register value is passed as the item index, so the order of the combo's
            ' items must follow the register's encoding.
            SetCmbBxIndex(CmbBx_Cnfg_Gens_ConTyp, CnfgElcPrm.SRegParam(47))
            ' Converting to Decimal before dividing keeps tenths exact, so a raw 2300 shows as
            ' 230.0 and a raw 499 shows as 49.9.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt1, CDec(CnfgElcPrm.SRegParam(2)) / 10)                        '#Gens nominal Voltage
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq1, CDec(CnfgElcPrm.SRegParam(3)) / 10)                        '#Gens nominal Frequency
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt2, CDec(CnfgElcPrm.SRegParam(4)) / 10)                        '#Gens nominal Voltage
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq2, CDec(CnfgElcPrm.SRegParam(5)) / 10)                        '#Gens nominal Frequency
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltTrns, CDec(CnfgElcPrm.SRegParam(1)) / 10)                        '#Gens Voltage Transformator
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltHys, CnfgPrgPrm.SRegParam(17))                                   '#Gens Voltage hysteresis
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFl_Tmr, CnfgElcPrm.SRegParam(16))                                '#Gens Voltage  fail timer
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFl_Tmr, CnfgElcPrm.SRegParam(21))                                '#Gens Frequency fail timer
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcTrns_Tmr, CDec(CnfgElcPrm.SRegParam(53)) / 10)                  '#Gens  Contactor transfer time
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcClPls_Tmr, CDec(CnfgElcPrm.SRegParam(54)) / 10)                 '#Gens  Contactor close pulso time
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpPls_Tmr, CDec(CnfgElcPrm.SRegParam(55)) / 10)                 '#Gens  Contactor open pulso time
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr, CDec(CnfgElcPrm.SRegParam(56)) / 10)                '#Gens  Contactor coil time
            ' This fail time is kept in halves rather than tenths, so a raw 7 shows as 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr, CDec(CnfgElcPrm.SRegParam(57)) / 2)                 '#Gens  Contactor coil fail time
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRevPow_Tmr, CnfgElcPrm.SRegParam(33))                               '#Gens Reverse active power ALarm time
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLd_Tmr, CnfgElcPrm.SRegParam(39))                                '#Gens Excess power ALarm time
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLnWait_Tmr, CnfgElcPrm.SRegParam(45))                               '#Gens dead line wait time
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAd_Dly, CnfgElcPrm.SRegParam(42))                                 '#Gens Load Add Delay
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAdSb_Dly, CDec(CnfgElcPrm.SRegParam(43)) / 2)                    '#Gens Load Add Substraction delay

            'Voltage check
            '
            '============================ Page Voltage stuff =======================================================================================
            '
            ToleranceDiv = CDec(CnfgElcPrm.SRegParam(13) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltShd, ToleranceDiv)              '#Gens Low VoltageShutDown Limit

            ToleranceDiv = CDec(CnfgElcPrm.SRegParam(12) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltWrn, ToleranceDiv)              '#Gens Low VoltageWarning Limit

            ToleranceDiv = CDec(CnfgElcPrm.SRegParam(14) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltWrn, ToleranceDiv)              '#Gens High Voltage warning Limit

            ToleranceDiv = CDec(CnfgElcPrm.SRegParam(15) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltShd, ToleranceDiv)              '#Gens High Voltage ShutDown Limit

            ' Register 16 also feeds NumUpDwn_Cnfg_GnVltFl_Tmr on the breaker page, so both
            ' controls show the same stored value.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFlTmr, CnfgElcPrm.SRegParam(16))                                '#Gens Voltage fail timer

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlVlt, CDec(CnfgElcPrm.SRegParam(27)) / 10)                       '#Gens voltage unbalance limit
            ' The action register is passed as the item index, so the item order must match the
            ' stored encoding.
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlAct, CnfgElcPrm.SRegParam(28))                                        '#Gens voltage unbalance action

            'Frequency check
            '
            '============================ Page Frequency stuff =======================================================================================
            '
            ToleranceDiv = CDec(CnfgElcPrm.SRegParam(18) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqShd, ToleranceDiv)              '#Gens Low Frequency shutdown  Limit

            ToleranceDiv = CDec(CnfgElcPrm.SRegParam(17) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqWrn, ToleranceDiv)              '#Gens Low Frequency widornimg  Limit

            ToleranceDiv = CDec(CnfgElcPrm.SRegParam(19) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqWrn, ToleranceDiv)              '#Gens High Frequency widornimg  Limit

            ToleranceDiv = CDec(CnfgElcPrm.SRegParam(20) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqShd, ToleranceDiv)              '#Gens High Frequency Shutdown  Limit

            ' Register 21 also feeds NumUpDwn_Cnfg_GnFrqFl_Tmr, so both frequency fail timer
            ' controls show the same stored value.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFlTmr, CnfgElcPrm.SRegParam(21))                                 '#Gens Frequency fail timer

            '
            '============================ Page Gens Current =======================================================================================
            '
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTPrm, CnfgElcPrm.SRegParam(0))                                   '#Gens CT Ratio
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur1, CnfgElcPrm.SRegParam(34))                                '#Gens Over Current Level1
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur2, CnfgElcPrm.SRegParam(35))                                '#Gens Over Current Level2
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCurMul, CnfgElcPrm.SRegParam(37))                              '#Gens Over Current Mult K factor
            SetCmbBxIndex(CmbBx_Cnfg_GnOvrCurAct, CnfgElcPrm.SRegParam(36))                                    '#Gens Over Current action

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlCur, CDec(CnfgElcPrm.SRegParam(29)) / 10)                     '#Gens Unbalance capability limit
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlCurAct, CnfgElcPrm.SRegParam(30))                                   '#Gens Unbalance capability action

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwWrn, CnfgElcPrm.SRegParam(31))                                '#Gens Maximum Rev. Power Warning in %
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwLdDmp, CnfgElcPrm.SRegParam(32))                              '#Gens Maximum Rev. Power in load damp kw
            ' Registers 33 and 39 also feed the alarm timers on the breaker page, so each value
            ' appears in two places.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwTmr, CnfgElcPrm.SRegParam(33))                                '#Gens Maximum Rev. Power time limit

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdLDmp, CnfgElcPrm.SRegParam(38))                              '#Gens over load limit in %
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdTmr, CnfgElcPrm.SRegParam(39))                               '#Gens over load time limit 

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShLLim, CnfgElcPrm.SRegParam(40))                               '#Gens Load Sharing low limit
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShHLim, CnfgElcPrm.SRegParam(41))                               '#Gens Load Sharing high limit

            ' Register 42 also fills NumUpDwn_Cnfg_GnLdAd_Dly, unscaled in both places.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdDly, CnfgElcPrm.SRegParam(42))                              '#Gens Load Sharing add delay
            ' Register 43 is divided by 2 here but by 10 for NumUpDwn_Cnfg_GnLdAdSb_Dly, so the
            ' two controls show different numbers for the same stored value.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdSbDly, CDec(CnfgElcPrm.SRegParam(43)) / 2)                  '#Gens load add subtract delay

            ' These multi-genset values come from CnfgEngPrm, not CnfgElcPrm, and are shown
            ' without scaling.
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstract, CnfgEngPrm.SRegParam(73))                            '#Multi Genset load substract %
            SetNumUpDwnValue(NumUpDwn_MultiLoadAdd, CnfgEngPrm.SRegParam(74))                                  '#Multi Genset load add %
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionStart, CnfgEngPrm.SRegParam(80))                    '#Multi Genset load substract voltage %
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionWait, CnfgEngPrm.SRegParam(81))                     '#Multi Genset load substract Wait
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddStart, CnfgEngPrm.SRegParam(82))                             '#Multi Genset load add voltage %
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddWait, CnfgEngPrm.SRegParam(83))                              '#Multi Genset load add Wait



            '
            '============================ Page Gens Holds =======================================================================================
            '
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt3, CDec(CnfgElcPrm.DRegParam(0)) / 10)                   '#Gens Nominal Voltage 3
            ' The DRegParam entries are a separate array from SRegParam, so index 1 here is not
            ' the same value as SRegParam(1).
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq3, CDec(CnfgElcPrm.DRegParam(1)) / 10)                   '#Gens nominal Frequency 3
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur3, CnfgElcPrm.DRegParam(2))                              '#Gens nominal Current 3
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm3, CnfgEngPrm.DRegParam(0))                                   '#GeneratorNewRpm3
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdWarnLimit, CnfgElcPrm.DRegParam(4))                       '#Over Load warning Limit


        Catch ex As Exception
            MessageBox.Show("SetPageGensConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try

    End Sub

    '   --------------------- Page Form Load Method ---------------------
    '#*******************************************************************
    '#
    '#      Name of the method:
    '#      -------------------
    '#      SetPageMainsConfig
    '#
    '#      Parameters:
    '#      -----------
    '#      inputs  :   none
    '#      outputs :   none
    '#
    '#      Global Variables Used:
    '#      ----------------------
    '#
    '#      Exceptions:
    '#      -----------
    '#      None
    '#
    '#      Description:
    '#      ------------
    '#      This Method sets the connected control values to the
    '#       sent system vrbls over Geni CCB.
    '#
    '#*******************************************************************
    Private Sub SetPageMainsConfig()

        ' As on the generator page, an exception leaves every control after the failing line
        ' untouched and is reported in a message box.
        Try

            Dim ToleranceDiv As Decimal = 0
            Dim HiPsRegister As UShort
            '
            '============================ Page Mains stuff =======================================================================================
            '
            HiPsRegister = CnfgElcPrm.BitParam(0)

            ' Bit 0 of the word that the generator page reads bits 1 to 3 from.
            ChckBx_Cnfg_Mains_PhsOrdr.Checked = ChckBitOnValue(HiPsRegister, 0)

            SetCmbBxIndex(CmbBx_Cnfg_Mains_ConTyp, CnfgElcPrm.SRegParam(46))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl_Tmr, CnfgElcPrm.SRegParam(8))                        '#Mains Voltage Fail Timer
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnFrqFl_Tmr, CnfgElcPrm.SRegParam(11))                       '#Mains Frequency Fail Timer
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcTrns_Tmr2, CDec(CnfgElcPrm.SRegParam(48)) / 10)          '#Mains CoilTransfer Time
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcClsPls_Tmr2, CDec(CnfgElcPrm.SRegParam(49)) / 10)        '#Mains CoilClosePulse Time
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnPls_Tmr2, CDec(CnfgElcPrm.SRegParam(50)) / 10)        '#Mains CoilOpenPulse Time
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcUVCoil_Tmr2, CDec(CnfgElcPrm.SRegParam(51)) / 10)        '#Mains Contacttor Coil Time
            ' Like the generator coil fail time, this one is divided by 2, not 10, so a raw 9
            ' shows as 4.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2, CDec(CnfgElcPrm.SRegParam(52)) / 2)       '#Mains Contacttor Coil Fail Time


            'Voltage check
            '
            '============================ Page Voltage stuff =======================================================================================
            '

            ToleranceDiv = CDec(CnfgElcPrm.SRegParam(6) - 1000) / 10
            ' Mains limits use the same offset-1000 tenths encoding as the generator limits, so a
            ' raw 900 shows as -10.0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnLVltLim, ToleranceDiv)                                     '#Mains Low Voltage  Limit


            ToleranceDiv = CDec(CnfgElcPrm.SRegParam(7) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnHVltLim, ToleranceDiv)                                     '#Mains High Voltage Limit

            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltDrp, CDec(CnfgElcPrm.SRegParam(44)) / 10)               '#Mains Voltage DropOut %
            ' Register 8 also fills NumUpDwn_Cnfg_MnVltFl_Tmr above.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl, CnfgElcPrm.SRegParam(8))                            '#Mains voltage fail timer

            'Frequency check
            '
            '============================ Page Frequency stuff =======================================================================================
            '
            ToleranceDiv = CDec(CnfgElcPrm.SRegParam(9) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqLLim, ToleranceDiv)              '#Mains Low Frequency shutdown  Limit

            ToleranceDiv = CDec(CnfgElcPrm.SRegParam(10) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqHLim, ToleranceDiv)              '#Mains High Frequency widornimg  Limit

            ' Register 11 also fills NumUpDwn_Cnfg_MnFrqFl_Tmr above.
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqFlTmr, CnfgElcPrm.SRegParam(11))     '#Mains frequency fail timer

        Catch ex As Exception
            MessageBox.Show("SetPageMainsConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try

    End Sub

End Class
End Namespace
