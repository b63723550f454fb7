' Fills the genset and mains configuration pages of the form from register arrays: CnfgElcPrm,
' CnfgEngPrm, and one CnfgPrgPrm entry. Each routine reads flags from CnfgElcPrm.BitParam(0) and
' values from SRegParam, and the genset routine also reads DRegParam. It rescales the raw integers
' to display units and pushes them into controls through ChckBitOnValue, SetCmbBxIndex and
' SetNumUpDwnValue. The arrays must be filled before either routine runs, because these routines
' only read them. An exception stops the remaining assignments and is shown in a message box
' instead of propagating.
Imports System
Imports System.IO.Ports
Imports System.Math
Imports System.Threading
Imports System.Threading.Thread
Imports DK_MultiControls
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Management
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

#Region "Set Page Gens Config"
    ''' <summary>
    ''' Bit 1 of BitParam(0) drives the genset phase-order box and bits 2 and 3 drive both CB aux
    ''' alarm levels. SetPageMainsConfig reads bit 0 of the same word for mains phase order.
    ''' </summary>
    Private Sub SetPageGensConfig()
        Try

            ' Assigning Nothing gives 0 for both UInt16 and Decimal. Each variable is overwritten
            ' before it is read.
            Dim uShortVar As UInt16 = Nothing
            Dim ValueHolder As Decimal = Nothing

            'Bit Param
            uShortVar = CnfgElcPrm.BitParam(0)

            'Frequency Order
            ChckBx_Cnfg_Gens_PhsOrdr.Checked = ChckBitOnValue(uShortVar, 1)

            'CB Aux Behavior
            If ChckBitOnValue(uShortVar, 2) = True Then
                ' A set bit picks the second list entry and a clear bit picks the first, so the
                ' combo's item order must follow this mapping.
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 0
            End If
            ' The mains CB aux level is also filled here from bit 3, not in SetPageMainsConfig.
            If ChckBitOnValue(uShortVar, 3) = True Then
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 0
            End If

            '===============================================
            'Connection Type
            '===============================================
            SetCmbBxIndex(CmbBx_Cnfg_Gens_ConTyp, CnfgElcPrm.SRegParam(47))


            '===============================================
            'Nominal Voltage - Voltage Transformer
            '===============================================
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt1, CnfgElcPrm.SRegParam(2) / 10D)
            ' Nominal values are stored in tenths, for example raw 2300 shows as 230.0. Registers
            ' 2/3 and 4/5 form the two voltage/frequency pairs.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq1, CnfgElcPrm.SRegParam(3) / 10D)

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt2, CnfgElcPrm.SRegParam(4) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq2, CnfgElcPrm.SRegParam(5) / 10D)

            ' The transformer value in register 1 is also stored in tenths.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltTrns, CnfgElcPrm.SRegParam(1) / 10D)

            '===============================================
            'Alarms limits
            '===============================================

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltHys, CnfgPrgPrm.SRegParam(17))
            ' The failure timers use raw register values with no scaling. Registers 16 and 21 are
            ' written again below to GnVltFlTmr and GnFrqFlTmr, so two controls show each
            ' register.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFl_Tmr, CnfgElcPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFl_Tmr, CnfgElcPrm.SRegParam(21))
            '===============================================
            'Close/Open Timers
            '===============================================

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcTrns_Tmr, CnfgElcPrm.SRegParam(53) / 10D)
            ' The contactor pulse and undervoltage-coil timers are stored in tenths.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcClPls_Tmr, CnfgElcPrm.SRegParam(54) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpPls_Tmr, CnfgElcPrm.SRegParam(55) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr, CnfgElcPrm.SRegParam(56) / 10D)
            ' Register 57 is stored in halves: raw 7 displays 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr, CnfgElcPrm.SRegParam(57) / 2D)

            ' Registers 33 and 39 feed these timers and are shown again later in GnRvPwTmr and
            ' GnOvrLdTmr.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRevPow_Tmr, CnfgElcPrm.SRegParam(33))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLd_Tmr, CnfgElcPrm.SRegParam(39))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLnWait_Tmr, CnfgElcPrm.SRegParam(45))

            'Load Share
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAd_Dly, CnfgElcPrm.SRegParam(42))
            ' Register 43 is also in halves and is shown again in GnLdShAdSbDly.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAdSb_Dly, CnfgElcPrm.SRegParam(43) / 2D)

            'GnLVltShd()
            ValueHolder = (CnfgElcPrm.SRegParam(13) - 1000) / 10D
            ' Limit registers carry an offset of 1000 in tenths. Raw 900 gives (900-1000)/10 =
            ' -10.0, raw 1100 gives 10.0, and raw 1000 gives 0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltShd, ValueHolder)

            'GnLVltWrn()
            ValueHolder = (CnfgElcPrm.SRegParam(12) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltWrn, ValueHolder)

            ' The high voltage warning uses the same 1000 offset, so raw 1050 displays 5.0.
            ValueHolder = (CnfgElcPrm.SRegParam(14) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltWrn, ValueHolder)

            ' The shutdown limit is decoded the same way as the warning above it.
            ValueHolder = (CnfgElcPrm.SRegParam(15) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltShd, ValueHolder)

            ' This shows register 16 a second time, matching GnVltFl_Tmr above.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFlTmr, CnfgElcPrm.SRegParam(16))

            ' The unbalance limit is in tenths, and register 28 selects the action by combo index.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlVlt, CnfgElcPrm.SRegParam(27) / 10D)
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlAct, CnfgElcPrm.SRegParam(28))


            'GnLFrqShd()
            ValueHolder = (CnfgElcPrm.SRegParam(18) - 1000) / 10D
            ' Frequency limits reuse the 1000 offset in tenths. CnfgElcPrm(17) here is a different
            ' array entry from the CnfgPrgPrm(17) used for hysteresis.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqShd, ValueHolder)

            'GnLFrqWrn()
            ValueHolder = (CnfgElcPrm.SRegParam(17) - 1000) / 10D
            ' Low frequency warning: raw 980 displays -2.0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqWrn, ValueHolder)

            'GnHFrqWrn()
            ValueHolder = (CnfgElcPrm.SRegParam(19) - 1000) / 10D
            ' High frequency warning is decoded like the low limits: raw 1020 displays 2.0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqWrn, ValueHolder)

            'GnHFrqShd()
            ValueHolder = (CnfgElcPrm.SRegParam(20) - 1000) / 10D
            ' The high frequency shutdown uses the same offset decoding.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqShd, ValueHolder)

            ' This shows register 21 a second time, matching GnFrqFl_Tmr above.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFlTmr, CnfgElcPrm.SRegParam(21))

            'GnCTPrm()
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTPrm, CnfgElcPrm.SRegParam(00))

            'GnOvrCur
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur1, CnfgElcPrm.SRegParam(34))
            ' Overcurrent levels and the multiplier are shown unscaled. Register 36 picks the
            ' action index.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur2, CnfgElcPrm.SRegParam(35))
            ' The multiplier in register 37 is also shown unscaled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCurMul, CnfgElcPrm.SRegParam(37))
            SetCmbBxIndex(CmbBx_Cnfg_GnOvrCurAct, CnfgElcPrm.SRegParam(36))

            ' Current unbalance is in tenths, with its action index in register 30.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlCur, CnfgElcPrm.SRegParam(29) / 10D)
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlCurAct, CnfgElcPrm.SRegParam(30))

            ' Reverse power warning and load-dump values are raw integers.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwWrn, CnfgElcPrm.SRegParam(31))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwLdDmp, CnfgElcPrm.SRegParam(32))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwTmr, CnfgElcPrm.SRegParam(33))

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdLDmp, CnfgElcPrm.SRegParam(38))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdTmr, CnfgElcPrm.SRegParam(39))

            'GnLOP()
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShLLim, CnfgElcPrm.SRegParam(40))
            ' Load share limits and the add delay are unscaled. The subtract delay keeps the
            ' halves scaling.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShHLim, CnfgElcPrm.SRegParam(41))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdDly, CnfgElcPrm.SRegParam(42))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdSbDly, CnfgElcPrm.SRegParam(43) / 2D)

            ' The multi-load settings come from the engine array, registers 73, 74 and 80 to 83,
            ' all unscaled.
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstract, CnfgEngPrm.SRegParam(73))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAdd, CnfgEngPrm.SRegParam(74))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionStart, CnfgEngPrm.SRegParam(80))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionWait, CnfgEngPrm.SRegParam(81))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddStart, CnfgEngPrm.SRegParam(82))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddWait, CnfgEngPrm.SRegParam(83))

            '===============================================
            'Multi-Bus
            '===============================================

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt3, CnfgElcPrm.DRegParam(0) / 10D)
            ' The second-page values come from DRegParam. Voltage and frequency are in tenths,
            ' while overcurrent, RPM and the overload warning limit are raw.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq3, CnfgElcPrm.DRegParam(1) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur3, CnfgElcPrm.DRegParam(2))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm3, CnfgEngPrm.DRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdWarnLimit, CnfgElcPrm.DRegParam(4))

        Catch ex As Exception
            ' The routine name is put in the text so the message shows which page failed. Controls
            ' after the failing line keep their previous values.
            MessageBox.Show("SetPageGensConfig() ---> : " + ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub
#End Region

#Region "Set Page Mains Config"
    ''' <summary>
    ''' This mirrors the genset routine for the mains page. It uses CnfgElcPrm registers 6 to 11,
    ''' 44, and 46 to 52.
    ''' </summary>
    Private Sub SetPageMainsConfig()
        Try

            ' Both variables start at 0 and are assigned before use.
            Dim uShortVar As UInt16 = Nothing
            Dim ValueHolder As Decimal = Nothing

            'BitParam
            uShortVar = CnfgElcPrm.BitParam(0)

            'Freq Order

            ChckBx_Cnfg_Mains_PhsOrdr.Checked = ChckBitOnValue(uShortVar, 0)

            '===============================================
            'Connection Type
            '===============================================
            SetCmbBxIndex(CmbBx_Cnfg_Mains_ConTyp, CnfgElcPrm.SRegParam(46))


            '===============================================
            'Alarms limits
            '===============================================

            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl_Tmr, CnfgElcPrm.SRegParam(8))
            ' Registers 8 and 11 are each shown again further down, in MnVltFl and FrqFlTmr.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnFrqFl_Tmr, CnfgElcPrm.SRegParam(11))

            '===============================================
            'Close/Open Timers
            '===============================================

            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcTrns_Tmr2, CnfgElcPrm.SRegParam(48) / 10D)
            ' The mains contactor timers are in tenths, except register 52, which is in halves
            ' like register 57 on the genset page.
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcClsPls_Tmr2, CnfgElcPrm.SRegParam(49) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnPls_Tmr2, CnfgElcPrm.SRegParam(50) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcUVCoil_Tmr2, CnfgElcPrm.SRegParam(51) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2, CnfgElcPrm.SRegParam(52) / 2D)

            '===============================================
            'MnLVlt
            '===============================================

            ValueHolder = (CnfgElcPrm.SRegParam(6) - 1000) / 10D
            ' The mains voltage limits use the 1000 offset: raw 880 displays -12.0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnLVltLim, ValueHolder)

            '===============================================
            'MnHVlt
            '===============================================

            ValueHolder = (CnfgElcPrm.SRegParam(7) - 1000) / 10D
            ' The high mains voltage limit uses the same offset, so raw 1120 displays 12.0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnHVltLim, ValueHolder)

            '===============================================
            'Mains Voltage Drop
            '===============================================

            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltDrp, CnfgElcPrm.SRegParam(44) / 10D)

            '===============================================
            'Mains Voltage Failure
            '===============================================

            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl, CnfgElcPrm.SRegParam(8))

            '===============================================
            'MnLFrq
            '===============================================


            ValueHolder = (CnfgElcPrm.SRegParam(9) - 1000) / 10D
            ' Mains frequency limits use the same offset in tenths as the genset frequency limits.
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqLLim, ValueHolder)

            '===============================================
            'Mains Frequency
            '===============================================
            ValueHolder = (CnfgElcPrm.SRegParam(10) - 1000) / 10D
            ' The high mains frequency limit in register 10 is decoded with the same offset.
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqHLim, ValueHolder)


            '===============================================
            'Mains Frequency Failure Timer
            '===============================================
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqFlTmr, CnfgElcPrm.SRegParam(11))

        Catch ex As Exception
            ' A failure here leaves any mains controls not yet reached unchanged.
            MessageBox.Show("SetPageMainsConfig() ---> : " + ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub
#End Region

End Class
End Namespace
