Imports System.IO
Imports System.IO.Ports
Imports System.Math
Imports System.Threading
Imports System.Resources
Imports System.Convert
Imports AquaGauge

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

#Region "Configuration Pages"

#Region "Configuration Init Value Pages"


    ''' <summary>
    ''' Copies the generator page controls into the CnfgElcPrm, CnfgPrgPrm and CnfgEngPrm register
    ''' tables. Registers are written one after another, so an exception part-way through leaves the
    ''' earlier registers updated and the later ones holding their old values.
    ''' </summary>
    Private Sub GetPageGensConfig()
        Try
            ' BitParam(0) is read first and only bits 1 to 3 are changed. This keeps bit 0, which
            ' GetPageMainsConfig sets in the same word, so the two pages can be read in either
            ' order.
            Dim bMask As UShort = CnfgElcPrm.BitParam(0)

            If (ChckBx_Cnfg_Gens_PhsOrdr.Checked = True) Then
                bMask = bMask Or BSET(1)
            Else
                bMask = bMask And BCLR(1)
            End If

            ' Any alarm level after the first entry sets bit 2. Index 0 clears it, and so does -1
            ' when nothing is selected.
            If (CmbBx_GensetCBAuxAlarmLevel.SelectedIndex > 0) Then
                bMask = bMask Or BSET(2)
            Else
                bMask = bMask And BCLR(2)
            End If

            If (CmbBx_MainsCBAuxAlarmLevel.SelectedIndex > 0) Then
                bMask = bMask Or BSET(3)
            Else
                bMask = bMask And BCLR(3)
            End If

            CnfgElcPrm.BitParam(0) = bMask

            'Generator Voltage and current configuration
            CnfgPrgPrm.SRegParam(17) = ToUInt16(NumUpDwn_Cnfg_GnVltHys.Value)               '0.1k Resolution
            CnfgElcPrm.SRegParam(0) = ToUInt16(NumUpDwn_Cnfg_GnCTPrm.Value)                 'A minimum CT of 5:5A should be selected for all busbar applications.
            ' The value is multiplied by 10 so one decimal place fits in an integer register, e.g.
            ' 1.5 is stored as 15. Convert.ToUInt16 rounds a Decimal to the nearest whole number
            ' and throws OverflowException for results below 0 or above 65535.
            CnfgElcPrm.SRegParam(1) = ToUInt16(NumUpDwn_Cnfg_GnVltTrns.Value * 10)          'Gen and bus Transformer Ratio Mult by 10 
            CnfgElcPrm.SRegParam(2) = ToUInt16(NumUpDwn_Cnfg_GnNomVlt1.Value * 10)          'Settings kept in dividedby 10 format i.e. 400 as 40. To be multiplied by 10 before sending
            CnfgElcPrm.SRegParam(3) = ToUInt16(NumUpDwn_Cnfg_GnNomFrq1.Value * 10)          'Settings kept in dividedby 10 format i.e. 50 as 5.0. To be multiplied by 10 before sending
            CnfgElcPrm.SRegParam(4) = ToUInt16(NumUpDwn_Cnfg_GnNomVlt2.Value * 10)          'Settings kept in dividedby 10 format i.e. 400 as 40. To be multiplied by 10 before sending
            CnfgElcPrm.SRegParam(5) = ToUInt16(NumUpDwn_Cnfg_GnNomFrq2.Value * 10)          'Settings kept in dividedby 10 format i.e. 50 as 5.0. To be multiplied by 10 before sending
            'Generator Voltage Protection Levels
            CnfgElcPrm.SRegParam(12) = ToUInt16(NumUpDwn_Cnfg_GnLVltWrn.Value * 10 + 1000)      'Range -100 to 100 added by 1000 To be subtracted on R/W File
            ' Signed percentages are moved into unsigned range as value*10+1000, e.g. -10.5 gives
            ' 895 and 20 gives 1200. The bounds -100 and 200 map to 0 and 3000. Anything below
            ' -100 becomes negative and throws.
            CnfgElcPrm.SRegParam(13) = ToUInt16(NumUpDwn_Cnfg_GnLVltShd.Value * 10 + 1000)      'Range -100 to 200 added by 1000 To be subtracted on R/W File
            CnfgElcPrm.SRegParam(14) = ToUInt16(NumUpDwn_Cnfg_GnHVltWrn.Value * 10 + 1000)      'Range -100 to 100 added by 1000 To be subtracted on R/W File
            CnfgElcPrm.SRegParam(15) = ToUInt16(NumUpDwn_Cnfg_GnHVltShd.Value * 10 + 1000)      'Range -100 to 200 added by 1000 To be subtracted on R/W File
            CnfgElcPrm.SRegParam(16) = ToUInt16(NumUpDwn_Cnfg_GnVltFlTmr.Value)                 'The time delay (in seconds) before Failure of Voltage being affirmed.
            'Generator Frequency Protection Levels
            CnfgElcPrm.SRegParam(17) = ToUInt16(NumUpDwn_Cnfg_GnLFrqWrn.Value * 10 + 1000)      'Range -100 to 100 added by 1000 To be Subtracted from W2Device
            CnfgElcPrm.SRegParam(18) = ToUInt16(NumUpDwn_Cnfg_GnLFrqShd.Value * 10 + 1000)      'Range -100 to 100 added by 1000 To be Subtracted from W2Device 
            ' The index comes from the HarmChnIxMax constant rather than a literal, so changing
            ' that constant moves this write to a different register.
            CnfgElcPrm.SRegParam(HarmChnIxMax) = ToUInt16(NumUpDwn_Cnfg_GnHFrqWrn.Value * 10 + 1000)      'Range -100 to 100 added by 1000 To be Subtracted from W2Device
            CnfgElcPrm.SRegParam(20) = ToUInt16(NumUpDwn_Cnfg_GnHFrqShd.Value * 10 + 1000)      'Range -100 to 100 added by 1000 To be Subtracted from W2Device
            CnfgElcPrm.SRegParam(21) = ToUInt16(NumUpDwn_Cnfg_GnFrqFlTmr.Value)                 'The time delay (in seconds) before Failure of frequency being affirmed.
            CnfgElcPrm.SRegParam(27) = ToUInt16(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)             'The voltage deviation between phases
            ' SelectedIndex is stored as it stands, so the register holds the list position. With
            ' no selection it is -1, which does not fit an unsigned register.
            CnfgElcPrm.SRegParam(28) = CmbBx_Cnfg_GnUnBlAct.SelectedIndex                       'Action to be taken if voltage unbalanced is detected
            CnfgElcPrm.SRegParam(29) = ToUInt16(NumUpDwn_Cnfg_GnUnBlCur.Value * 10)             'The current deviation between phases
            CnfgElcPrm.SRegParam(30) = CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex
            CnfgElcPrm.SRegParam(31) = ToUInt16(NumUpDwn_Cnfg_GnRvPwWrn.Value)
            CnfgElcPrm.SRegParam(32) = ToUInt16(NumUpDwn_Cnfg_GnRvPwLdDmp.Value)
            CnfgElcPrm.SRegParam(33) = ToUInt16(NumUpDwn_Cnfg_GnRvPwTmr.Value)
            CnfgElcPrm.SRegParam(34) = ToUInt16(NumUpDwn_Cnfg_GnOvrCur1.Value)       ' % of rated current
            CnfgElcPrm.SRegParam(35) = ToUInt16(NumUpDwn_Cnfg_GnOvrCur2.Value)       ' % of rated current
            CnfgElcPrm.SRegParam(36) = CmbBx_Cnfg_GnOvrCurAct.SelectedIndex       ' Action to be taken on detection of Over crrent
            CnfgElcPrm.SRegParam(37) = ToUInt16(NumUpDwn_Cnfg_GnOvrCurMul.Value) ' Current Overload Multiplier
            CnfgElcPrm.SRegParam(38) = ToUInt16(NumUpDwn_Cnfg_GnOvrLdLDmp.Value)
            CnfgElcPrm.SRegParam(39) = ToUInt16(NumUpDwn_Cnfg_GnOvrLdTmr.Value)
            CnfgElcPrm.SRegParam(40) = ToUInt16(NumUpDwn_Cnfg_GnLdShLLim.Value)
            CnfgElcPrm.SRegParam(41) = ToUInt16(NumUpDwn_Cnfg_GnLdShHLim.Value)
            CnfgElcPrm.SRegParam(42) = ToUInt16(NumUpDwn_Cnfg_GnLdShAdDly.Value)
            ' Multiplied by 2, so the register counts half-seconds, e.g. 2.5 s is stored as 5.
            CnfgElcPrm.SRegParam(43) = ToUInt16(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)    'Range -1 to 5 sec.
            CnfgElcPrm.SRegParam(45) = ToUInt16(NumUpDwn_Cnfg_GnLnWait_Tmr.Value)

            'For removal of breaker parameters
            CnfgElcPrm.SRegParam(47) = CmbBx_Cnfg_Gens_ConTyp.SelectedIndex

            ' Multiplied by 10, so these contactor timers are stored in tenths of a second, e.g.
            ' 0.3 s is stored as 3.
            CnfgElcPrm.SRegParam(53) = ToUInt16(NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(54) = ToUInt16(NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(55) = ToUInt16(NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(56) = ToUInt16(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10)
            ' Half-second units, as with register 43.
            CnfgElcPrm.SRegParam(57) = ToUInt16(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2)

            'Loads Substraction and Addition Parameters
            CnfgEngPrm.SRegParam(73) = ToUInt16(NumUpDwn_MultiLoadSubstract.Value)
            ' Registers 73, 74 and 80 to 83 are also written by GetPageEngineConfig from the same
            ' controls. If one of these indices changes, change it in both places.
            CnfgEngPrm.SRegParam(74) = ToUInt16(NumUpDwn_MultiLoadAdd.Value)
            CnfgEngPrm.SRegParam(80) = ToUInt16(NumUpDwn_MultiLoadSubstractionStart.Value)
            CnfgEngPrm.SRegParam(81) = ToUInt16(NumUpDwn_MultiLoadSubstractionWait.Value)
            CnfgEngPrm.SRegParam(82) = ToUInt16(NumUpDwn_MultiLoadAddStart.Value)
            CnfgEngPrm.SRegParam(83) = ToUInt16(NumUpDwn_MultiLoadAddWait.Value)


            ' These go into the DRegParam tables, not SRegParam. Register 0 of the engine table at
            ' the next lines is filled from this page as well.
            CnfgElcPrm.DRegParam(0) = ToUInt16(NumUpDwn_Cnfg_GnNomVlt3.Value * 10)             'Value divided by 10.
            CnfgElcPrm.DRegParam(1) = ToUInt16(NumUpDwn_Cnfg_GnNomFrq3.Value * 10)             'Value divided by 10.
            CnfgElcPrm.DRegParam(2) = ToUInt16(NumUpDwn_Cnfg_GnOvrCur3.Value)
            CnfgEngPrm.DRegParam(0) = ToUInt16(NumUpDwn_Cnfg_Rpm3.Value)

            CnfgElcPrm.DRegParam(4) = ToUInt16(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)

        Catch ex As Exception
            ' A failed conversion ends the method and the message is shown to the operator.
            MsgBox("GetPageGensConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub


    ''' <summary>
    ''' Copies the mains page into CnfgElcPrm. Only bit 0 of BitParam(0) is touched, and the rest of
    ''' the word is kept for the generator page bits.
    ''' </summary>
    Private Sub GetPageMainsConfig()
        Try
            Dim bMask As UShort = CnfgElcPrm.BitParam(0)

            If (ChckBx_Cnfg_Mains_PhsOrdr.Checked = True) Then
                bMask = bMask Or BSET(0)
            Else
                bMask = bMask And BCLR(0)
            End If

            CnfgElcPrm.BitParam(0) = bMask

            'Mains Phase ordering and measurement
            CnfgElcPrm.SRegParam(6) = ToUInt16(NumUpDwn_Cnfg_MnLVltLim.Value * 10 + 1000)      'Range -100 to 100 added by 1000 To be subtracted on R/W page
            ' The same offset scheme as the generator limits: value*10+1000, e.g. 110 is stored as
            ' 2100.
            CnfgElcPrm.SRegParam(7) = ToUInt16(NumUpDwn_Cnfg_MnHVltLim.Value * 10 + 1000)      'Range -100 to 200 added by 1000 To be subtracted on R/W page
            CnfgElcPrm.SRegParam(8) = ToUInt16(NumUpDwn_Cnfg_MnVltFl.Value)
            CnfgElcPrm.SRegParam(9) = ToUInt16(NumUpDwn_Cnfg_FrqLLim.Value * 10 + 1000)      'Range -100 to 100 added by 1000 To be Subtracted from W2Device
            CnfgElcPrm.SRegParam(10) = ToUInt16(NumUpDwn_Cnfg_FrqHLim.Value * 10 + 1000)        'Range -100 to 100 added by 1000 To be Subtracted from W2Device
            CnfgElcPrm.SRegParam(11) = ToUInt16(NumUpDwn_Cnfg_FrqFlTmr.Value)
            CnfgElcPrm.SRegParam(44) = ToUInt16(NumUpDwn_Cnfg_MnVltDrp.Value * 10)
            CnfgElcPrm.SRegParam(46) = CmbBx_Cnfg_Mains_ConTyp.SelectedIndex

            CnfgElcPrm.SRegParam(48) = ToUInt16(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(49) = ToUInt16(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(50) = ToUInt16(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(51) = ToUInt16(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(52) = ToUInt16(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2)


        Catch ex As Exception
            MsgBox("GetPageMainsConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the engine page into the CnfgPrgPrm and CnfgEngPrm tables. bMask is loaded here but
    ''' only stored at the end of the method, so an exception anywhere in between leaves bit 12 of
    ''' BitParam(3) unchanged.
    ''' </summary>
    Private Sub GetPageEngineConfig()
        Try
            Dim bMask As UShort = CnfgPrgPrm.BitParam(3)
            Dim bMask2 As UShort = CnfgPrgPrm.BitParam(0)

            ' This is bit 10 of CnfgPrgPrm.BitParam(0). It is a different word from the bit 10 set
            ' later in CnfgEngPrm.BitParam(0).
            If (ChckBx_RpmSns_FFreq.Checked = True) Then
                bMask2 = bMask2 Or BSET(10)
            Else
                bMask2 = bMask2 And BCLR(10)
            End If

            CnfgPrgPrm.BitParam(0) = bMask2

            ' The register holds the list position plus one, so the first entry is stored as 1 and
            ' 0 means nothing is selected. Unlike the other combo boxes, this one never stores -1.
            If (CmbBx_PolNum_Rpm.SelectedIndex < 0) Then
                CnfgPrgPrm.SRegParam(22) = 0
            Else
                CnfgPrgPrm.SRegParam(22) = CmbBx_PolNum_Rpm.SelectedIndex + 1
            End If


            CnfgPrgPrm.SRegParam(23) = ToUInt16(NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value)
            CnfgPrgPrm.SRegParam(25) = ToUInt16(NumUpDwn_Cnfg_LLim_Pmp.Value)
            CnfgPrgPrm.SRegParam(26) = ToUInt16(NumUpDwn_Cnfg_HLim_Pmp.Value)

            'EngineSupplyVoltageConfiguration
            CnfgElcPrm.SRegParam(22) = ToUInt16(NumUpDwn_Cnfg_WrnLVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(23) = ToUInt16(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(24) = ToUInt16(NumUpDwn_Cnfg_WrnHVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(25) = ToUInt16(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value * 10)
            CnfgElcPrm.SRegParam(26) = ToUInt16(NumUpDwn_Cnfg_VFlTmr_Bat.Value)

            'Engine or over running speed configuration 
            CnfgEngPrm.SRegParam(0) = ToUInt16(NumUpDwn_Cnfg_Rpm1.Value)
            CnfgEngPrm.SRegParam(1) = ToUInt16(NumUpDwn_Cnfg_Rpm2.Value)
            CnfgEngPrm.SRegParam(2) = ToUInt16(NumUpDwn_Cnfg_WrnLLim_Rpm.Value * 10 + 1000)               'Range -100 to 100 added by 1000 To be subtracted on R/W page
            CnfgEngPrm.SRegParam(3) = ToUInt16(NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value * 10 + 1000)            ' Range -100 to 200 added by 1000 To be subtracted on R/W page
            CnfgEngPrm.SRegParam(4) = ToUInt16(NumUpDwn_Cnfg_WrnHLim_Rpm.Value * 10 + 1000)               'Range -100 to 100 added by 1000 To be subtracted on R/W page
            CnfgEngPrm.SRegParam(5) = ToUInt16(NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value * 10 + 1000)             'Range -100 to 200 added by 1000 To be subtracted on R/W page
            CnfgEngPrm.SRegParam(6) = ToUInt16(NumUpDwn_Cnfg_FlTmr_Rpm.Value)
            CnfgEngPrm.SRegParam(7) = ToUInt16(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10)
            'LossOfSignalCheck 
            CnfgEngPrm.SRegParam(8) = CmbBx_LosSgnl_AlrmLvl.SelectedIndex
            CnfgEngPrm.SRegParam(9) = ToUInt16(NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value)
            'Charge Failure Configuration
            CnfgEngPrm.SRegParam(10) = ToUInt16(NumUpDwn_Cnfg_VFlWrn_Chrg.Value * 10)

            CnfgEngPrm.SRegParam(11) = ToUInt16(NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value * 10)
            CnfgEngPrm.SRegParam(12) = ToUInt16(NumUpDwn_Cnfg_VFlDly_Chrg.Value)
            'Heat Temp Configuration 
            CnfgEngPrm.SRegParam(13) = ToUInt16(NumUpDwn_Cnfg_HtTemp.Value)
            'Timer Configuration
            CnfgEngPrm.SRegParam(14) = ToUInt16(NumUpDwn_Cnfg_FlWait_Tmr.Value)
            CnfgEngPrm.SRegParam(15) = ToUInt16(NumUpDwn_Cnfg_Prht_Tmr.Value)
            CnfgEngPrm.SRegParam(16) = ToUInt16(NumUpDwn_Cnfg_Tmr_Crnk.Value)
            CnfgEngPrm.SRegParam(17) = ToUInt16(NumUpDwn_Cnfg_RestTmr_Crnk.Value)
            CnfgEngPrm.SRegParam(18) = ToUInt16(NumUpDwn_Cnfg_EngHt_Tmr.Value)
            If RdBtn_Cnfg_HtMth_Tmr.Checked = True Then
                ' The index comes from HarmChnIxMax, as on the generator page. The timer option
                ' stores 0 and any other option stores 1.
                CnfgEngPrm.SRegParam(HarmChnIxMax) = 0
            Else
                CnfgEngPrm.SRegParam(HarmChnIxMax) = 1
            End If
            CnfgEngPrm.SRegParam(20) = ToUInt16(NumUpDwn_Cnfg_ColDwn_Tmr.Value)
            CnfgEngPrm.SRegParam(21) = ToUInt16(NumUpDwn_Cnfg_StpSlnd_Tmr.Value)
            CnfgEngPrm.SRegParam(22) = ToUInt16(NumUpDwn_Cnfg_StrtNum.Value)
            CnfgEngPrm.SRegParam(23) = ToUInt16(NumUpDwn_Cnfg_Chk_Tmr.Value)
            CnfgEngPrm.SRegParam(24) = ToUInt16(NumUpDwn_Cnfg_IdlSpd_Tmr.Value)
            CnfgEngPrm.SRegParam(84) = ToUInt16(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
            CnfgEngPrm.SRegParam(85) = ToUInt16(NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value)
            CnfgEngPrm.SRegParam(86) = ToUInt16(NumUpDwn_Cnfg_MsgDly_J1939.Value)
            CnfgEngPrm.SRegParam(87) = ToUInt16(NumUpDwn_Cnfg_SpeedAbs_J1939.Value)
            ' Stored in tenths, e.g. 2.5 is stored as 25.
            CnfgEngPrm.SRegParam(88) = ToUInt16(NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10)
            CnfgEngPrm.SRegParam(89) = ToUInt16(NumUpDwn_Cnfg_SPNMask_J1939.Value)
            CnfgEngPrm.SRegParam(90) = ToUInt16(NumUpDwn_Cnfg_FMIMask_J1939.Value)

            CnfgEngPrm.SRegParam(25) = ToUInt16(NumUpDwn_Cnfg_IdlHldOf_Tmr.Value)
            CnfgEngPrm.SRegParam(26) = ToUInt16(NumUpDwn_Cnfg__GsSlnd_Tmr.Value)
            CnfgEngPrm.SRegParam(27) = ToUInt16(NumUpDwn_Cnfg_Vlt_CrnkCt.Value)
            CnfgEngPrm.SRegParam(28) = ToUInt16(NumUpDwn_Cnfg_Frq_CrnkCt.Value)
            CnfgEngPrm.SRegParam(29) = ToUInt16(NumUpDwn_Cnfg_Rpm_CrnkCt.Value)
            CnfgEngPrm.SRegParam(30) = ToUInt16(NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10)
            CnfgEngPrm.SRegParam(31) = ToUInt16(NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value)
            CnfgEngPrm.SRegParam(32) = ToUInt16(NumUpDwn_Cnfg_Vlm_Tnk.Value)
            CnfgEngPrm.SRegParam(33) = ToUInt16(NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10)

            CnfgEngPrm.SRegParam(36) = ToUInt16(NumUpDwn_Cnfg_TOn_Colr.Value)
            CnfgEngPrm.SRegParam(37) = ToUInt16(NumUpDwn_Cnfg_TOf_Colr.Value)
            CnfgEngPrm.SRegParam(40) = ToUInt16(NumUpDwn_Cnfg_TOn_Htr.Value)
            CnfgEngPrm.SRegParam(41) = ToUInt16(NumUpDwn_Cnfg_TOf_Htr.Value)
            CnfgEngPrm.SRegParam(44) = ToUInt16(NumUpDwn_Cnfg_OvrRnTmr_Fan.Value)
            CnfgEngPrm.SRegParam(46) = ToUInt16(NumUpDwn_Cnfg_FnTOn_Cnpy.Value)
            CnfgEngPrm.SRegParam(47) = ToUInt16(NumUpDwn_Cnfg_FnTOf_Cnpy.Value)
            CnfgEngPrm.SRegParam(50) = ToUInt16(NumUpDwn_Cnfg_FnTOn_Amb.Value)
            CnfgEngPrm.SRegParam(51) = ToUInt16(NumUpDwn_Cnfg_FnTOf_Amb.Value)

            'Engine Service Configuration Parameters
            CnfgEngPrm.SRegParam(54) = ToUInt16(NumUpDwn_Cnfg_HrTSrvc1.Value)
            CnfgEngPrm.SRegParam(55) = ToUInt16(NumUpDwn_Cnfg_MtTSrvc1.Value)
            CnfgEngPrm.SRegParam(56) = CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex
            CnfgEngPrm.SRegParam(57) = ToUInt16(NumUpDwn_Cnfg_HrTSrvc2.Value)
            CnfgEngPrm.SRegParam(58) = ToUInt16(NumUpDwn_Cnfg_MtTSrvc2.Value)
            CnfgEngPrm.SRegParam(59) = CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex
            CnfgEngPrm.SRegParam(60) = ToUInt16(NumUpDwn_Cnfg_HrTSrvc3.Value)
            CnfgEngPrm.SRegParam(61) = ToUInt16(NumUpDwn_Cnfg_MtTSrvc3.Value)
            CnfgEngPrm.SRegParam(62) = CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex

            'Engine brand configuration for J1939
            CnfgEngPrm.SRegParam(63) = CmbBx_EngBrnd_J1939.SelectedIndex
            CnfgEngPrm.SRegParam(64) = CmbBx_EcuTyp_J1939.SelectedIndex
            ' The same offset as the other signed limits, e.g. -2.5 is stored as 975 and 0 as
            ' 1000.
            CnfgEngPrm.SRegParam(65) = ToUInt16((NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10) + 1000)
            CnfgEngPrm.SRegParam(66) = ToUInt16(NumUpDwn_Cnfg_HAirWrn_J1939.Value)
            CnfgEngPrm.SRegParam(67) = ToUInt16(NumUpDwn_Cnfg_HAirShd_J1939.Value)
            CnfgEngPrm.SRegParam(68) = ToUInt16(NumUpDwn_Cnfg_LColWrn_J1939.Value * 10)
            CnfgEngPrm.SRegParam(69) = ToUInt16(NumUpDwn_Cnfg_LColShd_J1939.Value * 10)

            CnfgEngPrm.SRegParam(70) = ToUInt16(NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10)
            ' Half-second units, e.g. 10 s is stored as 20.
            CnfgEngPrm.SRegParam(71) = ToUInt16(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2)

            'Screw Compressor Parameter configuration
            CnfgEngPrm.SRegParam(72) = ToUInt16(NumUpDwn_Cnfg_FillOutTmr.Value)

            CnfgEngPrm.SRegParam(73) = ToUInt16(NumUpDwn_MultiLoadSubstract.Value)
            CnfgEngPrm.SRegParam(74) = ToUInt16(NumUpDwn_MultiLoadAdd.Value)

            CnfgEngPrm.SRegParam(80) = ToUInt16(NumUpDwn_MultiLoadSubstractionStart.Value)
            CnfgEngPrm.SRegParam(81) = ToUInt16(NumUpDwn_MultiLoadSubstractionWait.Value)
            CnfgEngPrm.SRegParam(82) = ToUInt16(NumUpDwn_MultiLoadAddStart.Value)
            CnfgEngPrm.SRegParam(83) = ToUInt16(NumUpDwn_MultiLoadAddWait.Value)

            'Engine ParameterConfiguration Digital Bit set
            Dim bUsed8Bit As UShort = CnfgEngPrm.BitParam(0)
            'LosCheck,ChargeInput,CcrankWaiOilPress
            If (ChckBx_LosSgnl_Chck.Checked = True) Then
                bUsed8Bit = bUsed8Bit Or BSET(5)
            Else
                bUsed8Bit = bUsed8Bit And BCLR(5)
            End If

            If (ChckBx_Cnfg_ChrgVlt_Inp.Checked = True) Then
                bUsed8Bit = bUsed8Bit Or BSET(1)
            Else
                bUsed8Bit = bUsed8Bit And BCLR(1)
            End If

            If (ChckBx_CrnkCtWOilPrs.Checked = True) Then
                bUsed8Bit = bUsed8Bit Or BSET(0)
            Else
                bUsed8Bit = bUsed8Bit And BCLR(0)
            End If

            'J1939 Engine Bit set
            If (ChckBx_CanEnb_J1939.Checked = True) Then
                bUsed8Bit = bUsed8Bit Or BSET(2)
            Else
                bUsed8Bit = bUsed8Bit And BCLR(2)
            End If

            If (ChckBx_CanDisECMSpeed.Checked = True) Then
                bUsed8Bit = bUsed8Bit Or BSET(10)
            Else
                bUsed8Bit = bUsed8Bit And BCLR(10)
            End If
            If (ChckBx_SpeedTggl_J1939.Checked = True) Then
                bUsed8Bit = bUsed8Bit Or BSET(11)
            Else
                bUsed8Bit = bUsed8Bit And BCLR(11)
            End If

            ' Only index 1 sets bit 3. Index 0, no selection and any later entry all clear it.
            ' This differs from the greater-than-zero test used on the generator page.
            If (CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1) Then
                bUsed8Bit = bUsed8Bit Or BSET(3)
            Else
                bUsed8Bit = bUsed8Bit And BCLR(3)
            End If

            If (CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1) Then
                bUsed8Bit = bUsed8Bit Or BSET(4)
            Else
                bUsed8Bit = bUsed8Bit And BCLR(4)
            End If

            ' Bits 7, 8 and 9 match service intervals 1, 2 and 3, in that order.
            If (ChckBx_Cnfg_Srvc1_Rst.Checked = True) Then
                bUsed8Bit = bUsed8Bit Or BSET(7)
            Else
                bUsed8Bit = bUsed8Bit And BCLR(7)
            End If

            If (ChckBx_Cnfg_Srvc2_Rst.Checked = True) Then
                bUsed8Bit = bUsed8Bit Or BSET(8)
            Else
                bUsed8Bit = bUsed8Bit And BCLR(8)
            End If

            If (ChckBx_Cnfg_Srvc3_Rst.Checked = True) Then
                bUsed8Bit = bUsed8Bit Or BSET(9)
            Else
                bUsed8Bit = bUsed8Bit And BCLR(9)
            End If

            CnfgEngPrm.BitParam(0) = bUsed8Bit


            ' bMask was read from CnfgPrgPrm.BitParam(3) at the start of the method, so this
            ' bit-12 change is the only one made to that word here.
            If (ChckBx_Eng_Srv_Opt_MntDone.Checked = True) Then
                bMask = bMask Or BSET(12)
            Else
                bMask = bMask And BCLR(12)
            End If

            CnfgPrgPrm.BitParam(3) = bMask

        Catch ex As Exception
            MsgBox("GetPageEngineConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub


#End Region

#End Region

End Class
End Namespace
