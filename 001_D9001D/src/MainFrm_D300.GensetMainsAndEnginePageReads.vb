' Copies what the generator, mains and engine configuration pages show into the parameter stores
' CnfgElcPrm, CnfgPrgPrm and CnfgEngPrm, turning each control value into an unsigned 16-bit
' register word. A numeric field is stored raw, times 10, times 2, or times 10 plus 1000, and a
' combo box stores its selected index. Checkbox flags are folded into bit words: the method reads
' the stored word, applies a BSET or BCLR mask for each flag, and writes the word back.
' GetPageGensConfig and GetPageMainsConfig share CnfgElcPrm.BitParam(0), and GetPageGensConfig and
' GetPageEngineConfig both write engine registers 73, 74 and 80 to 83 from the same controls. Each
' method catches any exception and reports it in a message box instead of passing it on.
#Region "Imports"

Imports System.Xml.XPath
Imports System.Math
Imports System.IO.Ports
Imports System.Threading
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Printing


#End Region

Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form


#Region "Private Functions"

#Region "Load Page Parameters"


#Region "Load Generator Page"

    ''' <summary>
    ''' Fills the generator part of the electrical store. It first updates bits 1 to 3 of the shared
    ''' bit word, then writes the scaled limits, timers and actions. Nothing is returned, so callers
    ''' pick the results up from the stores.
    ''' </summary>
    Private Sub GetPageGensConfig()

        ' Any conversion failure jumps to the handler, for example a value that takes CUShort
        ' outside 0 to 65535. Registers assigned above the failing line keep their new values and
        ' those below keep their old ones, so the store can end up partly updated.
        Try
            ' BitsTmp starts from the stored word rather than zero. Bit 0 of this word, written by
            ' GetPageMainsConfig, therefore passes through the mask operations here instead of
            ' being rebuilt from nothing.
            Dim BitsTmp As UInt16
            'Set Group Value
            BitsTmp = CnfgElcPrm.BitParam(0)

            ' A flag that is on is OR-ed with BSET(n) and a flag that is off is AND-ed with
            ' BCLR(n), so running again with the same page state gives the same word. For the two
            ' CB-aux combos below, any index above 0 sets the bit, while index 0, or -1 with
            ' nothing selected, clears it.
            If ChckBx_Cnfg_Gens_PhsOrdr.Checked Then
                'true
                BitsTmp = BitsTmp Or BSET(1)
            Else
                'false
                BitsTmp = BitsTmp And BCLR(1)
            End If
            'CB-Aux Alarm
            If CmbBx_GensetCBAuxAlarmLevel.SelectedIndex > 0 Then
                'true
                BitsTmp = BitsTmp Or BSET(2)
            Else
                'false
                BitsTmp = BitsTmp And BCLR(2)
            End If
            'CB-Aux Alarm
            If CmbBx_MainsCBAuxAlarmLevel.SelectedIndex > 0 Then
                'true
                BitsTmp = BitsTmp Or BSET(3)
            Else
                'false
                BitsTmp = BitsTmp And BCLR(3)
            End If
            'Set Value
            CnfgElcPrm.BitParam(0) = BitsTmp

            ' This value goes raw to the program store CnfgPrgPrm at fixed index 17, not to the
            ' electrical store.
            CnfgPrgPrm.SRegParam(17) = CUShort(NumUpDwn_Cnfg_GnVltHys.Value) 'Generator Voltage Hysteresis Warning Alarm


            ' CUShort rounds a fractional Decimal to the nearest whole number and sends halves to
            ' the even neighbour, so 2.5 becomes 2 and 3.5 becomes 4.
            CnfgElcPrm.SRegParam(GnsCfgReg0Ix) = CUShort(NumUpDwn_Cnfg_GnCTPrm.Value)
            ' Times-10 scaling keeps one decimal place, so 230.5 is stored as 2305. Any input
            ' above 6553.5 overflows the 16-bit word and throws.
            CnfgElcPrm.SRegParam(GnsCfgReg1Ix) = CUShort(NumUpDwn_Cnfg_GnVltTrns.Value * 10)

            CnfgElcPrm.SRegParam(GnsCfgReg2Ix) = CUShort(NumUpDwn_Cnfg_GnNomVlt1.Value * 10)
            CnfgElcPrm.SRegParam(GnsCfgReg3Ix) = CUShort(NumUpDwn_Cnfg_GnNomFrq1.Value * 10)

            CnfgElcPrm.SRegParam(GnsCfgReg4Ix) = CUShort(NumUpDwn_Cnfg_GnNomVlt2.Value * 10)
            CnfgElcPrm.SRegParam(GnsCfgReg5Ix) = CUShort(NumUpDwn_Cnfg_GnNomFrq2.Value * 10)

            ' Limits with the 1000 offset can carry negative values: 12.5 becomes 125 + 1000 =
            ' 1125 and -10.0 becomes 900. Anything below -100.0 gives a negative result and
            ' CUShort throws, while the top input is 6453.5.
            CnfgElcPrm.SRegParam(GnsCfgReg12Ix) = CUShort(NumUpDwn_Cnfg_GnLVltWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(GnsCfgReg13Ix) = CUShort(NumUpDwn_Cnfg_GnLVltShd.Value * 10 + 1000)

            CnfgElcPrm.SRegParam(GnsCfgReg14Ix) = CUShort(NumUpDwn_Cnfg_GnHVltWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(GnsCfgReg15Ix) = CUShort(NumUpDwn_Cnfg_GnHVltShd.Value * 10 + 1000)

            ' Timers are stored as whole numbers with no scaling.
            CnfgElcPrm.SRegParam(GnsCfgReg16Ix) = CUShort(NumUpDwn_Cnfg_GnVltFlTmr.Value)

            CnfgElcPrm.SRegParam(GnsCfgReg17Ix) = CUShort(NumUpDwn_Cnfg_GnLFrqWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(GnsCfgReg18Ix) = CUShort(NumUpDwn_Cnfg_GnLFrqShd.Value * 10 + 1000)

            ' This warning is stored at index HarmChnIxMax, which sits between GnsCfgReg18Ix and
            ' GnsCfgReg20Ix here. The same constant also indexes the engine store in
            ' GetPageEngineConfig, so changing its value moves both registers.
            CnfgElcPrm.SRegParam(HarmChnIxMax) = CUShort(NumUpDwn_Cnfg_GnHFrqWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(GnsCfgReg20Ix) = CUShort(NumUpDwn_Cnfg_GnHFrqShd.Value * 10 + 1000)

            CnfgElcPrm.SRegParam(GnsCfgReg21Ix) = CUShort(NumUpDwn_Cnfg_GnFrqFlTmr.Value)

            CnfgElcPrm.SRegParam(GnsCfgReg27Ix) = CUShort(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)
            ' Action combos store their zero-based index. With no selection, SelectedIndex is -1,
            ' CUShort throws OverflowException, and the handler reports it.
            CnfgElcPrm.SRegParam(GnsCfgReg28Ix) = CUShort(CmbBx_Cnfg_GnUnBlAct.SelectedIndex)

            CnfgElcPrm.SRegParam(GnsCfgReg29Ix) = CUShort(NumUpDwn_Cnfg_GnUnBlCur.Value * 10)
            CnfgElcPrm.SRegParam(GnsCfgReg30Ix) = CUShort(CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex)

            CnfgElcPrm.SRegParam(GnsCfgReg31Ix) = CUShort(NumUpDwn_Cnfg_GnRvPwWrn.Value) ' Generator Reverse Power Warning Alarm

            CnfgElcPrm.SRegParam(GnsCfgReg32Ix) = CUShort(NumUpDwn_Cnfg_GnRvPwLdDmp.Value) ' Generator Reverse Power Load Dump Alarm
            CnfgElcPrm.SRegParam(GnsCfgReg33Ix) = CUShort(NumUpDwn_Cnfg_GnRvPwTmr.Value) ' Generator Reverse Power Timer

            CnfgElcPrm.SRegParam(GnsCfgReg34Ix) = CUShort(NumUpDwn_Cnfg_GnOvrCur1.Value)
            CnfgElcPrm.SRegParam(GnsCfgReg35Ix) = CUShort(NumUpDwn_Cnfg_GnOvrCur2.Value)

            CnfgElcPrm.SRegParam(GnsCfgReg36Ix) = CUShort(CmbBx_Cnfg_GnOvrCurAct.SelectedIndex)
            CnfgElcPrm.SRegParam(GnsCfgReg37Ix) = CUShort(NumUpDwn_Cnfg_GnOvrCurMul.Value)

            CnfgElcPrm.SRegParam(GnsCfgReg38Ix) = CUShort(NumUpDwn_Cnfg_GnOvrLdLDmp.Value)
            CnfgElcPrm.SRegParam(GnsCfgReg39Ix) = CUShort(NumUpDwn_Cnfg_GnOvrLdTmr.Value)

            CnfgElcPrm.SRegParam(GnsCfgReg40Ix) = CUShort(NumUpDwn_Cnfg_GnLdShLLim.Value)

            CnfgElcPrm.SRegParam(GnsCfgReg41Ix) = CUShort(NumUpDwn_Cnfg_GnLdShHLim.Value)

            CnfgElcPrm.SRegParam(GnsCfgReg42Ix) = CUShort(NumUpDwn_Cnfg_GnLdShAdDly.Value)

            ' Times-2 scaling keeps half steps: 1.5 becomes 3 and 7.5 becomes 15. The largest
            ' input that fits is 32767.5.
            CnfgElcPrm.SRegParam(GnsCfgReg43Ix) = CUShort(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)

            CnfgElcPrm.SRegParam(GnsCfgReg45Ix) = CUShort(NumUpDwn_Cnfg_GnLnWait_Tmr.Value)

            CnfgElcPrm.SRegParam(GnsCfgReg47Ix) = CUShort(CmbBx_Cnfg_Gens_ConTyp.SelectedIndex)

            ' These contactor timers keep one decimal place, so 0.3 becomes 3. The open/close
            ' failure timer at the end of the group uses times 2 instead.
            CnfgElcPrm.SRegParam(GnsCfgReg53Ix) = CUShort(NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(GnsCfgReg54Ix) = CUShort(NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(GnsCfgReg55Ix) = CUShort(NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(GnsCfgReg56Ix) = CUShort(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(GnsCfgReg57Ix) = CUShort(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2)

            'Voltage Correction Percentage Multiload substraction
            CnfgEngPrm.SRegParam(73) = CUShort(NumUpDwn_MultiLoadSubstract.Value)
            'Voltage Correction Percentage Multiload add
            CnfgEngPrm.SRegParam(74) = CUShort(NumUpDwn_MultiLoadAdd.Value)

            ' GetPageEngineConfig writes these six engine registers (73, 74 and 80 to 83) again
            ' from the same controls, so the result is the same whichever of the two methods runs
            ' last.
            CnfgEngPrm.SRegParam(80) = CUShort(NumUpDwn_MultiLoadSubstractionStart.Value)
            CnfgEngPrm.SRegParam(81) = CUShort(NumUpDwn_MultiLoadSubstractionWait.Value)
            CnfgEngPrm.SRegParam(82) = CUShort(NumUpDwn_MultiLoadAddStart.Value)
            CnfgEngPrm.SRegParam(83) = CUShort(NumUpDwn_MultiLoadAddWait.Value)


            'Harmonoic Channel
            CnfgElcPrm.DRegParam(0) = CUShort(NumUpDwn_Cnfg_GnNomVlt3.Value * 10)
            ' The DRegParam entries use the same times-10 scaling as the nominal SRegParam values
            ' above, while the overcurrent entry below is stored raw.
            CnfgElcPrm.DRegParam(1) = CUShort(NumUpDwn_Cnfg_GnNomFrq3.Value * 10)
            CnfgElcPrm.DRegParam(2) = CUShort(NumUpDwn_Cnfg_GnOvrCur3.Value)

            'Preset
            CnfgEngPrm.DRegParam(0) = CUShort(NumUpDwn_Cnfg_Rpm3.Value)

            'harmonoic channel
            CnfgElcPrm.DRegParam(4) = CUShort(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)

        Catch ex As Exception
            ' The error is shown.
            MsgBox("GetPageGensConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

#End Region '**** Load Generator Page Parameters


#Region "Load Mains Page"

    ''' <summary>
    ''' Fills the mains part of the electrical store: bit 0 of CnfgElcPrm.BitParam(0) for phase
    ''' order, then the mains limits, timers and contactor settings. It uses the same scaling forms
    ''' as the generator page.
    ''' </summary>
    Private Sub GetPageMainsConfig()

        Try
            ' The stored word is read first so that bits 1 to 3 of the same register, written by
            ' GetPageGensConfig, pass through the masks instead of being replaced.
            Dim BitsTmp As UInt16
            'Set Group Value
            BitsTmp = CnfgElcPrm.BitParam(0)
            If ChckBx_Cnfg_Mains_PhsOrdr.Checked Then
                'true
                BitsTmp = BitsTmp Or BSET(0)
            Else
                'false
                BitsTmp = BitsTmp And BCLR(0)
            End If

            'Set Value
            CnfgElcPrm.BitParam(0) = BitsTmp


            ' Uses the offset encoding, so a limit of 85.0 is stored as 850 + 1000 = 1850 and -5.0
            ' as 950.
            CnfgElcPrm.SRegParam(GnsCfgReg6Ix) = CUShort(NumUpDwn_Cnfg_MnLVltLim.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(GnsCfgReg7Ix) = CUShort(NumUpDwn_Cnfg_MnHVltLim.Value * 10 + 1000)

            ' The mains voltage failure timer is stored raw.
            CnfgElcPrm.SRegParam(GnsCfgReg8Ix) = CUShort(NumUpDwn_Cnfg_MnVltFl.Value)

            CnfgElcPrm.SRegParam(GnsCfgReg9Ix) = CUShort(NumUpDwn_Cnfg_FrqLLim.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(GnsCfgReg10Ix) = CUShort(NumUpDwn_Cnfg_FrqHLim.Value * 10 + 1000)

            CnfgElcPrm.SRegParam(GnsCfgReg11Ix) = CUShort(NumUpDwn_Cnfg_FrqFlTmr.Value)


            ' Voltage drop uses plain times 10 without the 1000 offset, so a negative value throws
            ' here instead of being encoded.
            CnfgElcPrm.SRegParam(GnsCfgReg44Ix) = CUShort(NumUpDwn_Cnfg_MnVltDrp.Value * 10)

            ' The connection type is the zero-based combo index, and an empty selection (-1)
            ' throws.
            CnfgElcPrm.SRegParam(GnsCfgReg46Ix) = CUShort(CmbBx_Cnfg_Mains_ConTyp.SelectedIndex)

            ' These match the generator contactor timers at GnsCfgReg53Ix to GnsCfgReg57Ix: four
            ' are stored times 10 and the last times 2.
            CnfgElcPrm.SRegParam(GnsCfgReg48Ix) = CUShort(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(GnsCfgReg49Ix) = CUShort(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(GnsCfgReg50Ix) = CUShort(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(GnsCfgReg51Ix) = CUShort(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(GnsCfgReg52Ix) = CUShort(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2)

        Catch ex As Exception
            ' The error is shown. Registers assigned before the failure keep their new values.
            MsgBox("GetPageMainsConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

#End Region '**** Load Mains Page Parameters


#Region "Load Engine Page"

    ''' <summary>
    ''' Fills the engine, battery, speed and related program registers. It touches three bit words:
    ''' bit 10 of CnfgPrgPrm.BitParam(0), bits of CnfgEngPrm.BitParam(0), and bit 12 of
    ''' CnfgPrgPrm.BitParam(3).
    ''' </summary>
    Private Sub GetPageEngineConfig()
        Try
            ' BitsTmp_1 holds program bit word 3 from the start of the method and is written back
            ' only at the end. Only bit 12 is changed on the way.
            Dim BitsTmp_1 As UInt16
            ' BitsTmp_4 is reused. It first holds CnfgPrgPrm.BitParam(0) and is later reloaded
            ' from CnfgEngPrm.BitParam(0), so the first word must be stored before that reload.
            Dim BitsTmp_4 As UInt16

            BitsTmp_1 = CnfgPrgPrm.BitParam(3)

            BitsTmp_4 = CnfgPrgPrm.BitParam(0)
            ' This bit 10 belongs to the program store. The engine-store bit 10 further down comes
            ' from a different checkbox and sits in a separate word.
            If ChckBx_RpmSns_FFreq.Checked Then
                'true
                BitsTmp_4 = BitsTmp_4 Or BSET(10)
            Else
                'false
                BitsTmp_4 = BitsTmp_4 And BCLR(10)
            End If

            'VC
            CnfgPrgPrm.BitParam(0) = BitsTmp_4
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ''''''''''''''''''''''''''''''''''''''''''''''''''' RPM (P1900)
            If CmbBx_PolNum_Rpm.SelectedIndex < 0 Then CnfgPrgPrm.SRegParam(22) = 0 Else CnfgPrgPrm.SRegParam(22) = CUShort(CmbBx_PolNum_Rpm.SelectedIndex + 1)
            ' The pole-count combo just above is stored one-based, with 0 meaning no selection:
            ' index 1 becomes 2 and -1 becomes 0. Because of this, an empty selection there does
            ' not throw.
            CnfgPrgPrm.SRegParam(23) = CUShort(NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value)
            CnfgPrgPrm.SRegParam(25) = CUShort(NumUpDwn_Cnfg_LLim_Pmp.Value)
            CnfgPrgPrm.SRegParam(26) = CUShort(NumUpDwn_Cnfg_HLim_Pmp.Value)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' BATTERY
            CnfgElcPrm.SRegParam(22) = CUShort(NumUpDwn_Cnfg_WrnLVLim_Bat.Value * 10)
            ' Battery voltages keep one decimal place, so 11.5 is stored as 115.
            CnfgElcPrm.SRegParam(23) = CUShort(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(24) = CUShort(NumUpDwn_Cnfg_WrnHVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(25) = CUShort(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(26) = CUShort(NumUpDwn_Cnfg_VFlTmr_Bat.Value)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' SPEED
            CnfgEngPrm.SRegParam(0) = CUShort(NumUpDwn_Cnfg_Rpm1.Value)
            CnfgEngPrm.SRegParam(1) = CUShort(NumUpDwn_Cnfg_Rpm2.Value)
            ' Speed limits use the offset encoding, so 5.0 gives 1050 and -5.0 gives 950. The two
            ' RPM values just above are stored raw.
            CnfgEngPrm.SRegParam(2) = CUShort(NumUpDwn_Cnfg_WrnLLim_Rpm.Value * 10 + 1000)
            CnfgEngPrm.SRegParam(3) = CUShort(NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value * 10 + 1000)
            CnfgEngPrm.SRegParam(4) = CUShort(NumUpDwn_Cnfg_WrnHLim_Rpm.Value * 10 + 1000)
            CnfgEngPrm.SRegParam(5) = CUShort(NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value * 10 + 1000)
            CnfgEngPrm.SRegParam(6) = CUShort(NumUpDwn_Cnfg_FlTmr_Rpm.Value)
            ' Overspeed overshoot is stored times 10 without the offset.
            CnfgEngPrm.SRegParam(7) = CUShort(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' LOSS OF SENSE
            CnfgEngPrm.SRegParam(8) = CUShort(CmbBx_LosSgnl_AlrmLvl.SelectedIndex)
            ' The loss-of-signal alarm level just above is a combo index and throws when nothing
            ' is selected. The delay here is stored raw.
            CnfgEngPrm.SRegParam(9) = CUShort(NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' CHARGE
            CnfgEngPrm.SRegParam(10) = CUShort(NumUpDwn_Cnfg_VFlWrn_Chrg.Value * 10)
            ' Charge voltages keep one decimal place, so 8.5 becomes 85.
            CnfgEngPrm.SRegParam(11) = CUShort(NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value * 10)
            CnfgEngPrm.SRegParam(12) = CUShort(NumUpDwn_Cnfg_VFlDly_Chrg.Value)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' HEATING, STARTING, DECEL
            CnfgEngPrm.SRegParam(13) = CUShort(NumUpDwn_Cnfg_HtTemp.Value)
            CnfgEngPrm.SRegParam(14) = CUShort(NumUpDwn_Cnfg_FlWait_Tmr.Value)
            CnfgEngPrm.SRegParam(15) = CUShort(NumUpDwn_Cnfg_Prht_Tmr.Value)
            CnfgEngPrm.SRegParam(16) = CUShort(NumUpDwn_Cnfg_Tmr_Crnk.Value)
            CnfgEngPrm.SRegParam(17) = CUShort(NumUpDwn_Cnfg_RestTmr_Crnk.Value)
            CnfgEngPrm.SRegParam(18) = CUShort(NumUpDwn_Cnfg_EngHt_Tmr.Value)
            ' The heating method is a choice of radio buttons: the timer button gives 0 and
            ' anything else gives 1. The value goes to engine register HarmChnIxMax, the constant
            ' that GetPageGensConfig also uses as an electrical-store index.
            If RdBtn_Cnfg_HtMth_Tmr.Checked Then CnfgEngPrm.SRegParam(HarmChnIxMax) = 0 Else CnfgEngPrm.SRegParam(HarmChnIxMax) = 1
            CnfgEngPrm.SRegParam(20) = CUShort(NumUpDwn_Cnfg_ColDwn_Tmr.Value)
            CnfgEngPrm.SRegParam(21) = CUShort(NumUpDwn_Cnfg_StpSlnd_Tmr.Value)
            CnfgEngPrm.SRegParam(22) = CUShort(NumUpDwn_Cnfg_StrtNum.Value)
            CnfgEngPrm.SRegParam(23) = CUShort(NumUpDwn_Cnfg_Chk_Tmr.Value)
            CnfgEngPrm.SRegParam(24) = CUShort(NumUpDwn_Cnfg_IdlSpd_Tmr.Value)
            ' Registers 84 to 90 are written in the middle of the run from 22 to 33. The order
            ' does not matter because each value goes to its own index.
            CnfgEngPrm.SRegParam(84) = CUShort(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
            CnfgEngPrm.SRegParam(85) = CUShort(NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value)
            CnfgEngPrm.SRegParam(86) = CUShort(NumUpDwn_Cnfg_MsgDly_J1939.Value)
            CnfgEngPrm.SRegParam(87) = CUShort(NumUpDwn_Cnfg_SpeedAbs_J1939.Value)
            ' Oil pump stop pressure keeps one decimal place, so 1.5 becomes 15.
            CnfgEngPrm.SRegParam(88) = CUShort(NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10)
            CnfgEngPrm.SRegParam(89) = CUShort(NumUpDwn_Cnfg_SPNMask_J1939.Value)
            CnfgEngPrm.SRegParam(90) = CUShort(NumUpDwn_Cnfg_FMIMask_J1939.Value)
            CnfgEngPrm.SRegParam(25) = CUShort(NumUpDwn_Cnfg_IdlHldOf_Tmr.Value)
            CnfgEngPrm.SRegParam(26) = CUShort(NumUpDwn_Cnfg__GsSlnd_Tmr.Value)
            CnfgEngPrm.SRegParam(27) = CUShort(NumUpDwn_Cnfg_Vlt_CrnkCt.Value)
            CnfgEngPrm.SRegParam(28) = CUShort(NumUpDwn_Cnfg_Frq_CrnkCt.Value)
            CnfgEngPrm.SRegParam(29) = CUShort(NumUpDwn_Cnfg_Rpm_CrnkCt.Value)
            CnfgEngPrm.SRegParam(30) = CUShort(NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10)
            CnfgEngPrm.SRegParam(31) = CUShort(NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value)
            CnfgEngPrm.SRegParam(32) = CUShort(NumUpDwn_Cnfg_Vlm_Tnk.Value)
            ' Hourly consumption is stored times 10, so 2.5 becomes 25, while the tank volume
            ' above is stored raw.
            CnfgEngPrm.SRegParam(33) = CUShort(NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' COLLANT HEATER
            CnfgEngPrm.SRegParam(36) = CUShort(NumUpDwn_Cnfg_TOn_Colr.Value)
            CnfgEngPrm.SRegParam(37) = CUShort(NumUpDwn_Cnfg_TOf_Colr.Value)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' ENGINE HEATER
            CnfgEngPrm.SRegParam(40) = CUShort(NumUpDwn_Cnfg_TOn_Htr.Value)
            CnfgEngPrm.SRegParam(41) = CUShort(NumUpDwn_Cnfg_TOf_Htr.Value)
            ' The fan overrun timer goes to register 44, next to the heater thresholds at 40 and
            ' 41.
            CnfgEngPrm.SRegParam(44) = CUShort(NumUpDwn_Cnfg_OvrRnTmr_Fan.Value)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' ENGINE CANNOPY FAN
            CnfgEngPrm.SRegParam(46) = CUShort(NumUpDwn_Cnfg_FnTOn_Cnpy.Value)
            CnfgEngPrm.SRegParam(47) = CUShort(NumUpDwn_Cnfg_FnTOf_Cnpy.Value)
            '''''''''''''''''''''''''''''''''''''''''''' AMBIANT FAN
            CnfgEngPrm.SRegParam(50) = CUShort(NumUpDwn_Cnfg_FnTOn_Amb.Value)
            CnfgEngPrm.SRegParam(51) = CUShort(NumUpDwn_Cnfg_FnTOf_Amb.Value)

            ' Each of the three service blocks fills three consecutive registers: the hour value,
            ' the next field, then the alarm-level combo index.
            CnfgEngPrm.SRegParam(54) = CUShort(NumUpDwn_Cnfg_HrTSrvc1.Value)
            CnfgEngPrm.SRegParam(55) = CUShort(NumUpDwn_Cnfg_MtTSrvc1.Value)
            CnfgEngPrm.SRegParam(56) = CUShort(CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex)

            CnfgEngPrm.SRegParam(57) = CUShort(NumUpDwn_Cnfg_HrTSrvc2.Value)
            CnfgEngPrm.SRegParam(58) = CUShort(NumUpDwn_Cnfg_MtTSrvc2.Value)
            CnfgEngPrm.SRegParam(59) = CUShort(CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex)

            CnfgEngPrm.SRegParam(60) = CUShort(NumUpDwn_Cnfg_HrTSrvc3.Value)
            CnfgEngPrm.SRegParam(61) = CUShort(NumUpDwn_Cnfg_MtTSrvc3.Value)
            CnfgEngPrm.SRegParam(62) = CUShort(CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex)

            ' Engine brand and ECU type are zero-based combo indices, and an empty selection (-1)
            ' throws.
            CnfgEngPrm.SRegParam(63) = CUShort(CmbBx_EngBrnd_J1939.SelectedIndex)
            CnfgEngPrm.SRegParam(64) = CUShort(CmbBx_EcuTyp_J1939.SelectedIndex)

            ' Speed adjust uses the offset encoding, so -2.5 becomes -25 + 1000 = 975.
            CnfgEngPrm.SRegParam(65) = CUShort(NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10 + 1000)

            CnfgEngPrm.SRegParam(66) = CUShort(NumUpDwn_Cnfg_HAirWrn_J1939.Value)
            CnfgEngPrm.SRegParam(67) = CUShort(NumUpDwn_Cnfg_HAirShd_J1939.Value)
            CnfgEngPrm.SRegParam(68) = CUShort(NumUpDwn_Cnfg_LColWrn_J1939.Value * 10)
            CnfgEngPrm.SRegParam(69) = CUShort(NumUpDwn_Cnfg_LColShd_J1939.Value * 10)

            CnfgEngPrm.SRegParam(70) = CUShort(NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10)
            ' The charge timer keeps half steps, so 30.5 becomes 61.
            CnfgEngPrm.SRegParam(71) = CUShort(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2)

            CnfgEngPrm.SRegParam(72) = CUShort(NumUpDwn_Cnfg_FillOutTmr.Value)

            'Voltage Correction Percentage Multiload substraction
            CnfgEngPrm.SRegParam(73) = CUShort(NumUpDwn_MultiLoadSubstract.Value)
            'Voltage Correction Percentage Multiload add
            CnfgEngPrm.SRegParam(74) = CUShort(NumUpDwn_MultiLoadAdd.Value)

            ' These are the same registers and controls written by GetPageGensConfig.
            CnfgEngPrm.SRegParam(80) = CUShort(NumUpDwn_MultiLoadSubstractionStart.Value)
            CnfgEngPrm.SRegParam(81) = CUShort(NumUpDwn_MultiLoadSubstractionWait.Value)
            CnfgEngPrm.SRegParam(82) = CUShort(NumUpDwn_MultiLoadAddStart.Value)

            CnfgEngPrm.SRegParam(83) = CUShort(NumUpDwn_MultiLoadAddWait.Value)


            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' BIT REG
            BitsTmp_4 = CnfgEngPrm.BitParam(0)

            ' The engine bit word is reloaded just above. Each flag has a fixed bit: 5
            ' loss-of-signal check, 1 charge voltage input, 0 crank cut without oil pressure, 2
            ' CAN enable, 10 and 11 the next two checkboxes, 3 and 4 the alarm levels, and 7 to 9
            ' the service resets. Bit 6 and bits 12 to 15 are not changed here.
            If ChckBx_LosSgnl_Chck.Checked Then
                'true
                BitsTmp_4 = BitsTmp_4 Or BSET(05)
            Else
                'false
                BitsTmp_4 = BitsTmp_4 And BCLR(05)
            End If


            If ChckBx_Cnfg_ChrgVlt_Inp.Checked Then
                'true
                BitsTmp_4 = BitsTmp_4 Or BSET(01)
            Else
                'false
                BitsTmp_4 = BitsTmp_4 And BCLR(01)
            End If

            If ChckBx_CrnkCtWOilPrs.Checked Then
                'true
                BitsTmp_4 = BitsTmp_4 Or BSET(00)
            Else
                'false
                BitsTmp_4 = BitsTmp_4 And BCLR(00)
            End If

            If ChckBx_CanEnb_J1939.Checked Then
                'true
                BitsTmp_4 = BitsTmp_4 Or BSET(02)
            Else
                'false
                BitsTmp_4 = BitsTmp_4 And BCLR(02)
            End If

            If ChckBx_CanDisECMSpeed.Checked Then
                'true
                BitsTmp_4 = BitsTmp_4 Or BSET(10)
            Else
                'false
                BitsTmp_4 = BitsTmp_4 And BCLR(10)
            End If

            If ChckBx_SpeedTggl_J1939.Checked Then
                'true
                BitsTmp_4 = BitsTmp_4 Or BSET(11)
            Else
                'false
                BitsTmp_4 = BitsTmp_4 And BCLR(11)
            End If

            ' Only index 1 sets the bit. Index 0, any index of 2 or more, and -1 with nothing
            ' selected all clear it, unlike the CB-aux combos on the generator page, which set
            ' their bit for any index above 0.
            If (CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1) Then
                'true
                BitsTmp_4 = BitsTmp_4 Or BSET(03)
            Else
                'false
                BitsTmp_4 = BitsTmp_4 And BCLR(03)
            End If

            If (CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1) Then
                'true
                BitsTmp_4 = BitsTmp_4 Or BSET(04)
            Else
                'false
                BitsTmp_4 = BitsTmp_4 And BCLR(04)
            End If

            ' The three service reset flags use consecutive bits 7, 8 and 9.
            If ChckBx_Cnfg_Srvc1_Rst.Checked Then
                'true
                BitsTmp_4 = BitsTmp_4 Or BSET(07)
            Else
                'false
                BitsTmp_4 = BitsTmp_4 And BCLR(07)
            End If

            If ChckBx_Cnfg_Srvc2_Rst.Checked Then
                'true
                BitsTmp_4 = BitsTmp_4 Or BSET(08)
            Else
                'false
                BitsTmp_4 = BitsTmp_4 And BCLR(08)
            End If

            If ChckBx_Cnfg_Srvc3_Rst.Checked Then
                'true
                BitsTmp_4 = BitsTmp_4 Or BSET(09)
            Else
                'false
                BitsTmp_4 = BitsTmp_4 And BCLR(09)
            End If

            ' The engine word is stored before bit 12 of BitsTmp_1 is handled, and BitsTmp_4 is
            ' not used again afterwards.
            CnfgEngPrm.BitParam(0) = BitsTmp_4
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            If ChckBx_Eng_Srv_Opt_MntDone.Checked Then
                'true
                BitsTmp_1 = BitsTmp_1 Or BSET(12)
            Else
                'false
                BitsTmp_1 = BitsTmp_1 And BCLR(12)
            End If
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' BIT REG
            'VC
            CnfgPrgPrm.BitParam(3) = BitsTmp_1

        Catch ex As Exception
            ' The error is shown. Registers assigned before the failure keep their new values.
            MsgBox("GetPageEngineConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub


#End Region '**** Load Engine Page Parameters


#End Region '**** Load Page Parameters

#End Region


End Class
End Namespace
