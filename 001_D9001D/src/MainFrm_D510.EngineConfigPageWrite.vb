' Loads the engine configuration page from the register arrays CnfgEngPrm, CnfgElcPrm and
' CnfgPrgPrm, reading whatever they hold when called. Each SRegParam word goes to a numeric
' up-down or combo box through SetNumUpDwnValue or SetCmbBxIndex, often rescaled into display
' units on the way. Flags are read from BitParam words with ChckBitOnValue. Registers 73 to 83 are
' first copied into GensetMultiLoadParameters, and LoadValuesToGUI_GensetMultiLoadParameters then
' shows them, so the copy must come first. Any exception stops the fill at the failing line and is
' reported in a message box rather than raised.
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Management


Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Several registers fill more than one control: engine 6, 14, 16, 17 and 44, and electrical 26.
  ''' Each control pair always shows the same stored value.
  ''' </summary>
  Private Sub SetPageEngConfig()
    Try
      ''System Type
      Dim _Motor_Type As UInt16 = CnfgPrgPrm.BitParam(3)

      SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm1, CnfgEngPrm.SRegParam(0))
      SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm2, CnfgEngPrm.SRegParam(1))

      SetNumUpDwnValue(NumUpDwn_Cnfg_HtTemp, CnfgEngPrm.SRegParam(13))
      SetNumUpDwnValue(NumUpDwn_Cnfg_StrtNum, CnfgEngPrm.SRegParam(22))

      ' A zero in engine register 19 selects the timer heating method, and any nonzero value
      ' selects the temperature method. Only one radio button is set here, so the page relies on
      ' the buttons being grouped to clear the other one.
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

      ''Added misc J1939 Parameters
      SetNumUpDwnValue(NumUpDwn_Cnfg_MsgDly_J1939, CnfgEngPrm.SRegParam(86))
      SetNumUpDwnValue(NumUpDwn_Cnfg_SpeedAbs_J1939, CnfgEngPrm.SRegParam(87))
      ' Stored in tenths, so a register value of 35 shows as 3.5.
      SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_OilPumpStpPres, CnfgEngPrm.SRegParam(88) / 10)
      SetNumUpDwnValue(NumUpDwn_Cnfg_SPNMask_J1939, CnfgEngPrm.SRegParam(89))
      SetNumUpDwnValue(NumUpDwn_Cnfg_FMIMask_J1939, CnfgEngPrm.SRegParam(90))

      Dim _Actual_Temp As Decimal = 0
      ' These limits are stored with an offset of 1000 and in tenths. For example, 1250 shows as
      ' 25.0, and 950 shows as -5.0, so stored values under 1000 appear negative.
      _Actual_Temp = (CnfgEngPrm.SRegParam(3) - 1000) / 10
      SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLLim_Rpm, _Actual_Temp)

      _Actual_Temp = (CnfgEngPrm.SRegParam(2) - 1000) / 10
      SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLLim_Rpm, _Actual_Temp)

      _Actual_Temp = (CnfgEngPrm.SRegParam(4) - 1000) / 10
      SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHLim_Rpm, _Actual_Temp)

      _Actual_Temp = (CnfgEngPrm.SRegParam(5) - 1000) / 10
      SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHLim_Rpm, _Actual_Temp)

      SetNumUpDwnValue(NumUpDwn_Cnfg_FlTmr_Rpm, CnfgEngPrm.SRegParam(6))
      ' Stored in tenths, so 115 shows as 11.5.
      SetNumUpDwnValue(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm, CnfgEngPrm.SRegParam(7) / 10)

      ' _ChkByt holds program bit word 0 only for the bit 10 test on the next line. It is then
      ' reused for the engine flags.
      Dim _ChkByt As UInt16 = CnfgPrgPrm.BitParam(0)
      ChckBx_RpmSns_FFreq.Checked = ChckBitOnValue(_ChkByt, 10)

      ' The register holds a count starting at 1, while the combo index starts at 0. A value of 4
      ' selects index 3, and 0 or 1 both select index 0, which keeps the index from going
      ' negative.
      If CnfgPrgPrm.SRegParam(22) - 1 > 0 Then
        SetCmbBxIndex(CmbBx_PolNum_Rpm, CnfgPrgPrm.SRegParam(22) - 1)
      Else
        SetCmbBxIndex(CmbBx_PolNum_Rpm, 0)
      End If

      ' From here on, every ChckBitOnValue(_ChkByt, n) tests engine bit word 0, not the program
      ' word read above. That includes the bit 10 test used for the ECM speed check box.
      _ChkByt = CnfgEngPrm.BitParam(0)
      ChckBx_LosSgnl_Chck.Checked = ChckBitOnValue(_ChkByt, 5)
      SetCmbBxIndex(CmbBx_LosSgnl_AlrmLvl, CnfgEngPrm.SRegParam(8))

      SetNumUpDwnValue(NumUpDwn_Cnfg_LosSgnlDly_Mpu, CnfgEngPrm.SRegParam(9))
      SetNumUpDwnValue(NumUpDwn_Cnfg_CrnkThtCnt_Mpu, CnfgPrgPrm.SRegParam(23))
      ' Battery voltage limits are stored in tenths of a volt, so 124 shows as 12.4.
      SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLVLim_Bat, (CnfgElcPrm.SRegParam(23) / 10))
      SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLVLim_Bat, (CnfgElcPrm.SRegParam(22) / 10))
      SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHVLim_Bat, (CnfgElcPrm.SRegParam(24) / 10))
      SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHVLim_Bat, (CnfgElcPrm.SRegParam(25) / 10))
      ' Electrical register 26 also fills the battery voltage fail timer near the top of this
      ' method.
      SetNumUpDwnValue(NumUpDwn_Cnfg_VFlTmr_Bat, CnfgElcPrm.SRegParam(26))
      ChckBx_Cnfg_ChrgVlt_Inp.Checked = ChckBitOnValue(_ChkByt, 1)
      SetNumUpDwnValue(NumUpDwn_Cnfg_VFlShtDwn_Chrg, (CnfgEngPrm.SRegParam(11) / 10))
      SetNumUpDwnValue(NumUpDwn_Cnfg_VFlWrn_Chrg, (CnfgEngPrm.SRegParam(10) / 10))
      SetNumUpDwnValue(NumUpDwn_Cnfg_VFlDly_Chrg, CnfgEngPrm.SRegParam(12))

      SetNumUpDwnValue(NumUpDwn_Cnfg_Vlt_CrnkCt, CnfgEngPrm.SRegParam(27))
      SetNumUpDwnValue(NumUpDwn_Cnfg_Frq_CrnkCt, CnfgEngPrm.SRegParam(28))
      SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm_CrnkCt, CnfgEngPrm.SRegParam(29))
      SetNumUpDwnValue(NumUpDwn_Cnfg_ChrgVlt_CrnkCt, (CnfgEngPrm.SRegParam(30) / 10))
      SetNumUpDwnValue(NumUpDwn_Cnfg_Tmr_Crnk, CnfgEngPrm.SRegParam(16))
      SetNumUpDwnValue(NumUpDwn_Cnfg_RestTmr_Crnk, CnfgEngPrm.SRegParam(17))
      ChckBx_CrnkCtWOilPrs.Checked = ChckBitOnValue(_ChkByt, 0)
      SetNumUpDwnValue(NumUpDwn_Cnfg_DlyOilPrs_CrnkC, CnfgEngPrm.SRegParam(31))
      SetNumUpDwnValue(NumUpDwn_Cnfg_LLim_Pmp, CnfgPrgPrm.SRegParam(25))
      SetNumUpDwnValue(NumUpDwn_Cnfg_HLim_Pmp, CnfgPrgPrm.SRegParam(26))
      SetNumUpDwnValue(NumUpDwn_Cnfg_Vlm_Tnk, CnfgEngPrm.SRegParam(32))
      SetNumUpDwnValue(NumUpDwn_Cnfg_Hrly_Cnsmp, CnfgEngPrm.SRegParam(33) / 10)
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
      SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc1, CnfgEngPrm.SRegParam(54))
      SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc1, CnfgEngPrm.SRegParam(55))
      SetCmbBxIndex(CmbBx_Cnfg_Srvc1_AlrmL, CnfgEngPrm.SRegParam(56))
      ChckBx_Cnfg_Srvc1_Rst.Checked = ChckBitOnValue(_ChkByt, 7)

      SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc2, CnfgEngPrm.SRegParam(57))
      SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc2, CnfgEngPrm.SRegParam(58))
      SetCmbBxIndex(CmbBx_Cnfg_Srvc2_AlrmL, CnfgEngPrm.SRegParam(59))
      ChckBx_Cnfg_Srvc2_Rst.Checked = ChckBitOnValue(_ChkByt, 8)

      SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc3, CnfgEngPrm.SRegParam(60))
      SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc3, CnfgEngPrm.SRegParam(61))
      SetCmbBxIndex(CmbBx_Cnfg_Srvc3_AlrmL, CnfgEngPrm.SRegParam(62))
      ChckBx_Cnfg_Srvc3_Rst.Checked = ChckBitOnValue(_ChkByt, 9)

      ''new added parameters
      ChckBx_Eng_Srv_Opt_MntDone.Checked = ChckBitOnValue(_Motor_Type, 12)  ''Bit 12

      ChckBx_CanEnb_J1939.Checked = ChckBitOnValue(_ChkByt, 2)   ''Bit 2
      ChckBx_CanDisECMSpeed.Checked = ChckBitOnValue(_ChkByt, 10)   ''Bit 10
      ChckBx_SpeedTggl_J1939.Checked = ChckBitOnValue(_ChkByt, 11)   ''Bit 11
      SetCmbBxIndex(CmbBx_EngBrnd_J1939, CnfgEngPrm.SRegParam(63))
      SetCmbBxIndex(CmbBx_EcuTyp_J1939, CnfgEngPrm.SRegParam(64))

      ' The speed adjustment uses the same offset-1000, tenths encoding as the limits above, so
      ' 1000 shows as 0.0.
      _Actual_Temp = (CnfgEngPrm.SRegParam(65) - 1000) / 10
      SetNumUpDwnValue(NumUpDwn_Cnfg_SpdAdj_J1939, _Actual_Temp)

      SetNumUpDwnValue(NumUpDwn_Cnfg_HAirWrn_J1939, CnfgEngPrm.SRegParam(66))
      SetNumUpDwnValue(NumUpDwn_Cnfg_HAirShd_J1939, CnfgEngPrm.SRegParam(67))
      ' The alarm level for this pair has no register of its own and comes from engine bit 3: set
      ' gives index 1, clear gives index 0. SelectedIndex is assigned directly here, not through
      ' SetCmbBxIndex.
      If ChckBitOnValue(_ChkByt, 3) = True Then
        CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1
      Else
        CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
      End If

      SetNumUpDwnValue(NumUpDwn_Cnfg_LColWrn_J1939, (CnfgEngPrm.SRegParam(68) / 10))
      SetNumUpDwnValue(NumUpDwn_Cnfg_LColShd_J1939, (CnfgEngPrm.SRegParam(69) / 10))
      ' Engine bit 4 chooses the alarm level for the low coolant pair in the same way as bit 3
      ' above.
      If ChckBitOnValue(_ChkByt, 4) = True Then
        CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1
      Else
        CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0
      End If

      SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgVlt, (CnfgEngPrm.SRegParam(70) / 10))
      ' This timer is stored in half units, so a register value of 30 shows as 15.
      SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgTmr, (CnfgEngPrm.SRegParam(71) / 2))


      SetNumUpDwnValue(NumUpDwn_Cnfg_FillOutTmr, CnfgEngPrm.SRegParam(72))


      '*******LOAD MULTI LOAD PARAMETERS**************
      GensetMultiLoadParameters(0) = CnfgEngPrm.SRegParam(73)
      ' Engine registers 73 to 83 map in order to array slots 0 to 10, eleven values in total.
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

      ' This must run after all eleven slots are filled, because it displays the array contents
      ' rather than reading the registers itself.
      Call LoadValuesToGUI_GensetMultiLoadParameters()

    Catch ex As Exception
      ' Controls set before the failing statement keep their new values, and those after it keep
      ' their old ones, so the page can be left partly updated.
      MessageBox.Show("SetPageEngConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
    End Try
  End Sub

End Class
End Namespace
