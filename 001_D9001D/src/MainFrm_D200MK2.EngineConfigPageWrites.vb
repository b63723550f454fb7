' Fills the engine configuration page of the MainFrm_D200MK2 form from three parameter blocks:
' CnfgEngPrm, CnfgElcPrm and CnfgPrgPrm. SetPageEngConfig reads their SRegParam registers and
' BitParam flag words and scales each value into display units before handing it to the helpers
' SetNumUpDwnValue, SetCmbBxIndex or ChckBitOnValue. At the end it copies a block of registers
' into GensetMultiLoadParameters and calls LoadValuesToGUI_GensetMultiLoadParameters to show them.
' The parameter blocks must already hold the loaded configuration before this runs.
Imports System
Imports System.Management
Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting


Namespace D9001D
Partial Public Class MainFrm_D200MK2



    ''' <summary>
    ''' Pulls every engine-page value out of the parameter blocks and writes it to its control.
    ''' Registers stored in tenths are divided by 10, and RPM limits also lose an offset of 1000.
    ''' Flags come from one 16-bit word at a time.
    ''' </summary>
    Private Sub SetPageEngConfig()
        Dim TempData As UInt16
        Dim TempFaultConfig As UInt16
        Try

            ' Program flag word 3 is kept apart because only the maintenance-done checkbox near
            ' the end reads it.
            TempData = CnfgPrgPrm.BitParam(3)


            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm1, CnfgEngPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm2, CnfgEngPrm.SRegParam(1))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HtTemp, CnfgEngPrm.SRegParam(13))
            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtNum, CnfgEngPrm.SRegParam(22))
            ' A zero in register 19 selects the timer heating method. Any non-zero value selects
            ' the temperature method.
            If CnfgEngPrm.SRegParam(19) = 0 Then
                RdBtn_Cnfg_HtMth_Tmr.Checked = True
            Else
                RdBtn_Cnfg_HtMth_Tmp.Checked = True
            End If
            SetNumUpDwnValue(NumUpDwn_Cnfg_BatVltFail_Tmr, CnfgElcPrm.SRegParam(26))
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
            ' The register holds tenths, so a stored 25 shows as 2.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_OilPumpStpPres, (CDec(CnfgEngPrm.SRegParam(88)) / 10))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SPNMask_J1939, CnfgEngPrm.SRegParam(89))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FMIMask_J1939, CnfgEngPrm.SRegParam(90))

            ' Reused for every offset-scaled RPM value below. It starts at zero.
            Dim TempValue As New Decimal

            ' The limit is stored as 1000 plus tenths of the shown value. For example, 1150 gives
            ' (1150 - 1000) / 10 = 15, and any stored value under 1000 shows as negative.
            TempValue = CDec(CnfgEngPrm.SRegParam(3) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLLim_Rpm, TempValue)    '10 rpm			

            TempValue = CDec(CnfgEngPrm.SRegParam(2) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLLim_Rpm, TempValue)    '10 rpm

            TempValue = CDec(CnfgEngPrm.SRegParam(4) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHLim_Rpm, TempValue)    '10 rpm	

            TempValue = CDec(CnfgEngPrm.SRegParam(5) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHLim_Rpm, TempValue)    '10 rpm

            SetNumUpDwnValue(NumUpDwn_Cnfg_FlTmr_Rpm, CnfgEngPrm.SRegParam(6))
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm, CDec(CnfgEngPrm.SRegParam(7)) / 10)

            ' The first flag word comes from the program block. Only the RPM sensor checkbox reads
            ' it, before the word is replaced.
            TempFaultConfig = CnfgPrgPrm.BitParam(0)

            ' Position 10 of the program flag word. The CAN speed checkbox further down also uses
            ' position 10, but of the engine flag word.
            ChckBx_RpmSns_FFreq.Checked = ChckBitOnValue(TempFaultConfig, 10)

            ' The stored pole count is one above the combo index, so 4 selects index 3. Stored
            ' values of 0 and 1 both fall to index 0, which keeps the index from going negative.
            If CnfgPrgPrm.SRegParam(22) - 1 > 0 Then
                SetCmbBxIndex(CmbBx_PolNum_Rpm, CnfgPrgPrm.SRegParam(22) - 1)    '1 pulse per revolution
            Else
                SetCmbBxIndex(CmbBx_PolNum_Rpm, 0)    '1 pulse per revolution
            End If

            ' From here to the end of the method, every flag position is read from engine flag
            ' word 0.
            TempFaultConfig = CnfgEngPrm.BitParam(0)

            ChckBx_LosSgnl_Chck.Checked = ChckBitOnValue(TempFaultConfig, 5)
            SetCmbBxIndex(CmbBx_LosSgnl_AlrmLvl, CnfgEngPrm.SRegParam(8))
            SetNumUpDwnValue(NumUpDwn_Cnfg_LosSgnlDly_Mpu, CnfgEngPrm.SRegParam(9))
            SetNumUpDwnValue(NumUpDwn_Cnfg_CrnkThtCnt_Mpu, CnfgPrgPrm.SRegParam(23))

            ' The battery limits come from the electrical block in tenths of a volt. A stored 118
            ' shows as 11.8.
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLVLim_Bat, CDec(CnfgElcPrm.SRegParam(23)) / 10)       '0.1V	
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLVLim_Bat, CDec(CnfgElcPrm.SRegParam(22)) / 10)       '0.1V	
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHVLim_Bat, CDec(CnfgElcPrm.SRegParam(24)) / 10)       '0.1V
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHVLim_Bat, CDec(CnfgElcPrm.SRegParam(25)) / 10)      '0.1V
            ' This is the same register 26 that the battery-voltage fail timer at the top also
            ' shows.
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlTmr_Bat, CnfgElcPrm.SRegParam(26)) 'sec	

            ChckBx_Cnfg_ChrgVlt_Inp.Checked = ChckBitOnValue(TempFaultConfig, 1)

            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlShtDwn_Chrg, CDec(CnfgEngPrm.SRegParam(11)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlWrn_Chrg, CDec(CnfgEngPrm.SRegParam(10)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlDly_Chrg, CnfgEngPrm.SRegParam(12))

            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlt_CrnkCt, CnfgEngPrm.SRegParam(27))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Frq_CrnkCt, CnfgEngPrm.SRegParam(28))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm_CrnkCt, CnfgEngPrm.SRegParam(29))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ChrgVlt_CrnkCt, CDec(CnfgEngPrm.SRegParam(30)) / 10)

            ' Registers 16 and 17 also feed the crank and wait timers near the top, so two
            ' controls show each value.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Tmr_Crnk, CnfgEngPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RestTmr_Crnk, CnfgEngPrm.SRegParam(17))

            ChckBx_CrnkCtWOilPrs.Checked = ChckBitOnValue(TempFaultConfig, 0)
            SetNumUpDwnValue(NumUpDwn_Cnfg_DlyOilPrs_CrnkC, CnfgEngPrm.SRegParam(31))
            SetNumUpDwnValue(NumUpDwn_Cnfg_LLim_Pmp, CnfgPrgPrm.SRegParam(25))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HLim_Pmp, CnfgPrgPrm.SRegParam(26))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlm_Tnk, CnfgEngPrm.SRegParam(32))
            ' Hourly consumption is stored in tenths.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Hrly_Cnsmp, CDec(CnfgEngPrm.SRegParam(33)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CnfgEngPrm.SRegParam(14))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Colr, CnfgEngPrm.SRegParam(36))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Colr, CnfgEngPrm.SRegParam(37))


            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Htr, CnfgEngPrm.SRegParam(40))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Htr, CnfgEngPrm.SRegParam(41))
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrRnTmr_Fan, CnfgEngPrm.SRegParam(44))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Cnpy, CnfgEngPrm.SRegParam(46))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Cnpy, CnfgEngPrm.SRegParam(47))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Amb, CnfgEngPrm.SRegParam(50))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Amb, CnfgEngPrm.SRegParam(51))

            ' Each of the three service slots uses three consecutive registers (hours, minutes,
            ' alarm level), starting at 54, 57 and 60. Each slot's reset flag sits at positions 7,
            ' 8 and 9.
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc1, CnfgEngPrm.SRegParam(54))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc1, CnfgEngPrm.SRegParam(55))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc1_AlrmL, CnfgEngPrm.SRegParam(56))

            ChckBx_Cnfg_Srvc1_Rst.Checked = ChckBitOnValue(TempFaultConfig, 7)
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc2, CnfgEngPrm.SRegParam(57))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc2, CnfgEngPrm.SRegParam(58))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc2_AlrmL, CnfgEngPrm.SRegParam(59))

            ChckBx_Cnfg_Srvc2_Rst.Checked = ChckBitOnValue(TempFaultConfig, 8)
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc3, CnfgEngPrm.SRegParam(60))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc3, CnfgEngPrm.SRegParam(61))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc3_AlrmL, CnfgEngPrm.SRegParam(62))

            ChckBx_Cnfg_Srvc3_Rst.Checked = ChckBitOnValue(TempFaultConfig, 9)
            ' This reads position 12 of program flag word 3, not the engine flag word.
            ChckBx_Eng_Srv_Opt_MntDone.Checked = ChckBitOnValue(TempData, 12)

            ChckBx_CanEnb_J1939.Checked = ChckBitOnValue(TempFaultConfig, 2)
            ChckBx_CanDisECMSpeed.Checked = ChckBitOnValue(TempFaultConfig, 10)
            ChckBx_SpeedTggl_J1939.Checked = ChckBitOnValue(TempFaultConfig, 11)

            SetCmbBxIndex(CmbBx_EngBrnd_J1939, CnfgEngPrm.SRegParam(63))
            SetCmbBxIndex(CmbBx_EcuTyp_J1939, CnfgEngPrm.SRegParam(64))

            ' The J1939 speed adjustment uses the same 1000 offset and tenths scaling as the RPM
            ' limits.
            TempValue = CDec(CnfgEngPrm.SRegParam(65) - 1000) / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpdAdj_J1939, TempValue)    '10 rpm			
            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirWrn_J1939, CnfgEngPrm.SRegParam(66))

            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirShd_J1939, CnfgEngPrm.SRegParam(67))
            ' The alarm level is set straight on SelectedIndex from the flag: 1 when the flag at
            ' position 3 is set, otherwise 0.
            If ChckBitOnValue(TempFaultConfig, 3) Then
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            End If
            ' The low coolant limits are stored in tenths.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LColWrn_J1939, (CDec(CnfgEngPrm.SRegParam(68)) / 10))

            SetNumUpDwnValue(NumUpDwn_Cnfg_LColShd_J1939, (CDec(CnfgEngPrm.SRegParam(69)) / 10))
            ' The flag at position 4 chooses the low coolant alarm level in the same way.
            If ChckBitOnValue(TempFaultConfig, 4) Then
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0
            End If

            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgVlt, (CDec(CnfgEngPrm.SRegParam(70)) / 10))

            ' This register counts halves, so a stored 7 shows as 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgTmr, (CDec(CnfgEngPrm.SRegParam(71)) / 2))

            SetNumUpDwnValue(NumUpDwn_Cnfg_FillOutTmr, CnfgEngPrm.SRegParam(72))

            ' Registers 73 through 83 fill array entries 0 through 10 in order, eleven values in
            ' all. The array must be filled before the load call below, because that call displays
            ' it.
            GensetMultiLoadParameters(0) = CnfgEngPrm.SRegParam(73)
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

            ' Pushes the just-copied multi-load values onto their own controls.
            LoadValuesToGUI_GensetMultiLoadParameters()


        Catch ex As Exception

            ' Any exception stops the remaining assignments, and controls already set keep their
            ' new values. The full exception text is shown to the user and the method then returns
            ' normally.
            MessageBox.Show("SetPageEngConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)

        End Try
    End Sub

End Class
End Namespace
