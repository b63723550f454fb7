' Fills the engine configuration page of the main form from three in-memory parameter sets:
' CnfgEngPrm, CnfgElcPrm and CnfgPrgPrm. Each set is read through an SRegParam register array and
' a BitParam bit-word array. SetPageEngConfig walks the registers in a fixed order and converts
' each raw value for display: unchanged, divided by 10 or 2, or offset by 1000 and divided by 10.
' It then hands the value to SetNumUpDwnValue, SetCmbBxIndex or a check box through
' ChckBitOnValue. Some registers feed two controls on the page. The last step copies eleven engine
' registers into the shared MBVariable.GensetMultiLoadParameters array and calls
' LoadValuesToGUI_GensetMultiLoadParameters.
Namespace D9001D

Partial Public Class MainFrm_D300
    Inherits Form

#Region "--- Methods -------------------------------------------------------------------------------"

#Region "-- SetPageEngConfig------------------------------------------------------------------------"
    ''' <summary>
    ''' Only reads the parameter sets and writes them to controls; nothing is written back to the
    ''' parameter objects. The steps run in one pass, so the first exception stops every step after
    ''' it. Controls that were already set keep their new values, and the rest keep whatever they
    ''' showed before.
    ''' </summary>
    Private Sub SetPageEngConfig()
        Try
            ' Holds program bit word 3, which is read only once, for the maintenance-log check box
            ' near the end.
            Dim bitParam1 As UInt16
            ' Reused for two different words. First it holds program bit word 0, read only for the
            ' sensor frequency check box. From the engine section onward it holds engine bit word
            ' 0, and every later ChckBitOnValue(uint16_tmp, n) tests a bit of that engine word.
            Dim uint16_tmp As UInt16
            ' Scratch value for registers stored with an offset of 1000 in tenths, decoded as (raw
            ' - 1000) / 10.
            Dim decimal_tmp As Decimal

            '-- * Config Bit gemäss DigiRegDB.xml
            bitParam1 = CnfgPrgPrm.BitParam(3)
            '-- ----------------------------------------------------------------------------
            ' Speed settings
            '-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm1, CDec(CnfgEngPrm.SRegParam(0)))                                 ' Underspeed warning
            '-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm2, CDec(CnfgEngPrm.SRegParam(1)))                                 ' Underspeed shutdown
            '-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_HtTemp, CDec(CnfgEngPrm.SRegParam(13)))                              ' Engine heater start temp
            '-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtNum, CnfgEngPrm.SRegParam(22))                                   ' Number of starting attempts
            '-- ----------------------------------------------------------------------------
            'Temp = 1   Timer = 0
            '-- ----------------------------------------------------------------------------
            If CnfgEngPrm.SRegParam(19) = 0 Then                                                                ' Startup heating method
                ' A stored 0 in engine register 19 selects the timer method.
                RdBtn_Cnfg_HtMth_Tmr.Checked = True
            Else
                ' Any nonzero value in register 19 selects the temperature method, not just 1.
                RdBtn_Cnfg_HtMth_Tmp.Checked = True
            End If
            ''-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_BatVltFail_Tmr, CDec(CnfgElcPrm.SRegParam(26)))                      ' Engine replace battery
            '-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_RpmFail_Tmr, CDec(CnfgEngPrm.SRegParam(6)))                          ' Underspeed delay
            '-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CDec(CnfgEngPrm.SRegParam(14)))                          ' Fuel True relay time
            '-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_Prht_Tmr, CDec(CnfgEngPrm.SRegParam(15)))                            ' Preheat time
            '-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_Tmr, CnfgEngPrm.SRegParam(16))                                  ' Crank time
            '-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_WtSqCrnk_Tmr, CnfgEngPrm.SRegParam(17))                              ' Rest time
            '-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_EngHt_Tmr, CDec(CnfgEngPrm.SRegParam(18)))                           ' Engine lifetime
            '-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_ColDwn_Tmr, CDec(CnfgEngPrm.SRegParam(20)))                          ' Cooldown time
            '-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_StpSlnd_Tmr, CDec(CnfgEngPrm.SRegParam(21)))                         ' Spindown time
            '-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_Chk_Tmr, CDec(CnfgEngPrm.SRegParam(23)))                             ' Ignore missing pos 1st pulse
            '-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpd_Tmr, CDec(CnfgEngPrm.SRegParam(24)))                          ' Speed increase time
            ' Register 84 sits between 24 and 25 here because the controls are grouped by topic,
            ' not by register number.
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpdStop_Tmr, CDec(CnfgEngPrm.SRegParam(84)))                      ' Speed increase time till stop
            '-- ----------------------------------------------------------------------------    
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlHldOf_Tmr, CDec(CnfgEngPrm.SRegParam(25)))                        ' Disable idle speed after start
            '-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg__GsSlnd_Tmr, CDec(CnfgEngPrm.SRegParam(26)))    'TimeOut fuel off overrun
            ' Engine register 44 also fills NumUpDwn_Cnfg_OvrRnTmr_Fan further down, so both
            ' controls show the same stored value.
            SetNumUpDwnValue(NumUpDwn_Cnfg_ColFnOvrRn_Tmr, CDec(CnfgEngPrm.SRegParam(44)))                      ' Time on after shutdown and starting
            '-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtReqTmOut_Tmr, CDec(CnfgEngPrm.SRegParam(85)))
            '-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_MsgDly_J1939, CDec(CnfgEngPrm.SRegParam(86)))                        ' J1939
            ' Registers 86 and 87 are shown unscaled, so a stored 250 displays as 250.
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpeedAbs_J1939, CDec(CnfgEngPrm.SRegParam(87)))
            ' Stored in tenths: a raw 35 displays as 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_OilPumpStpPres, CnfgEngPrm.SRegParam(88) / 10D)                 ' Pressure to stop crank
            ' SPN / FMI masks--------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_SPNMask_J1939, CDec(CnfgEngPrm.SRegParam(89)))
            ' The SPN and FMI masks in registers 89 and 90 are passed through as whole numbers
            ' with no bit decoding.
            SetNumUpDwnValue(NumUpDwn_Cnfg_FMIMask_J1939, CDec(CnfgEngPrm.SRegParam(90)))
            '-- ----------------------------------------------------------------------------

            '****************************************************************************************
            '***                                                                                  ***
            '***    8bit Parameter --> 16Bit Parameter                                            ***
            '***                                                                                  ***
            '****************************************************************************************

            ' Speed settings
            ' Underspeed shutdown
            decimal_tmp = 0D
            ' Offset encoding lets the register hold negative settings. A raw 1050 gives (1050 -
            ' 1000) / 10 = 5.0, and a raw 950 gives -5.0. The same rule is applied to registers 2,
            ' 4 and 5 below.
            decimal_tmp = (CnfgEngPrm.SRegParam(3) - 1000D) / 10D
            ' Register 3 is the shutdown lower limit and register 2 the warning lower limit, so
            ' the limits are not read in register order.
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLLim_Rpm, decimal_tmp)
            ' Underspeed warning
            decimal_tmp = (CnfgEngPrm.SRegParam(2) - 1000D) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLLim_Rpm, decimal_tmp)
            ' Overspeed warning
            decimal_tmp = (CnfgEngPrm.SRegParam(4) - 1000D) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHLim_Rpm, decimal_tmp)
            ' Overspeed shutdown
            decimal_tmp = (CnfgEngPrm.SRegParam(5) - 1000D) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHLim_Rpm, decimal_tmp)

            'set Underspeed delay
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlTmr_Rpm, CDec(CnfgEngPrm.SRegParam(6)))                            ' Underspeed delay
            ' Stored in tenths: a raw 25 displays as 2.5. Register 6, used just above, also fills
            ' NumUpDwn_Cnfg_RpmFail_Tmr earlier in the method.
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm, CnfgEngPrm.SRegParam(7) / 10D)                     ' Oversped shutdown override

            ' ----------------------------------------------------------------------------------------
            uint16_tmp = CnfgPrgPrm.BitParam(0)
            ' Bit 10 here belongs to program bit word 0. The later bit-10 test for
            ' ChckBx_CanDisECMSpeed reads the engine bit word instead.
            ChckBx_RpmSns_FFreq.Checked = ChckBitOnValue(uint16_tmp, 10)
            '-- ----------------------------------------------------------------------------
            If CnfgPrgPrm.SRegParam(22) - 1 > 0 Then                                                            ' Number of poles Missing Speed sensor
                ' The combo index is the stored value minus one, so a stored 4 selects index 3. A
                ' stored 1, or any value that fails the test above, selects index 0.
                SetCmbBxIndex(CmbBx_PolNum_Rpm, CnfgPrgPrm.SRegParam(22) - 1US)
            Else : SetCmbBxIndex(CmbBx_PolNum_Rpm, 0US)
            End If
            '-- ----------------------------------------------------------------------------
            uint16_tmp = CnfgEngPrm.BitParam(0)
            ' From here on uint16_tmp is engine bit word 0, and bit 5 enables the
            ' missing-speed-sensor check.
            ChckBx_LosSgnl_Chck.Checked = ChckBitOnValue(uint16_tmp, 5)                                         ' Missing speed sensor enable
            '-- ----------------------------------------------------------------------------
            SetCmbBxIndex(CmbBx_LosSgnl_AlrmLvl, CnfgEngPrm.SRegParam(8))                                       ' Level
            '-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_LosSgnlDly_Mpu, CDec(CnfgEngPrm.SRegParam(9)))                       ' Missing sensor delay
            '-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_CrnkThtCnt_Mpu, CDec(CnfgPrgPrm.SRegParam(23)))                      ' Number of teeth
            '-- ----------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLVLim_Bat, CnfgElcPrm.SRegParam(23) / 10D)                     ' Undervoltage shutdown
            ' The battery limits in electrical registers 22 to 25 are stored in tenths: a raw 245
            ' displays as 24.5. Register 23 (shutdown) is read before register 22 (warning).
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLVLim_Bat, CnfgElcPrm.SRegParam(22) / 10D)                        ' Undervoltage warning
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHVLim_Bat, CnfgElcPrm.SRegParam(24) / 10D)                        ' Overvoltage warning
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHVLim_Bat, CnfgElcPrm.SRegParam(25) / 10D)                     ' Overvoltage shutdown
            ' Same register and same unscaled value as NumUpDwn_Cnfg_BatVltFail_Tmr at the top of
            ' the method.
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlTmr_Bat, CDec(CnfgElcPrm.SRegParam(26)))                          ' Time out undervoltate shutdown
            ' Bit 1 of the engine bit word, not of the program word read earlier.
            ChckBx_Cnfg_ChrgVlt_Inp.Checked = ChckBitOnValue(uint16_tmp, 1)                                     ' Use ECU Charge voltage input
            '-- ########################----------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlShtDwn_Chrg, CnfgEngPrm.SRegParam(11) / 10D)                      ' Missing charge voltage shutdown
            ' Registers 10 and 11 are stored in tenths. Register 11 (shutdown) is read before
            ' register 10 (warning).
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlWrn_Chrg, CnfgEngPrm.SRegParam(10) / 10D)                         ' Missing charge voltage warning
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlDly_Chrg, CDec(CnfgEngPrm.SRegParam(12)))                         ' Missing charge voltage delay
            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlt_CrnkCt, CDec(CnfgEngPrm.SRegParam(27)))                          ' Engine running detection with voltage
            SetNumUpDwnValue(NumUpDwn_Cnfg_Frq_CrnkCt, CDec(CnfgEngPrm.SRegParam(28)))                          ' Engine running detection with frequency
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm_CrnkCt, CDec(CnfgEngPrm.SRegParam(29)))                          ' Engine running detection with speed
            ' Only the dynamo threshold in register 30 is scaled by 10. The voltage, frequency and
            ' speed thresholds in registers 27 to 29 are shown unscaled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_ChrgVlt_CrnkCt, CnfgEngPrm.SRegParam(30) / 10D)                      ' Engine running detection with dynamo
            ' Registers 16 and 17 also fill NumUpDwn_Cnfg_Crnk_Tmr and NumUpDwn_Cnfg_WtSqCrnk_Tmr
            ' at the top, so crank and rest time appear twice on the page with identical values.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Tmr_Crnk, CnfgEngPrm.SRegParam(16))                                  ' Crank time
            SetNumUpDwnValue(NumUpDwn_Cnfg_RestTmr_Crnk, CnfgEngPrm.SRegParam(17))                              ' Rest time
            ' Bit 0 of the engine bit word.
            ChckBx_CrnkCtWOilPrs.Checked = ChckBitOnValue(uint16_tmp, 0)                                        ' Engine stop via oil pressure switch
            SetNumUpDwnValue(NumUpDwn_Cnfg_DlyOilPrs_CrnkC, CDec(CnfgEngPrm.SRegParam(31)))                     ' Oil pressure switch delay
            ' -- ########################----------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_LLim_Pmp, CDec(CnfgPrgPrm.SRegParam(25)))                            ' PMP Lower Limit
            ' The pump limits come from program registers 25 and 26, while the tank values beside
            ' them come from the engine set.
            SetNumUpDwnValue(NumUpDwn_Cnfg_HLim_Pmp, CDec(CnfgPrgPrm.SRegParam(26)))                            ' PMP Upper Limit
            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlm_Tnk, CDec(CnfgEngPrm.SRegParam(32)))                             ' Fuel tank volume
            ' Hourly consumption is stored in tenths: a raw 125 displays as 12.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Hrly_Cnsmp, CnfgEngPrm.SRegParam(33) / 10D)                          ' FC Fuel tank hourly consumption
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CDec(CnfgEngPrm.SRegParam(14)))
            ' Auxilliary Output TimeOn / TimeOff
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Colr, CDec(CnfgEngPrm.SRegParam(36)))                            ' Coolant Heater timeOn
            ' The on/off timers are read in register pairs (36/37, 40/41, 46/47, 50/51), all
            ' unscaled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Colr, CDec(CnfgEngPrm.SRegParam(37)))                            ' Coolant Heater timeOff
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Htr, CDec(CnfgEngPrm.SRegParam(40)))                             ' Heater timeOn
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Htr, CDec(CnfgEngPrm.SRegParam(41)))                             ' Heater timeOff
            ' Same register 44 as NumUpDwn_Cnfg_ColFnOvrRn_Tmr above.
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrRnTmr_Fan, CDec(CnfgEngPrm.SRegParam(44)))                        ' Fan run time after shutdown
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Cnpy, CDec(CnfgEngPrm.SRegParam(46)))                          ' Canopy fan time-on
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Cnpy, CDec(CnfgEngPrm.SRegParam(47)))                          ' Canopy fan time-off
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Amb, CDec(CnfgEngPrm.SRegParam(50)))                           ' Ambient heater time-on
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Amb, CDec(CnfgEngPrm.SRegParam(51)))                           ' Ambient heater time-off
            'Servicevariable 1
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc1, CDec(CnfgEngPrm.SRegParam(54)))                            ' Engine - S1 Hours
            ' Each service block uses three consecutive engine registers: hours, months, then
            ' alarm level as a combo index. Service 1 uses 54 to 56, service 2 uses 57 to 59, and
            ' service 3 uses 60 to 62.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc1, CDec(CnfgEngPrm.SRegParam(55)))                            ' Engine - S1 Months
            SetCmbBxIndex(CmbBx_Cnfg_Srvc1_AlrmL, CnfgEngPrm.SRegParam(56))
            ' The reset flags for services 1, 2 and 3 are bits 7, 8 and 9 of the engine bit word.
            ChckBx_Cnfg_Srvc1_Rst.Checked = ChckBitOnValue(uint16_tmp, 7)                                       ' S1 Reset  
            'Servicevariable 2
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc2, CDec(CnfgEngPrm.SRegParam(57)))                            ' Engine - S2 Hours
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc2, CDec(CnfgEngPrm.SRegParam(58)))                            ' Engine - S2 Months
            ' The stored value is used directly as the combo index, with no minus-one step as for
            ' the pole count.
            SetCmbBxIndex(CmbBx_Cnfg_Srvc2_AlrmL, CnfgEngPrm.SRegParam(59))
            ChckBx_Cnfg_Srvc2_Rst.Checked = ChckBitOnValue(uint16_tmp, 8)                                       ' S2 Reset  
            'Servicevariable 3
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc3, CDec(CnfgEngPrm.SRegParam(60)))                            ' Engine - S3 Hours
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc3, CDec(CnfgEngPrm.SRegParam(61)))                            ' Engine - S3 Months
            SetCmbBxIndex(CmbBx_Cnfg_Srvc3_AlrmL, CnfgEngPrm.SRegParam(62))
            ' Bit 9 of the engine bit word is the service 3 reset flag.
            ChckBx_Cnfg_Srvc3_Rst.Checked = ChckBitOnValue(uint16_tmp, 9)                                       ' S3 Reset  
            '-- ----------------------------------------------------------------------------------------
            ChckBx_Eng_Srv_Opt_MntDone.Checked = ChckBitOnValue(bitParam1, 12)                                  ' Enable maintenance log
            '-----------------------------------------------------------------------------------------------------------------
            ChckBx_CanEnb_J1939.Checked = ChckBitOnValue(uint16_tmp, 2)                                         ' Enable J1939
            ' Engine bit word bits 2, 10 and 11 drive the three J1939 check boxes.
            ChckBx_CanDisECMSpeed.Checked = ChckBitOnValue(uint16_tmp, 10)                                      ' Disable ECM speed
            ChckBx_SpeedTggl_J1939.Checked = ChckBitOnValue(uint16_tmp, 11)                                     ' Toggle speed
            ' The brand and ECU type in registers 63 and 64 are used directly as combo indexes.
            SetCmbBxIndex(CmbBx_EngBrnd_J1939, CnfgEngPrm.SRegParam(63))                                        ' Brand
            SetCmbBxIndex(CmbBx_EcuTyp_J1939, CnfgEngPrm.SRegParam(64))                                         ' ECU type
            ' Decoded with the same offset rule as the speed limits: a raw 980 gives (980 - 1000)
            ' / 10 = -2.0.
            decimal_tmp = (CnfgEngPrm.SRegParam(65) - 1000D) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpdAdj_J1939, decimal_tmp)                                           ' Speed adjust
            '-- ----------------------------------------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirWrn_J1939, CDec(CnfgEngPrm.SRegParam(66)))                       ' Air intake temp warning before shutdown
            ' Registers 66 and 67 are shown unscaled, unlike the coolant values in registers 68
            ' and 69 below.
            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirShd_J1939, CDec(CnfgEngPrm.SRegParam(67)))                       ' Air intake temp shutdown           
            If ChckBitOnValue(uint16_tmp, 3) Then                                                               '  ------------ Level Ignore / Shutdown
                ' The alarm level is a single bit with two outcomes, so the index is set directly
                ' instead of through SetCmbBxIndex: bit 3 set gives index 1, clear gives index 0.
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1                                                   '             Shutdown
            Else : CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0                                                '             Ignore
            End If
            ' Registers 68 and 69 are stored in tenths: a raw 45 displays as 4.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LColWrn_J1939, CnfgEngPrm.SRegParam(68) / 10D)                       ' Coolant conductivity warning before shutdown
            SetNumUpDwnValue(NumUpDwn_Cnfg_LColShd_J1939, CnfgEngPrm.SRegParam(69) / 10D)                       ' Coolant conductivity shutdown
            If ChckBitOnValue(uint16_tmp, 4) Then                                                               '  ------------ Level Ignore / Shutdown
                ' Bit 4 of the engine bit word chooses index 1 when set and index 0 when clear, in
                ' the same way as bit 3 above.
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1                                                   '             Shutdown
            Else : CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0                                                '             Ignore
            End If
            '-- ----------------------------------------------------------------------------------------
            ' -- ########################----------------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgVlt, CnfgEngPrm.SRegParam(70) / 10D)                      ' Charge voltage
            ' Stored in halves rather than tenths: a raw 7 displays as 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgTmr, CnfgEngPrm.SRegParam(71) / 2D)                       ' Charge Alternator delay
            ' Register 72 is passed unscaled and without CDec.
            SetNumUpDwnValue(NumUpDwn_Cnfg_FillOutTmr, CnfgEngPrm.SRegParam(72))                                ' Timeout fill out
            '-- ########################------------------------------------------------------------------- ''Array for GenerartorMultiLoad Parameters
            '    - Array für Multiload Parameter 

            '###############################################################################################################################################################################################################################################################
            '###############################################################################################################################################################################################################################################################
            '###############################################################################################################################################################################################################################################################
            '   Create globale Array for COM
            MBVariable.GensetMultiLoadParameters(0) = CnfgEngPrm.SRegParam(73)
            ' Engine registers 73 to 83 are copied in order into indices 0 to 10 of the shared
            ' array. Entry n therefore always holds register 73 + n.
            MBVariable.GensetMultiLoadParameters(1) = CnfgEngPrm.SRegParam(74)
            ' Entry 2 takes register 75.
            MBVariable.GensetMultiLoadParameters(2) = CnfgEngPrm.SRegParam(75)
            ' Entry 3 takes register 76.
            MBVariable.GensetMultiLoadParameters(3) = CnfgEngPrm.SRegParam(76)
            ' Entry 4 takes register 77.
            MBVariable.GensetMultiLoadParameters(4) = CnfgEngPrm.SRegParam(77)
            ' Entry 5 takes register 78.
            MBVariable.GensetMultiLoadParameters(5) = CnfgEngPrm.SRegParam(78)
            ' Entry 6 takes register 79.
            MBVariable.GensetMultiLoadParameters(6) = CnfgEngPrm.SRegParam(79)
            ' Entry 7 takes register 80.
            MBVariable.GensetMultiLoadParameters(7) = CnfgEngPrm.SRegParam(80)
            ' Entry 8 takes register 81.
            MBVariable.GensetMultiLoadParameters(8) = CnfgEngPrm.SRegParam(81)
            ' Entry 9 takes register 82.
            MBVariable.GensetMultiLoadParameters(9) = CnfgEngPrm.SRegParam(82)
            ' This is the last of the eleven entries. All of them are written before
            ' LoadValuesToGUI_GensetMultiLoadParameters is called below.
            MBVariable.GensetMultiLoadParameters(10) = CnfgEngPrm.SRegParam(83)
            '   Show value on gui
            LoadValuesToGUI_GensetMultiLoadParameters()
            '###############################################################################################################################################################################################################################################################
            '###############################################################################################################################################################################################################################################################
            '###############################################################################################################################################################################################################################################################


        Catch ex As Exception
            ' Shows the full exception text, stack trace included, in a single OK dialog. The
            ' method then returns without rethrowing, so callers never see the failure.
            MessageBox.Show("SetPageEngConfig() ---> : " + ex.ToString(), "Rainbow Plus", MessageBoxButtons.OK)
        End Try

    End Sub


#End Region

#End Region

End Class

End Namespace
