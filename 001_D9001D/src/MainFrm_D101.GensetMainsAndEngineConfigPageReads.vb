' Copies the values on the genset, mains and engine configuration pages into the parameter tables
' CnfgElcPrm, CnfgPrgPrm and CnfgEngPrm, each control going to a fixed slot of SRegParam,
' DRegParam or BitParam. Numeric fields are stored as shown, multiplied by 10 or 2, or multiplied
' by 10 and raised by 1000; check boxes, radio buttons and some combo selections become bits in a
' BitParam word. Bit words are updated read-modify-write, so the genset and mains readers can
' share CnfgElcPrm.BitParam(0) in either order. The multi-load slots 73, 74 and 80 to 83 of
' CnfgEngPrm are filled from the same controls by both the genset and engine readers. Each reader
' stops at its first exception and keeps what it had already written.
Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the genset part: three bits of CnfgElcPrm.BitParam(0), CnfgElcPrm slots 0 to 5 and 12
    ''' to 57 with gaps, one CnfgPrgPrm slot, the shared multi-load slots and several DRegParam
    ''' slots. Assignments run top to bottom, so if one throws, the slots above it hold new values
    ''' and the slots below keep their old ones.
    ''' </summary>
    Private Sub GetPageGensConfig()
        Try
            Dim TempBts1 As UInt16

            ' Starting from the stored word instead of zero carries over whatever the BSET/BCLR
            ' masks leave alone, including what GetPageMainsConfig stores with index 0.
            TempBts1 = CnfgElcPrm.BitParam(0)
            If ChckBx_Cnfg_Gens_PhsOrdr.Checked Then TempBts1 = TempBts1 Or BSET(1) Else TempBts1 = TempBts1 And BCLR(1)
            ' Any selection past the first entry sets the bit; the first entry and no selection
            ' (SelectedIndex -1) both clear it.
            If CmbBx_GensetCBAuxAlarmLevel.SelectedIndex > 0 Then TempBts1 = TempBts1 Or BSET(2) Else TempBts1 = TempBts1 And BCLR(2)
            If CmbBx_MainsCBAuxAlarmLevel.SelectedIndex > 0 Then TempBts1 = TempBts1 Or BSET(3) Else TempBts1 = TempBts1 And BCLR(3)
            CnfgElcPrm.BitParam(0) = TempBts1

            ' This goes to CnfgPrgPrm, not CnfgElcPrm; CnfgElcPrm.SRegParam(17) is a separate slot
            ' filled further down.
            CnfgPrgPrm.SRegParam(17) = NumUpDwn_Cnfg_GnVltHys.Value

            CnfgElcPrm.SRegParam(0) = NumUpDwn_Cnfg_GnCTPrm.Value                               'Current Transformer Ptmary Current
            ' Scaling by 10 keeps one decimal place, e.g. 230.5 is stored as 2305.
            CnfgElcPrm.SRegParam(1) = (NumUpDwn_Cnfg_GnVltTrns.Value * 10)                      'Voltage Tranformer Ratio
            CnfgElcPrm.SRegParam(2) = (NumUpDwn_Cnfg_GnNomVlt1.Value * 10)                      'Gen NomVlt1
            CnfgElcPrm.SRegParam(3) = (NumUpDwn_Cnfg_GnNomFrq1.Value * 10)                      'Gen NomFrq1
            CnfgElcPrm.SRegParam(4) = (NumUpDwn_Cnfg_GnNomVlt2.Value * 10)                      'Gen NomVlt2
            CnfgElcPrm.SRegParam(5) = (NumUpDwn_Cnfg_GnNomFrq2.Value * 10)                      'Gen NomFrq2
            ' Thresholds are multiplied by 10 and then raised by 1000, e.g. 12.5 becomes 125 +
            ' 1000 = 1125; to get the shown value back, subtract 1000 and divide by 10.
            CnfgElcPrm.SRegParam(12) = ((NumUpDwn_Cnfg_GnLVltWrn.Value * 10) + 1000)            'LowVoltageWarning
            CnfgElcPrm.SRegParam(13) = ((NumUpDwn_Cnfg_GnLVltShd.Value * 10) + 1000)            'LowVoltageShutDown
            CnfgElcPrm.SRegParam(14) = ((NumUpDwn_Cnfg_GnHVltWrn.Value * 10) + 1000)            'HighVoltageWarning
            CnfgElcPrm.SRegParam(15) = ((NumUpDwn_Cnfg_GnHVltShd.Value * 10) + 1000)            'HighVoltageShutDown
            CnfgElcPrm.SRegParam(16) = NumUpDwn_Cnfg_GnVltFlTmr.Value
            CnfgElcPrm.SRegParam(17) = ((NumUpDwn_Cnfg_GnLFrqWrn.Value * 10) + 1000)            'LowFrequencyWarning
            CnfgElcPrm.SRegParam(18) = ((NumUpDwn_Cnfg_GnLFrqShd.Value * 10) + 1000)            'LowFrequencyShutDown
            CnfgElcPrm.SRegParam(19) = ((NumUpDwn_Cnfg_GnHFrqWrn.Value * 10) + 1000)            'HighFrequencyWarning
            CnfgElcPrm.SRegParam(20) = ((NumUpDwn_Cnfg_GnHFrqShd.Value * 10) + 1000)            'HighFrequencyShutDown
            CnfgElcPrm.SRegParam(21) = NumUpDwn_Cnfg_GnFrqFlTmr.Value
            CnfgElcPrm.SRegParam(27) = (NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)                     'ULowcurrentVoltageLimit
            ' Combo indexes are stored as they are, so an empty selection writes -1 here.
            CnfgElcPrm.SRegParam(28) = CmbBx_Cnfg_GnUnBlAct.SelectedIndex
            CnfgElcPrm.SRegParam(29) = (NumUpDwn_Cnfg_GnUnBlCur.Value * 10)                     'ULowcurrentLimit
            CnfgElcPrm.SRegParam(30) = CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex
            CnfgElcPrm.SRegParam(31) = NumUpDwn_Cnfg_GnRvPwWrn.Value
            CnfgElcPrm.SRegParam(32) = NumUpDwn_Cnfg_GnRvPwLdDmp.Value
            CnfgElcPrm.SRegParam(33) = NumUpDwn_Cnfg_GnRvPwTmr.Value
            CnfgElcPrm.SRegParam(34) = NumUpDwn_Cnfg_GnOvrCur1.Value
            CnfgElcPrm.SRegParam(35) = NumUpDwn_Cnfg_GnOvrCur2.Value
            CnfgElcPrm.SRegParam(36) = CmbBx_Cnfg_GnOvrCurAct.SelectedIndex
            CnfgElcPrm.SRegParam(37) = NumUpDwn_Cnfg_GnOvrCurMul.Value
            CnfgElcPrm.SRegParam(38) = NumUpDwn_Cnfg_GnOvrLdLDmp.Value
            CnfgElcPrm.SRegParam(39) = NumUpDwn_Cnfg_GnOvrLdTmr.Value
            CnfgElcPrm.SRegParam(40) = NumUpDwn_Cnfg_GnLdShLLim.Value
            CnfgElcPrm.SRegParam(41) = NumUpDwn_Cnfg_GnLdShHLim.Value
            CnfgElcPrm.SRegParam(42) = NumUpDwn_Cnfg_GnLdShAdDly.Value
            ' Scaled by 2 rather than 10, e.g. 2.5 becomes 5.
            CnfgElcPrm.SRegParam(43) = (NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)
            CnfgElcPrm.SRegParam(45) = NumUpDwn_Cnfg_GnLnWait_Tmr.Value
            CnfgElcPrm.SRegParam(47) = CmbBx_Cnfg_Gens_ConTyp.SelectedIndex
            ' The contact timers use a factor of 10, except the last one at slot 57, which uses 2.
            CnfgElcPrm.SRegParam(53) = (NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(54) = (NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(55) = (NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(56) = (NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(57) = (NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2)

            'GenMultiLoads
            CnfgEngPrm.SRegParam(73) = NumUpDwn_MultiLoadSubstract.Value
            ' These slots, with 73 just above, are written with the same controls by
            ' GetPageEngineConfig, so calling either reader refreshes them.
            CnfgEngPrm.SRegParam(74) = NumUpDwn_MultiLoadAdd.Value
            CnfgEngPrm.SRegParam(80) = NumUpDwn_MultiLoadSubstractionStart.Value            'MAXIMUMVALUEFORSUBSTRACTIONANDADD_WRITHE
            CnfgEngPrm.SRegParam(81) = NumUpDwn_MultiLoadSubstractionWait.Value
            CnfgEngPrm.SRegParam(82) = NumUpDwn_MultiLoadAddStart.Value
            CnfgEngPrm.SRegParam(83) = NumUpDwn_MultiLoadAddWait.Value

            'NomVlt3
            CnfgElcPrm.DRegParam(0) = (NumUpDwn_Cnfg_GnNomVlt3.Value * 10)
            ' The third nominal voltage just above and this frequency are stored times 10 like
            ' their SRegParam counterparts, while the third overcurrent value below is stored
            ' unscaled, matching slots 34 and 35.
            CnfgElcPrm.DRegParam(1) = (NumUpDwn_Cnfg_GnNomFrq3.Value * 10)
            CnfgElcPrm.DRegParam(2) = NumUpDwn_Cnfg_GnOvrCur3.Value

            ' The third rpm goes to CnfgEngPrm.DRegParam(0), a different table from the
            ' CnfgElcPrm.DRegParam(0) filled above.
            CnfgEngPrm.DRegParam(0) = NumUpDwn_Cnfg_Rpm3.Value

            'OverLoadWarningLimit
            CnfgElcPrm.DRegParam(4) = NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value

        Catch ex As Exception
            ' Errors are shown only when B_MSG is set; otherwise they are dropped and the caller
            ' gets no sign that the copy stopped early.
            If B_MSG Then MsgBox("GetPageGensConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the mains part: one bit of CnfgElcPrm.BitParam(0) and CnfgElcPrm slots 6 to 11, 44, 46
    ''' and 48 to 52, none of which the genset reader writes.
    ''' </summary>
    Private Sub GetPageMainsConfig()
        Try
            Dim TempBts1 As UInt16

            ' Reloading the word keeps what GetPageGensConfig stored for indexes 1 to 3; only
            ' index 0 is changed here.
            TempBts1 = CnfgElcPrm.BitParam(0)
            If ChckBx_Cnfg_Mains_PhsOrdr.Checked Then TempBts1 = TempBts1 Or BSET(0) Else TempBts1 = TempBts1 And BCLR(0)
            CnfgElcPrm.BitParam(0) = TempBts1


            CnfgElcPrm.SRegParam(6) = ((NumUpDwn_Cnfg_MnLVltLim.Value * 10) + 1000)            'LowVoltageLimit
            CnfgElcPrm.SRegParam(7) = ((NumUpDwn_Cnfg_MnHVltLim.Value * 10) + 1000)            'HighVoltageLimit
            CnfgElcPrm.SRegParam(8) = NumUpDwn_Cnfg_MnVltFl.Value
            CnfgElcPrm.SRegParam(9) = ((NumUpDwn_Cnfg_FrqLLim.Value * 10) + 1000)              'MnLowFrequencyLimit
            CnfgElcPrm.SRegParam(10) = ((NumUpDwn_Cnfg_FrqHLim.Value * 10) + 1000)             'MnHighFrequencyLimit
            CnfgElcPrm.SRegParam(11) = NumUpDwn_Cnfg_FrqFlTmr.Value
            ' Voltage drop is scaled by 10 without the 1000 offset, unlike the limits above it.
            CnfgElcPrm.SRegParam(44) = (NumUpDwn_Cnfg_MnVltDrp.Value * 10)
            CnfgElcPrm.SRegParam(46) = CmbBx_Cnfg_Mains_ConTyp.SelectedIndex
            CnfgElcPrm.SRegParam(48) = (NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(49) = (NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(50) = (NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(51) = (NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10)
            ' Mirrors genset slot 57: the last contact timer uses factor 2, e.g. 1.5 becomes 3.
            CnfgElcPrm.SRegParam(52) = (NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2)


        Catch ex As Exception
            If B_MSG Then MsgBox("GetPageMainsConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the engine part across all three tables: CnfgPrgPrm BitParam(0), BitParam(3) and slots
    ''' 22, 25, 26; CnfgElcPrm battery slots 22 to 26; and most of CnfgEngPrm, including its
    ''' BitParam(0).
    ''' </summary>
    Private Sub GetPageEngineConfig()
        Try
            Dim TempBts4, TempBts3 As UInt16

            ' TempBts4 is loaded here but changed and stored only at the end of the method, so an
            ' exception in between leaves CnfgPrgPrm.BitParam(3) as it was.
            TempBts4 = CnfgPrgPrm.BitParam(3)
            TempBts3 = CnfgPrgPrm.BitParam(0)
            ' Index 10 here belongs to CnfgPrgPrm.BitParam(0); the index 10 set later from
            ' ChckBx_CanDisECMSpeed belongs to CnfgEngPrm.BitParam(0).
            If ChckBx_RpmSns_FFreq.Checked Then TempBts3 = TempBts3 Or BSET(10) Else TempBts3 = TempBts3 And BCLR(10)
            CnfgPrgPrm.BitParam(0) = TempBts3

            ' The stored value is the selection position plus one, so the first entry gives 1 and
            ' no selection (-1) gives 0, instead of the -1 the other combos store.
            If CmbBx_PolNum_Rpm.SelectedIndex < 0 Then CnfgPrgPrm.SRegParam(22) = 0 Else CnfgPrgPrm.SRegParam(22) = CmbBx_PolNum_Rpm.SelectedIndex + 1

            CnfgPrgPrm.SRegParam(25) = NumUpDwn_Cnfg_LLim_Pmp.Value
            CnfgPrgPrm.SRegParam(26) = NumUpDwn_Cnfg_HLim_Pmp.Value
            ' Battery limits go to CnfgElcPrm, not CnfgEngPrm, and are scaled by 10 without
            ' offset, e.g. 11.5 becomes 115.
            CnfgElcPrm.SRegParam(22) = (NumUpDwn_Cnfg_WrnLVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(23) = (NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(24) = (NumUpDwn_Cnfg_WrnHVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(25) = (NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(26) = NumUpDwn_Cnfg_VFlTmr_Bat.Value

            CnfgEngPrm.SRegParam(0) = NumUpDwn_Cnfg_Rpm1.Value                    'Rpm1
            CnfgEngPrm.SRegParam(1) = NumUpDwn_Cnfg_Rpm2.Value                    'Rpm2
            ' Rpm limits use the value times 10 plus 1000, while the two rpm set points above are
            ' stored unscaled.
            CnfgEngPrm.SRegParam(2) = ((NumUpDwn_Cnfg_WrnLLim_Rpm.Value * 10) + 1000)             'WrnLLim_Rpm
            CnfgEngPrm.SRegParam(3) = ((NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value * 10) + 1000)         'ShtDwnLLim_Rpm
            CnfgEngPrm.SRegParam(4) = ((NumUpDwn_Cnfg_WrnHLim_Rpm.Value * 10) + 1000)            'WrnHLim_Rpm
            CnfgEngPrm.SRegParam(5) = ((NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value * 10) + 1000)         'ShtDwnHLim_Rpm
            CnfgEngPrm.SRegParam(6) = NumUpDwn_Cnfg_FlTmr_Rpm.Value
            CnfgEngPrm.SRegParam(7) = (NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10)                    'OvrSpdOvrSht_Rpm
            CnfgEngPrm.SRegParam(10) = (NumUpDwn_Cnfg_VFlWrn_Chrg.Value * 10)                       'VFlWrn_Chrg
            CnfgEngPrm.SRegParam(11) = (NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value * 10)                    'VFlShtDwn_Chrg
            CnfgEngPrm.SRegParam(12) = NumUpDwn_Cnfg_VFlDly_Chrg.Value
            CnfgEngPrm.SRegParam(13) = NumUpDwn_Cnfg_HtTemp.Value                                    'Cnfg_HtTemp_Param
            CnfgEngPrm.SRegParam(14) = NumUpDwn_Cnfg_FlWait_Tmr.Value
            CnfgEngPrm.SRegParam(15) = NumUpDwn_Cnfg_Prht_Tmr.Value
            CnfgEngPrm.SRegParam(16) = NumUpDwn_Cnfg_Tmr_Crnk.Value
            CnfgEngPrm.SRegParam(17) = NumUpDwn_Cnfg_RestTmr_Crnk.Value
            CnfgEngPrm.SRegParam(18) = NumUpDwn_Cnfg_EngHt_Tmr.Value
            ' Only the timer radio button is tested: 0 when it is checked, 1 in every other case,
            ' including when no button in the group is checked.
            If RdBtn_Cnfg_HtMth_Tmr.Checked = True Then CnfgEngPrm.SRegParam(19) = 0 Else CnfgEngPrm.SRegParam(19) = 1           'Cnfg_HtMth_Radio
            CnfgEngPrm.SRegParam(20) = NumUpDwn_Cnfg_ColDwn_Tmr.Value
            CnfgEngPrm.SRegParam(21) = NumUpDwn_Cnfg_StpSlnd_Tmr.Value
            CnfgEngPrm.SRegParam(22) = NumUpDwn_Cnfg_StrtNum.Value
            CnfgEngPrm.SRegParam(23) = NumUpDwn_Cnfg_Chk_Tmr.Value                              'Cnfg_Chk_Tmr_Param
            CnfgEngPrm.SRegParam(24) = NumUpDwn_Cnfg_IdlSpd_Tmr.Value                              'Cnfg_IdlSpd_Tmr_Param
            CnfgEngPrm.SRegParam(84) = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value                              'Cnfg_IdlSpd_Stop_Tmr_Param
            CnfgEngPrm.SRegParam(85) = NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value                              'Cnfg_Strt_Rec_Time_Out
            'J1939
            CnfgEngPrm.SRegParam(86) = NumUpDwn_Cnfg_MsgDly_J1939.Value                              'Cnfg_MsgDly_J1939_Param
            CnfgEngPrm.SRegParam(87) = NumUpDwn_Cnfg_SpeedAbs_J1939.Value                              'Cnfg_SpedAbs_J1939_Param
            ' A track bar rather than a numeric field; its integer Value is stored unscaled.
            CnfgEngPrm.SRegParam(88) = TrckBr_Cnfg_Crnk_OilPumpStpPres.Value
            CnfgEngPrm.SRegParam(89) = NumUpDwn_Cnfg_SPNMask_J1939.Value                              'Cnfg_SPNMask_J1939_Param
            CnfgEngPrm.SRegParam(90) = NumUpDwn_Cnfg_FMIMask_J1939.Value                              'Cnfg_FMIMask_J1939_Param

            CnfgEngPrm.SRegParam(25) = NumUpDwn_Cnfg_IdlHldOf_Tmr.Value
            CnfgEngPrm.SRegParam(26) = NumUpDwn_Cnfg__GsSlnd_Tmr.Value
            CnfgEngPrm.SRegParam(27) = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
            CnfgEngPrm.SRegParam(28) = NumUpDwn_Cnfg_Frq_CrnkCt.Value
            CnfgEngPrm.SRegParam(29) = NumUpDwn_Cnfg_Rpm_CrnkCt.Value
            CnfgEngPrm.SRegParam(30) = (NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10)                    'ChrgVlt_CrnkCt
            CnfgEngPrm.SRegParam(31) = NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value                          'DlyOilPrs_CrnkCt
            CnfgEngPrm.SRegParam(32) = NumUpDwn_Cnfg_Vlm_Tnk.Value
            CnfgEngPrm.SRegParam(33) = (NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10)
            CnfgEngPrm.SRegParam(36) = NumUpDwn_Cnfg_TOn_Colr.Value
            CnfgEngPrm.SRegParam(37) = NumUpDwn_Cnfg_TOf_Colr.Value
            CnfgEngPrm.SRegParam(40) = NumUpDwn_Cnfg_TOn_Htr.Value
            CnfgEngPrm.SRegParam(41) = NumUpDwn_Cnfg_TOf_Htr.Value
            CnfgEngPrm.SRegParam(44) = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
            'SERVICES
            CnfgEngPrm.SRegParam(54) = NumUpDwn_Cnfg_HrTSrvc1.Value
            ' Each service uses three consecutive slots, the third holding the alarm combo index
            ' (-1 when empty).
            CnfgEngPrm.SRegParam(55) = NumUpDwn_Cnfg_MtTSrvc1.Value
            CnfgEngPrm.SRegParam(56) = CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex
            CnfgEngPrm.SRegParam(57) = NumUpDwn_Cnfg_HrTSrvc2.Value
            CnfgEngPrm.SRegParam(58) = NumUpDwn_Cnfg_MtTSrvc2.Value
            CnfgEngPrm.SRegParam(59) = CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex
            CnfgEngPrm.SRegParam(60) = NumUpDwn_Cnfg_HrTSrvc3.Value
            CnfgEngPrm.SRegParam(61) = NumUpDwn_Cnfg_MtTSrvc3.Value
            CnfgEngPrm.SRegParam(62) = CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex
            'J1939
            CnfgEngPrm.SRegParam(63) = CmbBx_EngBrnd_J1939.SelectedIndex                              'Cnfg_CntrlBrnd_J1939_Param
            CnfgEngPrm.SRegParam(64) = CmbBx_EcuTyp_J1939.SelectedIndex                              'Cnfg_CntrlTyp_J1939_Param
            ' Speed adjust is the only J1939 value here with the 1000 offset, e.g. 2.5 becomes
            ' 1025.
            CnfgEngPrm.SRegParam(65) = (NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10) + 1000                'Cnfg_SpdAdj_J1939_Param
            CnfgEngPrm.SRegParam(66) = NumUpDwn_Cnfg_HAirWrn_J1939.Value                              'Cnfg_HAirWrn_J1939_Param
            CnfgEngPrm.SRegParam(67) = NumUpDwn_Cnfg_HAirShd_J1939.Value                              'Cnfg_HAirShd_J1939_Param
            CnfgEngPrm.SRegParam(68) = (NumUpDwn_Cnfg_LColWrn_J1939.Value * 10)                     'Cnfg_LColWrn_J1939_Param
            CnfgEngPrm.SRegParam(69) = (NumUpDwn_Cnfg_LColShd_J1939.Value * 10)                     'Cnfg_LColShd_J1939_Param
            CnfgEngPrm.SRegParam(70) = (NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10)                    'Cnfg_Eng_BatChrgVlt_Param
            ' Stored times 2, like the other half-unit timers.
            CnfgEngPrm.SRegParam(71) = (NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2)                     'Cnfg_Eng_BatChrgTmr_Param
            CnfgEngPrm.SRegParam(72) = NumUpDwn_Cnfg_FillOutTmr.Value

            'GenMultiLoads
            CnfgEngPrm.SRegParam(73) = NumUpDwn_MultiLoadSubstract.Value
            ' Same six slots and controls as in GetPageGensConfig, so this writes the same values
            ' again.
            CnfgEngPrm.SRegParam(74) = NumUpDwn_MultiLoadAdd.Value
            CnfgEngPrm.SRegParam(80) = NumUpDwn_MultiLoadSubstractionStart.Value            'MAXIMUMVALUEFORSUBSTRACTIONANDADD_WRITHE
            CnfgEngPrm.SRegParam(81) = NumUpDwn_MultiLoadSubstractionWait.Value
            CnfgEngPrm.SRegParam(82) = NumUpDwn_MultiLoadAddStart.Value
            CnfgEngPrm.SRegParam(83) = NumUpDwn_MultiLoadAddWait.Value

            ' TempBts3 must be reloaded here; without it, the CnfgPrgPrm.BitParam(0) word built
            ' above would be written into CnfgEngPrm.BitParam(0).
            TempBts3 = CnfgEngPrm.BitParam(0)     'BITMAPPING
            If ChckBx_Cnfg_ChrgVlt_Inp.Checked Then TempBts3 = TempBts3 Or BSET(1) Else TempBts3 = TempBts3 And BCLR(1)      'ChckBx_Cnfg_ChrgVlt_Inp -> Use engine charge alternator volatge
            If ChckBx_CrnkCtWOilPrs.Checked Then TempBts3 = TempBts3 Or BSET(0) Else TempBts3 = TempBts3 And BCLR(0)        'ChckBx_CrnkCtWOilPrs -> Stop Cranking Criteria W/O pressure
            If ChckBx_CanEnb_J1939.Checked Then TempBts3 = TempBts3 Or BSET(2) Else TempBts3 = TempBts3 And BCLR(2)        'CANBusEnable
            If ChckBx_CanDisECMSpeed.Checked Then TempBts3 = TempBts3 Or BSET(10) Else TempBts3 = TempBts3 And BCLR(10)        'ChckBx_CanDisECMSpeed -> Disable ECM Speed Command
            If ChckBx_SpeedTggl_J1939.Checked Then TempBts3 = TempBts3 Or BSET(11) Else TempBts3 = TempBts3 And BCLR(11)       'ChckBx_SpeedTggl_J1939
            ' Only the second entry sets the bit; the first, any later entry and no selection all
            ' clear it, unlike the greater-than-zero test on the genset page.
            If CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1 Then TempBts3 = TempBts3 Or BSET(3) Else TempBts3 = TempBts3 And BCLR(3)               'CmbBx_Cnfg_HAir_J1939_AlrmL
            If CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1 Then TempBts3 = TempBts3 Or BSET(4) Else TempBts3 = TempBts3 And BCLR(4)       'CmbBx_Cnfg_LCol_J1939_AlrmL
            'SERVICES
            If ChckBx_Cnfg_Srvc1_Rst.Checked Then TempBts3 = TempBts3 Or BSET(7) Else TempBts3 = TempBts3 And BCLR(7)       'ChckBx_Cnfg_Srvc1_Rst
            ' The reset check boxes are copied on every call, so leaving one unchecked clears its
            ' bit rather than keeping one set earlier.
            If ChckBx_Cnfg_Srvc2_Rst.Checked Then TempBts3 = TempBts3 Or BSET(8) Else TempBts3 = TempBts3 And BCLR(8)       'ChckBx_Cnfg_Srvc2_Rst
            If ChckBx_Cnfg_Srvc3_Rst.Checked Then TempBts3 = TempBts3 Or BSET(9) Else TempBts3 = TempBts3 And BCLR(9)       'ChckBx_Cnfg_Srvc3_Rst
            CnfgEngPrm.BitParam(0) = TempBts3
            'SERVICES
            If ChckBx_Eng_Srv_Opt_MntDone.Checked Then TempBts4 = TempBts4 Or BSET(12) Else TempBts4 = TempBts4 And BCLR(12)             'NmcDgrmEngnPg_FlnSrv_Chckbx
            ' This is the word loaded at the top of the method, stored only now.
            CnfgPrgPrm.BitParam(3) = TempBts4                                          'Engn_FlnSrv_Chckbx_Bts

        Catch ex As Exception
            If B_MSG Then MsgBox("GetPageEngineConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

End Class
End Namespace
