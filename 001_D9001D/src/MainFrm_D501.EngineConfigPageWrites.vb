' Copies engine, electrical and program settings from the CnfgEngPrm, CnfgElcPrm and CnfgPrgPrm
' register arrays (SRegParam) and bit words (BitParam) into the controls of the engine
' configuration page. Register values go through SetNumUpDwnValue and SetCmbBxIndex, some scaled
' first: divided by 10 or by 2, or offset by 1000 and then divided by 10. On/off options come from
' single bits tested with ChckBitOnValue. Registers 73 to 83 are staged in
' GensetMultiLoadParameters, and LoadValuesToGUI_GensetMultiLoadParameters is called only after
' that array is filled. Any exception stops the fill and is shown in a message box.
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only reads the parameter arrays and writes controls. Param holds one program bit word.
    ''' Param_Eng is reused for two different words, so the order of its assignments decides which
    ''' word each later bit test reads.
    ''' </summary>
    Private Sub SetPageEngConfig()
        Dim Param As UShort, Param_Eng As UShort '24.8.15 add new param

        Try
            ' Program bit word 3 is read once here and tested only for bit 12 further down.
            Param = CnfgPrgPrm.BitParam(3)

            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm1, CnfgEngPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm2, CnfgEngPrm.SRegParam(1))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HtTemp, CnfgEngPrm.SRegParam(13))
            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtNum, CnfgEngPrm.SRegParam(22))

            ' HarmChnIxMax is used as a register index. A value of zero selects the timer heating
            ' method, and any other value selects the temperature method.
            If CnfgEngPrm.SRegParam(HarmChnIxMax) = 0 Then
                RdBtn_Cnfg_HtMth_Tmr.Checked = True
            Else
                RdBtn_Cnfg_HtMth_Tmp.Checked = True
            End If


            ' The battery fail timer comes from electrical register 26, which is written again to
            ' NumUpDwn_Cnfg_VFlTmr_Bat below.
            SetNumUpDwnValue(NumUpDwn_Cnfg_BatVltFail_Tmr, CnfgElcPrm.SRegParam(26))
            ' Engine register 6 is also written to NumUpDwn_Cnfg_FlTmr_Rpm. Registers 14, 16, 17
            ' and 44 are likewise shown in two controls each on this page.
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

            ' CDec makes the quotient a Decimal, so a register value of 35 shows as 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_OilPumpStpPres, CDec(CnfgEngPrm.SRegParam(88)) / 10) '15.04.18

            SetNumUpDwnValue(NumUpDwn_Cnfg_SPNMask_J1939, CnfgEngPrm.SRegParam(89)) '16.04.18
            SetNumUpDwnValue(NumUpDwn_Cnfg_FMIMask_J1939, CnfgEngPrm.SRegParam(90)) '16.04.18

            ' These limits are stored as 1000 plus ten times the value, so registers below 1000
            ' give negative settings. For example, 950 gives -50, which shows as -5.0, and 1125
            ' shows as 12.5.
            Dim dmpions As Decimal = 0
            dmpions = CnfgEngPrm.SRegParam(3) - 1000
            dmpions = dmpions / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLLim_Rpm, dmpions)

            dmpions = CnfgEngPrm.SRegParam(2) - 1000
            dmpions = dmpions / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLLim_Rpm, dmpions)

            dmpions = CnfgEngPrm.SRegParam(4) - 1000
            dmpions = dmpions / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHLim_Rpm, dmpions)
            dmpions = CnfgEngPrm.SRegParam(5) - 1000
            dmpions = dmpions / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHLim_Rpm, dmpions)

            SetNumUpDwnValue(NumUpDwn_Cnfg_FlTmr_Rpm, CnfgEngPrm.SRegParam(6))

            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm, CDec(CnfgEngPrm.SRegParam(7)) / 10)


            ' Param_Eng holds program bit word 0 here, and only bit 10 is tested before it is
            ' reassigned.
            Param_Eng = CnfgPrgPrm.BitParam(0)

            ChckBx_RpmSns_FFreq.Checked = ChckBitOnValue(Param_Eng, 10)

            ' The register is one-based, while the combo index is zero-based. A stored 4 selects
            ' index 3. Anything of 1 or below selects index 0, which also keeps a negative number
            ' away from CUShort.
            If CnfgPrgPrm.SRegParam(22) - 1 > 0 Then
                SetCmbBxIndex(CmbBx_PolNum_Rpm, CUShort(CnfgPrgPrm.SRegParam(22) - 1))
            Else
                SetCmbBxIndex(CmbBx_PolNum_Rpm, 0)

            End If


            ' From here on, every bit test on Param_Eng reads engine bit word 0, not the program
            ' word tested above.
            Param_Eng = CnfgEngPrm.BitParam(0)
            ChckBx_LosSgnl_Chck.Checked = ChckBitOnValue(Param_Eng, 5)

            SetCmbBxIndex(CmbBx_LosSgnl_AlrmLvl, CnfgEngPrm.SRegParam(8))

            SetNumUpDwnValue(NumUpDwn_Cnfg_LosSgnlDly_Mpu, CnfgEngPrm.SRegParam(9))
            SetNumUpDwnValue(NumUpDwn_Cnfg_CrnkThtCnt_Mpu, CnfgPrgPrm.SRegParam(23))

            ' Battery voltage limits are kept in tenths in electrical registers 22 to 25; 118
            ' shows as 11.8.
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLVLim_Bat, CDec(CnfgElcPrm.SRegParam(23)) / 10)

            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLVLim_Bat, CDec(CnfgElcPrm.SRegParam(22)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHVLim_Bat, CDec(CnfgElcPrm.SRegParam(24)) / 10)

            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHVLim_Bat, CDec(CnfgElcPrm.SRegParam(25)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlTmr_Bat, CnfgElcPrm.SRegParam(26))

            ChckBx_Cnfg_ChrgVlt_Inp.Checked = ChckBitOnValue(Param_Eng, 1)

            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlShtDwn_Chrg, CDec(CnfgEngPrm.SRegParam(11)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlWrn_Chrg, CDec(CnfgEngPrm.SRegParam(10)) / 10) '19/4/2015
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlDly_Chrg, CnfgEngPrm.SRegParam(12))

            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlt_CrnkCt, CnfgEngPrm.SRegParam(27))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Frq_CrnkCt, CnfgEngPrm.SRegParam(28))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm_CrnkCt, CnfgEngPrm.SRegParam(29))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ChrgVlt_CrnkCt, CDec(CnfgEngPrm.SRegParam(30)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_Tmr_Crnk, CnfgEngPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RestTmr_Crnk, CnfgEngPrm.SRegParam(17))
            ' Bit 0 of the engine word, tested here, is separate from the charge-voltage bit 1
            ' tested above.
            ChckBx_CrnkCtWOilPrs.Checked = ChckBitOnValue(Param_Eng, 0)
            SetNumUpDwnValue(NumUpDwn_Cnfg_DlyOilPrs_CrnkC, CnfgEngPrm.SRegParam(31))

            SetNumUpDwnValue(NumUpDwn_Cnfg_LLim_Pmp, CnfgPrgPrm.SRegParam(25))

            SetNumUpDwnValue(NumUpDwn_Cnfg_HLim_Pmp, CnfgPrgPrm.SRegParam(26))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlm_Tnk, CnfgEngPrm.SRegParam(32))
            ' Hourly consumption is stored in tenths, so 55 shows as 5.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Hrly_Cnsmp, CDec(CnfgEngPrm.SRegParam(33)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CnfgEngPrm.SRegParam(14))

            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Colr, CnfgEngPrm.SRegParam(36))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Colr, CnfgEngPrm.SRegParam(37))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Htr, CnfgEngPrm.SRegParam(40))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Htr, CnfgEngPrm.SRegParam(41))
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrRnTmr_Fan, CnfgEngPrm.SRegParam(44))

            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Cnpy, CnfgEngPrm.SRegParam(46))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Cnpy, CnfgEngPrm.SRegParam(47))

            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Amb, CnfgEngPrm.SRegParam(50)) '13.4.18
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Amb, CnfgEngPrm.SRegParam(51)) '13.4.18

            ' Each of the three service entries uses an hour register, a second register and an
            ' alarm-level register, plus one reset bit. Service 1 uses registers 54 to 56 and bit
            ' 7, service 2 uses 57 to 59 and bit 8, and service 3 uses 60 to 62 and bit 9.
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc1, CnfgEngPrm.SRegParam(54))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc1, CnfgEngPrm.SRegParam(55))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc1_AlrmL, CnfgEngPrm.SRegParam(56))
            ChckBx_Cnfg_Srvc1_Rst.Checked = ChckBitOnValue(Param_Eng, 7)

            '//2
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc2, CnfgEngPrm.SRegParam(57))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc2, CnfgEngPrm.SRegParam(58))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc2_AlrmL, CnfgEngPrm.SRegParam(59))
            ChckBx_Cnfg_Srvc2_Rst.Checked = ChckBitOnValue(Param_Eng, 8)
            '//3
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc3, CnfgEngPrm.SRegParam(60))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc3, CnfgEngPrm.SRegParam(61))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc3_AlrmL, CnfgEngPrm.SRegParam(62))
            ChckBx_Cnfg_Srvc3_Rst.Checked = ChckBitOnValue(Param_Eng, 9)

            ' This is the only use of Param, bit 12 of program bit word 3.
            ChckBx_Eng_Srv_Opt_MntDone.Checked = ChckBitOnValue(Param, 12)


            ChckBx_CanEnb_J1939.Checked = ChckBitOnValue(Param_Eng, 2)

            ' Bit 10 of the engine word, unlike the earlier bit 10 test, which read the program
            ' word.
            ChckBx_CanDisECMSpeed.Checked = ChckBitOnValue(Param_Eng, 10)

            ChckBx_SpeedTggl_J1939.Checked = ChckBitOnValue(Param_Eng, 11)

            SetCmbBxIndex(CmbBx_EngBrnd_J1939, CnfgEngPrm.SRegParam(63))
            SetCmbBxIndex(CmbBx_EcuTyp_J1939, CnfgEngPrm.SRegParam(64))

            ' The speed adjustment uses the same offset-1000, tenths encoding as the rpm limits.
            dmpions = CnfgEngPrm.SRegParam(65) - 1000
            dmpions = dmpions / 10
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpdAdj_J1939, dmpions)

            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirWrn_J1939, CnfgEngPrm.SRegParam(66))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirShd_J1939, CnfgEngPrm.SRegParam(67))

            ' Bit 3 sets SelectedIndex directly instead of calling SetCmbBxIndex: set gives index
            ' 1, clear gives index 0. The combo box needs at least two items.
            If ChckBitOnValue(Param_Eng, 3) = True Then
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            End If

            SetNumUpDwnValue(NumUpDwn_Cnfg_LColWrn_J1939, CDec(CnfgEngPrm.SRegParam(68)) / 10)
            SetNumUpDwnValue(NumUpDwn_Cnfg_LColShd_J1939, CDec(CnfgEngPrm.SRegParam(69)) / 10)

            ' Same pattern as above, using bit 4 for the low coolant alarm level.
            If ChckBitOnValue(Param_Eng, 4) = True Then
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0
            End If

            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgVlt, CDec(CnfgEngPrm.SRegParam(70)) / 10)
            ' This register is halved rather than divided by 10, so 7 shows as 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgTmr, CDec(CnfgEngPrm.SRegParam(71)) / 2)

            SetNumUpDwnValue(NumUpDwn_Cnfg_FillOutTmr, CnfgEngPrm.SRegParam(72))


            ' Eleven consecutive registers, 73 to 83, are copied in order into array indices 0 to
            ' 10.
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

            ' Must follow the array copy, because the multi-load controls are loaded from
            ' GensetMultiLoadParameters.
            LoadValuesToGUI_GensetMultiLoadParameters()


        Catch ex As Exception
            ' Controls set before the failing call keep their new values, and the remaining
            ' controls keep whatever they held before.
            MessageBox.Show("SetPageEngConfig() ---> : " & ex.ToString(), "Rainbow Plus", MessageBoxButtons.OK)
        End Try

    End Sub

End Class
End Namespace
