' Copies the values on the module configuration page into the shared register images CnfgPrgPrm
' and CnfgExtrPrm, in one fixed order inside a single Try block. Numeric controls go straight into
' scalar registers. Check boxes set or clear flags in BitParam words that are first read back from
' their stored values, so flags this page does not own survive. Exercise entries are packed into
' byte pairs, weekly schedules become check masks, and the two SNTP address strings are fitted to
' their existing byte fields. Nothing is sent anywhere; the method only fills the structures,
' which must already hold their arrays, and a conversion failure stops the read at that control
' and shows a message.
Option Strict On
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO.Ports

Imports D9001D.MBVariable
Imports D9001D.GlobalConst

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

#Region "CONFIGURATION PAGE"

    ''' <summary>
    ''' Reads every control in a fixed order and has no return value; callers see the result only
    ''' through CnfgPrgPrm and CnfgExtrPrm, which other code of this class reads afterwards.
    ''' Convert.ToUInt16 on a NumericUpDown's Decimal value rounds to the nearest whole number, with
    ''' halves going to the even neighbour, and throws OverflowException for anything below 0 or
    ''' above 65535. Such a throw lands in the Catch, so each earlier control and each later one
    ''' behave as the existing Catch comment describes.
    ''' </summary>
    Private Sub GetPageModuleConfig()
        Dim ebitSetting As UShort
        Dim planIndex As Integer

        Try
            ' Rounding example: a value of 12.5 is stored as 12, and 13.5 as 14; whole numbers
            ' pass through unchanged.
            CnfgPrgPrm.SRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_LcdCntrst.Value)
            CnfgPrgPrm.SRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_ScrnScrlTmr.Value)
            ' SelectedIndex is -1 when nothing is selected, and CUShort cannot hold -1, so an
            ' empty language or default display choice ends the read here through the Catch. The
            ' same holds for the other CUShort(SelectedIndex) conversions below.
            CnfgPrgPrm.SRegParam(2) = CUShort(CmbBx_Cnfg_Lng.SelectedIndex)
            CnfgPrgPrm.SRegParam(3) = CUShort(CmbBx_Cnfg_GDefDsply.SelectedIndex)
            CnfgPrgPrm.SRegParam(4) = Convert.ToUInt16(NumUpDwn_Cnfg_FltHldOf.Value)
            CnfgPrgPrm.SRegParam(5) = Convert.ToUInt16(NumUpDwn_Cnfg_AlrmRly.Value)
            ' Register 6 is filled here, while registers 7 to 10, 12 to 14, 17 to 42 and 45 to 55
            ' of SRegParam are not touched by this method and keep whatever they held.
            CnfgPrgPrm.SRegParam(6) = Convert.ToUInt16(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)


            ' An empty PIN box stores 0 rather than going through the parse, so clearing the box
            ' is the way the PIN register gets 0.
            If (MskdTxtBx_Cnfg_SimCPin.Text = "") Then
                CnfgPrgPrm.SRegParam(11) = 0
            Else
                ' Text that is not a plain number or is above 65535 is reported, the register keeps
                ' its earlier value, and the settings that follow are still read.
                Dim SimPin As UShort
                If UShort.TryParse(MskdTxtBx_Cnfg_SimCPin.Text, SimPin) Then
                    CnfgPrgPrm.SRegParam(11) = SimPin
                Else
                    MsgBox(languageDict("GSMSimCardPinNo") & " : " & languageDict("CntrsSetClearMsg3"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            End If

            ' Both flash times are stored in steps of 5 of the control's unit: 250 becomes 50,
            ' while 12 becomes 2.4 and rounds to 2, so values that are not multiples of 5 lose
            ' precision. The off time goes to register 43, not next to register 15.
            CnfgPrgPrm.SRegParam(15) = Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOn.Value / 5D)
            CnfgPrgPrm.SRegParam(43) = Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOff.Value / 5D)
            CnfgPrgPrm.SRegParam(44) = CUShort(CmbBx_Cnfg_UntFnctntly.SelectedIndex)
            CnfgPrgPrm.SRegParam(16) = Convert.ToUInt16(NumUpDwn_Cnfg_RtcCoef.Value)
            CnfgPrgPrm.SRegParam(56) = Convert.ToUInt16(NumUpDwn_Cnfg_DtLogPeriod.Value)
            CnfgPrgPrm.SRegParam(57) = Convert.ToUInt16(NumUpDwn_Cnfg_BckLghOffTmr.Value)
            CnfgPrgPrm.SRegParam(58) = Convert.ToUInt16(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)
            ' The track bar position is stored as is; only a non-negative position converts, and a
            ' negative one throws OverflowException and ends the read here.
            CnfgPrgPrm.SRegParam(59) = CUShort(TrckBr_Cnfg_LclTmZn.Value)
            ' The three SNTP numbers fill WRegParam 3, 1 and 2; the order of these writes has no
            ' effect on the result, since each targets its own element.
            CnfgPrgPrm.WRegParam(3) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTP_RfrshRt.Value)
            CnfgPrgPrm.WRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTPPort1.Value)
            CnfgPrgPrm.WRegParam(2) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTPPort2.Value)
            ' Read-modify-write: the word starts from its stored value, and each control below
            ' either ORs in its BSET mask or ANDs with its BCLR mask. Masks 0, 1 and 2 are not
            ' handled for this word, so those flags keep what they had before the page was read.
            ebitSetting = CnfgPrgPrm.BitParam(1)

            If ChckBx_Cnfg_StsPrmptEn.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(14))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(14))
            End If
            If ChckBx_Cnfg_RemConEn.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(12))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(12))
            End If
            If ChckBx_Cnfg_EngCntOnly.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(13))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(13))
            End If
            If ChckBx_Cnfg_EvntPrdc.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(5))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(5))
            End If
            If ChckBx_Cnfg_EvntMdChng.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(6))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(6))
            End If
            If ChckBx_Cnfg_EvntMnFail.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(7))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(7))
            End If
            If ChckBx_Cnfg_EvntMnRstr.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(8))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(8))
            End If
            If ChckBx_Cnfg_EvntShtDwn.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(9))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(9))
            End If
            If ChckBx_Cnfg_EvntLdDmp.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(10))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(10))
            End If
            If ChckBx_Cnfg_EvntWrn.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(11))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(11))
            End If
            If ChckBx_Cnfg_EvntPgmEnt.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(15))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(15))
            End If

            ' Only the second entry (index 1) sets the BSET(4) flag; index 0, any later index and
            ' no selection (-1) all clear it.
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1 Then
                ebitSetting = ebitSetting Or CUShort(BSET(4))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(4))
            End If

            ' The two radio buttons share the BSET(3)/BCLR(3) flag. If neither is checked, neither
            ' branch runs and the flag keeps its stored value instead of being cleared.
            If RdBtn_Cnfg_CTLctn_Load.Checked Then ebitSetting = ebitSetting Or CUShort(BSET(3)) _
            Else If RdBtn_Cnfg_CTLctn_Gens.Checked Then ebitSetting = ebitSetting And CUShort(BCLR(3))
            ' The finished word is stored only here, so BitParam(1) itself stays unchanged until
            ' all flags above have been worked out.
            CnfgPrgPrm.BitParam(1) = ebitSetting

            ' Same read-modify-write for BitParam(0), covering masks 0, 2, 3, 4, 9, 12, 13 and 15;
            ' every other flag in this word is left as stored.
            ebitSetting = CnfgPrgPrm.BitParam(0)
            If ChckBx_Cnfg_IntAlrmRly.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(0))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(0))
            End If
            ' Mask 12 here is a different flag from mask 12 in BitParam(1); masks are only
            ' meaningful within their own word.
            If ChckBx_Cnfg_WrnBfrStrt.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(12))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(12))
            End If
            If ChckBx_Cnfg_LtchAllWrn.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(13))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(13))
            End If
            If ChckBx_Cnfg_EmrBckUp.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(2))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(2))
            End If
            If ChckBx_Cnfg_DlydSimMain.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(4))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(4))
            End If
            If ChckBx_Cnfg_OilPrsSwPr.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(9))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(9))
            End If
            If ChckBx_Cnfg_MdExrOnLd.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(3))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(3))
            End If
            If ChckBx_Cnfg_MdExrEnb.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(15))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(15))
            End If
            CnfgPrgPrm.BitParam(0) = ebitSetting

            ' BitParam(2) covers masks 1 to 3 and 6 to 14 from this page; masks 0, 4, 5 and 15
            ' keep their stored values.
            ebitSetting = CnfgPrgPrm.BitParam(2)
            If ChckBx_Cnfg_RvrsCTDir.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(1))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(1))
            End If
            If ChckBx_Cnfg_SmsOnIPChng.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(2))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(2))
            End If
            If ChckBx_Cnfg_EMailOnIPChng.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(3))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(3))
            End If
            If ChckBx_Cnfg_EthrntGtwyEnb.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(6))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(6))
            End If
            If ChckBx_Cnfg_GprsGtWyEnb.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(7))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(7))
            End If
            If ChckBx_Cnfg_EvntEngStr.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(8))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(8))
            End If
            If ChckBx_Cnfg_EvntEngStp.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(9))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(9))
            End If
            If ChckBx_Cnfg_EvntGnsOnLd.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(10))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(10))
            End If
            If ChckBx_Cnfg_EvntGnsOffLd.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(11))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(11))
            End If
            If ChckBx_Cnfg_RmtLckEn.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(12))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(12))
            End If
            If ChckBx_Cnfg_CheckUnitNotTested.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(13))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(13))
            End If
            If ChckBx_Cnfg_DisStopLoadDump.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(14))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(14))
            End If
            CnfgPrgPrm.BitParam(2) = ebitSetting

            ' BitParam(3) covers masks 0 to 10, 13 and 14; masks 11, 12 and 15 are not handled and
            ' stay as stored.
            ebitSetting = CnfgPrgPrm.BitParam(3)
            If ChckBx_Cnfg_SmsCommandsEnb.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(0))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(0))
            End If
            If ChckBx_Cnfg_OpenWithLastMode.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(1))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(1))
            End If
            If ChckBx_Cnfg_EMailOnMainsChange.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(2))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(2))
            End If
            If ChckBx_Cnfg_CheckAutoNotReady.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(3))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(3))
            End If
            If ChckBx_FuelCounterPulsesFromMPU.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(4))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(4))
            End If
            ' Any unit past the first sets the flag, while the first entry and no selection (-1)
            ' both clear it, so the word records only first versus other, not which later unit was
            ' chosen.
            If CmbBx_FuelVolumeUnit.SelectedIndex > 0 Then
                ebitSetting = ebitSetting Or CUShort(BSET(5))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(5))
            End If
            If ChckBx_Cnfg_SmsOnEngineRunStop.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(6))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(6))
            End If
            If ChckBx_Cnfg_EMailOnEngineRunStop.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(7))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(7))
            End If
            ' Same first-versus-other rule as the volume unit above: index 0 or -1 clears the
            ' flag, any higher index sets it.
            If CmbBx_FuelCntType.SelectedIndex > 0 Then
                ebitSetting = ebitSetting Or CUShort(BSET(8))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(8))
            End If
            If ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(9))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(9))
            End If
            If ChckBx_Cnfg_CTSec.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(10))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(10))
            End If
            If ChckBx_Cnfg_StpStsScr.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(13))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(13))
            End If
            If ChckBx_Cnfg_GSMLocActive.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(14))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(14))
            End If
            CnfgPrgPrm.BitParam(3) = ebitSetting

            '----------------------------------------------- Exercise modes settings ----------------------------------------------------'
            ebitSetting = 0
            ' Day and week are packed into one 16-bit register: day index in the high byte, week
            ' index in the low byte. Example: day 3 and week 2 give &H0300 + &H0002 = &H0302,
            ' which is 770. With no selection, -1 masked by &HFF00 or &HFF becomes &HFF in that
            ' byte, so an empty pair of boxes yields &HFFFF. The masks keep the sum within 16
            ' bits, so the UShort addition cannot overflow.
            ebitSetting = CUShort(CmbBx_Cnfg_MdExrDay1.SelectedIndex << 8 And &HFF00)
            ebitSetting = ebitSetting + CUShort(CmbBx_Cnfg_MdExrWk1.SelectedIndex And &HFF)
            ' Each of the seven exercise entries takes three consecutive CnfgExtrPrm registers
            ' (day/week, start, duration); entry k uses registers 27+3k to 29+3k, so entry 1 is 30
            ' to 32 and entry 7 is 48 to 50.
            CnfgExtrPrm.SRegParam(30) = CUShort(ebitSetting)
            ' Start time is packed with minutes in the high byte and hours in the low byte, the
            ' reverse of how it is usually written. Example: 06:30 gives 30 << 8 = 7680 plus 6,
            ' which is 7686 (&H1E06). Only the time-of-day part of the picker is used; its date is
            ' ignored.
            ebitSetting = CUShort(DtTmPckr_ExrStrTm1.Value.Minute << 8 And &HFF00) + CUShort(DtTmPckr_ExrStrTm1.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(31) = CUShort(ebitSetting)
            ' The duration picker uses the same minute-high, hour-low layout, so a duration of 1 h
            ' 45 min is stored as 45 << 8 + 1 = 11521 (&H2D01).
            ebitSetting = CUShort(DtTmPckr_ExrDrtTm1.Value.Minute << 8 And &HFF00) + CUShort(DtTmPckr_ExrDrtTm1.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(32) = CUShort(ebitSetting)

            ' Entry 2 repeats the layout in registers 33 to 35.
            ebitSetting = CUShort(CmbBx_Cnfg_MdExrDay2.SelectedIndex << 8 And &HFF00)
            ebitSetting = ebitSetting + CUShort(CmbBx_Cnfg_MdExrWk2.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(33) = CUShort(ebitSetting)
            ebitSetting = CUShort(DtTmPckr_ExrStrTm2.Value.Minute << 8 And &HFF00) + CUShort(DtTmPckr_ExrStrTm2.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(34) = CUShort(ebitSetting)
            ebitSetting = CUShort(DtTmPckr_ExrDrtTm2.Value.Minute << 8 And &HFF00) + CUShort(DtTmPckr_ExrDrtTm2.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(35) = CUShort(ebitSetting)

            ' Entry 3, registers 36 to 38.
            ebitSetting = CUShort(CmbBx_Cnfg_MdExrDay3.SelectedIndex << 8 And &HFF00)
            ebitSetting = ebitSetting + CUShort(CmbBx_Cnfg_MdExrWk3.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(36) = CUShort(ebitSetting)
            ebitSetting = CUShort(DtTmPckr_ExrStrTm3.Value.Minute << 8 And &HFF00) + CUShort(DtTmPckr_ExrStrTm3.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(37) = CUShort(ebitSetting)
            ebitSetting = CUShort(DtTmPckr_ExrDrtTm3.Value.Minute << 8 And &HFF00) + CUShort(DtTmPckr_ExrDrtTm3.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(38) = CUShort(ebitSetting)

            ' Entry 4, registers 39 to 41.
            ebitSetting = CUShort(CmbBx_Cnfg_MdExrDay4.SelectedIndex << 8 And &HFF00)
            ebitSetting = ebitSetting + CUShort(CmbBx_Cnfg_MdExrWk4.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(39) = CUShort(ebitSetting)
            ebitSetting = CUShort(DtTmPckr_ExrStrTm4.Value.Minute << 8 And &HFF00) + CUShort(DtTmPckr_ExrStrTm4.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(40) = CUShort(ebitSetting)
            ebitSetting = CUShort(DtTmPckr_ExrDrtTm4.Value.Minute << 8 And &HFF00) + CUShort(DtTmPckr_ExrDrtTm4.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(41) = CUShort(ebitSetting)

            ' Entry 5, registers 42 to 44.
            ebitSetting = CUShort(CmbBx_Cnfg_MdExrDay5.SelectedIndex << 8 And &HFF00)
            ebitSetting = ebitSetting + CUShort(CmbBx_Cnfg_MdExrWk5.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(42) = CUShort(ebitSetting)
            ebitSetting = CUShort(DtTmPckr_ExrStrTm5.Value.Minute << 8 And &HFF00) + CUShort(DtTmPckr_ExrStrTm5.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(43) = CUShort(ebitSetting)
            ebitSetting = CUShort(DtTmPckr_ExrDrtTm5.Value.Minute << 8 And &HFF00) + CUShort(DtTmPckr_ExrDrtTm5.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(44) = CUShort(ebitSetting)

            ' Entry 6, registers 45 to 47.
            ebitSetting = CUShort(CmbBx_Cnfg_MdExrDay6.SelectedIndex << 8 And &HFF00)
            ebitSetting = ebitSetting + CUShort(CmbBx_Cnfg_MdExrWk6.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(45) = CUShort(ebitSetting)
            ebitSetting = CUShort(DtTmPckr_ExrStrTm6.Value.Minute << 8 And &HFF00) + CUShort(DtTmPckr_ExrStrTm6.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(46) = CUShort(ebitSetting)
            ebitSetting = CUShort(DtTmPckr_ExrDrtTm6.Value.Minute << 8 And &HFF00) + CUShort(DtTmPckr_ExrDrtTm6.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(47) = CUShort(ebitSetting)

            ' Entry 7, registers 48 to 50, is the last; nothing above register 50 is written in
            ' this section.
            ebitSetting = CUShort(CmbBx_Cnfg_MdExrDay7.SelectedIndex << 8 And &HFF00)
            ebitSetting = ebitSetting + CUShort(CmbBx_Cnfg_MdExrWk7.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(48) = CUShort(ebitSetting)
            ebitSetting = CUShort(DtTmPckr_ExrStrTm7.Value.Minute << 8 And &HFF00) + CUShort(DtTmPckr_ExrStrTm7.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(49) = CUShort(ebitSetting)
            ebitSetting = CUShort(DtTmPckr_ExrDrtTm7.Value.Minute << 8 And &HFF00) + CUShort(DtTmPckr_ExrDrtTm7.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(50) = CUShort(ebitSetting)
            '----------------------------------------------------------------------------------------------------------------------------'

            '----------------------------------------------- Weekly schedule start engine ----------------------------------------------------'
            ebitSetting = 0
            ' Each weekday list is split over two registers: items 0 to 15 go to the even register
            ' with the same mask number, and items 16 to 23 go to the next register with the item
            ' number reduced by 16. Monday uses 16 and 17, and each following day adds 2, ending
            ' with Sunday at 28 and 29. Unlike the flag words above, each register starts from
            ' zero rather than its stored value, so the result depends only on the list.
            planIndex = 0
            Do While (planIndex < 16)
                ' GetItemChecked throws ArgumentOutOfRangeException if the list holds fewer items
                ' than the index asked for, so every weekday list needs at least 24 items for this
                ' section to finish.
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(planIndex) Then
                    ebitSetting = ebitSetting Or CUShort(BSET(planIndex))
                Else
                    ebitSetting = ebitSetting And CUShort(BCLR(planIndex))
                End If
                planIndex = planIndex + 1
            Loop
            CnfgExtrPrm.SRegParam(16) = ebitSetting
            ' Resetting to zero here keeps the Monday items 0 to 15 from carrying over into
            ' register 17.
            ebitSetting = 0
            planIndex = 0
            Do While (planIndex < 8)
                ' Example: with item 17 checked, planIndex is 1 here, so the BSET(1) mask is ORed
                ' into register 17.
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(planIndex + 16) Then
                    ebitSetting = ebitSetting Or CUShort(BSET(planIndex))
                Else
                    ebitSetting = ebitSetting And CUShort(BCLR(planIndex))
                End If
                planIndex = planIndex + 1
            Loop
            CnfgExtrPrm.SRegParam(17) = ebitSetting

            ' Tuesday, registers 18 and 19.
            ebitSetting = 0
            planIndex = 0
            Do While (planIndex < 16)
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(planIndex) Then
                    ebitSetting = ebitSetting Or CUShort(BSET(planIndex))
                Else
                    ebitSetting = ebitSetting And CUShort(BCLR(planIndex))
                End If
                planIndex = planIndex + 1
            Loop
            CnfgExtrPrm.SRegParam(18) = ebitSetting
            ebitSetting = 0
            planIndex = 0
            Do While (planIndex < 8)
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(planIndex + 16) Then
                    ebitSetting = ebitSetting Or CUShort(BSET(planIndex))
                Else
                    ebitSetting = ebitSetting And CUShort(BCLR(planIndex))
                End If
                planIndex = planIndex + 1
            Loop
            CnfgExtrPrm.SRegParam(19) = ebitSetting

            ' Wednesday, registers 20 and 21.
            ebitSetting = 0
            planIndex = 0
            Do While (planIndex < 16)
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(planIndex) Then
                    ebitSetting = ebitSetting Or CUShort(BSET(planIndex))
                Else
                    ebitSetting = ebitSetting And CUShort(BCLR(planIndex))
                End If
                planIndex = planIndex + 1
            Loop
            CnfgExtrPrm.SRegParam(20) = ebitSetting
            ebitSetting = 0
            planIndex = 0
            Do While (planIndex < 8)
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(planIndex + 16) Then
                    ebitSetting = ebitSetting Or CUShort(BSET(planIndex))
                Else
                    ebitSetting = ebitSetting And CUShort(BCLR(planIndex))
                End If
                planIndex = planIndex + 1
            Loop
            CnfgExtrPrm.SRegParam(21) = ebitSetting

            ' Thursday, registers 22 and 23.
            ebitSetting = 0
            planIndex = 0
            Do While (planIndex < 16)
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(planIndex) Then
                    ebitSetting = ebitSetting Or CUShort(BSET(planIndex))
                Else
                    ebitSetting = ebitSetting And CUShort(BCLR(planIndex))
                End If
                planIndex = planIndex + 1
            Loop
            CnfgExtrPrm.SRegParam(22) = ebitSetting
            ebitSetting = 0
            planIndex = 0
            Do While (planIndex < 8)
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(planIndex + 16) Then
                    ebitSetting = ebitSetting Or CUShort(BSET(planIndex))
                Else
                    ebitSetting = ebitSetting And CUShort(BCLR(planIndex))
                End If
                planIndex = planIndex + 1
            Loop
            CnfgExtrPrm.SRegParam(23) = ebitSetting

            ' Friday, registers 24 and 25.
            ebitSetting = 0
            planIndex = 0
            Do While (planIndex < 16)
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(planIndex) Then
                    ebitSetting = ebitSetting Or CUShort(BSET(planIndex))
                Else
                    ebitSetting = ebitSetting And CUShort(BCLR(planIndex))
                End If
                planIndex = planIndex + 1
            Loop
            CnfgExtrPrm.SRegParam(24) = ebitSetting
            ebitSetting = 0
            planIndex = 0
            Do While (planIndex < 8)
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(planIndex + 16) Then
                    ebitSetting = ebitSetting Or CUShort(BSET(planIndex))
                Else
                    ebitSetting = ebitSetting And CUShort(BCLR(planIndex))
                End If
                planIndex = planIndex + 1
            Loop
            CnfgExtrPrm.SRegParam(25) = ebitSetting

            ' Saturday, registers 26 and 27.
            ebitSetting = 0
            planIndex = 0
            Do While (planIndex < 16)
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(planIndex) Then
                    ebitSetting = ebitSetting Or CUShort(BSET(planIndex))
                Else
                    ebitSetting = ebitSetting And CUShort(BCLR(planIndex))
                End If
                planIndex = planIndex + 1
            Loop
            CnfgExtrPrm.SRegParam(26) = ebitSetting
            ebitSetting = 0
            planIndex = 0
            Do While (planIndex < 8)
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(planIndex + 16) Then
                    ebitSetting = ebitSetting Or CUShort(BSET(planIndex))
                Else
                    ebitSetting = ebitSetting And CUShort(BCLR(planIndex))
                End If
                planIndex = planIndex + 1
            Loop
            CnfgExtrPrm.SRegParam(27) = ebitSetting

            ' Sunday, registers 28 and 29.
            ebitSetting = 0
            planIndex = 0
            Do While (planIndex < 16)
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(planIndex) Then
                    ebitSetting = ebitSetting Or CUShort(BSET(planIndex))
                Else
                    ebitSetting = ebitSetting And CUShort(BCLR(planIndex))
                End If
                planIndex = planIndex + 1
            Loop
            CnfgExtrPrm.SRegParam(28) = ebitSetting
            ebitSetting = 0
            planIndex = 0
            Do While (planIndex < 8)
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(planIndex + 16) Then
                    ebitSetting = ebitSetting Or CUShort(BSET(planIndex))
                Else
                    ebitSetting = ebitSetting And CUShort(BCLR(planIndex))
                End If
                planIndex = planIndex + 1
            Loop
            CnfgExtrPrm.SRegParam(29) = ebitSetting
            '----------------------------------------------------------------------------------------------------------------------------'

            ebitSetting = 0
            ' BitParam(4) is rebuilt from zero instead of read back, so every flag in it other
            ' than ModbusMasterActiveIx ends up cleared each time this page is read.
            If ChckBx_Cnfg_MdbMstrAct.Checked Then
                ebitSetting = ebitSetting Or CUShort(BSET(ModbusMasterActiveIx))
            Else
                ebitSetting = ebitSetting And CUShort(BCLR(ModbusMasterActiveIx))
            End If
            CnfgPrgPrm.BitParam(4) = ebitSetting

            Dim ch() As Byte

            ' ReDim Preserve fits the converted bytes to the length of the existing field: a
            ' shorter result is padded with zero bytes and a longer one is cut off. The field
            ' array must already exist, since its Length is read; the assignment then replaces it
            ' with this resized array.
            ch = StrToChr(MskdTxtBx_Cnfg_SNTPAdr1.Text)
            ReDim Preserve ch(CnfgPrgPrm.SNTPAddr1.Length - 1)
            CnfgPrgPrm.SNTPAddr1 = ch

            ' The second SNTP address follows the same fit-to-length rule, using the length of
            ' SNTPAddr2.
            ch = StrToChr(MskdTxtBx_Cnfg_SNTPAdr2.Text)
            ReDim Preserve ch(CnfgPrgPrm.SNTPAddr2.Length - 1)
            CnfgPrgPrm.SNTPAddr2 = ch

            ' The three track bar positions fill WRegParam 4 to 6; as with the time zone bar, a
            ' negative position would throw in CUShort and end the read here.
            CnfgPrgPrm.WRegParam(4) = CUShort(TrackBar4.Value)
            CnfgPrgPrm.WRegParam(5) = CUShort(TrackBar5.Value)
            CnfgPrgPrm.WRegParam(6) = CUShort(TrackBar2.Value)

        Catch ex As Exception
            ' The message shows the method name and the exception text but not which control
            ' failed.
            MsgBox("GetPageModuleConfig() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            ' After an exception, every register written before the failing step keeps its new
            ' value and every register after it keeps its old one. The operator is told, and the
            ' caller goes on with the other pages.
            Return
        End Try
    End Sub

#End Region

End Class
End Namespace
