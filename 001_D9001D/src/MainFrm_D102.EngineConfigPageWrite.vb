Imports System.Security.Permissions
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

#Region "Subs"

    ''' <summary>
    ''' Copies the three parameter sets CnfgEngPrm, CnfgElcPrm and CnfgPrgPrm into the engine
    ''' configuration controls. Everything runs in one Try block, so the first failing value stops
    ''' the fill. Controls set before it show the new values and later ones keep whatever they
    ''' showed before.
    ''' </summary>
    Private Sub SetPageEngConfig()

        '**********************************************************************************************************'
        'Sub Name				            :   SetPageEngConfig()                       	                '
        '															                                        '
        'Purpose				                :   Updates User Interface with the value of CnfgEngPrm,   		'
        '					                        CnfgElcPrm and CnfgPrgPrm					                '
        '															                                        '
        'Subs, Functions used			    :   Name				                    Type			        '
        '															                                        '
        '                                       	ChckBitOnValue				            Function		        '
        '                                       	SetNumUpDwnValue				        Sub			            '
        '                                       	SetCmbBxIndex				            Sub				        '
        '															                                        '
        '**********************************************************************************************************'

        Try

            ' Read once here and used only for the maintenance-done check box on the service tab.
            Dim prgBitParam3 As UInt16
            ' This variable holds two different words in turn. First it holds
            ' CnfgPrgPrm.BitParam(0) for the flywheel check, and then CnfgEngPrm.BitParam(0) for
            ' every later bit test. A bit read moved above the reassignment would read the program
            ' word instead of the engine word.
            Dim tempUint16 As UInt16

            '******************************************************************************************************************************************************************
            prgBitParam3 = CnfgPrgPrm.BitParam(3)


            '*********************************************************************************************************************
            'Config page
            'Set max Rpm value 1 
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm1, CUInt(CnfgEngPrm.SRegParam(0)))
            'Set max Rpm value 2
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm2, CUInt(CnfgEngPrm.SRegParam(1)))

            'Set max Htr Temp 
            SetNumUpDwnValue(NumUpDwn_Cnfg_HtTemp, CUInt(CnfgEngPrm.SRegParam(13)))
            'Set max crank attempts
            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtNum, CnfgEngPrm.SRegParam(22))

            'Set Htr config method 
            '0 - Timer
            '1 - Temp
            If CnfgEngPrm.SRegParam(19) = 0 Then
                ' A zero register selects the timer method, and any nonzero value selects the
                ' temperature method.
                RdBtn_Cnfg_HtMth_Tmr.Checked = True
            Else
                RdBtn_Cnfg_HtMth_Tmp.Checked = True
            End If
            '******************************************************************************************************************************************************************
            'Timers Page

            'Set max timer Sd
            SetNumUpDwnValue(NumUpDwn_Cnfg_BatVltFail_Tmr, CUInt(CnfgElcPrm.SRegParam(26)))

            'Set max timer Rpm
            SetNumUpDwnValue(NumUpDwn_Cnfg_RpmFail_Tmr, CUInt(CnfgEngPrm.SRegParam(6)))

            ' Set Fuel Wait Timer
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CUInt(CnfgEngPrm.SRegParam(14)))

            ' Set Prht Timer (Htr prht wait time)
            SetNumUpDwnValue(NumUpDwn_Cnfg_Prht_Tmr, CUInt(CnfgEngPrm.SRegParam(15)))

            ' Set the crank timer. This is the maximum amount of time that the crank relay is energized.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_Tmr, CnfgEngPrm.SRegParam(16))

            ' Set the inter crank delay, in seconds. This is the amount of delay between the end of one crank attempt and
            '  the next, in seconds.
            SetNumUpDwnValue(NumUpDwn_Cnfg_WtSqCrnk_Tmr, CnfgEngPrm.SRegParam(17))

            ' Set Eng warm up time
            SetNumUpDwnValue(NumUpDwn_Cnfg_EngHt_Tmr, CUInt(CnfgEngPrm.SRegParam(18)))

            ' Set engine Normal Cooldown Time
            SetNumUpDwnValue(NumUpDwn_Cnfg_ColDwn_Tmr, CUInt(CnfgEngPrm.SRegParam(20)))

            ' Set Stop Soleniod Timer
            SetNumUpDwnValue(NumUpDwn_Cnfg_StpSlnd_Tmr, CUInt(CnfgEngPrm.SRegParam(21)))

            ' Set Engine check time
            SetNumUpDwnValue(NumUpDwn_Cnfg_Chk_Tmr, CUInt(CnfgEngPrm.SRegParam(23)))

            ' Set Engine Idle time
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpd_Tmr, CUInt(CnfgEngPrm.SRegParam(24)))

            ' Set the min time from start to idle timer start time
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpdStop_Tmr, CUInt(CnfgEngPrm.SRegParam(84)))
            '******************************************************************************

            ' Set the min time from start to idle timer hold off
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlHldOf_Tmr, CUInt(CnfgEngPrm.SRegParam(25)))

            'Cnfg GS supervision Timer
            SetNumUpDwnValue(NumUpDwn_Cnfg__GsSlnd_Tmr, CUInt(CnfgEngPrm.SRegParam(26)))

            ' Set the minimum cold cooldown time
            SetNumUpDwnValue(NumUpDwn_Cnfg_ColFnOvrRn_Tmr, CUInt(CnfgEngPrm.SRegParam(44)))

            '****Serial Com Start***
            ' Set the GenSets start request time out time
            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtReqTmOut_Tmr, CUInt(CnfgEngPrm.SRegParam(85)))

            ' Set the GenSets Message delay, for J1939 datalogging 
            SetNumUpDwnValue(NumUpDwn_Cnfg_MsgDly_J1939, CUInt(CnfgEngPrm.SRegParam(86)))
            '****Serial Com End***

            ' Set the speed tolerance used when confirming during balancing 
            ' that the speed signals from the MCU and ECM match
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpeedAbs_J1939, CUInt(CnfgEngPrm.SRegParam(87)))

            ' The register holds tenths, so 25 shows 2.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_OilPumpStpPres, CDec(CnfgEngPrm.SRegParam(88)) / 10)

            ' The SPN and FMI masks are shown as plain unsigned register values, without scaling.
            SetNumUpDwnValue(NumUpDwn_Cnfg_SPNMask_J1939, CUInt(CnfgEngPrm.SRegParam(89)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FMIMask_J1939, CUInt(CnfgEngPrm.SRegParam(90)))
            '******************************************************************************************************************************************************************
            'RPM Page


            ' Set RPM Shut Down Limit Low 
            Dim tempDec As Decimal = 0
            ' RPM limits are stored with an offset of 1000 and in tenths. A register of 1050 shows
            ' 5.0 and 950 shows -5.0. The subtraction runs before the division, so 1000 maps to 0.
            ' The warning and shutdown limits below use the same rule.
            tempDec = CDec(CnfgEngPrm.SRegParam(3) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLLim_Rpm, tempDec)


            ' Set RPM Warning Limit Low    
            tempDec = CDec(CnfgEngPrm.SRegParam(2) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLLim_Rpm, tempDec)

            ' Set RPM Warning Limit High 
            tempDec = CDec(CnfgEngPrm.SRegParam(4) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHLim_Rpm, tempDec)


            ' Set RPM Shut Down Limit High 
            tempDec = CDec(CnfgEngPrm.SRegParam(5) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHLim_Rpm, tempDec)


            ' Set RPM fail timer
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlTmr_Rpm, CUInt(CnfgEngPrm.SRegParam(6)))

            'Overrun Shutdown SpeedByPass Limit
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm, CDec(CnfgEngPrm.SRegParam(7)) / 10)

            '*****************************************************************************************************************
            'FlyWheel Freq Sensing
            tempUint16 = CnfgPrgPrm.BitParam(0)
            'Set the Flywheel signal when reading from board
            ChckBx_RpmSns_FFreq.Checked = ChckBitOnValue(tempUint16, 10)


            '*********************************************************************************************************************
            'Dual Genset Size Start
            If CnfgPrgPrm.SRegParam(22) - 1 > 0 Then
                ' The combo box index is the register value minus one, so a register of 4 selects
                ' index 3. The guard sends 0 and 1 to the else branch, which keeps the index from
                ' going negative.
                SetCmbBxIndex(CmbBx_PolNum_Rpm, CUShort(CnfgPrgPrm.SRegParam(22) - 1))
            Else
                ' Registers of 0 and 1 both land on the first entry.
                SetCmbBxIndex(CmbBx_PolNum_Rpm, 0)
            End If
            'Dual Genset Size End


            '*************************************************************************************************************************
            tempUint16 = CnfgEngPrm.BitParam(0)

            ' Set loss of signal check
            ChckBx_LosSgnl_Chck.Checked = ChckBitOnValue(tempUint16, 5)
            ' Set loss of signal alarm level
            SetCmbBxIndex(CmbBx_LosSgnl_AlrmLvl, CnfgEngPrm.SRegParam(8))

            ' Set loss of signal delay
            SetNumUpDwnValue(NumUpDwn_Cnfg_LosSgnlDly_Mpu, CUInt(CnfgEngPrm.SRegParam(9)))
            '*****************************************************************************************************
            'MPU magnet setup
            ' Cnfg number of teeth in Mag Pick Up Unit FlyWheel 
            SetNumUpDwnValue(NumUpDwn_Cnfg_CrnkThtCnt_Mpu, CUInt(CnfgPrgPrm.SRegParam(23)))
            '*******************************************************************************************************************
            'Batt page
            '****************************

            'GS Config Page Starts

            ' Set Voltage Shut Down Limit Low 
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLVLim_Bat, CDec(CnfgElcPrm.SRegParam(23)) / 10)

            ' Set Voltage Warning Limit Low    
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLVLim_Bat, CDec(CnfgElcPrm.SRegParam(22)) / 10)

            ' Set Voltage Warning Limit High 
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHVLim_Bat, CDec(CnfgElcPrm.SRegParam(24)) / 10)

            ' Set Voltage Shut Down Limit High 
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHVLim_Bat, CDec(CnfgElcPrm.SRegParam(25)) / 10)

            ' Set battery voltage fail timer
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlTmr_Bat, CUInt(CnfgElcPrm.SRegParam(26)))
            'GS Config Page Ends


            '********************************************************************************************************************
            'Charger Voltage Sensing Start

            ChckBx_Cnfg_ChrgVlt_Inp.Checked = ChckBitOnValue(tempUint16, 1)

            'Charger Voltage Sensing End


            ' GS Engine Configuration Starts

            '***** Set Voltage Shut Down Limit High 
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlShtDwn_Chrg, CDec(CnfgEngPrm.SRegParam(11)) / 10)

            ' Set Voltage Warning Limit High 
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlWrn_Chrg, CDec(CnfgEngPrm.SRegParam(10)) / 10)

            ' Set charger voltage fail delay
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlDly_Chrg, CUInt(CnfgEngPrm.SRegParam(12)))


            '***************************************************************************
            'Monitoring Tab Starts

            'GS Parameters that require No of Eng Crank Attempt to Disable Starts

            '***** Set Voltage above which No of crank attempts is ignored.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlt_CrnkCt, CUInt(CnfgEngPrm.SRegParam(27)))

            ' Set Frequency above which number of crank attempts is ignored
            SetNumUpDwnValue(NumUpDwn_Cnfg_Frq_CrnkCt, CUInt(CnfgEngPrm.SRegParam(28)))

            'Set the Rpm above which the the number of crank attempts is ignored
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm_CrnkCt, CUInt(CnfgEngPrm.SRegParam(29)))

            'Set  the Voltage above   which the crank limit is bypassed
            SetNumUpDwnValue(NumUpDwn_Cnfg_ChrgVlt_CrnkCt, CDec(CnfgEngPrm.SRegParam(30)) / 10)

            ' Set the crank timer. This is the amount(in seconds) of 
            ' time that the crank relay is energized.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Tmr_Crnk, CnfgEngPrm.SRegParam(16))

            ' Set the inter crank delay, in seconds. This is the amount of delay between the end of one crank attempt and
            'the next, in seconds.
            SetNumUpDwnValue(NumUpDwn_Cnfg_RestTmr_Crnk, CnfgEngPrm.SRegParam(17))

            '*************************
            'GS Parameters that require No of Enginge Crank Attempts Disable Ends

            ' Set crank count without oil pressure
            ChckBx_CrnkCtWOilPrs.Checked = ChckBitOnValue(tempUint16, 0)

            ' Cnfg the delay after engine is running before oil pressure input detected at the controller
            SetNumUpDwnValue(NumUpDwn_Cnfg_DlyOilPrs_CrnkC, CUInt(CnfgEngPrm.SRegParam(31)))

            'Monitoring Tab Ends
            '***************************
            'Fuel Tab Starts

            ' Set Low tank level limit
            SetNumUpDwnValue(NumUpDwn_Cnfg_LLim_Pmp, CUInt(CnfgPrgPrm.SRegParam(25)))

            ' Set High tank level limit
            SetNumUpDwnValue(NumUpDwn_Cnfg_HLim_Pmp, CUInt(CnfgPrgPrm.SRegParam(26)))

            ' Set Tank Volume
            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlm_Tnk, CUInt(CnfgEngPrm.SRegParam(32)))

            ' Set Hourly Consumption
            SetNumUpDwnValue(NumUpDwn_Cnfg_Hrly_Cnsmp, CDec(CnfgEngPrm.SRegParam(33)) / 10)

            'Fuel Tab Ends
            '**************************
            'TanCoolFan Starts

            ' Set Fuel Wait Tmr
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CUInt(CnfgEngPrm.SRegParam(14)))

            ' Set cooling fan on time
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Colr, CUInt(CnfgEngPrm.SRegParam(36)))

            ' Set cooling fan off time
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Colr, CUInt(CnfgEngPrm.SRegParam(37)))

            ' Set heater fan on time
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Htr, CUInt(CnfgEngPrm.SRegParam(40)))

            ' Set heater fan off time
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Htr, CUInt(CnfgEngPrm.SRegParam(41)))

            ' Set the minimum cold cooldown time
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrRnTmr_Fan, CUInt(CnfgEngPrm.SRegParam(44)))


            ' Set canopy fan on time
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Cnpy, CUInt(CnfgEngPrm.SRegParam(46)))


            ' Set canopy fan off time
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Cnpy, CUInt(CnfgEngPrm.SRegParam(47)))

            ' Set ambient fan on time
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Amb, CUInt(CnfgEngPrm.SRegParam(50)))


            ' Set ambient fan off time
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Amb, CUInt(CnfgEngPrm.SRegParam(51)))

            'TanCoolFan ends
            '*******************************************************************************************************************************************************
            'ServiceTAb
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc1, CUInt(CnfgEngPrm.SRegParam(54)))
            ' Each service slot uses three registers in a row (hours, minutes, alarm level) plus
            ' one reset bit in the engine bit word. Slot 1 is registers 54 to 56 and bit 7, slot 2
            ' is 57 to 59 and bit 8, slot 3 is 60 to 62 and bit 9.
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc1, CUInt(CnfgEngPrm.SRegParam(55)))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc1_AlrmL, CnfgEngPrm.SRegParam(56))

            ' Bit 7 of the engine bit word held in tempUint16.
            ChckBx_Cnfg_Srvc1_Rst.Checked = ChckBitOnValue(tempUint16, 7)

            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc2, CUInt(CnfgEngPrm.SRegParam(57)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc2, CUInt(CnfgEngPrm.SRegParam(58)))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc2_AlrmL, CnfgEngPrm.SRegParam(59))

            ' Bit 8 of the engine bit word.
            ChckBx_Cnfg_Srvc2_Rst.Checked = ChckBitOnValue(tempUint16, 8)

            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc3, CUInt(CnfgEngPrm.SRegParam(60)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc3, CUInt(CnfgEngPrm.SRegParam(61)))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc3_AlrmL, CnfgEngPrm.SRegParam(62))

            ' Bit 9 of the engine bit word.
            ChckBx_Cnfg_Srvc3_Rst.Checked = ChckBitOnValue(tempUint16, 9)

            ' Bit 12 of program bit word 3, not the engine word used by the other service check
            ' boxes.
            ChckBx_Eng_Srv_Opt_MntDone.Checked = ChckBitOnValue(prgBitParam3, 12)


            'END SERVICE TAB
            '*******************************************************************************************************************************************************
            ChckBx_CanEnb_J1939.Checked = ChckBitOnValue(tempUint16, 2)

            ' Bit 10 of the engine bit word. The flywheel check box also reads bit 10, but that
            ' comes from the program bit word held in tempUint16 earlier, so the two do not share
            ' a flag.
            ChckBx_CanDisECMSpeed.Checked = ChckBitOnValue(tempUint16, 10)

            ChckBx_SpeedTggl_J1939.Checked = ChckBitOnValue(tempUint16, 11)

            ' The stored value is used directly as the list position. The order of the combo box
            ' items must match the numbering used by the controller.
            SetCmbBxIndex(CmbBx_EngBrnd_J1939, CUShort(CnfgEngPrm.SRegParam(63)))

            ' Same rule as the engine brand: the register value is the item index.
            SetCmbBxIndex(CmbBx_EcuTyp_J1939, CUShort(CnfgEngPrm.SRegParam(64)))

            ' The J1939 speed adjust uses the same offset-1000, tenths scaling as the RPM limits.
            ' A register of 1020 shows 2.0.
            tempDec = CDec(CnfgEngPrm.SRegParam(65) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpdAdj_J1939, tempDec)

            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirWrn_J1939, CUInt(CnfgEngPrm.SRegParam(66)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirShd_J1939, CUInt(CnfgEngPrm.SRegParam(67)))

            If ChckBitOnValue(tempUint16, 3) Then
                ' This sets SelectedIndex directly instead of going through SetCmbBxIndex. The
                ' combo box needs at least two items, or the assignment throws and the Catch below
                ' ends the fill. Engine bit 3 set selects index 1, and clear selects index 0.
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            End If


            ' The register holds tenths, so 855 shows 85.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LColWrn_J1939, CDec(CnfgEngPrm.SRegParam(68)) / 10)

            SetNumUpDwnValue(NumUpDwn_Cnfg_LColShd_J1939, CDec(CnfgEngPrm.SRegParam(69)) / 10)

            ' Same rule as the high air alarm level, but driven by engine bit 4.
            If ChckBitOnValue(tempUint16, 4) Then
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0
            End If

            ' The register holds tenths, so 138 shows 13.8.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgVlt, CDec(CnfgEngPrm.SRegParam(70)) / 10)
            ' This register counts half units, so 7 shows 3.5. The other scaled values on this
            ' page use tenths instead.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgTmr, CDec(CnfgEngPrm.SRegParam(71)) / 2)
            ' Passed through unscaled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_FillOutTmr, CnfgEngPrm.SRegParam(72))
            'END OF ENGINE TAB

            'Genset Extension
            MBVariable.GensetMultiLoadParameters(0) = CnfgEngPrm.SRegParam(73)
            ' Registers 73 to 83 are copied in order into slots 0 to 10 of
            ' GensetMultiLoadParameters. All eleven must be stored before the GUI load below reads
            ' them.
            MBVariable.GensetMultiLoadParameters(1) = CnfgEngPrm.SRegParam(74)
            MBVariable.GensetMultiLoadParameters(2) = CnfgEngPrm.SRegParam(75)
            MBVariable.GensetMultiLoadParameters(3) = CnfgEngPrm.SRegParam(76)
            MBVariable.GensetMultiLoadParameters(4) = CnfgEngPrm.SRegParam(77)
            MBVariable.GensetMultiLoadParameters(5) = CnfgEngPrm.SRegParam(78)
            MBVariable.GensetMultiLoadParameters(6) = CnfgEngPrm.SRegParam(79)
            MBVariable.GensetMultiLoadParameters(7) = CnfgEngPrm.SRegParam(80)
            MBVariable.GensetMultiLoadParameters(8) = CnfgEngPrm.SRegParam(81)
            MBVariable.GensetMultiLoadParameters(9) = CnfgEngPrm.SRegParam(82)
            MBVariable.GensetMultiLoadParameters(10) = CnfgEngPrm.SRegParam(83)
            ' This call reads GensetMultiLoadParameters, so it has to stay after all the copies
            ' above.
            LoadValuesToGUI_GensetMultiLoadParameters()

            'End of Genset Extension


        Catch Error_Renamed As Exception
            ' Reached on any conversion or control error above. Because the message uses ToString,
            ' it includes the exception type and stack trace, not just the message text.
            MessageBox.Show("SetPageEngConfig() ---> : " & Error_Renamed.ToString, "Rainbow Plus", MessageBoxButtons.OK)

        End Try
    End Sub

#End Region

End Class
End Namespace
