#Region "   IMPORTS"

Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports System.Threading.Thread
Imports DK_MultiControls

#End Region

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

#Region "   CONSTANTS DECLARATION"

#End Region


#Region "   CLASS INSTANCES DECLARATION"

    Public CnfgEngPrm As ConfigStrctr.EngPrmStrctr

#End Region


#Region "   MODULES VARIABLES DECLARATION"

    Private BCLR() As UShort

#End Region


#Region "   CONTROLS"

#End Region



#Region "   CONFIGURATION PARAMETERS"

    'Sub that transfers the Generator and Overall data from winforms (IU) objects back into classes containers for configuration data
    Private Sub GetPageGensConfig()
        ' Copies the generator page into the config containers: mostly CnfgElcPrm, one register in
        ' CnfgPrgPrm, and nominal speed plus load add/subtract values in CnfgEngPrm. This page
        ' owns bits 1 to 4 of BitParam(0) and registers that GetPageMainsConfig never touches, so
        ' the two methods can run in either order.
        Dim bitvalue As UInt16

        ' Scaling rules used below: voltage and frequency limits are stored as percent×10+1000 (90
        ' % → 1900, 115 % → 2150); nominal values, unbalance values and contactor timers are ×10
        ' (25.5 s → 255, 400.0 V → 4000); load-sharing deactivation delay is ×2 (120 s → 240).
        ' CType to UInt16 rounds to the nearest integer, with halves going to the even one, and
        ' throws OverflowException outside 0..65535. For example, nominal voltage 3 tops out at
        ' 6553.5 → 65535, and an earth-current channel with no selection (-1) throws. Any
        ' exception ends the copy at that line: registers already assigned keep their new values
        ' and the rest keep their old ones.
        Try
            'Save selection of some combo boxes as numerical values (mark bits)
            bitvalue = CnfgElcPrm.BitParam(0)

            ' Starting from the stored word rather than zero preserves bit 0, which belongs to the
            ' mains page.
            If ChckBx_Cnfg_Gens_PhsOrdr.Checked = True Then
                'Set angle order (=0 for clock wise; =1 for anti-clockwise)
                bitvalue = bitvalue Or BSET(1)
            Else
                ' The clear branch is required because bitvalue starts from the stored word;
                ' without it, an earlier set bit would survive unticking the box.
                bitvalue = bitvalue And BCLR(1)
            End If

            ' Bits 2 to 4 are used as Circuit breaker auxiliary alarm enable

            If CmbBx_GensetCBAuxAlarmLevel.SelectedIndex > 0 Then
                'Gen. CB aux. alarm (=0 : Disable; otherwise: Enable)
                bitvalue = bitvalue Or BSET(2)
            Else
                ' No selection (index -1) also clears the bit, the same as index 0.
                bitvalue = bitvalue And BCLR(2)
            End If

            If CmbBx_MainsCBAuxAlarmLevel.SelectedIndex > 0 Then
                'Mains CB aux. alarm (=0 : Disable; otherwise: Enable)
                bitvalue = bitvalue Or BSET(3)
            Else
                bitvalue = bitvalue And BCLR(3)
            End If

            ' Bit 4 only records that earth-current protection is enabled; its channel, limit and
            ' delay are stored separately in DRegParam 5 to 8.
            If CmbBx_Cnfg_GnEarthCurAlmLvl.SelectedIndex > 0 Then
                'Generator earth current protection (=0 : Disable; otherwise: Enable)
                bitvalue = bitvalue Or BSET(4)
            Else
                bitvalue = bitvalue And BCLR(4)
            End If


            ' Written back before any register. An exception in the bit steps leaves BitParam(0)
            ' unchanged, while a later failure in the register block does not undo this write.
            CnfgElcPrm.BitParam(0) = bitvalue


            '************************************
            'Save Generators parameters
            '************************************

            'Save Generator Voltage hysteresis (0..50) %
            CnfgPrgPrm.SRegParam(17) = NumUpDwn_Cnfg_GnVltHys.Value

            'Save Generator CT primary nominal current (1..30000) A
            CnfgElcPrm.SRegParam(0) = NumUpDwn_Cnfg_GnCTPrm.Value
            'Save Generator VT transformer ratio (0.01: 300.00) #  
            CnfgElcPrm.SRegParam(1) = CType(NumUpDwn_Cnfg_GnVltTrns.Value * 10, UInt16)
            'Save Generator nominal voltage (10..4000) V
            CnfgElcPrm.SRegParam(2) = CType(NumUpDwn_Cnfg_GnNomVlt1.Value * 10, UInt16)
            'Save Generator nominal frequency (10.0..50.0) Hz
            CnfgElcPrm.SRegParam(3) = CType(NumUpDwn_Cnfg_GnNomFrq1.Value * 10, UInt16)
            'Save Generator nominal Voltage 2 as percentage of base voltage (100..400) %
            CnfgElcPrm.SRegParam(4) = CType(NumUpDwn_Cnfg_GnNomVlt2.Value * 10, UInt16)
            'Save Generator nominal Frequency 2 as percentage of base frequency (10..400) %
            CnfgElcPrm.SRegParam(5) = CType(NumUpDwn_Cnfg_GnNomFrq2.Value * 10, UInt16)

            'Save LOW VOLTAGE WARNING NOMINAL (LIMIT)  as parcentage of Nominal voltage 1 ( (85..99) %  + 1000)
            CnfgElcPrm.SRegParam(12) = CType(NumUpDwn_Cnfg_GnLVltWrn.Value * 10 + 1000, UInt16)
            'Save LOW VOLTAGE WARNING NOMINAL SHUTDOWN (LIMIT)  as parcentage of Nominal voltage 1 ( (85..99) %  + 1000)
            CnfgElcPrm.SRegParam(13) = CType(NumUpDwn_Cnfg_GnLVltShd.Value * 10 + 1000, UInt16)
            'Save HIGH VOLTAGE WARNING NOMINAL (LIMIT)  as parcentage of Nominal voltage 1 ( ( 101..130) %   + 1000)
            CnfgElcPrm.SRegParam(14) = CType(NumUpDwn_Cnfg_GnHVltWrn.Value * 10 + 1000, UInt16)
            'Save HIGH VOLTAGE WARNING NOMINAL SHUTDOWN (LIMIT)  as parcentage of Nominal voltage 1 ( (101..130) % + 1000)
            CnfgElcPrm.SRegParam(15) = CType(NumUpDwn_Cnfg_GnHVltShd.Value * 10 + 1000, UInt16)
            'Save Generator voltage faults filter time constant T (0.00..10.00) s
            CnfgElcPrm.SRegParam(16) = NumUpDwn_Cnfg_GnVltFlTmr.Value
            'Save Low FREQUENCY WARNING NOMINAL (LIMIT)  as parcentage of Nominal Frequency 1 ( (85..99) %+1000) 
            CnfgElcPrm.SRegParam(17) = CType(NumUpDwn_Cnfg_GnLFrqWrn.Value * 10 + 1000, UInt16)
            'Save Low FREQUENCY WARNING NOMINAL SHUTDOWN (LIMIT)  as parcentage of Nominal Frequency 1 ( (85..99) % +1000) 
            CnfgElcPrm.SRegParam(18) = CType(NumUpDwn_Cnfg_GnLFrqShd.Value * 10 + 1000, UInt16)
            'Save HIGH FREQUENCY WARNING NOMINAL (LIMIT)  as parcentage of Nominal Frequency 1 ( (101..130) %+1000) 
            CnfgElcPrm.SRegParam(19) = CType(NumUpDwn_Cnfg_GnHFrqWrn.Value * 10 + 1000, UInt16)
            'Save HIGH FREQUENCY WARNING NOMINAL SHUTDOWN (LIMIT)  as parcentage of Nominal Frequency 1 ( (101..130) % +1000) 
            CnfgElcPrm.SRegParam(20) = CType(NumUpDwn_Cnfg_GnHFrqShd.Value * 10 + 1000, UInt16)
            'Save Generator frequency faults filter time constant T (0.00..10.00) s
            CnfgElcPrm.SRegParam(21) = NumUpDwn_Cnfg_GnFrqFlTmr.Value

            'Save Generator unbalance voltage (0..4000) V
            CnfgElcPrm.SRegParam(27) = CType(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10, UInt16)
            'Save Generator unbalance voltage shutdown activation (see list# 9)
            CnfgElcPrm.SRegParam(28) = CmbBx_Cnfg_GnUnBlAct.SelectedIndex
            'Save Generator unbalance current (0..30000) A
            CnfgElcPrm.SRegParam(29) = CType(NumUpDwn_Cnfg_GnUnBlCur.Value * 10, UInt16)
            'Save Generator unbalance current shutdown activation (see list# 9)
            CnfgElcPrm.SRegParam(30) = CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex
            'Save Generator reverse power  (-3000..0) kW
            CnfgElcPrm.SRegParam(31) = NumUpDwn_Cnfg_GnRvPwWrn.Value
            'Save Generator unload on reverse power (0..30000) kW
            CnfgElcPrm.SRegParam(32) = NumUpDwn_Cnfg_GnRvPwLdDmp.Value
            'Save Generator reverse power activation time (0.01..2.00) s
            CnfgElcPrm.SRegParam(33) = NumUpDwn_Cnfg_GnRvPwTmr.Value
            'Save Generator overcurrent warning (0..30000) A
            CnfgElcPrm.SRegParam(34) = NumUpDwn_Cnfg_GnOvrCur1.Value
            'Save Generator overcurrent shutdown (0..30000) A
            CnfgElcPrm.SRegParam(35) = NumUpDwn_Cnfg_GnOvrCur2.Value
            'Save Generator overcurrent shutdown activation (see list# 9)
            CnfgElcPrm.SRegParam(36) = CmbBx_Cnfg_GnOvrCurAct.SelectedIndex
            'Save Generator overcurrent thermal memory (0..900) s
            CnfgElcPrm.SRegParam(37) = NumUpDwn_Cnfg_GnOvrCurMul.Value
            'Save Generator overload load dump (0..1000) %
            CnfgElcPrm.SRegParam(38) = NumUpDwn_Cnfg_GnOvrLdLDmp.Value
            'Save Generator overload shutdown time (0.00..30.00) s 0.01s
            CnfgElcPrm.SRegParam(39) = NumUpDwn_Cnfg_GnOvrLdTmr.Value

            'Save Generator LOW LOADSHARING LIMIT  as parcentage of Nominal active power differences ( (0..100) % ) 
            CnfgElcPrm.SRegParam(40) = NumUpDwn_Cnfg_GnLdShLLim.Value
            'Save Generator HIGH LOADSHARING LIMIT  as parcentage of Nominal active power differences ( (0..100) % ) 
            CnfgElcPrm.SRegParam(41) = NumUpDwn_Cnfg_GnLdShHLim.Value
            'Save Generator loadsharing activation delay (1..10) s
            CnfgElcPrm.SRegParam(42) = NumUpDwn_Cnfg_GnLdShAdDly.Value
            'Save Generator loadsharing deactivation delay (1..120) s
            CnfgElcPrm.SRegParam(43) = CType(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2, UInt16)
            'Save Generator Link 10 Spanningsdråber/frekvens (0.0..20.0) %
            CnfgElcPrm.SRegParam(45) = NumUpDwn_Cnfg_GnLnWait_Tmr.Value
            'Save Generators Configuration (see list# 18)
            CnfgElcPrm.SRegParam(47) = CmbBx_Cnfg_Gens_ConTyp.SelectedIndex

            '************************************
            'Save Groupped parameters
            '************************************
            'Save CB_Gen Contactor Transfair Time 0.0..25.5 Secunds parameter: 0.1;  (0 - 255) 
            CnfgElcPrm.SRegParam(53) = CType(NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10, UInt16)
            'Save CB_Gen Contactor Puls Closing Time 0.0..25.5 Secunds parameter: 0.1;  (0 - 255) 
            CnfgElcPrm.SRegParam(54) = CType(NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10, UInt16)
            'Save CB_Gen Contactor Puls Opening Time 0.0..25.5 Secunds parameter: 0.1;  (0 - 255) 
            CnfgElcPrm.SRegParam(55) = CType(NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10, UInt16)
            'Save CB_Gen Contactor Undervoltage coil OpCl time 0.0..25.5 Secunds parameter: 0.1;  (0 - 255) 
            CnfgElcPrm.SRegParam(56) = CType(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10, UInt16)
            'Save CB_Gen Contactor OpCl feedback time 0.00..2.55 Secunds parameter: 0.01; (0 - 255)
            CnfgElcPrm.SRegParam(57) = CType(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2, UInt16)

            'Save GenSet load substract value 1..999 %
            CnfgEngPrm.SRegParam(73) = NumUpDwn_MultiLoadSubstract.Value
            'Save GenSet load add value 1..999 %
            CnfgEngPrm.SRegParam(74) = NumUpDwn_MultiLoadAdd.Value

            'Save GenSet Load substraction limit time start 0..25 s
            CnfgEngPrm.SRegParam(80) = NumUpDwn_MultiLoadSubstractionStart.Value
            'Save GenSet Load substraction delay 0..25 s
            CnfgEngPrm.SRegParam(81) = NumUpDwn_MultiLoadSubstractionWait.Value

            'Save GenSet Load add limit time start 0..25 s
            CnfgEngPrm.SRegParam(82) = NumUpDwn_MultiLoadAddStart.Value
            'Save GenSet Load add delay 0..20 s
            CnfgEngPrm.SRegParam(83) = NumUpDwn_MultiLoadAddWait.Value

            '************************************
            'Save Generators Double format parameters 
            '************************************
            'Save Generator nominal Voltage 3 (10..6553.5)kV
            CnfgElcPrm.DRegParam(0) = CType(NumUpDwn_Cnfg_GnNomVlt3.Value * 10, UInt16)
            'Save Generator nominal Frequency3 (10.0..6553.5) Hz
            CnfgElcPrm.DRegParam(1) = CType(NumUpDwn_Cnfg_GnNomFrq3.Value * 10, UInt16)
            'Save Generator nominal Overcurrent 3 (0..65535) A
            CnfgElcPrm.DRegParam(2) = CType(NumUpDwn_Cnfg_GnOvrCur3.Value, UInt16)
            'Save Generator Nominal Speed (1..5000)RPM
            CnfgEngPrm.DRegParam(0) = CType(NumUpDwn_Cnfg_Rpm3.Value, UInt16)

            'Save Generator overload shutdown setpoint (0..65535)kW
            CnfgElcPrm.DRegParam(4) = CType(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value, UInt16)
            'Save GenSet earth fault protection Current transf. scale (0..25000) 1; 
            CnfgElcPrm.DRegParam(5) = CType(NumUpDwn_Cnfg_GnEarthCurRatio.Value, UInt16)
            'Save GenSet earth fault protection Current channel (see list #46); 
            CnfgElcPrm.DRegParam(6) = CType(CmbBx_Cnfg_GnEarthCurChn.SelectedIndex, UInt16)
            'Save GenSet earth fault protection upper limit (0..65535) 1A; 
            CnfgElcPrm.DRegParam(7) = CType(NumUpDwn_Cnfg_GnEarthCurAlmLmt.Value, UInt16)
            'Save GenSet earth fault protection time delay (0..25500) 100ms; 
            CnfgElcPrm.DRegParam(8) = CType(NumUpDwn_Cnfg_GnEarthCurFltDly.Value, UInt16)

        Catch frmEx As Exception

            MsgBox("GetPageGensConfig() : ---> " & frmEx.Message, _
                                 MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try

    End Sub


    'Sub that transfers the Mains data from winforms (IU) objects back into classes containers for configuration data
    Private Sub GetPageMainsConfig()
        ' Counterpart of GetPageGensConfig for the mains page. It owns bit 0 of BitParam(0),
        ' SRegParam 6 to 11, 44, 46 and 48 to 52, and DRegParam(3); the generator method writes
        ' none of these.
        Dim bitvalue As UInt16

        ' Scaling matches the generator page: limits are percent×10+1000 (85 % → 1850, 110 % →
        ' 2100), voltage drop and contactor timers are ×10 (50.0 V → 500, 25.5 s → 255), and the
        ' open/close feedback time is ×2. An overflowing CType stops the method at that line, so
        ' later registers keep their previous values.
        Try
            'Save selection of some combo boxes as numerical values (mark bits)
            bitvalue = CnfgElcPrm.BitParam(0)

            ' Read-modify-write of the same word the generator page uses; only bit 0 is changed
            ' here, and bits 1 to 4 pass through as stored.
            If ChckBx_Cnfg_Mains_PhsOrdr.Checked = True Then
                'Set angle order (=0 for clock wise; =1 for anti-clockwise)
                bitvalue = bitvalue Or BSET(0)
            Else
                ' The clear branch is needed so that unticking the box resets a bit that was set
                ' earlier.
                bitvalue = bitvalue And BCLR(0)
            End If

            ' Stored before the registers, so the phase-order choice is kept even if a later
            ' conversion throws.
            CnfgElcPrm.BitParam(0) = bitvalue

            '************************************
            'Save Mains parameters
            '************************************
            'Save Mains LOW VOLTAGE WARNING NOMINAL (LIMIT)  as parcentage of Nominal voltage 1 ( (85..124) %  + 1000)
            CnfgElcPrm.SRegParam(6) = CType(NumUpDwn_Cnfg_MnLVltLim.Value * 10 + 1000, UInt16)
            'Save Mains HIGH VOLTAGE WARNING NOMINAL (LIMIT)  as parcentage of Nominal voltage 1 ( ( 101..130) % + 1000)
            CnfgElcPrm.SRegParam(7) = CType(NumUpDwn_Cnfg_MnHVltLim.Value * 10 + 1000, UInt16)
            'Save Mains voltage faults filter time constant T (0.00..10.00) s
            CnfgElcPrm.SRegParam(8) = NumUpDwn_Cnfg_MnVltFl.Value
            'Save Mains LOW FREQUENCY WARNING NOMINAL SHUTDOWN (LIMIT)  as parcentage of Nominal Frequency 1 ( (85..99) % +1000) 
            CnfgElcPrm.SRegParam(9) = CType(NumUpDwn_Cnfg_FrqLLim.Value * 10 + 1000, UInt16)
            'Save Mains HIGH FREQUENCY WARNING NOMINAL SHUTDOWN (LIMIT)  as parcentage of Nominal Frequency 1 ( (101..130) % +1000) 
            CnfgElcPrm.SRegParam(10) = CType(NumUpDwn_Cnfg_FrqHLim.Value * 10 + 1000, UInt16)
            'Save Mains frequency faults filter time constant T (0.00..10.00) s
            CnfgElcPrm.SRegParam(11) = NumUpDwn_Cnfg_FrqFlTmr.Value
            'Save Mains Link add Spanningsdråber  (0..500) V
            CnfgElcPrm.SRegParam(44) = CType(NumUpDwn_Cnfg_MnVltDrp.Value * 10, UInt16)
            'Save Networks Configuration (see list# 18)
            CnfgElcPrm.SRegParam(46) = CmbBx_Cnfg_Mains_ConTyp.SelectedIndex

            '************************************
            'Save Groupped parameters
            '************************************
            'Save CB_Mns Contactor Transfair Time 0.0..25.5 Secunds parameter: 0.1;  (0 - 255) 
            CnfgElcPrm.SRegParam(48) = CType(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10, UInt16)
            'Save CB_Mns Contactor Puls Closing Time 0.0..25.5 Secunds parameter: 0.1;  (0 - 255) 
            CnfgElcPrm.SRegParam(49) = CType(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10, UInt16)
            'Save CB_Mns Contactor Puls Opening Time 0.0..25.5 Secunds parameter: 0.1;  (0 - 255) 
            CnfgElcPrm.SRegParam(50) = CType(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10, UInt16)
            'Save CB_Mns Contactor Undervoltage coil OpCl time 0.0..25.5 Secunds parameter: 0.1;  (0 - 255) 
            CnfgElcPrm.SRegParam(51) = CType(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10, UInt16)
            'Save CB_Mns Contactor OpCl feedback time 0.00..2.55 Secunds parameter: 0.01; (0 - 255)
            CnfgElcPrm.SRegParam(52) = CType(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2, UInt16)

            '************************************
            'Save Networks Double format parameters 
            '************************************
            'Save Mains CT primary nominal current (0..30000) A
            CnfgElcPrm.DRegParam(3) = CType(NumUpDwn_Cnfg_MainsCTPrm.Value, UInt16)

        Catch frmEx As Exception

            MsgBox("GetPageMainsConfig() : ---> " & frmEx.Message, _
                                 MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try

    End Sub


#End Region

End Class
End Namespace
