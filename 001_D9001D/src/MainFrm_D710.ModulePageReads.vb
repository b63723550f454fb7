' Copies the settings shown on the module configuration page into the register images CnfgPrgPrm
' and CnfgExtrPrm, one control at a time. Numeric boxes and combo box indexes go straight into
' 16-bit registers, some after scaling. Check boxes are folded into five bit words, and four of
' those words start from their stored value. Exercise slots and the weekly schedule are packed
' into words, and the two SNTP address strings become fixed-length byte fields. Everything runs in
' one Try block, so the first exception stops the copy midway: registers written before it hold
' the page's values, and later ones keep what they had.
Imports System.IO
Imports System.Math
Imports D9001D.MainFrm_D710.stc

Namespace D9001D
Partial Public Class MainFrm_D710

    ''' <summary>
    ''' Reads every control on the page in a fixed order and writes each result into the matching
    ''' register index. It returns nothing and reports a failure only through a message box, so a
    ''' caller cannot tell from the call alone whether all registers were updated.
    ''' </summary>
    Private Sub GetPageModuleConfig()
        ' Any exception below jumps straight to the Catch. Nothing is rolled back, so a failure
        ' partway through leaves a mix of new and old register values.
        Try

            '---------------------------------------------this is done once in here-----------------------------------
            CnfgPrgPrm.SRegParam(RgIx.LcdCntrst) = Convert.ToUInt16(NumUpDwn_Cnfg_LcdCntrst.Value)
            ' Convert.ToUInt16 on a NumericUpDown Decimal rounds to the nearest whole number, with
            ' ties going to the even value, so 2.5 becomes 2 and 3.5 becomes 4. A value below 0 or
            ' above 65535 throws OverflowException and ends the read here.
            CnfgPrgPrm.SRegParam(RgIx.ScrnScrlTmr) = Convert.ToUInt16(NumUpDwn_Cnfg_ScrnScrlTmr.Value)
            ' The combo box index is stored as is, so the first item is 0. With the default
            ' integer overflow checks, a box with no selection (index -1) makes CUShort throw, and
            ' the registers after it are not read.
            CnfgPrgPrm.SRegParam(RgIx.Lng) = CUShort(CmbBx_Cnfg_Lng.SelectedIndex)
            CnfgPrgPrm.SRegParam(RgIx.GDefDsply) = CUShort(CmbBx_Cnfg_GDefDsply.SelectedIndex)
            CnfgPrgPrm.SRegParam(RgIx.FltHldOf) = Convert.ToUInt16(NumUpDwn_Cnfg_FltHldOf.Value)
            CnfgPrgPrm.SRegParam(RgIx.AlrmRly) = Convert.ToUInt16(NumUpDwn_Cnfg_AlrmRly.Value)
            ' The fuel volume per input pulses follows the same conversion and range rule as the
            ' other numeric boxes, and it is stored in the same SRegParam array.
            CnfgPrgPrm.SRegParam(RgIx.FuelVolumePerInputPulses) = Convert.ToUInt16(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)

            ' An empty box stores 0. Other text that is not a number from 0 to 65535 is reported, the
            ' register keeps its earlier value, and the settings that follow are still read.
            If MskdTxtBx_Cnfg_SimCPin.Text = "" Then
                CnfgPrgPrm.SRegParam(RgIx.SimPIN) = 0
            Else
                Dim SimPin As UInt16
                If UInt16.TryParse(MskdTxtBx_Cnfg_SimCPin.Text, SimPin) Then
                    CnfgPrgPrm.SRegParam(RgIx.SimPIN) = SimPin
                Else
                    MsgBox(languageDict("GSMSimCardPinNo") & " : " & languageDict("CntrsSetClearMsg3"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If
            End If

            ' The register holds the control's value divided by 5, so it counts steps of five. For
            ' example, 250 stores 50, 12 gives 2.4 and stores 2, and 17.5 gives 3.5 and stores 4
            ' because of the round-to-even rule.
            CnfgPrgPrm.SRegParam(RgIx.FlshRlyOn) = Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOn.Value / 5D)
            ' The off time is scaled by 5 separately from the on time, so each register rounds on
            ' its own.
            CnfgPrgPrm.SRegParam(RgIx.FlshRlyOff) = Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOff.Value / 5D)
            ' The unit function combo box index is stored unchanged, with the same overflow rule
            ' on -1 as the other combo boxes.
            CnfgPrgPrm.SRegParam(RgIx.UntFnctntly) = CUShort(CmbBx_Cnfg_UntFnctntly.SelectedIndex)

            CnfgPrgPrm.SRegParam(RgIx.RtcCoef) = Convert.ToUInt16(NumUpDwn_Cnfg_RtcCoef.Value)
            CnfgPrgPrm.SRegParam(RgIx.DtLogPeriod) = Convert.ToUInt16(NumUpDwn_Cnfg_DtLogPeriod.Value)
            CnfgPrgPrm.SRegParam(RgIx.BckLghOffTmr) = Convert.ToUInt16(NumUpDwn_Cnfg_BckLghOffTmr.Value)
            CnfgPrgPrm.SRegParam(RgIx.PriorToTransfer_Tmr) = Convert.ToUInt16(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)

            ' The track bar's integer position is stored without any offset, so the register holds
            ' exactly the slider's Value.
            CnfgPrgPrm.SRegParam(RgIx.LclTmZn) = CUShort(TrckBr_Cnfg_LclTmZn.Value)

            ' WRegParam is a different array from SRegParam but is indexed with the same RgIx
            ' names.
            CnfgPrgPrm.WRegParam(RgIx.TrndSmplInt) = Convert.ToUInt16(NumUpDwn_Cnfg_TrndSmplInt.Value)

            CnfgPrgPrm.WRegParam(RgIx.SNTP_RfrshRt) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTP_RfrshRt.Value)
            ' Port numbers fill 16 bits exactly, so any control value from 0 to 65535 is stored
            ' unchanged, and anything larger makes Convert throw.
            CnfgPrgPrm.WRegParam(RgIx.SNTPPort1) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTPPort1.Value)
            CnfgPrgPrm.WRegParam(RgIx.SNTPPort2) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTPPort2.Value)
            '----------------------bit reg:RgIx.CTLSts---------------------------
            Dim tmpB16 As UInt16 = CnfgPrgPrm.BitParam(BitRgIx.CTLStsIndx0)

            ' Each check box below ORs in BSET of its bit index when checked and ANDs with BCLR
            ' when not. tmpB16 was loaded from the stored word rather than zero, so whatever those
            ' masks leave alone keeps the value loaded earlier.
            If ChckBx_Cnfg_StsPrmptEn.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.StsPrmptEn))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.StsPrmptEn))
            End If


            If ChckBx_Cnfg_RemConEn.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.RemConEn))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.RemConEn))
            End If

            If ChckBx_Cnfg_EngCntOnly.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.EngCntOnly))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.EngCntOnly))
            End If
            '---------------------------------------------------------------------------------
            If ChckBx_Cnfg_EvntPrdc.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.EvntPrdc))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.EvntPrdc))
            End If


            If ChckBx_Cnfg_EvntMdChng.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.EvntMdChng))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.EvntMdChng))
            End If


            If ChckBx_Cnfg_EvntMnFail.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.EvntMnFail))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.EvntMnFail))
            End If


            If ChckBx_Cnfg_EvntMnRstr.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.EvntMnRstr))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.EvntMnRstr))
            End If


            If ChckBx_Cnfg_EvntShtDwn.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.EvntShtDwn))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.EvntShtDwn))
            End If


            If ChckBx_Cnfg_EvntLdDmp.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.EvntLdDmp))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.EvntLdDmp))
            End If


            If ChckBx_Cnfg_EvntWrn.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.EvntWrn))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.EvntWrn))
            End If


            If ChckBx_Cnfg_EvntPgmEnt.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.EvntPgmEnt))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.EvntPgmEnt))
            End If

            ' The bit is set only when the second item (index 1) is chosen. Index 0, a higher
            ' index or no selection (-1) all clear it.
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1 Then
                tmpB16 = (tmpB16 Or BSET(BitIx.MdExr7Dy))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.MdExr7Dy))
            End If

            ' There is no final Else, so if neither radio button is checked the CTLctn bit stays
            ' as it was read from the register.
            If RdBtn_Cnfg_CTLctn_Load.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.CTLctn))
            ElseIf RdBtn_Cnfg_CTLctn_Gens.Checked Then
                tmpB16 = (tmpB16 And BCLR(BitIx.CTLctn))
            End If


            ' The edited word is written back only after all its bits are decided. An exception in
            ' the checks above leaves this register untouched.
            CnfgPrgPrm.BitParam(BitRgIx.CTLStsIndx0) = tmpB16
            '---------------------------------------------this is done once in here-----------------------------------
            tmpB16 = CnfgPrgPrm.BitParam(BitRgIx.CTLStsIndx1)

            ' tmpB16 is reused and reloaded from the second bit word, so nothing from the previous
            ' word carries over.
            If ChckBx_Cnfg_IntAlrmRly.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.IntAlrmRly))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.IntAlrmRly))
            End If
            '----------------LOGIC----------------
            If ChckBx_Cnfg_WrnBfrStrt.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.WrnBfrStrt))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.WrnBfrStrt))
            End If

            If ChckBx_Cnfg_LtchAllWrn.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.LtchAllWrn))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.LtchAllWrn))
            End If

            If ChckBx_Cnfg_EmrBckUp.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.EmrBckUp))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.EmrBckUp))
            End If

            If ChckBx_Cnfg_DlydSimMain.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.DlydSimMain))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.DlydSimMain))
            End If

            If ChckBx_Cnfg_OilPrsSwPr.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.OilPrsSwPr))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.OilPrsSwPr))
            End If

            If ChckBx_Cnfg_MdExrOnLd.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.MdExrOnLd))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.MdExrOnLd))
            End If

            If ChckBx_Cnfg_MdExrEnb.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.MdExrEnb))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.MdExrEnb))
            End If

            ' This stores the second word built from its own stored value and the page's check
            ' boxes.
            CnfgPrgPrm.BitParam(BitRgIx.CTLStsIndx1) = tmpB16
            '---------------------------------------------this is done once in here-----------------------------------
            tmpB16 = CnfgPrgPrm.BitParam(BitRgIx.CTLStsIndx2)

            ' The third word is built the same way, starting from its stored value.
            If ChckBx_Cnfg_BzrEnb.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.BzrEnb))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.BzrEnb))
            End If

            If ChckBx_Cnfg_RvrsCTDir.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.RvrsCTDir))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.RvrsCTDir))
            End If

            If ChckBx_Cnfg_SmsOnIPChng.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.SmsOnIPChng))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.SmsOnIPChng))
            End If

            If ChckBx_Cnfg_EMailOnIPChng.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.EMailOnIPChng))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.EMailOnIPChng))
            End If

            If ChckBx_Cnfg_WebCntrl.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.WebCntrl))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.WebCntrl))
            End If

            If ChckBx_Cnfg_WebPrgrm.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.WebPrgrm))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.WebPrgrm))
            End If

            If ChckBx_Cnfg_EthrntGtwyEnb.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.EthrntGtwyEnb))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.EthrntGtwyEnb))
            End If

            If ChckBx_Cnfg_GprsGtWyEnb.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.GprsGtWyEnb))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.GprsGtWyEnb))
            End If

            If ChckBx_Cnfg_EvntEngStr.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.EvntEngStr))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.EvntEngStr))
            End If

            If ChckBx_Cnfg_EvntEngStp.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.EvntEngStp))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.EvntEngStp))
            End If

            If ChckBx_Cnfg_EvntGnsOnLd.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.EvntGnsOnLd))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.EvntGnsOnLd))
            End If

            If ChckBx_Cnfg_EvntGnsOffLd.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.EvntGnsOffLd))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.EvntGnsOffLd))
            End If


            If ChckBx_Cnfg_RmtLckEn.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.RmtLckEn))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.RmtLckEn))
            End If

            If ChckBx_Cnfg_CheckUnitNotTested.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.CheckUnitNotTested))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.CheckUnitNotTested))
            End If

            If ChckBx_Cnfg_DisStopLoadDump.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.DisStopLoadDump))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.DisStopLoadDump))
            End If

            ' Writing back here completes the third word before the fourth is loaded into the same
            ' variable.
            CnfgPrgPrm.BitParam(BitRgIx.CTLStsIndx2) = tmpB16
            '---------------------------------------------this is done once in here-----------------------------------
            tmpB16 = CnfgPrgPrm.BitParam(BitRgIx.CTLStsIndx3)

            ' The fourth word also starts from its stored value, and the SMS command bit uses the
            ' BitIx name SmsCmndEnb rather than the check box's name.
            If ChckBx_Cnfg_SmsCommandsEnb.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.SmsCmndEnb))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.SmsCmndEnb))
            End If

            If ChckBx_Cnfg_OpenWithLastMode.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.OpnWthLstMd))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.OpnWthLstMd))
            End If

            If ChckBx_Cnfg_EMailOnMainsChange.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.EMailOnMainsChange))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.EMailOnMainsChange))
            End If

            If ChckBx_Cnfg_CheckAutoNotReady.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.CheckAutoNotReady))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.CheckAutoNotReady))
            End If
            '-----
            If ChckBx_FuelCounterPulsesFromMPU.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.FuelCntrPulsFromMPU))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.FuelCntrPulsFromMPU))
            End If
            '-----
            If CmbBx_FuelVolumeUnit.SelectedIndex > 0 Then
                ' Any index above 0 sets the bit, so index 2 acts the same as index 1. Only the
                ' first item or no selection (-1) clears it.
                tmpB16 = (tmpB16 Or BSET(BitIx.FuelVolumeUnit))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.FuelVolumeUnit))
            End If
            '-----
            If ChckBx_Cnfg_SmsOnEngineRunStop.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.SmsOnEngineRunStop))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.SmsOnEngineRunStop))
            End If
            '-----
            If ChckBx_Cnfg_EMailOnEngineRunStop.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.EMailOnEngineRunStop))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.EMailOnEngineRunStop))
            End If
            '-----
            If CmbBx_FuelCntType.SelectedIndex > 0 Then
                ' This works like the volume unit above: index 0 or -1 clears TwoFuelCntr, and
                ' every other index sets it.
                tmpB16 = (tmpB16 Or BSET(BitIx.TwoFuelCntr))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.TwoFuelCntr))
            End If
            '-----
            If ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.TmrsDualEq))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.TmrsDualEq))
            End If
            '-----
            If ChckBx_Cnfg_CTSec.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.CTSec))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.CTSec))
            End If
            '--------------------------------------------------------------------
            If ChckBx_Cnfg_StpStsScr.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.StpStsScr))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.StpStsScr))
            End If
            '------------------------NEW BIT------------------------------------
            If ChckBx_Cnfg_GSMLocActive.Checked Then
                tmpB16 = (tmpB16 Or BSET(BitIx.GSMLocActive))
            Else
                tmpB16 = (tmpB16 And BCLR(BitIx.GSMLocActive))
            End If
            '------------------------------------------------------------------

            CnfgPrgPrm.BitParam(BitRgIx.CTLStsIndx3) = tmpB16

            '------------------------------------------------------------------
            Dim tmpW16 As UInt16
            '-----------
            tmpW16 = 0
            ' The first register of an exercise slot puts the day combo index in the high byte and
            ' the week combo index in the low byte. For example, day 3 and week 2 give 768 + 2 =
            ' 770 (0x0302).
            tmpW16 = (CmbBx_Cnfg_MdExrDay1.SelectedIndex << 8) And &HFF00US
            ' Masking the low part to 8 bits while the high part has a zero low byte means the
            ' addition cannot carry between bytes, so it acts like an OR. An index of -1 would
            ' leave 0xFF in its byte.
            tmpW16 += CmbBx_Cnfg_MdExrWk1.SelectedIndex And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_1) = tmpW16
            '-----------
            tmpW16 = (DtTmPckr_ExrStrTm1.Value.Minute << 8) And &HFF00US
            ' The start time is packed as minute in the high byte and hour in the low byte. For
            ' example, 14:30 gives (30 << 8) + 14 = 7680 + 14 = 7694 (0x1E0E).
            tmpW16 += (DtTmPckr_ExrStrTm1.Value.Hour) And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_2) = tmpW16
            '-----------
            tmpW16 = (DtTmPckr_ExrDrtTm1.Value.Minute << 8) And &HFF00US
            ' Only the hour and minute of the duration picker are used, and its date and seconds
            ' are ignored. For example, 1:45 gives (45 << 8) + 1 = 11521 (0x2D01).
            tmpW16 += (DtTmPckr_ExrDrtTm1.Value.Hour) And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_3) = tmpW16
            '-------------------------------------------------------------
            '-----------
            tmpW16 = (CmbBx_Cnfg_MdExrDay2.SelectedIndex << 8) And &HFF00US
            ' Slots 2 to 7 repeat the same three-register layout, so slot n fills MdExrPrm_(3n-2)
            ' for day and week, MdExrPrm_(3n-1) for start, and MdExrPrm_(3n) for duration.
            tmpW16 += CmbBx_Cnfg_MdExrWk2.SelectedIndex And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_4) = tmpW16
            '-----------
            tmpW16 = (DtTmPckr_ExrStrTm2.Value.Minute << 8) And &HFF00US
            tmpW16 += (DtTmPckr_ExrStrTm2.Value.Hour) And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_5) = tmpW16
            '-----------
            tmpW16 = (DtTmPckr_ExrDrtTm2.Value.Minute << 8) And &HFF00US
            tmpW16 += (DtTmPckr_ExrDrtTm2.Value.Hour) And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_6) = tmpW16
            '-------------------------------------------------------------
            '-----------
            tmpW16 = (CmbBx_Cnfg_MdExrDay3.SelectedIndex << 8) And &HFF00US
            tmpW16 += CmbBx_Cnfg_MdExrWk3.SelectedIndex And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_7) = tmpW16
            '-----------
            tmpW16 = (DtTmPckr_ExrStrTm3.Value.Minute << 8) And &HFF00US
            tmpW16 += (DtTmPckr_ExrStrTm3.Value.Hour) And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_8) = tmpW16
            '-----------
            tmpW16 = (DtTmPckr_ExrDrtTm3.Value.Minute << 8) And &HFF00US
            tmpW16 += (DtTmPckr_ExrDrtTm3.Value.Hour) And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_9) = tmpW16
            '-------------------------------------------------------------
            '-----------
            tmpW16 = (CmbBx_Cnfg_MdExrDay4.SelectedIndex << 8) And &HFF00US
            tmpW16 += CmbBx_Cnfg_MdExrWk4.SelectedIndex And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_10) = tmpW16
            '-----------
            tmpW16 = (DtTmPckr_ExrStrTm4.Value.Minute << 8) And &HFF00US
            tmpW16 += (DtTmPckr_ExrStrTm4.Value.Hour) And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_11) = tmpW16
            '-----------
            tmpW16 = (DtTmPckr_ExrDrtTm4.Value.Minute << 8) And &HFF00US
            tmpW16 += (DtTmPckr_ExrDrtTm4.Value.Hour) And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_12) = tmpW16
            '-------------------------------------------------------------
            '-----------
            tmpW16 = (CmbBx_Cnfg_MdExrDay5.SelectedIndex << 8) And &HFF00US
            tmpW16 += CmbBx_Cnfg_MdExrWk5.SelectedIndex And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_13) = tmpW16
            '-----------
            tmpW16 = (DtTmPckr_ExrStrTm5.Value.Minute << 8) And &HFF00US
            tmpW16 += (DtTmPckr_ExrStrTm5.Value.Hour) And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_14) = tmpW16
            '-----------
            tmpW16 = (DtTmPckr_ExrDrtTm5.Value.Minute << 8) And &HFF00US
            tmpW16 += (DtTmPckr_ExrDrtTm5.Value.Hour) And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_15) = tmpW16
            '-------------------------------------------------------------
            '-----------
            tmpW16 = (CmbBx_Cnfg_MdExrDay6.SelectedIndex << 8) And &HFF00US
            tmpW16 += CmbBx_Cnfg_MdExrWk6.SelectedIndex And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_16) = tmpW16
            '-----------
            tmpW16 = (DtTmPckr_ExrStrTm6.Value.Minute << 8) And &HFF00US
            tmpW16 += (DtTmPckr_ExrStrTm6.Value.Hour) And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_17) = tmpW16
            '-----------
            tmpW16 = (DtTmPckr_ExrDrtTm6.Value.Minute << 8) And &HFF00US
            tmpW16 += (DtTmPckr_ExrDrtTm6.Value.Hour) And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_18) = tmpW16
            '-------------------------------------------------------------
            '-----------
            tmpW16 = (CmbBx_Cnfg_MdExrDay7.SelectedIndex << 8) And &HFF00US
            tmpW16 += CmbBx_Cnfg_MdExrWk7.SelectedIndex And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_19) = tmpW16
            '-----------
            tmpW16 = (DtTmPckr_ExrStrTm7.Value.Minute << 8) And &HFF00US
            tmpW16 += (DtTmPckr_ExrStrTm7.Value.Hour) And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_20) = tmpW16
            '-----------
            tmpW16 = (DtTmPckr_ExrDrtTm7.Value.Minute << 8) And &HFF00US
            tmpW16 += (DtTmPckr_ExrDrtTm7.Value.Hour) And &HFFUS
            '-------------------------------------------------------------
            CnfgExtrPrm.SRegParam(RgIx.MdExrPrm_21) = tmpW16
            '-------------------------------------------------------------
            'NEW........
            tmpW16 = 0
            ' Each day list is read as 24 items. Items 0 to 15 go through BSET(ix) into the first
            ' word, and items 16 to 23 go through BSET(ix) with ix 0 to 7 into the second word.
            For ix As Integer = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(ix) Then
                    ' For example, if Monday items 0 and 17 are checked, item 0 goes through
                    ' BSET(0) into Mon1 and item 17 goes through BSET(1) into Mon2.
                    tmpW16 = tmpW16 Or BSET(ix)
                Else
                    tmpW16 = tmpW16 And BCLR(ix)
                End If
            Next
            ' Mon1 is written from zero plus the checked items, so it never keeps bits from an
            ' earlier read.
            CnfgExtrPrm.SRegParam(RgIx.MdExrDay_Mon1) = tmpW16

            tmpW16 = 0
            For ix As Integer = 0 To 7
                ' This reads items 16 to 23. A list with fewer than 24 items makes GetItemChecked
                ' throw ArgumentOutOfRangeException, which stops the rest of the method.
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(ix + 16) Then
                    tmpW16 = tmpW16 Or BSET(ix)
                Else
                    tmpW16 = tmpW16 And BCLR(ix)
                End If
            Next
            ' Only eight items feed this word, so anything the loop's masks do not reach stays at
            ' the zero set before the loop.
            CnfgExtrPrm.SRegParam(RgIx.MdExrDay_Mon2) = tmpW16

            tmpW16 = 0
            ' Tuesday uses the same split as Monday, with items 0 to 15 going into Tue1.
            For ix As Integer = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(ix) Then
                    tmpW16 = tmpW16 Or BSET(ix)
                Else
                    tmpW16 = tmpW16 And BCLR(ix)
                End If
            Next
            CnfgExtrPrm.SRegParam(RgIx.MdExrDay_Tue1) = tmpW16

            tmpW16 = 0
            For ix As Integer = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(ix + 16) Then
                    tmpW16 = tmpW16 Or BSET(ix)
                Else
                    tmpW16 = tmpW16 And BCLR(ix)
                End If
            Next
            ' Tuesday items 16 to 23.
            CnfgExtrPrm.SRegParam(RgIx.MdExrDay_Tue2) = tmpW16

            tmpW16 = 0
            ' Wednesday follows the same 16 plus 8 layout, stored in Wed1 and Wed2.
            For ix As Integer = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(ix) Then
                    tmpW16 = tmpW16 Or BSET(ix)
                Else
                    tmpW16 = tmpW16 And BCLR(ix)
                End If
            Next
            CnfgExtrPrm.SRegParam(RgIx.MdExrDay_Wed1) = tmpW16

            tmpW16 = 0
            For ix As Integer = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(ix + 16) Then
                    tmpW16 = tmpW16 Or BSET(ix)
                Else
                    tmpW16 = tmpW16 And BCLR(ix)
                End If
            Next
            CnfgExtrPrm.SRegParam(RgIx.MdExrDay_Wed2) = tmpW16

            tmpW16 = 0
            ' Thursday follows the same layout, stored in Thu1 and Thu2.
            For ix As Integer = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(ix) Then
                    tmpW16 = tmpW16 Or BSET(ix)
                Else
                    tmpW16 = tmpW16 And BCLR(ix)
                End If
            Next
            CnfgExtrPrm.SRegParam(RgIx.MdExrDay_Thu1) = tmpW16

            tmpW16 = 0
            For ix As Integer = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(ix + 16) Then
                    tmpW16 = tmpW16 Or BSET(ix)
                Else
                    tmpW16 = tmpW16 And BCLR(ix)
                End If
            Next
            CnfgExtrPrm.SRegParam(RgIx.MdExrDay_Thu2) = tmpW16

            tmpW16 = 0
            ' Friday follows the same layout, stored in Fri1 and Fri2.
            For ix As Integer = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(ix) Then
                    tmpW16 = tmpW16 Or BSET(ix)
                Else
                    tmpW16 = tmpW16 And BCLR(ix)
                End If
            Next
            CnfgExtrPrm.SRegParam(RgIx.MdExrDay_Fri1) = tmpW16

            tmpW16 = 0
            For ix As Integer = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(ix + 16) Then
                    tmpW16 = tmpW16 Or BSET(ix)
                Else
                    tmpW16 = tmpW16 And BCLR(ix)
                End If
            Next
            CnfgExtrPrm.SRegParam(RgIx.MdExrDay_Fri2) = tmpW16

            tmpW16 = 0
            ' Saturday follows the same layout, stored in Sat1 and Sat2.
            For ix As Integer = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(ix) Then
                    tmpW16 = tmpW16 Or BSET(ix)
                Else
                    tmpW16 = tmpW16 And BCLR(ix)
                End If
            Next
            CnfgExtrPrm.SRegParam(RgIx.MdExrDay_Sat1) = tmpW16

            tmpW16 = 0
            For ix As Integer = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(ix + 16) Then
                    tmpW16 = tmpW16 Or BSET(ix)
                Else
                    tmpW16 = tmpW16 And BCLR(ix)
                End If
            Next
            CnfgExtrPrm.SRegParam(RgIx.MdExrDay_Sat2) = tmpW16

            tmpW16 = 0
            ' Sunday follows the same layout, stored in Sun1 and Sun2, and it is the last schedule
            ' word written.
            For ix As Integer = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(ix) Then
                    tmpW16 = tmpW16 Or BSET(ix)
                Else
                    tmpW16 = tmpW16 And BCLR(ix)
                End If
            Next
            CnfgExtrPrm.SRegParam(RgIx.MdExrDay_Sun1) = tmpW16

            tmpW16 = 0
            For ix As Integer = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(ix + 16) Then
                    tmpW16 = tmpW16 Or BSET(ix)
                Else
                    tmpW16 = tmpW16 And BCLR(ix)
                End If
            Next
            CnfgExtrPrm.SRegParam(RgIx.MdExrDay_Sun2) = tmpW16
            '------------------this one to the second become before the file...------------
            tmpW16 = 0
            ' Unlike the four bit words above, this one starts from zero instead of the stored
            ' CTLStsIndx4 value, so only what this check box drives can be non-zero in it.
            If ChckBx_Cnfg_MdbMstrAct.Checked Then
                tmpW16 = tmpW16 Or BSET(ModbusMasterActiveIx)
            Else
                tmpW16 = tmpW16 And BCLR(ModbusMasterActiveIx)
            End If

            ' The fifth bit word is replaced whole, so any other value it held before is lost.
            CnfgPrgPrm.BitParam(BitRgIx.CTLStsIndx4) = tmpW16
            '-------fill to zero
            Dim tmpAR() As Byte
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            tmpAR = StrToChr(MskdTxtBx_Cnfg_SNTPAdr1.Text)
            ' ReDim Preserve resizes the converted bytes to the stored field's length. Shorter
            ' text is padded with zero bytes, and longer text is cut off. For example, a 4-byte
            ' result in a 16-byte field gives those 4 bytes followed by 12 zeros.
            ReDim Preserve tmpAR(0 To CnfgPrgPrm.SNTPAddr1.Length - 1)
            ' The field's length was read just before it is replaced, so the new array has the
            ' same size as the old one.
            CnfgPrgPrm.SNTPAddr1 = tmpAR

            tmpAR = StrToChr(MskdTxtBx_Cnfg_SNTPAdr2.Text)
            ' The second SNTP address is sized to its own field length in the same way.
            ReDim Preserve tmpAR(0 To CnfgPrgPrm.SNTPAddr2.Length - 1)
            CnfgPrgPrm.SNTPAddr2 = tmpAR


        Catch ex As Exception
            ' The message names this method and the exception text only. It does not say which
            ' register was being read or how many were already written.
            MsgBox("GetPageModuleConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub

End Class
End Namespace
