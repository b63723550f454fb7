' Fills the engine configuration page controls from three register sets held in memory: engine
' parameters, program parameters and electrical parameters. Word registers go into numeric boxes
' and combo boxes, sometimes rescaled or offset, and single bits of the bit-parameter words become
' check boxes. The multi-load registers are not shown directly: they are copied into a shared
' array and then drawn by a separate loader. Any exception stops the fill and shows a message box,
' so controls after the failing line keep their previous values.
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Threading
Imports System.DateTime
Imports System.Math
Imports System.Object
Imports System.EventArgs
Imports System.Convert
Imports RainbowPlus

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits Form

#Region "Relay Module Page"

    Private Sub SetPageEngConfig()

        Dim dTmp As Decimal
        Dim uTmp As UShort
        Dim uTmpBit As UShort


        Try

            ' Bit word 3 of the program parameters is read once and used only for the
            ' maintenance-done check box further down.
            uTmpBit = CnfgPrgPrm.BitParam(3)

            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm1, CnfgEngPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm2, CnfgEngPrm.SRegParam(1))


            SetNumUpDwnValue(NumUpDwn_Cnfg_HtTemp, CnfgEngPrm.SRegParam(13))


            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtNum, CnfgEngPrm.SRegParam(22))


            ' A register value of zero selects the timer heating method, and any other value
            ' selects the temperature method.
            If CnfgEngPrm.SRegParam(19) = 0 Then
                RdBtn_Cnfg_HtMth_Tmr.Checked = True
            Else
                RdBtn_Cnfg_HtMth_Tmp.Checked = True
            End If

            ' Electrical register 26 feeds this box and also the battery voltage fail timer box
            ' below, so both always show the same value.
            SetNumUpDwnValue(NumUpDwn_Cnfg_BatVltFail_Tmr, CnfgElcPrm.SRegParam(26))

            ' Engine register 6 is also shown in the RPM fail timer box further down.
            SetNumUpDwnValue(NumUpDwn_Cnfg_RpmFail_Tmr, CnfgEngPrm.SRegParam(6))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CnfgEngPrm.SRegParam(14))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Prht_Tmr, CnfgEngPrm.SRegParam(15))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_Tmr, CnfgEngPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_WtSqCrnk_Tmr, CnfgEngPrm.SRegParam(17))
            SetNumUpDwnValue(NumUpDwn_Cnfg_EngHt_Tmr, CnfgEngPrm.SRegParam(18))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ColDwn_Tmr, CnfgEngPrm.SRegParam(20))
            SetNumUpDwnValue(NumUpDwn_Cnfg_StpSlnd_Tmr, CnfgEngPrm.SRegParam(21))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Chk_Tmr, CnfgEngPrm.SRegParam(23))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpd_Tmr, CnfgEngPrm.SRegParam(24))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpdStop_Tmr, CnfgEngPrm.SRegParam(84))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlHldOf_Tmr, CnfgEngPrm.SRegParam(25))
            SetNumUpDwnValue(NumUpDwn_Cnfg__GsSlnd_Tmr, CnfgEngPrm.SRegParam(26))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ColFnOvrRn_Tmr, CnfgEngPrm.SRegParam(44))

            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtReqTmOut_Tmr, CnfgEngPrm.SRegParam(85))

            SetNumUpDwnValue(NumUpDwn_Cnfg_MsgDly_J1939, CnfgEngPrm.SRegParam(86))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpeedAbs_J1939, CnfgEngPrm.SRegParam(87))

            ' Pressure is stored in tenths, so a register value of 25 is shown as 2.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_OilPumpStpPres, CnfgEngPrm.SRegParam(88) / 10)

            SetNumUpDwnValue(NumUpDwn_Cnfg_SPNMask_J1939, CnfgEngPrm.SRegParam(89))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FMIMask_J1939, CnfgEngPrm.SRegParam(90))


            dTmp = 0
            ' Speed limits are stored with an offset of 1000 and in tenths. A stored 1050 becomes
            ' (1050 - 1000) / 10 = 5.0, and 950 becomes -5.0, so values below 1000 give negative
            ' limits.
            dTmp = (CnfgEngPrm.SRegParam(3) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLLim_Rpm, dTmp)

            dTmp = (CnfgEngPrm.SRegParam(2) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLLim_Rpm, dTmp)
            dTmp = (CnfgEngPrm.SRegParam(4) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHLim_Rpm, dTmp)
            dTmp = (CnfgEngPrm.SRegParam(5) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHLim_Rpm, dTmp)

            SetNumUpDwnValue(NumUpDwn_Cnfg_FlTmr_Rpm, CnfgEngPrm.SRegParam(6))
            ' The overshoot is stored in tenths, so 55 is shown as 5.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm, CnfgEngPrm.SRegParam(7) / 10)

            ' uTmp first holds program bit word 0, and only bit 10 is read from it before it is
            ' replaced.
            uTmp = CnfgPrgPrm.BitParam(0)
            ChckBx_RpmSns_FFreq.Checked = (ChckBitOnValue(uTmp, 10))

            'ACCORDING TO D910D SOURCE CODE, THE VALUE IS ACTUALLY FROM 0 TO 5 AND NOT 1 TO 6.
            'THE CORRECT ARRAY VALUES ARE USED FROM 1 TO 6, BUT SAVED AS 0 TO 5 AND NOT AS PER ITS ACTUAL 1 TO 6. i.e. THE ARRAY VALU AS PER ACTUAL, -1.
            'SO BELOW IS CORRECT:
            If (CnfgPrgPrm.SRegParam(22) - 1 > 0) Then
                ' The stored value is moved down by one to give a combo index, so 3 selects index
                ' 2. A stored 1 or 0 fails the test and falls to index 0.
                SetCmbBxIndex(CmbBx_PolNum_Rpm, CnfgPrgPrm.SRegParam(22) - 1)
            Else
                SetCmbBxIndex(CmbBx_PolNum_Rpm, 0)
            End If

            ' uTmp now holds engine bit word 0. Every later ChckBitOnValue(uTmp, …) call reads
            ' this word, so a bit read moved above this line would read the program word instead.
            uTmp = CnfgEngPrm.BitParam(0)
            ChckBx_LosSgnl_Chck.Checked = ChckBitOnValue(uTmp, 5)

            SetCmbBxIndex(CmbBx_LosSgnl_AlrmLvl, CnfgEngPrm.SRegParam(8))

            SetNumUpDwnValue(NumUpDwn_Cnfg_LosSgnlDly_Mpu, CnfgEngPrm.SRegParam(9))
            SetNumUpDwnValue(NumUpDwn_Cnfg_CrnkThtCnt_Mpu, CnfgPrgPrm.SRegParam(23))

            'Battery
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLVLim_Bat, CnfgElcPrm.SRegParam(23) / 10)
            ' Battery voltages are stored in tenths, so 245 is shown as 24.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLVLim_Bat, CnfgElcPrm.SRegParam(22) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHVLim_Bat, CnfgElcPrm.SRegParam(24) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHVLim_Bat, CnfgElcPrm.SRegParam(25) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlTmr_Bat, CnfgElcPrm.SRegParam(26))

            'Charger Voltage
            ChckBx_Cnfg_ChrgVlt_Inp.Checked = (ChckBitOnValue(uTmp, 1)) 'chargervoltageinput


            ' Charger voltages use the same tenths scaling as the battery limits.
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlShtDwn_Chrg, CnfgEngPrm.SRegParam(11) / 10)  'chargervoltageshutdown
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlWrn_Chrg, CnfgEngPrm.SRegParam(10) / 10)     'chargervoltagewarning
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlDly_Chrg, CnfgEngPrm.SRegParam(12))          'chargervoltagedelay

            'Crank Cutout
            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlt_CrnkCt, CnfgEngPrm.SRegParam(27))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Frq_CrnkCt, CnfgEngPrm.SRegParam(28))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm_CrnkCt, CnfgEngPrm.SRegParam(29))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ChrgVlt_CrnkCt, CnfgEngPrm.SRegParam(30) / 10)   'batchargevoltage

            ' Engine registers 16 and 17 are already shown in the crank and wait-sequence timer
            ' boxes above. Both pairs of boxes reflect the same stored values.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Tmr_Crnk, CnfgEngPrm.SRegParam(16))              'cranking timeout
            SetNumUpDwnValue(NumUpDwn_Cnfg_RestTmr_Crnk, CnfgEngPrm.SRegParam(17))          'cranking rest time

            ' Bit 0 of the engine bit word drives the crank cutout on oil pressure check box. The
            ' delay below is loaded whatever the bit's state.
            ChckBx_CrnkCtWOilPrs.Checked = (ChckBitOnValue(uTmp, 0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_DlyOilPrs_CrnkC, CnfgEngPrm.SRegParam(31))

            'pump
            SetNumUpDwnValue(NumUpDwn_Cnfg_LLim_Pmp, CnfgPrgPrm.SRegParam(25))   'outputvalvelowlimit          
            SetNumUpDwnValue(NumUpDwn_Cnfg_HLim_Pmp, CnfgPrgPrm.SRegParam(26))   'outputvalvehighlimit


            'Tank Capacity
            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlm_Tnk, CnfgEngPrm.SRegParam(32))                   'tankvolume
            SetNumUpDwnValue(NumUpDwn_Cnfg_Hrly_Cnsmp, CnfgEngPrm.SRegParam(33) / 10)           'hourlyconsumption
            ' Register 14 is loaded into the same fuel wait box a second time, so the later write
            ' decides what is shown.
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CnfgEngPrm.SRegParam(14))                'fueltankfilltime

            'Coolant Temp
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Colr, CnfgEngPrm.SRegParam(36))                  'coolantOnTemp
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Colr, CnfgEngPrm.SRegParam(37))                  'coolantOffTemp

            'Inlet Temp
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Htr, CnfgEngPrm.SRegParam(40))                   'htTmpOnTemp
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Htr, CnfgEngPrm.SRegParam(41))                   'htTmpOffTemp

            'Fan Over Run
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrRnTmr_Fan, CnfgEngPrm.SRegParam(44))              'fanovertimer
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Cnpy, CnfgEngPrm.SRegParam(46))                'canopy
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Cnpy, CnfgEngPrm.SRegParam(47))                'canopy
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Amb, CnfgEngPrm.SRegParam(50))                 'ambient
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Amb, CnfgEngPrm.SRegParam(51))                 'ambient


            'Service 1
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc1, CnfgEngPrm.SRegParam(54))              'hoursintervalservice1
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc1, CnfgEngPrm.SRegParam(55))              'monthsintervalservice1

            SetCmbBxIndex(CmbBx_Cnfg_Srvc1_AlrmL, CnfgEngPrm.SRegParam(56))                 'serviceintervallevelservice1
            ' Bits 7, 8 and 9 of the engine bit word are the reset flags for services 1, 2 and 3
            ' in turn.
            ChckBx_Cnfg_Srvc1_Rst.Checked = (ChckBitOnValue(uTmp, 7))                       'servicealarmresetservice1

            'Service 2
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc2, CnfgEngPrm.SRegParam(57))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc2, CnfgEngPrm.SRegParam(58))

            SetCmbBxIndex(CmbBx_Cnfg_Srvc2_AlrmL, CnfgEngPrm.SRegParam(59))
            ChckBx_Cnfg_Srvc2_Rst.Checked = (ChckBitOnValue(uTmp, 8))

            'Service 3
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc3, CnfgEngPrm.SRegParam(60))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc3, CnfgEngPrm.SRegParam(61))

            SetCmbBxIndex(CmbBx_Cnfg_Srvc3_AlrmL, CnfgEngPrm.SRegParam(62))
            ChckBx_Cnfg_Srvc3_Rst.Checked = (ChckBitOnValue(uTmp, 9))

            'Custom Engine
            ChckBx_Eng_Srv_Opt_MntDone.Checked = (ChckBitOnValue(uTmpBit, 12))              'maintenancedone
            
            'J1939CAN
            ChckBx_CanEnb_J1939.Checked = (ChckBitOnValue(uTmp, 2))                 'canenable
            ' Bit 10 is read here from the engine bit word, which is not the same word that fed
            ' the frequency check box earlier.
            ChckBx_CanDisECMSpeed.Checked = (ChckBitOnValue(uTmp, 10))              'disableecmcalcspeed

            ChckBx_SpeedTggl_J1939.Checked = (ChckBitOnValue(uTmp, 11))             'togglespeed
            SetCmbBxIndex(CmbBx_EngBrnd_J1939, CnfgEngPrm.SRegParam(63))          'canbrand            
            SetCmbBxIndex(CmbBx_EcuTyp_J1939, CnfgEngPrm.SRegParam(64))           'ecutype            

            ' The speed adjust uses the same offset-1000, tenths encoding as the speed limits, so
            ' 1020 is shown as 2.0.
            dTmp = (CnfgEngPrm.SRegParam(65) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpdAdj_J1939, dTmp)                      'speedadjust
            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirWrn_J1939, CnfgEngPrm.SRegParam(66))               'hairwarning
            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirShd_J1939, CnfgEngPrm.SRegParam(67))               'hairshutdown

            ' Bit 3 is mapped straight to the alarm-level index: set gives index 1, clear gives
            ' index 0. SetCmbBxIndex is not used here.
            If ChckBitOnValue(uTmp, 3) Then                                      'highairlockout
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            End If
            SetNumUpDwnValue(NumUpDwn_Cnfg_LColWrn_J1939, CnfgEngPrm.SRegParam(68) / 10)         'lowOilPressureWarning
            SetNumUpDwnValue(NumUpDwn_Cnfg_LColShd_J1939, CnfgEngPrm.SRegParam(69) / 10)         'lowOilPressureShutdown

            ' Bit 4 maps to the low pressure alarm level index in the same way as bit 3 above.
            If ChckBitOnValue(uTmp, 4) Then                                     'lowOilPressureLockOut
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0
            End If

            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgVlt, CnfgEngPrm.SRegParam(70) / 10)        'engbatchargevoltage
            ' This timer is stored in half units, so a register value of 30 is shown as 15.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgTmr, CnfgEngPrm.SRegParam(71) / 2)         'engbatchargetimer            
            SetNumUpDwnValue(NumUpDwn_Cnfg_FillOutTmr, CnfgEngPrm.SRegParam(72))                      'filloutTimer          

            ''Multi Load
            MBVariable.GensetMultiLoadParameters(0) = CnfgEngPrm.SRegParam(73)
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

            ' The loader draws the multi-load controls from the array just filled, so it has to
            ' run after the copies.
            Call LoadValuesToGUI_GensetMultiLoadParameters()

        Catch ex As Exception
            ' The full exception text, including the stack trace, is shown. The method then
            ' returns with the page only partly updated.
            MessageBox.Show("SetPageEngConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try

    End Sub


#End Region
    
End Class
End Namespace
