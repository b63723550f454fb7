' Fills the engine configuration page from three register sets the form already holds: CnfgEngPrm,
' CnfgPrgPrm and CnfgElcPrm, each with SRegParam values and BitParam flag words. Numeric controls
' get register values, some divided by 10 or 2, and some shifted by 1000 before dividing by 10.
' Check boxes get single bits tested with ChckBitOnValue, and combo boxes get indexes. The
' multi-load registers go into GensetMultiLoadParameters first, and only then does
' LoadValuesToGUI_GensetMultiLoadParameters draw them. Any exception stops the fill and is
' reported in a message box.
Option Strict On

Imports System.Threading

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits Form

    ''' <summary>
    ''' Only reads the register arrays into controls and never writes back to them, so the arrays
    ''' must be loaded before this runs.
    ''' </summary>
    Private Sub SetPageEngConfig()

        ' One Try covers the whole page. An exception at any step leaves the controls already set
        ' with their new values and every later control unchanged.
        Try
            'Program Bit Param
            Dim ProgBitParam4 As UInt16 = CnfgPrgPrm.BitParam(3)

            'Engine s-regs
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Rpm1, CDec(CnfgEngPrm.SRegParam(0)))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Rpm2, CDec(CnfgEngPrm.SRegParam(1)))

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_HtTemp, CDec(CnfgEngPrm.SRegParam(13))) 'set Heat temperature
            ' Engine register 22 holds the start attempts, while program register 22, read further
            ' down, holds the pole count. The two arrays share index numbers but not meanings.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_StrtNum, CnfgEngPrm.SRegParam(22)) 'set Start Attemps

            ' The register picked by HarmChnIxMax chooses the heat method: zero checks the timer
            ' button and any other value checks the temperature button.
            If CnfgEngPrm.SRegParam(HarmChnIxMax) = 0 Then Me.RdBtn_Cnfg_HtMth_Tmr.Checked = True Else Me.RdBtn_Cnfg_HtMth_Tmp.Checked = True  'set Start Mehtod
            ' Electrical register 26 also fills NumUpDwn_Cnfg_VFlTmr_Bat in the battery block, so
            ' two controls show the same stored value.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_BatVltFail_Tmr, CDec(CnfgElcPrm.SRegParam(26)))
            ' Engine register 6 appears again on NumUpDwn_Cnfg_FlTmr_Rpm under engine protection.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_RpmFail_Tmr, CDec(CnfgEngPrm.SRegParam(6))) 'set Set RPM Fail delay timer
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_FlWait_Tmr, CDec(CnfgEngPrm.SRegParam(14))) 'set Fuel Wait time value
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Prht_Tmr, CDec(CnfgEngPrm.SRegParam(15))) 'set Fuel Prehaet Time

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Crnk_Tmr, CnfgEngPrm.SRegParam(16)) 'Set Crank time'
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_WtSqCrnk_Tmr, CnfgEngPrm.SRegParam(17)) 'Set Wait Between Crank s
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_EngHt_Tmr, CDec(CnfgEngPrm.SRegParam(18))) 'Set Engine Heat time'
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_ColDwn_Tmr, CDec(CnfgEngPrm.SRegParam(20))) 'Set Cool Down time'
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_StpSlnd_Tmr, CDec(CnfgEngPrm.SRegParam(21))) 'Set Stop Solenoid
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Chk_Tmr, CDec(CnfgEngPrm.SRegParam(23))) 'Set Chk Timer
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_IdlSpd_Tmr, CDec(CnfgEngPrm.SRegParam(24))) 'Set Idle Speed
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_IdlSpdStop_Tmr, CDec(CnfgEngPrm.SRegParam(84))) 'Set Idle Speed Stop
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_IdlHldOf_Tmr, CDec(CnfgEngPrm.SRegParam(25))) 'Set Idle Hold Off
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg__GsSlnd_Tmr, CDec(CnfgEngPrm.SRegParam(26))) 'Set Gas Solenoid 
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_ColFnOvrRn_Tmr, CDec(CnfgEngPrm.SRegParam(44))) 'Set Fan Over Run
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_StrtReqTmOut_Tmr, CDec(CnfgEngPrm.SRegParam(85)))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_MsgDly_J1939, CDec(CnfgEngPrm.SRegParam(86)))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_SpeedAbs_J1939, CDec(CnfgEngPrm.SRegParam(87)))
            ' Stored in tenths, so a register value of 35 displays as 3.5.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Crnk_OilPumpStpPres, CDec(CnfgEngPrm.SRegParam(88)) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_SPNMask_J1939, CDec(CnfgEngPrm.SRegParam(89)))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_FMIMask_J1939, CDec(CnfgEngPrm.SRegParam(90)))

            'Engine Protection
            Dim TempDisplay As Decimal = 0
            ' The limits are kept as an offset around 1000 in tenths. A stored 1125 gives (1125 -
            ' 1000) / 10 = 12.5, and a stored 1000 displays as zero.
            TempDisplay = CDec(CnfgEngPrm.SRegParam(3) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_ShtDwnLLim_Rpm, CDec(TempDisplay))
            TempDisplay = CDec(CnfgEngPrm.SRegParam(2) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_WrnLLim_Rpm, CDec(TempDisplay))
            TempDisplay = CDec(CnfgEngPrm.SRegParam(4) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_WrnHLim_Rpm, CDec(TempDisplay))
            TempDisplay = CDec(CnfgEngPrm.SRegParam(5) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_ShtDwnHLim_Rpm, CDec(TempDisplay))


            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_FlTmr_Rpm, CDec(CnfgEngPrm.SRegParam(6)))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm, CDec(CnfgEngPrm.SRegParam(7)) / 10)

            ' Bit 10 of program flag word 0 drives the frequency option for the RPM sensor.
            Dim RpmSns As UInt16 = CnfgPrgPrm.BitParam(0) 'set value rotation sense and pump
            Me.ChckBx_RpmSns_FFreq.Checked = ChckBitOnValue(RpmSns, 10)

            ' The pole count is stored one above the combo index. A stored 4 selects index 3, and
            ' a stored 0 or 1 falls to index 0.
            If (CnfgPrgPrm.SRegParam(22) - 1) > 0 Then
                Me.SetCmbBxIndex(Me.CmbBx_PolNum_Rpm, CUShort(CnfgPrgPrm.SRegParam(22) - 1))
            Else
                'default to value 1
                Me.SetCmbBxIndex(Me.CmbBx_PolNum_Rpm, CUShort(0))
            End If

            'set mpu signl lost selection
            Dim MpuSignl As UInt16 = CnfgEngPrm.BitParam(0) 'set value
            ' Engine flag word 0 is read again below as ProgBitParam8. Here bit 5 gives the
            ' lost-signal check.
            Me.ChckBx_LosSgnl_Chck.Checked = ChckBitOnValue(MpuSignl, 5)
            ' The alarm level register is used directly as the combo index, with no offset.
            Me.SetCmbBxIndex(Me.CmbBx_LosSgnl_AlrmLvl, CnfgEngPrm.SRegParam(8))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_LosSgnlDly_Mpu, CDec(CnfgEngPrm.SRegParam(9)))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_CrnkThtCnt_Mpu, CDec(CnfgPrgPrm.SRegParam(23)))


            'Battery
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_ShtDwnLVLim_Bat, CDec(CnfgElcPrm.SRegParam(23)) / 10)
            ' Battery voltages are in tenths of a volt, so 245 shows as 24.5. Registers 23, 22, 24
            ' and 25 hold shutdown low, warning low, warning high and shutdown high.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_WrnLVLim_Bat, CDec(CnfgElcPrm.SRegParam(22)) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_WrnHVLim_Bat, CDec(CnfgElcPrm.SRegParam(24)) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_ShtDwnHVLim_Bat, CDec(CnfgElcPrm.SRegParam(25)) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_VFlTmr_Bat, CDec(CnfgElcPrm.SRegParam(26)))

            'Charge Alternator Imput Voltage detection
            Dim ProgBitParam8 As UInt16 = CnfgEngPrm.BitParam(0)
            ' ProgBitParam8 comes from the engine flag word, not the program one. Its bits 0 to 4
            ' and 7 to 11 feed the check boxes and alarm levels below.
            Me.ChckBx_Cnfg_ChrgVlt_Inp.Checked = ChckBitOnValue(ProgBitParam8, 1)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_VFlShtDwn_Chrg, CDec(CnfgEngPrm.SRegParam(11)) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_VFlWrn_Chrg, CDec(CnfgEngPrm.SRegParam(10)) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_VFlDly_Chrg, CDec(CnfgEngPrm.SRegParam(12)))

            'Detection based GenFre
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Vlt_CrnkCt, CDec(CnfgEngPrm.SRegParam(27)))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Frq_CrnkCt, CDec(CnfgEngPrm.SRegParam(28)))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Rpm_CrnkCt, CDec(CnfgEngPrm.SRegParam(29))) 'Set RPM Value
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_ChrgVlt_CrnkCt, CDec(CnfgEngPrm.SRegParam(30)) / 10) 'Set Charger Volatage
            ' Registers 16 and 17 reload the crank and rest times onto the crank-cut controls,
            ' matching the timers set near the top.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Tmr_Crnk, CnfgEngPrm.SRegParam(16))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_RestTmr_Crnk, CnfgEngPrm.SRegParam(17))
            Me.ChckBx_CrnkCtWOilPrs.Checked = ChckBitOnValue(ProgBitParam8, 0)

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_DlyOilPrs_CrnkC, CDec(CnfgEngPrm.SRegParam(31)))

            ' The pump limits come from program registers 25 and 26 and are shown unscaled.
            Dim PumpLowLimit As UInt16 = CnfgPrgPrm.SRegParam(25)
            Dim PumpHighLimit As UInt16 = CnfgPrgPrm.SRegParam(26)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_LLim_Pmp, CDec(PumpLowLimit))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_HLim_Pmp, CDec(PumpHighLimit))

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Vlm_Tnk, CDec(CnfgEngPrm.SRegParam(32)))
            ' Hourly consumption is in tenths, so 125 shows as 12.5.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Hrly_Cnsmp, CDec(CnfgEngPrm.SRegParam(33)) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_FlWait_Tmr, CDec(CnfgEngPrm.SRegParam(14)))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_TOn_Colr, CDec(CnfgEngPrm.SRegParam(36)))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_TOf_Colr, CDec(CnfgEngPrm.SRegParam(37)))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_TOn_Htr, CDec(CnfgEngPrm.SRegParam(40)))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_TOf_Htr, CDec(CnfgEngPrm.SRegParam(41)))
            ' Register 44 also fills NumUpDwn_Cnfg_ColFnOvrRn_Tmr in the timer block.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_OvrRnTmr_Fan, CDec(CnfgEngPrm.SRegParam(44)))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_FnTOn_Cnpy, CDec(CnfgEngPrm.SRegParam(46)))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_FnTOf_Cnpy, CDec(CnfgEngPrm.SRegParam(47)))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_FnTOn_Amb, CDec(CnfgEngPrm.SRegParam(50)))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_FnTOf_Amb, CDec(CnfgEngPrm.SRegParam(51)))

            'Service
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_HrTSrvc1, CDec(CnfgEngPrm.SRegParam(54)))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_MtTSrvc1, CDec(CnfgEngPrm.SRegParam(55)))

            ' Each service uses three registers: hour, minute and alarm level. Its reset flag is
            ' bit 7, 8 or 9 of the engine flag word for services 1 to 3.
            Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Srvc1_AlrmL, CnfgEngPrm.SRegParam(56))
            Me.ChckBx_Cnfg_Srvc1_Rst.Checked = ChckBitOnValue(ProgBitParam8, 7)

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_HrTSrvc2, CDec(CnfgEngPrm.SRegParam(57)))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_MtTSrvc2, CDec(CnfgEngPrm.SRegParam(58)))

            Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Srvc2_AlrmL, CnfgEngPrm.SRegParam(59))
            Me.ChckBx_Cnfg_Srvc2_Rst.Checked = ChckBitOnValue(ProgBitParam8, 8)

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_HrTSrvc3, CDec(CnfgEngPrm.SRegParam(60)))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_MtTSrvc3, CDec(CnfgEngPrm.SRegParam(61)))

            Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Srvc3_AlrmL, CnfgEngPrm.SRegParam(62))
            Me.ChckBx_Cnfg_Srvc3_Rst.Checked = ChckBitOnValue(ProgBitParam8, 9)

            ' This flag comes from bit 12 of program flag word 3, which was read into
            ' ProgBitParam4 at the start.
            Me.ChckBx_Eng_Srv_Opt_MntDone.Checked = ChckBitOnValue(ProgBitParam4, 12)

            'J1939
            Me.ChckBx_CanEnb_J1939.Checked = ChckBitOnValue(ProgBitParam8, 2) 'enable J1939
            Me.ChckBx_CanDisECMSpeed.Checked = ChckBitOnValue(ProgBitParam8, 10)
            Me.ChckBx_SpeedTggl_J1939.Checked = ChckBitOnValue(ProgBitParam8, 11)

            Me.SetCmbBxIndex(Me.CmbBx_EngBrnd_J1939, CnfgEngPrm.SRegParam(63))
            Me.SetCmbBxIndex(Me.CmbBx_EcuTyp_J1939, CnfgEngPrm.SRegParam(64))

            ' Speed adjust uses the same offset of 1000 in tenths as the protection limits, so a
            ' stored 980 shows as -2.0.
            TempDisplay = CDec(CnfgEngPrm.SRegParam(65) - 1000) / 10
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_SpdAdj_J1939, CDec(TempDisplay))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_HAirWrn_J1939, CDec(CnfgEngPrm.SRegParam(66)))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_HAirShd_J1939, CDec(CnfgEngPrm.SRegParam(67)))

            ' These two alarm levels are stored as single flag bits, not registers. A set bit
            ' selects index 1 and a clear bit selects index 0, written straight to SelectedIndex.
            If ChckBitOnValue(ProgBitParam8, 3) = True Then
                Me.CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1
            Else
                Me.CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            End If

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_LColWrn_J1939, CDec(CnfgEngPrm.SRegParam(68)) / 10)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_LColShd_J1939, CDec(CnfgEngPrm.SRegParam(69)) / 10)

            If ChckBitOnValue(ProgBitParam8, 4) = True Then
                Me.CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1
            Else
                Me.CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0
            End If

            'BS2400 New Parameters
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Eng_BatChrgVlt, CDec(CnfgEngPrm.SRegParam(70)) / 10)
            ' The charge timer is stored in half units, so a register value of 9 shows as 4.5.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Eng_BatChrgTmr, CDec(CnfgEngPrm.SRegParam(71)) / 2)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_FillOutTmr, CnfgEngPrm.SRegParam(72))

            'Gen set Multi Load configuration
            GensetMultiLoadParameters(0) = CnfgEngPrm.SRegParam(73)
            ' Registers 73 to 83 map in order onto slots 0 to 10 of GensetMultiLoadParameters.
            GensetMultiLoadParameters(1) = CnfgEngPrm.SRegParam(74)
            GensetMultiLoadParameters(2) = CnfgEngPrm.SRegParam(75)
            GensetMultiLoadParameters(3) = CnfgEngPrm.SRegParam(76)
            GensetMultiLoadParameters(4) = CnfgEngPrm.SRegParam(77)
            GensetMultiLoadParameters(5) = CnfgEngPrm.SRegParam(78)
            GensetMultiLoadParameters(6) = CnfgEngPrm.SRegParam(79)
            GensetMultiLoadParameters(7) = CnfgEngPrm.SRegParam(80)
            GensetMultiLoadParameters(8) = CnfgEngPrm.SRegParam(81)
            GensetMultiLoadParameters(9) = CnfgEngPrm.SRegParam(82)
            GensetMultiLoadParameters(10) = CnfgEngPrm.SRegParam(83)
            ' Must come after the eleven copies above, because it draws the controls from
            ' GensetMultiLoadParameters rather than from the registers.
            LoadValuesToGUI_GensetMultiLoadParameters()


        Catch ex As Exception
            ' The full exception text is shown and nothing is rethrown, so the caller carries on
            ' with a partly filled page.
            MessageBox.Show("SetPageEngConfig() ---> : " + ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try

    End Sub

End Class
End Namespace
