' Copies cached configuration registers from CnfgElcPrm, CnfgEngPrm and CnfgPrgPrm into the
' controls of the genset and mains configuration pages. It reads the registers and writes nothing
' back to them. Bit flags become check boxes or combo selections, and register values go to
' numeric up-downs after scaling. Both pages read the same flag word, BitParam(0). Option Strict
' Off lets the Double results of the divisions pass straight into SetNumUpDwnValue.
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.IO.Ports
Imports Microsoft.Win32
Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form

#Region "Methods Zone"
    'SetPageGensConfig()
    '----------------------
    Private Sub SetPageGensConfig()

        ' If any step throws, the remaining controls keep their old values, while those already
        ' set keep their new ones.
        Try

            ' LocBitMap holds electrical flag word 0: bit 1 is genset phase order and bits 2 and 3
            ' are the breaker auxiliary alarm levels; bit 0 is read by SetPageMainsConfig.
            Dim LocBitMap As UShort
            Dim LocDelay As Decimal

            ' LocDelay receives each offset-scaled limit before it is passed on.
            LocDelay = 0

            LocBitMap = CnfgElcPrm.BitParam(0)

            'Page ELECTR GN config 
            'Gen Seq phase
            ChckBx_Cnfg_Gens_PhsOrdr.Checked = ChckBitOnValue(LocBitMap, 1)

            'Breakers Auxiliary Input for Trip Alarm ( Level/ Edge)
            If ChckBitOnValue(LocBitMap, 2) Then
                ' A set bit selects item 1 and a clear bit selects item 0, so this relies on the
                ' combo's item order.
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 0
            End If

            ' The mains breaker level (bit 3) is also set here, on the genset page.
            If ChckBitOnValue(LocBitMap, 3) Then
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 1
            Else
                CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 0
            End If

            'Gen Conn type
            SetCmbBxIndex(CmbBx_Cnfg_Gens_ConTyp, CnfgElcPrm.SRegParam(47))

            'Vlt and Freq 
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt1, CnfgElcPrm.SRegParam(2) / 10)
            ' These registers hold tenths, so a stored 500 shows as 50.0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq1, CnfgElcPrm.SRegParam(3) / 10)

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt2, CnfgElcPrm.SRegParam(4) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq2, CnfgElcPrm.SRegParam(5) / 10)

            'Vlt Trans
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltTrns, CnfgElcPrm.SRegParam(1) / 10)

            'Vlt and Frq Hysteresis
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltHys, CnfgPrgPrm.SRegParam(17))

            ' Registers 16 and 21 are loaded unscaled here and loaded again further down into
            ' NumUpDwn_Cnfg_GnVltFlTmr and NumUpDwn_Cnfg_GnFrqFlTmr, so two controls show each
            ' value.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFl_Tmr, CnfgElcPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFl_Tmr, CnfgElcPrm.SRegParam(21))

            'Engine Cnt coil pulse
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcTrns_Tmr, CnfgElcPrm.SRegParam(53) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcClPls_Tmr, CnfgElcPrm.SRegParam(54) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpPls_Tmr, CnfgElcPrm.SRegParam(55) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr, CnfgElcPrm.SRegParam(56) / 10)
            ' This register counts halves: a stored 20 shows as 10.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr, CnfgElcPrm.SRegParam(57) / 2)

            'Rev Pow and Overload
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRevPow_Tmr, CnfgElcPrm.SRegParam(33))
            ' Registers 33, 39 and 42 are loaded again lower down into the reversed-power,
            ' overload and load-add controls.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLd_Tmr, CnfgElcPrm.SRegParam(39))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLnWait_Tmr, CnfgElcPrm.SRegParam(45))

            'Delayed Load Adding
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAd_Dly, CnfgElcPrm.SRegParam(42))
            ' Halved like register 57; a stored 9 gives 4.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAdSb_Dly, CnfgElcPrm.SRegParam(43) / 2)

            'Decimal corr
            'Vlt shutdown limits
            LocDelay = (CnfgElcPrm.SRegParam(13) - 1000) / 10
            ' Limits are stored as 1000 plus tenths: (reg - 1000) / 10, so 1100 gives 10.0 and 900
            ' gives -10.0; the Double result is converted to Decimal in LocDelay.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltShd, LocDelay)
            ' Register order is 13, 12, 14, 15 for low shutdown, low warning, high warning and
            ' high shutdown, so the indices do not follow the control order.
            LocDelay = (CnfgElcPrm.SRegParam(12) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltWrn, LocDelay)
            LocDelay = (CnfgElcPrm.SRegParam(14) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltWrn, LocDelay)
            LocDelay = (CnfgElcPrm.SRegParam(15) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltShd, LocDelay)

            'Vlt flt
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFlTmr, CnfgElcPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlVlt, CnfgElcPrm.SRegParam(27) / 10)
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlAct, CnfgElcPrm.SRegParam(28))

            'Frez Limits set
            LocDelay = (CnfgElcPrm.SRegParam(18) - 1000) / 10
            ' Frequency limits use the same offset rule, in register order 18, 17, 19, 20.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqShd, LocDelay)    'LFrzLLimitItems & _0
            LocDelay = (CnfgElcPrm.SRegParam(17) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqWrn, LocDelay)    'LFrzLWrnItems & _1
            LocDelay = (CnfgElcPrm.SRegParam(19) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqWrn, LocDelay)    'LFrzHWrnItems & _2
            LocDelay = (CnfgElcPrm.SRegParam(20) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqShd, LocDelay)    'LFrzHLlimitItems & _3
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFlTmr, CnfgElcPrm.SRegParam(21))


            'Current Trans Primary Current
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTPrm, CnfgElcPrm.SRegParam(0))
            ' Current, power and load-shedding values are shown unscaled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur1, CnfgElcPrm.SRegParam(34))    'CRntLlimitItems & _0
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur2, CnfgElcPrm.SRegParam(35))    'CRntHlimitItems & _1
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCurMul, CnfgElcPrm.SRegParam(37))    'CRntLlimitItems & _0
            ' The raw register is used directly as the combo selection index.
            SetCmbBxIndex(CmbBx_Cnfg_GnOvrCurAct, CnfgElcPrm.SRegParam(36))    'CRntLlimitActItems & _0

            'Unbalanced cur
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlCur, CnfgElcPrm.SRegParam(29) / 10)    'UnbCurrentLDW & i 
            SetCmbBxIndex(CmbBx_Cnfg_GnUnBlCurAct, CnfgElcPrm.SRegParam(30))

            'Reversed Pow
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwWrn, CnfgElcPrm.SRegParam(31))    'RevPowerWrnItems & i 
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwLdDmp, CnfgElcPrm.SRegParam(32))    'RevDampingItems & i
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwTmr, CnfgElcPrm.SRegParam(33))
            'Overload
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdLDmp, CnfgElcPrm.SRegParam(38))    'ActivePowerOvrSetDamping & _1)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdTmr, CnfgElcPrm.SRegParam(39))    'ActivePowerOvrLDelayItems & _1)
            'CLA load shedding
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShLLim, CnfgElcPrm.SRegParam(40))    'CLALoadSheddingLLimitItems & _0)
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShHLim, CnfgElcPrm.SRegParam(41))    'CLALoadSheddingHLimitItems & _0)
            'DLA Load Add DeLay 
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdDly, CnfgElcPrm.SRegParam(42))
            'DLA load Add Subseq Delay
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdSbDly, CnfgElcPrm.SRegParam(43) / 2)
            'Multi-load Load Sub/Add
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstract, CnfgEngPrm.SRegParam(73))   'TickAddItems 
            ' The multi-load values come from the engine register set, indices 73, 74 and 80 to
            ' 83.
            SetNumUpDwnValue(NumUpDwn_MultiLoadAdd, CnfgEngPrm.SRegParam(74))     'TickSubItems
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionStart, CnfgEngPrm.SRegParam(80))
            SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionWait, CnfgEngPrm.SRegParam(81))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddStart, CnfgEngPrm.SRegParam(82))
            SetNumUpDwnValue(NumUpDwn_MultiLoadAddWait, CnfgEngPrm.SRegParam(83))


            ''Init Daouble based _Config_commands' values(PMD14)  Begin
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt3, CnfgElcPrm.DRegParam(0) / 10)    'Double
            ' Double-register values use the same tenths scaling as the single ones.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq3, CnfgElcPrm.DRegParam(1) / 10)    'Double

            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur3, CnfgElcPrm.DRegParam(2))    'DRegOverCurrentNominalItems & 
            ' Nominal speed comes from the engine set's double register 0, unscaled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm3, CnfgEngPrm.DRegParam(0))        'Nominal Speed
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdWarnLimit, CnfgElcPrm.DRegParam(4))    'Generator Rated Active Power
            ''Init Daouble based _Config_commands' values(PMD14)  End

        Catch ex As Exception
            ' The full exception text is shown with the method name as a prefix.
            MessageBox.Show("SetPageGensConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try


    End Sub

    'SetPageMainsConfig()
    '----------------------
    Private Sub SetPageMainsConfig()

        Try

            Dim LocBitMap As UShort
            Dim LocDelay As Decimal

            LocDelay = 0

            ' This is the same flag word as on the genset page; only bit 0, the mains phase order,
            ' is used here.
            LocBitMap = CnfgElcPrm.BitParam(0)

            ChckBx_Cnfg_Mains_PhsOrdr.Checked = ChckBitOnValue(LocBitMap, 0)

            'Mains Conn type
            SetCmbBxIndex(CmbBx_Cnfg_Mains_ConTyp, CnfgElcPrm.SRegParam(46))

            'Engine Cnt coil pulse
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl_Tmr, CnfgElcPrm.SRegParam(8))
            ' Registers 8 and 11 are loaded again below into NumUpDwn_Cnfg_MnVltFl and
            ' NumUpDwn_Cnfg_FrqFlTmr.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnFrqFl_Tmr, CnfgElcPrm.SRegParam(11))

            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcTrns_Tmr2, CnfgElcPrm.SRegParam(48) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcClsPls_Tmr2, CnfgElcPrm.SRegParam(49) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnPls_Tmr2, CnfgElcPrm.SRegParam(50) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcUVCoil_Tmr2, CnfgElcPrm.SRegParam(51) / 10)
            ' This register also counts halves, like its genset counterpart, register 57.
            SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2, CnfgElcPrm.SRegParam(52) / 2)

            'Limits 
            LocDelay = (CnfgElcPrm.SRegParam(6) - 1000) / 10
            ' The mains voltage limits use the 1000 offset and tenths rule: a stored 1150 shows as
            ' 15.0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnLVltLim, LocDelay)
            LocDelay = (CnfgElcPrm.SRegParam(7) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnHVltLim, LocDelay)
            ' The voltage drop is plain tenths, with no offset.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltDrp, CnfgElcPrm.SRegParam(44) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl, CnfgElcPrm.SRegParam(8))

            ' The frequency limits follow the same offset rule as the voltage limits above.
            LocDelay = (CnfgElcPrm.SRegParam(9) - 1000) / 10  'FrqLLimitItems & _0
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqLLim, LocDelay)
            LocDelay = (CnfgElcPrm.SRegParam(10) - 1000) / 10 'FrqHLimitItems & _0
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqHLim, LocDelay)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FrqFlTmr, CnfgElcPrm.SRegParam(11))   'MainsFreqDelayItems & _0

        Catch ex As Exception
            ' This works like the genset handler: any failure ends the fill and reports which
            ' method failed.
            MessageBox.Show("SetPageMainsConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try


    End Sub

#End Region

End Class
End Namespace
