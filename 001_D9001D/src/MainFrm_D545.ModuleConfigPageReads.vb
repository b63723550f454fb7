' Copies the settings on the module configuration page into the parameter buffers CnfgPrgPrm and
' CnfgExtrPrm, and changes no control on the form. Numeric and combo box values go straight into
' registers. Check boxes are merged into four stored control-bit words plus a fifth word built
' from zero. Exercise slots and weekly scheduler check lists are packed into 16-bit registers. The
' two SNTP address texts are fitted into fixed-size byte arrays. A single Try covers every step,
' so an exception stops all later steps while earlier writes stay in the buffers.
Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits Form

    ''' <summary>
    ''' Writes into the shared CnfgPrgPrm and CnfgExtrPrm objects in place and returns nothing.
    ''' Whatever later uses those buffers must run after this method, or it will use the values from
    ''' before the edit.
    ''' </summary>
    Private Sub GetPageModuleConfig()
        ' Scratch word for building each control-bit register. It is reused for every block, so
        ' each block reloads or zeroes it before use.
        Dim WrdVal As UInt16
        Dim Indx As Integer
        Dim RegValU16 As UInt16
        Dim ChrArr As Byte()

        ' An exception anywhere below ends the whole method. For example, a weekly check list with
        ' fewer than 24 items throws on GetItemChecked, and then the later days, the Modbus word
        ' and both SNTP addresses keep their old values.
        Try

            'Get AlarmFaultHoldOff config
            CnfgPrgPrm.SRegParam(0) = NumUpDwn_Cnfg_LcdCntrst.Value
            ' NumericUpDown.Value is a Decimal, so these assignments depend on the type of
            ' SRegParam to convert or round it.
            CnfgPrgPrm.SRegParam(1) = NumUpDwn_Cnfg_ScrnScrlTmr.Value
            CnfgPrgPrm.SRegParam(2) = CmbBx_Cnfg_Lng.SelectedIndex
            CnfgPrgPrm.SRegParam(3) = CmbBx_Cnfg_GDefDsply.SelectedIndex
            CnfgPrgPrm.SRegParam(4) = NumUpDwn_Cnfg_FltHldOf.Value
            CnfgPrgPrm.SRegParam(5) = NumUpDwn_Cnfg_AlrmRly.Value
            CnfgPrgPrm.SRegParam(6) = nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value

            ' An empty box stores 0. Any other text that is not a whole number from 0 to 65535 is
            ' reported, the register keeps its earlier value, and every later step still runs.
            If MskdTxtBx_Cnfg_SimCPin.Text = "" Then
                CnfgPrgPrm.SRegParam(11) = 0
            Else
                Dim SimPin As UInt16
                If UInt16.TryParse(MskdTxtBx_Cnfg_SimCPin.Text, SimPin) Then
                    CnfgPrgPrm.SRegParam(11) = SimPin
                Else
                    MsgBox(languageDict("GSMSimCardPinNo") & " : " & languageDict("CntrsSetClearMsg3"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            End If

            ' The on and off times are stored divided by 5, so a control showing 25 stores 5. The
            ' off time goes to register 43, not next to register 15.
            CnfgPrgPrm.SRegParam(15) = NumUpDwn_Cnfg_FlshRlyOn.Value / 5
            CnfgPrgPrm.SRegParam(43) = NumUpDwn_Cnfg_FlshRlyOff.Value / 5
            CnfgPrgPrm.SRegParam(44) = CmbBx_Cnfg_UntFnctntly.SelectedIndex
            ' Register numbers here are not in order (16, then 56 to 59). Each control is tied to
            ' its own fixed index, and the order of the statements does not matter.
            CnfgPrgPrm.SRegParam(16) = NumUpDwn_Cnfg_RtcCoef.Value
            CnfgPrgPrm.SRegParam(56) = NumUpDwn_Cnfg_DtLogPeriod.Value
            CnfgPrgPrm.SRegParam(57) = NumUpDwn_Cnfg_BckLghOffTmr.Value
            CnfgPrgPrm.SRegParam(58) = NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value
            CnfgPrgPrm.SRegParam(59) = TrckBr_Cnfg_LclTmZn.Value

            ' The SNTP refresh rate and both port numbers go to the word registers WRegParam 3, 1
            ' and 2, not to SRegParam.
            CnfgPrgPrm.WRegParam(3) = NumUpDwn_Cnfg_SNTP_RfrshRt.Value
            CnfgPrgPrm.WRegParam(1) = NumUpDwn_Cnfg_SNTPPort1.Value
            CnfgPrgPrm.WRegParam(2) = NumUpDwn_Cnfg_SNTPPort2.Value

            'Get SysControlBits-1
            WrdVal = CnfgPrgPrm.BitParam(1)
            ' WrdVal starts from the stored BitParam(1) rather than 0, so bits with no control on
            ' this page are not reset here. Each check box then ORs BSET(n) when checked or ANDs
            ' BCLR(n) when not.
            If (ChckBx_Cnfg_StsPrmptEn.Checked = True) Then
                WrdVal = WrdVal Or BSET(14)
            Else
                WrdVal = WrdVal And BCLR(14)
            End If

            If (ChckBx_Cnfg_RemConEn.Checked = True) Then
                WrdVal = WrdVal Or BSET(12)
            Else
                WrdVal = WrdVal And BCLR(12)
            End If

            If (ChckBx_Cnfg_EngCntOnly.Checked = True) Then
                WrdVal = WrdVal Or BSET(13)
            Else
                WrdVal = WrdVal And BCLR(13)
            End If

            If (ChckBx_Cnfg_EvntPrdc.Checked = True) Then
                WrdVal = WrdVal Or BSET(5)
            Else
                WrdVal = WrdVal And BCLR(5)
            End If

            If (ChckBx_Cnfg_EvntMdChng.Checked = True) Then
                WrdVal = WrdVal Or BSET(6)
            Else
                WrdVal = WrdVal And BCLR(6)
            End If

            If (ChckBx_Cnfg_EvntMnFail.Checked = True) Then
                WrdVal = WrdVal Or BSET(7)
            Else
                WrdVal = WrdVal And BCLR(7)
            End If

            If (ChckBx_Cnfg_EvntMnRstr.Checked = True) Then
                WrdVal = WrdVal Or BSET(8)
            Else
                WrdVal = WrdVal And BCLR(8)
            End If

            If (ChckBx_Cnfg_EvntShtDwn.Checked = True) Then
                WrdVal = WrdVal Or BSET(9)
            Else
                WrdVal = WrdVal And BCLR(9)
            End If

            If (ChckBx_Cnfg_EvntLdDmp.Checked = True) Then
                WrdVal = WrdVal Or BSET(10)
            Else
                WrdVal = WrdVal And BCLR(10)
            End If

            If (ChckBx_Cnfg_EvntWrn.Checked = True) Then
                WrdVal = WrdVal Or BSET(11)
            Else
                WrdVal = WrdVal And BCLR(11)
            End If

            ' Bits 14, 12 and 13 come first, then 5 to 11, then 15, 4 and 3. The bit number in
            ' each branch, not the statement order, decides where each option lands.
            If (ChckBx_Cnfg_EvntPgmEnt.Checked = True) Then
                WrdVal = WrdVal Or BSET(15)
            Else
                WrdVal = WrdVal And BCLR(15)
            End If

            ' Only index 1 selects BSET(4). Index 0, any other index, and -1 (nothing selected)
            ' all take the BCLR(4) branch.
            If (CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1) Then
                WrdVal = WrdVal Or BSET(4)
            Else
                WrdVal = WrdVal And BCLR(4)
            End If

            ' With two radio buttons, Load takes BSET(3) and Gens takes BCLR(3). If neither is
            ' checked, no branch runs and bit 3 keeps the value read from BitParam(1).
            If (RdBtn_Cnfg_CTLctn_Load.Checked = True) Then
                WrdVal = WrdVal Or BSET(3)
            ElseIf (RdBtn_Cnfg_CTLctn_Gens.Checked = True) Then
                WrdVal = WrdVal And BCLR(3)
            End If
            ' Nothing is written back until every option for this word is merged, so the buffer
            ' only ever holds the finished word.
            CnfgPrgPrm.BitParam(1) = WrdVal

            'Get SysControlBits-0
            WrdVal = CnfgPrgPrm.BitParam(0)
            ' BitParam(0) follows the same read-modify-write pattern, starting from its stored
            ' value. Only bits 0, 2, 3, 4, 9, 12, 13 and 15 are handled here.
            If (ChckBx_Cnfg_IntAlrmRly.Checked = True) Then
                WrdVal = WrdVal Or BSET(0)
            Else
                WrdVal = WrdVal And BCLR(0)
            End If

            If (ChckBx_Cnfg_WrnBfrStrt.Checked = True) Then
                WrdVal = WrdVal Or BSET(12)
            Else
                WrdVal = WrdVal And BCLR(12)
            End If

            If (ChckBx_Cnfg_LtchAllWrn.Checked = True) Then
                WrdVal = WrdVal Or BSET(13)
            Else
                WrdVal = WrdVal And BCLR(13)
            End If

            If (ChckBx_Cnfg_EmrBckUp.Checked = True) Then
                WrdVal = WrdVal Or BSET(2)
            Else
                WrdVal = WrdVal And BCLR(2)
            End If

            If (ChckBx_Cnfg_DlydSimMain.Checked = True) Then
                WrdVal = WrdVal Or BSET(4)
            Else
                WrdVal = WrdVal And BCLR(4)
            End If

            If (ChckBx_Cnfg_OilPrsSwPr.Checked = True) Then
                WrdVal = WrdVal Or BSET(9)
            Else
                WrdVal = WrdVal And BCLR(9)
            End If

            If (ChckBx_Cnfg_MdExrOnLd.Checked = True) Then
                WrdVal = WrdVal Or BSET(3)
            Else
                WrdVal = WrdVal And BCLR(3)
            End If

            If (ChckBx_Cnfg_MdExrEnb.Checked = True) Then
                WrdVal = WrdVal Or BSET(15)
            Else
                WrdVal = WrdVal And BCLR(15)
            End If
            CnfgPrgPrm.BitParam(0) = WrdVal

            'Get SysControlBits-2
            WrdVal = CnfgPrgPrm.BitParam(2)
            ' BitParam(2) is handled the same way as the other words, with bits 0 to 14 each tied
            ' to one check box and bit 15 not handled here.
            If (ChckBx_Cnfg_BzrEnb.Checked = True) Then
                WrdVal = WrdVal Or BSET(0)
            Else
                WrdVal = WrdVal And BCLR(0)
            End If

            If (ChckBx_Cnfg_RvrsCTDir.Checked = True) Then
                WrdVal = WrdVal Or BSET(1)
            Else
                WrdVal = WrdVal And BCLR(1)
            End If

            If (ChckBx_Cnfg_SmsOnIPChng.Checked = True) Then
                WrdVal = WrdVal Or BSET(2)
            Else
                WrdVal = WrdVal And BCLR(2)
            End If

            If (ChckBx_Cnfg_EMailOnIPChng.Checked = True) Then
                WrdVal = WrdVal Or BSET(3)
            Else
                WrdVal = WrdVal And BCLR(3)
            End If
            If (ChckBx_Cnfg_WebCntrl.Checked = True) Then
                WrdVal = WrdVal Or BSET(4)
            Else
                WrdVal = WrdVal And BCLR(4)
            End If

            If (ChckBx_Cnfg_WebPrgrm.Checked = True) Then
                WrdVal = WrdVal Or BSET(5)
            Else
                WrdVal = WrdVal And BCLR(5)
            End If

            If (ChckBx_Cnfg_EthrntGtwyEnb.Checked = True) Then
                WrdVal = WrdVal Or BSET(6)
            Else
                WrdVal = WrdVal And BCLR(6)
            End If

            If (ChckBx_Cnfg_GprsGtWyEnb.Checked = True) Then
                WrdVal = WrdVal Or BSET(7)
            Else
                WrdVal = WrdVal And BCLR(7)
            End If

            If (ChckBx_Cnfg_EvntEngStr.Checked = True) Then
                WrdVal = WrdVal Or BSET(8)
            Else
                WrdVal = WrdVal And BCLR(8)
            End If

            If (ChckBx_Cnfg_EvntEngStp.Checked = True) Then
                WrdVal = WrdVal Or BSET(9)
            Else
                WrdVal = WrdVal And BCLR(9)
            End If

            If (ChckBx_Cnfg_EvntGnsOnLd.Checked = True) Then
                WrdVal = WrdVal Or BSET(10)
            Else
                WrdVal = WrdVal And BCLR(10)
            End If

            If (ChckBx_Cnfg_EvntGnsOffLd.Checked = True) Then
                WrdVal = WrdVal Or BSET(11)
            Else
                WrdVal = WrdVal And BCLR(11)
            End If

            If (ChckBx_Cnfg_RmtLckEn.Checked = True) Then
                WrdVal = WrdVal Or BSET(12)
            Else
                WrdVal = WrdVal And BCLR(12)
            End If

            If (ChckBx_Cnfg_CheckUnitNotTested.Checked = True) Then
                WrdVal = WrdVal Or BSET(13)
            Else
                WrdVal = WrdVal And BCLR(13)
            End If

            If (ChckBx_Cnfg_DisStopLoadDump.Checked = True) Then
                WrdVal = WrdVal Or BSET(14)
            Else
                WrdVal = WrdVal And BCLR(14)
            End If
            CnfgPrgPrm.BitParam(2) = WrdVal

            'Get SysControlBits-3
            WrdVal = CnfgPrgPrm.BitParam(3)
            ' BitParam(3) mixes check boxes with two combo boxes. Bits 11 and 12 are not handled
            ' here and keep their stored state.
            If (ChckBx_Cnfg_SmsCommandsEnb.Checked = True) Then
                WrdVal = WrdVal Or BSET(0)
            Else
                WrdVal = WrdVal And BCLR(0)
            End If

            If (ChckBx_Cnfg_OpenWithLastMode.Checked = True) Then
                WrdVal = WrdVal Or BSET(1)
            Else
                WrdVal = WrdVal And BCLR(1)
            End If

            If (ChckBx_Cnfg_EMailOnMainsChange.Checked = True) Then
                WrdVal = WrdVal Or BSET(2)
            Else
                WrdVal = WrdVal And BCLR(2)
            End If

            If (ChckBx_Cnfg_CheckAutoNotReady.Checked = True) Then
                WrdVal = WrdVal Or BSET(3)
            Else
                WrdVal = WrdVal And BCLR(3)
            End If

            If (ChckBx_FuelCounterPulsesFromMPU.Checked = True) Then
                WrdVal = WrdVal Or BSET(4)
            Else
                WrdVal = WrdVal And BCLR(4)
            End If

            ' Any unit index above 0 selects BSET(5). Index 0 and -1 (nothing selected) both take
            ' BCLR(5).
            If (CmbBx_FuelVolumeUnit.SelectedIndex > 0) Then
                WrdVal = WrdVal Or BSET(5)
            Else
                WrdVal = WrdVal And BCLR(5)
            End If


            If (ChckBx_Cnfg_SmsOnEngineRunStop.Checked = True) Then
                WrdVal = WrdVal Or BSET(6)
            Else
                WrdVal = WrdVal And BCLR(6)
            End If

            If (ChckBx_Cnfg_EMailOnEngineRunStop.Checked = True) Then
                WrdVal = WrdVal Or BSET(7)
            Else
                WrdVal = WrdVal And BCLR(7)
            End If

            ' Same rule as the volume unit: only a selected index greater than 0 takes BSET(8).
            If (CmbBx_FuelCntType.SelectedIndex > 0) Then
                WrdVal = WrdVal Or BSET(8)
            Else
                WrdVal = WrdVal And BCLR(8)
            End If
            If (ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = True) Then
                WrdVal = WrdVal Or BSET(9)
            Else
                WrdVal = WrdVal And BCLR(9)
            End If

            If (ChckBx_Cnfg_CTSec.Checked = True) Then
                WrdVal = WrdVal Or BSET(10)
            Else
                WrdVal = WrdVal And BCLR(10)
            End If

            If (ChckBx_Cnfg_StpStsScr.Checked = True) Then
                WrdVal = WrdVal Or BSET(13)
            Else
                WrdVal = WrdVal And BCLR(13)
            End If
            If (ChckBx_Cnfg_GSMLocActive.Checked = True) Then
                WrdVal = WrdVal Or BSET(14)
            Else
                WrdVal = WrdVal And BCLR(14)
            End If

            CnfgPrgPrm.BitParam(3) = WrdVal
            'Get Cmbx-1 and Cmbx-2
            RegValU16 = 0
            ' Packs the day index into the high byte and the week index into the low byte. Day 3
            ' and week 2 give 3<<8 = 768, plus 2, for 770. If a combo box has nothing selected,
            ' its -1 becomes 255 in its byte, so both unselected gives 65535.
            RegValU16 = (CmbBx_Cnfg_MdExrDay1.SelectedIndex << 8) And 65280US
            RegValU16 += (CmbBx_Cnfg_MdExrWk1.SelectedIndex And 255US)
            CnfgExtrPrm.SRegParam(30) = RegValU16

            ' Start time is packed with the minute in the high byte and the hour in the low byte.
            ' For 14:30, 30<<8 = 7680, plus 14, gives 7694. The picker's date part and seconds are
            ' dropped.
            RegValU16 = (DtTmPckr_ExrStrTm1.Value.Minute << 8) And 65280US
            RegValU16 += (DtTmPckr_ExrStrTm1.Value.Hour And 255US)
            CnfgExtrPrm.SRegParam(31) = RegValU16

            ' The duration uses the same minute-high, hour-low layout, so a picker set to 01:45
            ' stores 45<<8 + 1 = 11521.
            RegValU16 = (DtTmPckr_ExrDrtTm1.Value.Minute << 8) And 65280US
            RegValU16 += (DtTmPckr_ExrDrtTm1.Value.Hour And 255US)
            CnfgExtrPrm.SRegParam(32) = RegValU16

            ' Slots 2 to 7 repeat slot 1's three-register pattern (day/week, start, duration) at
            ' CnfgExtrPrm indexes 33 to 50. Each slot is three registers past the one before it.
            RegValU16 = (CmbBx_Cnfg_MdExrDay2.SelectedIndex << 8) And 65280US
            RegValU16 += (CmbBx_Cnfg_MdExrWk2.SelectedIndex And 255US)
            CnfgExtrPrm.SRegParam(33) = RegValU16

            RegValU16 = (DtTmPckr_ExrStrTm2.Value.Minute << 8) And 65280US
            RegValU16 += (DtTmPckr_ExrStrTm2.Value.Hour And 255US)
            CnfgExtrPrm.SRegParam(34) = RegValU16

            RegValU16 = (DtTmPckr_ExrDrtTm2.Value.Minute << 8) And 65280US
            RegValU16 += (DtTmPckr_ExrDrtTm2.Value.Hour And 255US)
            CnfgExtrPrm.SRegParam(35) = RegValU16

            RegValU16 = (CmbBx_Cnfg_MdExrDay3.SelectedIndex << 8) And 65280US
            RegValU16 += (CmbBx_Cnfg_MdExrWk3.SelectedIndex And 255US)
            CnfgExtrPrm.SRegParam(36) = RegValU16

            RegValU16 = (DtTmPckr_ExrStrTm3.Value.Minute << 8) And 65280US
            RegValU16 += (DtTmPckr_ExrStrTm3.Value.Hour And 255US)
            CnfgExtrPrm.SRegParam(37) = RegValU16

            RegValU16 = (DtTmPckr_ExrDrtTm3.Value.Minute << 8) And 65280US
            RegValU16 += (DtTmPckr_ExrDrtTm3.Value.Hour And 255US)
            CnfgExtrPrm.SRegParam(38) = RegValU16

            RegValU16 = (CmbBx_Cnfg_MdExrDay4.SelectedIndex << 8) And 65280US
            RegValU16 += (CmbBx_Cnfg_MdExrWk4.SelectedIndex And 255US)
            CnfgExtrPrm.SRegParam(39) = RegValU16

            RegValU16 = (DtTmPckr_ExrStrTm4.Value.Minute << 8) And 65280US
            RegValU16 += (DtTmPckr_ExrStrTm4.Value.Hour And 255US)
            CnfgExtrPrm.SRegParam(40) = RegValU16

            RegValU16 = (DtTmPckr_ExrDrtTm4.Value.Minute << 8) And 65280US
            RegValU16 += (DtTmPckr_ExrDrtTm4.Value.Hour And 255US)
            CnfgExtrPrm.SRegParam(41) = RegValU16

            RegValU16 = (CmbBx_Cnfg_MdExrDay5.SelectedIndex << 8) And 65280US
            RegValU16 += (CmbBx_Cnfg_MdExrWk5.SelectedIndex And 255US)
            CnfgExtrPrm.SRegParam(42) = RegValU16

            RegValU16 = (DtTmPckr_ExrStrTm5.Value.Minute << 8) And 65280US
            RegValU16 += (DtTmPckr_ExrStrTm5.Value.Hour And 255US)
            CnfgExtrPrm.SRegParam(43) = RegValU16

            RegValU16 = (DtTmPckr_ExrDrtTm5.Value.Minute << 8) And 65280US
            RegValU16 += (DtTmPckr_ExrDrtTm5.Value.Hour And 255US)
            CnfgExtrPrm.SRegParam(44) = RegValU16

            RegValU16 = (CmbBx_Cnfg_MdExrDay6.SelectedIndex << 8) And 65280US
            RegValU16 += (CmbBx_Cnfg_MdExrWk6.SelectedIndex And 255US)
            CnfgExtrPrm.SRegParam(45) = RegValU16

            RegValU16 = (DtTmPckr_ExrStrTm6.Value.Minute << 8) And 65280US
            RegValU16 += (DtTmPckr_ExrStrTm6.Value.Hour And 255US)
            CnfgExtrPrm.SRegParam(46) = RegValU16

            RegValU16 = (DtTmPckr_ExrDrtTm6.Value.Minute << 8) And 65280US
            RegValU16 += (DtTmPckr_ExrDrtTm6.Value.Hour And 255US)
            CnfgExtrPrm.SRegParam(47) = RegValU16

            RegValU16 = (CmbBx_Cnfg_MdExrDay7.SelectedIndex << 8) And 65280US
            RegValU16 += (CmbBx_Cnfg_MdExrWk7.SelectedIndex And 255US)
            CnfgExtrPrm.SRegParam(48) = RegValU16

            RegValU16 = (DtTmPckr_ExrStrTm7.Value.Minute << 8) And 65280US
            RegValU16 += (DtTmPckr_ExrStrTm7.Value.Hour And 255US)
            CnfgExtrPrm.SRegParam(49) = RegValU16

            RegValU16 = (DtTmPckr_ExrDrtTm7.Value.Minute << 8) And 65280US
            RegValU16 += (DtTmPckr_ExrDrtTm7.Value.Hour And 255US)
            CnfgExtrPrm.SRegParam(50) = RegValU16

            '*************************************************************************************
            '<WEEKLY SCHEDULER SETTINGS>
            '*************************************************************************************
            'Monday

            WrdVal = 0
            ' Each day's check list holds 24 items split across two registers. Items 0 to 15 map
            ' to bits 0 to 15 of the first register, and the word starts at 0, so nothing stored
            ' earlier carries over.
            For Indx = 0 To 15 Step 1
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(Indx) = True Then
                    WrdVal = WrdVal Or BSET(Indx)
                Else
                    WrdVal = WrdVal And BCLR(Indx)
                End If
            Next

            CnfgExtrPrm.SRegParam(16) = WrdVal

            WrdVal = 0
            ' Items 16 to 23 go to bits 0 to 7 of the day's second register, so item 18 lands on
            ' bit 2. Bits 8 to 15 of that register come only from the starting 0.
            For Indx = 0 To 7 Step 1
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(Indx + 16) = True Then
                    WrdVal = WrdVal Or BSET(Indx)
                Else
                    WrdVal = WrdVal And BCLR(Indx)
                End If
            Next

            CnfgExtrPrm.SRegParam(17) = WrdVal

            'Tuesday

            WrdVal = 0
            ' Tuesday to Sunday repeat Monday's pattern. Each day uses the next pair of registers,
            ' 18/19 up to 28/29, so register 16 plus twice the day offset is the first word of
            ' each day.
            For Indx = 0 To 15 Step 1
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(Indx) = True Then
                    WrdVal = WrdVal Or BSET(Indx)
                Else
                    WrdVal = WrdVal And BCLR(Indx)
                End If
            Next

            CnfgExtrPrm.SRegParam(18) = WrdVal

            WrdVal = 0
            For Indx = 0 To 7 Step 1
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(Indx + 16) = True Then
                    WrdVal = WrdVal Or BSET(Indx)
                Else
                    WrdVal = WrdVal And BCLR(Indx)
                End If
            Next

            CnfgExtrPrm.SRegParam(19) = WrdVal

            'Wednesday

            WrdVal = 0
            For Indx = 0 To 15 Step 1
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(Indx) = True Then
                    WrdVal = WrdVal Or BSET(Indx)
                Else
                    WrdVal = WrdVal And BCLR(Indx)
                End If
            Next

            CnfgExtrPrm.SRegParam(20) = WrdVal

            WrdVal = 0
            For Indx = 0 To 7 Step 1
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(Indx + 16) = True Then
                    WrdVal = WrdVal Or BSET(Indx)
                Else
                    WrdVal = WrdVal And BCLR(Indx)
                End If
            Next

            CnfgExtrPrm.SRegParam(21) = WrdVal

            'Thursday

            WrdVal = 0
            For Indx = 0 To 15 Step 1
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(Indx) = True Then
                    WrdVal = WrdVal Or BSET(Indx)
                Else
                    WrdVal = WrdVal And BCLR(Indx)
                End If
            Next

            CnfgExtrPrm.SRegParam(22) = WrdVal

            WrdVal = 0
            For Indx = 0 To 7 Step 1
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(Indx + 16) = True Then
                    WrdVal = WrdVal Or BSET(Indx)
                Else
                    WrdVal = WrdVal And BCLR(Indx)
                End If
            Next

            CnfgExtrPrm.SRegParam(23) = WrdVal

            'Friday

            WrdVal = 0
            For Indx = 0 To 15 Step 1
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(Indx) = True Then
                    WrdVal = WrdVal Or BSET(Indx)
                Else
                    WrdVal = WrdVal And BCLR(Indx)
                End If
            Next

            CnfgExtrPrm.SRegParam(24) = WrdVal

            WrdVal = 0
            For Indx = 0 To 7 Step 1
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(Indx + 16) = True Then
                    WrdVal = WrdVal Or BSET(Indx)
                Else
                    WrdVal = WrdVal And BCLR(Indx)
                End If
            Next

            CnfgExtrPrm.SRegParam(25) = WrdVal

            'Saturday

            WrdVal = 0
            For Indx = 0 To 15 Step 1
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(Indx) = True Then
                    WrdVal = WrdVal Or BSET(Indx)
                Else
                    WrdVal = WrdVal And BCLR(Indx)
                End If
            Next

            CnfgExtrPrm.SRegParam(26) = WrdVal

            WrdVal = 0
            For Indx = 0 To 7 Step 1
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(Indx + 16) = True Then
                    WrdVal = WrdVal Or BSET(Indx)
                Else
                    WrdVal = WrdVal And BCLR(Indx)
                End If
            Next

            CnfgExtrPrm.SRegParam(27) = WrdVal

            'Sunday

            WrdVal = 0
            For Indx = 0 To 15 Step 1
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(Indx) = True Then
                    WrdVal = WrdVal Or BSET(Indx)
                Else
                    WrdVal = WrdVal And BCLR(Indx)
                End If
            Next

            CnfgExtrPrm.SRegParam(28) = WrdVal

            WrdVal = 0
            For Indx = 0 To 7 Step 1
                If (ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(Indx + 16) = True) Then
                    WrdVal = WrdVal Or BSET(Indx)
                Else
                    WrdVal = WrdVal And BCLR(Indx)
                End If
            Next

            CnfgExtrPrm.SRegParam(29) = WrdVal
            '*************************************************************************************
            '<\WEEKLY SCHEDULER SETTINGS>
            '*************************************************************************************

            '*************************************************************************************
            '<Advance Setting>
            '*************************************************************************************
            WrdVal = 0
            ' Unlike the other control words, this one starts at 0 instead of the stored
            ' BitParam(4). The written word reflects only the Modbus master check box, at bit
            ' position ModbusMasterActiveIx.
            If (ChckBx_Cnfg_MdbMstrAct.Checked = True) Then
                WrdVal = WrdVal Or BSET(ModbusMasterActiveIx)
            Else
                WrdVal = WrdVal And BCLR(ModbusMasterActiveIx)
            End If
            ' Any other bit that BitParam(4) held before is replaced here, not merged.
            CnfgPrgPrm.BitParam(4) = WrdVal
            '*************************************************************************************
            '<\Advance Setting>
            '*************************************************************************************

            ChrArr = StrToChr(MskdTxtBx_Cnfg_SNTPAdr1.Text)
            ' ReDim Preserve sizes the array from StrToChr to the current length of SNTPAddr1.
            ' Longer data is cut off and shorter data is padded with zero bytes. With a 32-byte
            ' field, a 10-byte result becomes 10 bytes followed by 22 zeros, and a 40-byte result
            ' keeps its first 32.
            ReDim Preserve ChrArr(CnfgPrgPrm.SNTPAddr1.Length - 1)
            ' Because the array was resized to the field's own length first, the field's size
            ' stays the same after each save.
            CnfgPrgPrm.SNTPAddr1 = ChrArr

            ' The second address gets the same fit-to-length treatment, sized from SNTPAddr2.
            ChrArr = StrToChr(MskdTxtBx_Cnfg_SNTPAdr2.Text)
            ReDim Preserve ChrArr(CnfgPrgPrm.SNTPAddr2.Length - 1)
            CnfgPrgPrm.SNTPAddr2 = ChrArr

        Catch ex As Exception
            ' When DbgMsgEn is False the exception is dropped silently. The caller cannot tell
            ' that only part of the page was copied.
            If DbgMsgEn = True Then MsgBox("GetPageModuleConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

End Class
End Namespace
