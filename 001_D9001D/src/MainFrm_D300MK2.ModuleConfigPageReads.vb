' Copies the controls of the module configuration page into the form's parameter arrays; it only
' updates memory and does not talk to the device. GetPageModuleConfig fills these values in
' CnfgPrgPrm: the SRegParam, WRegParam and BitParam words and the SNTP address buffers. It also
' fills schedule registers 16 to 50 of CnfgExtrPrm. Numeric boxes, combo indexes, check boxes,
' date-time pickers and track bars are each turned into 16-bit values. BitParam(0) to BitParam(3)
' are read-modify-write, starting from the current array contents, so those arrays must already
' hold the values that should carry over. The weekly schedule words and BitParam(4) are instead
' rebuilt from zero.
Option Explicit On

Imports System.IO.Ports
Imports System.Math
Imports System.Convert
Imports System.Net.Mail

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; its only results are the assignments into CnfgPrgPrm
    ''' and CnfgExtrPrm. The sections run top to bottom inside one Try block. CnfgPrgPrm.SNTPAddr1
    ''' and SNTPAddr2 must already be allocated, because their lengths decide how much of the typed
    ''' server text is kept.
    ''' </summary>
    Private Sub GetPageModuleConfig()

        ' Element holds the 16-bit word being assembled for the current BitParam or schedule
        ' register until it is stored.
        Dim Element As UInt16
        Dim LI As Integer
        ' SAddr is scratch space for the packed exerciser words, not an address; each byte pair is
        ' built here and then copied into a register.
        Dim SAddr As UInt16
        ' StAdr receives the encoded SNTP server text and is then resized to the length of the
        ' target buffer.
        Dim StAdr() As Byte
        Try

            ' Sregparam
            CnfgPrgPrm.SRegParam(0) = ToUInt16(NumUpDwn_Cnfg_LcdCntrst.Value)
            ' Convert.ToUInt16 on a Decimal Value rounds to the nearest whole number, with halves
            ' going to the even neighbour (2.5 becomes 2, 3.5 becomes 4). It raises
            ' OverflowException for values below 0 or above 65535.
            CnfgPrgPrm.SRegParam(1) = ToUInt16(NumUpDwn_Cnfg_ScrnScrlTmr.Value)
            ' Combo boxes are stored as their zero-based SelectedIndex. With nothing selected the
            ' index is -1, which cannot be represented as UInt16, so a selection is expected here.
            CnfgPrgPrm.SRegParam(2) = CType(CmbBx_Cnfg_Lng.SelectedIndex, UInt16)
            CnfgPrgPrm.SRegParam(3) = CType(CmbBx_Cnfg_GDefDsply.SelectedIndex, UInt16)
            ' These numeric boxes go in unscaled, so the register gets exactly the number shown,
            ' rounded to a whole value.
            CnfgPrgPrm.SRegParam(4) = ToUInt16(NumUpDwn_Cnfg_FltHldOf.Value)
            CnfgPrgPrm.SRegParam(5) = ToUInt16(NumUpDwn_Cnfg_AlrmRly.Value)
            CnfgPrgPrm.SRegParam(6) = ToUInt16(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)
            ' An empty PIN is stored as 0. Leading zeros are not kept, so "0123" becomes 123. Text
            ' that is not a number, or is above 65535, is reported and the register keeps its earlier
            ' value; the settings that follow are still read.
            If MskdTxtBx_Cnfg_SimCPin.Text = "" Then
                CnfgPrgPrm.SRegParam(11) = 0
            Else
                Dim SimPin As UInt16
                If UInt16.TryParse(MskdTxtBx_Cnfg_SimCPin.Text, SimPin) Then
                    CnfgPrgPrm.SRegParam(11) = SimPin
                Else
                    MsgBox(languageDict("GSMSimCardPinNo") & " : " & languageDict("CntrsSetClearMsg3"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If
            End If
            ' The FlshRlyOn value is stored divided by five: Decimal division first, then
            ' rounding. So 500 becomes 100, 12 becomes 2 (2.4), and 12.5 also becomes 2 (2.5
            ' rounds to even). Register 43 applies the same scale to FlshRlyOff.
            CnfgPrgPrm.SRegParam(15) = ToUInt16(NumUpDwn_Cnfg_FlshRlyOn.Value / 5)
            CnfgPrgPrm.SRegParam(43) = ToUInt16(NumUpDwn_Cnfg_FlshRlyOff.Value / 5)
            ' What the device receives is the position in the list, not the item text, so
            ' reordering a combo's items changes the stored values.
            CnfgPrgPrm.SRegParam(44) = CType(CmbBx_Cnfg_UntFnctntly.SelectedIndex, UInt16)
            ' The coefficient is offset by 2048 only when the first device type word equals 54020.
            ' A box value of -10 is then stored as 2038 and 5 as 2053, which lets values down to
            ' -2048 fit the unsigned register. Every other device type stores the box value
            ' unchanged.
            If MBVariable.DevTypInfo(0) = 54020 Then
                CnfgPrgPrm.SRegParam(16) = ToUInt16(NumUpDwn_Cnfg_RtcCoef.Value + 2048)
            Else
                CnfgPrgPrm.SRegParam(16) = ToUInt16(NumUpDwn_Cnfg_RtcCoef.Value)
            End If
            CnfgPrgPrm.SRegParam(56) = ToUInt16(NumUpDwn_Cnfg_DtLogPeriod.Value)
            CnfgPrgPrm.SRegParam(57) = ToUInt16(NumUpDwn_Cnfg_BckLghOffTmr.Value)
            CnfgPrgPrm.SRegParam(58) = ToUInt16(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)
            ' The track bar position is stored directly as the register value; unlike the RtcCoef
            ' case, no offset is added.
            CnfgPrgPrm.SRegParam(59) = CType(TrckBr_Cnfg_LclTmZn.Value, UInt16)
            ' WregParam
            CnfgPrgPrm.WRegParam(3) = ToUInt16(NumUpDwn_Cnfg_SNTP_RfrshRt.Value)
            ' WRegParam registers 1 to 3 are independent of each other, so writing 3 before 1 and
            ' 2 does not change the result.
            CnfgPrgPrm.WRegParam(1) = ToUInt16(NumUpDwn_Cnfg_SNTPPort1.Value)
            CnfgPrgPrm.WRegParam(2) = ToUInt16(NumUpDwn_Cnfg_SNTPPort2.Value)
            ' BitParam(1)
            Element = CnfgPrgPrm.BitParam(1)
            ' Each flag line ORs in Bset(n) when its control is on and ANDs with Bclr(n) when it
            ' is off. Element was loaded from the stored BitParam(1) rather than zero, so
            ' positions 0, 1 and 2, which no line here names, are carried over from the earlier
            ' value.
            If ChckBx_Cnfg_StsPrmptEn.Checked Then : Element = Element Or Bset(14) : Else : Element = Element And Bclr(14) : End If
            If ChckBx_Cnfg_RemConEn.Checked Then : Element = Element Or Bset(12) : Else : Element = Element And Bclr(12) : End If
            If ChckBx_Cnfg_EngCntOnly.Checked Then : Element = Element Or Bset(13) : Else : Element = Element And Bclr(13) : End If
            If ChckBx_Cnfg_EvntPrdc.Checked Then : Element = Element Or Bset(5) : Else : Element = Element And Bclr(5) : End If
            If ChckBx_Cnfg_EvntMdChng.Checked Then : Element = Element Or Bset(6) : Else : Element = Element And Bclr(6) : End If
            If ChckBx_Cnfg_EvntMnFail.Checked Then : Element = Element Or Bset(7) : Else : Element = Element And Bclr(7) : End If
            If ChckBx_Cnfg_EvntMnRstr.Checked Then : Element = Element Or Bset(8) : Else : Element = Element And Bclr(8) : End If
            If ChckBx_Cnfg_EvntShtDwn.Checked Then : Element = Element Or Bset(9) : Else : Element = Element And Bclr(9) : End If
            If ChckBx_Cnfg_EvntLdDmp.Checked Then : Element = Element Or Bset(10) : Else : Element = Element And Bclr(10) : End If
            If ChckBx_Cnfg_EvntWrn.Checked Then : Element = Element Or Bset(11) : Else : Element = Element And Bclr(11) : End If
            If ChckBx_Cnfg_EvntPgmEnt.Checked Then : Element = Element Or Bset(15) : Else : Element = Element And Bclr(15) : End If
            ' Position 4 is set only for combo index 1; index 0, any higher index and no selection
            ' (-1) all clear it.
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1 Then : Element = Element Or Bset(4) : Else : Element = Element And Bclr(4) : End If
            ' Unlike the check box lines, this has no plain Else. Position 3 is set when the Load
            ' button is checked, cleared when the Gens button is checked, and left as loaded when
            ' neither is checked.
            If RdBtn_Cnfg_CTLctn_Load.Checked = True Then : Element = Element Or Bset(3) : ElseIf RdBtn_Cnfg_CTLctn_Gens.Checked Then : Element = Element And Bclr(3) : End If
            ' Each word is stored once, after all its controls are applied; an exception in
            ' between leaves that word's stored value as it was.
            CnfgPrgPrm.BitParam(1) = Element

            ' BitParam(0)
            Element = CnfgPrgPrm.BitParam(0)
            ' BitParam(0) uses the same pattern; positions 1, 5 to 8, 10, 11 and 14 are not named
            ' below and keep their stored state.
            If ChckBx_Cnfg_IntAlrmRly.Checked = True Then : Element = Element Or Bset(0) : Else : Element = Element And Bclr(0) : End If
            If ChckBx_Cnfg_WrnBfrStrt.Checked = True Then : Element = Element Or Bset(12) : Else : Element = Element And Bclr(12) : End If
            If ChckBx_Cnfg_LtchAllWrn.Checked = True Then : Element = Element Or Bset(13) : Else : Element = Element And Bclr(13) : End If
            If ChckBx_Cnfg_EmrBckUp.Checked = True Then : Element = Element Or Bset(2) : Else : Element = Element And Bclr(2) : End If
            If ChckBx_Cnfg_DlydSimMain.Checked = True Then : Element = Element Or Bset(4) : Else : Element = Element And Bclr(4) : End If
            If ChckBx_Cnfg_OilPrsSwPr.Checked = True Then : Element = Element Or Bset(9) : Else : Element = Element And Bclr(9) : End If
            If ChckBx_Cnfg_MdExrOnLd.Checked = True Then : Element = Element Or Bset(3) : Else : Element = Element And Bclr(3) : End If
            If ChckBx_Cnfg_MdExrEnb.Checked = True Then : Element = Element Or Bset(15) : Else : Element = Element And Bclr(15) : End If
            CnfgPrgPrm.BitParam(0) = Element
            ' BitParam(2)
            Element = CnfgPrgPrm.BitParam(2)
            ' In BitParam(2), positions 0, 4, 5 and 15 are not named and stay as loaded.
            If ChckBx_Cnfg_RvrsCTDir.Checked = True Then : Element = Element Or Bset(1) : Else : Element = Element And Bclr(1) : End If
            If ChckBx_Cnfg_SmsOnIPChng.Checked = True Then : Element = Element Or Bset(2) : Else : Element = Element And Bclr(2) : End If
            If ChckBx_Cnfg_EMailOnIPChng.Checked = True Then : Element = Element Or Bset(3) : Else : Element = Element And Bclr(3) : End If
            If ChckBx_Cnfg_EthrntGtwyEnb.Checked = True Then : Element = Element Or Bset(6) : Else : Element = Element And Bclr(6) : End If
            If ChckBx_Cnfg_GprsGtWyEnb.Checked = True Then : Element = Element Or Bset(7) : Else : Element = Element And Bclr(7) : End If
            If ChckBx_Cnfg_EvntEngStr.Checked = True Then : Element = Element Or Bset(8) : Else : Element = Element And Bclr(8) : End If
            If ChckBx_Cnfg_EvntEngStp.Checked = True Then : Element = Element Or Bset(9) : Else : Element = Element And Bclr(9) : End If
            If ChckBx_Cnfg_EvntGnsOnLd.Checked = True Then : Element = Element Or Bset(10) : Else : Element = Element And Bclr(10) : End If
            If ChckBx_Cnfg_EvntGnsOffLd.Checked = True Then : Element = Element Or Bset(11) : Else : Element = Element And Bclr(11) : End If
            If ChckBx_Cnfg_RmtLckEn.Checked = True Then : Element = Element Or Bset(12) : Else : Element = Element And Bclr(12) : End If
            If ChckBx_Cnfg_CheckUnitNotTested.Checked = True Then : Element = Element Or Bset(13) : Else : Element = Element And Bclr(13) : End If
            If ChckBx_Cnfg_DisStopLoadDump.Checked = True Then : Element = Element Or Bset(14) : Else : Element = Element And Bclr(14) : End If
            CnfgPrgPrm.BitParam(2) = Element
            ' BitParam(3)
            Element = CnfgPrgPrm.BitParam(3)
            ' In BitParam(3), positions 11, 12 and 15 are not named and stay as loaded.
            If ChckBx_Cnfg_SmsCommandsEnb.Checked = True Then : Element = Element Or Bset(0) : Else : Element = Element And Bclr(0) : End If
            If ChckBx_Cnfg_OpenWithLastMode.Checked = True Then : Element = Element Or Bset(1) : Else : Element = Element And Bclr(1) : End If
            If ChckBx_Cnfg_EMailOnMainsChange.Checked = True Then : Element = Element Or Bset(2) : Else : Element = Element And Bclr(2) : End If
            If ChckBx_Cnfg_CheckAutoNotReady.Checked = True Then : Element = Element Or Bset(3) : Else : Element = Element And Bclr(3) : End If
            If ChckBx_FuelCounterPulsesFromMPU.Checked = True Then : Element = Element Or Bset(4) : Else : Element = Element And Bclr(4) : End If
            ' Any unit choice past the first sets position 5, while the first entry or no
            ' selection clears it. Position 8 below follows the same rule for the counter type
            ' combo.
            If CmbBx_FuelVolumeUnit.SelectedIndex > 0 Then : Element = Element Or Bset(5) : Else : Element = Element And Bclr(5) : End If
            If ChckBx_Cnfg_SmsOnEngineRunStop.Checked = True Then : Element = Element Or Bset(6) : Else : Element = Element And Bclr(6) : End If
            If ChckBx_Cnfg_EMailOnEngineRunStop.Checked = True Then : Element = Element Or Bset(7) : Else : Element = Element And Bclr(7) : End If
            If CmbBx_FuelCntType.SelectedIndex > 0 Then : Element = Element Or Bset(8) : Else : Element = Element And Bclr(8) : End If
            If ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = True Then : Element = Element Or Bset(9) : Else : Element = Element And Bclr(9) : End If

            If ChckBx_Cnfg_CTSec.Checked = True Then : Element = Element Or Bset(10) : Else : Element = Element And Bclr(10) : End If
            If ChckBx_Cnfg_StpStsScr.Checked = True Then : Element = Element Or Bset(13) : Else : Element = Element And Bclr(13) : End If

            If ChckBx_Cnfg_GSMLocActive.Checked = True Then : Element = Element Or Bset(14) : Else : Element = Element And Bclr(14) : End If

            CnfgPrgPrm.BitParam(3) = Element
            ' This zero is overwritten on the next line; SAddr is fully reassigned before each
            ' use.
            SAddr = 0
            ' Each exerciser slot takes three registers: day and week indexes, start time, then
            ' duration. The day index goes in the high byte and the week index in the low byte, so
            ' day 3 and week 2 give &H0302, or 770. The bytes never overlap, so the addition
            ' simply joins them. With no selection, -1 masks to &HFF in its byte, so two
            ' unselected combos give 65535 rather than an error.
            SAddr = CType((CmbBx_Cnfg_MdExrDay1.SelectedIndex << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType(CmbBx_Cnfg_MdExrWk1.SelectedIndex And &HFF, UInt16)
            ' Each index is masked to one byte, so only list positions 0 to 255 keep their value
            ' in this register.
            CnfgExtrPrm.SRegParam(30) = CType(SAddr, UInt16)
            ' Times are packed minute-high and hour-low. A start of 14:30 gives (30 << 8) + 14 =
            ' 7694, or &H1E0E. Only the picker's hour and minute are used; its date and seconds
            ' are dropped.
            SAddr = CType((DtTmPckr_ExrStrTm1.Value.Minute << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType((DtTmPckr_ExrStrTm1.Value.Hour) And &HFF, UInt16)
            CnfgExtrPrm.SRegParam(31) = CType(SAddr, UInt16)
            ' The duration picker is packed the same way, so a duration can be at most what a time
            ' of day shows, 23 hours 59 minutes.
            SAddr = CType((DtTmPckr_ExrDrtTm1.Value.Minute << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType((DtTmPckr_ExrDrtTm1.Value.Hour) And &HFF, UInt16)
            CnfgExtrPrm.SRegParam(32) = CType(SAddr, UInt16)

            ' Slots 2 to 7 repeat slot 1 with their own controls, each three registers further on:
            ' slot 2 uses 33 to 35, and slot 7 ends at 50.
            SAddr = CType((CmbBx_Cnfg_MdExrDay2.SelectedIndex << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType(CmbBx_Cnfg_MdExrWk2.SelectedIndex And &HFF, UInt16)
            CnfgExtrPrm.SRegParam(33) = CType(SAddr, UInt16)
            SAddr = CType((DtTmPckr_ExrStrTm2.Value.Minute << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType((DtTmPckr_ExrStrTm2.Value.Hour) And &HFF, UInt16)
            CnfgExtrPrm.SRegParam(34) = CType(SAddr, UInt16)
            SAddr = CType((DtTmPckr_ExrDrtTm2.Value.Minute << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType((DtTmPckr_ExrDrtTm2.Value.Hour) And &HFF, UInt16)
            CnfgExtrPrm.SRegParam(35) = CType(SAddr, UInt16)

            SAddr = CType((CmbBx_Cnfg_MdExrDay3.SelectedIndex << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType(CmbBx_Cnfg_MdExrWk3.SelectedIndex And &HFF, UInt16)
            CnfgExtrPrm.SRegParam(36) = CType(SAddr, UInt16)
            SAddr = CType((DtTmPckr_ExrStrTm3.Value.Minute << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType((DtTmPckr_ExrStrTm3.Value.Hour) And &HFF, UInt16)
            CnfgExtrPrm.SRegParam(37) = CType(SAddr, UInt16)
            SAddr = CType((DtTmPckr_ExrDrtTm3.Value.Minute << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType((DtTmPckr_ExrDrtTm3.Value.Hour) And &HFF, UInt16)
            CnfgExtrPrm.SRegParam(38) = CType(SAddr, UInt16)

            SAddr = CType((CmbBx_Cnfg_MdExrDay4.SelectedIndex << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType(CmbBx_Cnfg_MdExrWk4.SelectedIndex And &HFF, UInt16)
            CnfgExtrPrm.SRegParam(39) = CType(SAddr, UInt16)
            SAddr = CType((DtTmPckr_ExrStrTm4.Value.Minute << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType((DtTmPckr_ExrStrTm4.Value.Hour) And &HFF, UInt16)
            CnfgExtrPrm.SRegParam(40) = CType(SAddr, UInt16)
            SAddr = CType((DtTmPckr_ExrDrtTm4.Value.Minute << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType((DtTmPckr_ExrDrtTm4.Value.Hour) And &HFF, UInt16)
            CnfgExtrPrm.SRegParam(41) = CType(SAddr, UInt16)

            SAddr = CType((CmbBx_Cnfg_MdExrDay5.SelectedIndex << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType(CmbBx_Cnfg_MdExrWk5.SelectedIndex And &HFF, UInt16)
            CnfgExtrPrm.SRegParam(42) = CType(SAddr, UInt16)
            SAddr = CType((DtTmPckr_ExrStrTm5.Value.Minute << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType((DtTmPckr_ExrStrTm5.Value.Hour) And &HFF, UInt16)
            CnfgExtrPrm.SRegParam(43) = CType(SAddr, UInt16)
            SAddr = CType((DtTmPckr_ExrDrtTm5.Value.Minute << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType((DtTmPckr_ExrDrtTm5.Value.Hour) And &HFF, UInt16)
            CnfgExtrPrm.SRegParam(44) = CType(SAddr, UInt16)

            SAddr = CType((CmbBx_Cnfg_MdExrDay6.SelectedIndex << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType(CmbBx_Cnfg_MdExrWk6.SelectedIndex And &HFF, UInt16)
            CnfgExtrPrm.SRegParam(45) = CType(SAddr, UInt16)
            SAddr = CType((DtTmPckr_ExrStrTm6.Value.Minute << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType((DtTmPckr_ExrStrTm6.Value.Hour) And &HFF, UInt16)
            CnfgExtrPrm.SRegParam(46) = CType(SAddr, UInt16)
            SAddr = CType((DtTmPckr_ExrDrtTm6.Value.Minute << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType((DtTmPckr_ExrDrtTm6.Value.Hour) And &HFF, UInt16)
            CnfgExtrPrm.SRegParam(47) = CType(SAddr, UInt16)

            SAddr = CType((CmbBx_Cnfg_MdExrDay7.SelectedIndex << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType(CmbBx_Cnfg_MdExrWk7.SelectedIndex And &HFF, UInt16)
            CnfgExtrPrm.SRegParam(48) = CType(SAddr, UInt16)
            SAddr = CType((DtTmPckr_ExrStrTm7.Value.Minute << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType((DtTmPckr_ExrStrTm7.Value.Hour) And &HFF, UInt16)
            CnfgExtrPrm.SRegParam(49) = CType(SAddr, UInt16)
            SAddr = CType((DtTmPckr_ExrDrtTm7.Value.Minute << 8) And &HFF00, UInt16)
            SAddr = SAddr + CType((DtTmPckr_ExrDrtTm7.Value.Hour) And &HFF, UInt16)
            CnfgExtrPrm.SRegParam(50) = CType(SAddr, UInt16)
            ' Sregparam(16 t/m 29)
            Element = 0
            ' Each day's checked list supplies 24 items split over two registers. Items 0 to 15 go
            ' to positions 0 to 15 of the first register, and items 16 to 23 go to positions 0 to
            ' 7 of the second. The list must hold at least 24 items, or GetItemChecked raises
            ' ArgumentOutOfRangeException.
            LI = 0                                                                          ' Maandag
            For LI = 0 To 15                                                                ' Maandag
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(LI) = True Then                     ' Maandag
                    Element = Element Or Bset(LI)                                           ' Maandag
                Else                                                                        ' Maandag
                    Element = Element And Bclr(LI)                                          ' Maandag
                End If                                                                      ' Maandag
            Next LI
            ' Monday's pair goes to registers 16 and 17. Each later day takes the next two, ending
            ' with Sunday at 28 and 29.
            CnfgExtrPrm.SRegParam(16) = Element
            Element = 0
            LI = 0                                                                          ' Maandag
            ' Here item 16 maps to position 0 and item 17 to position 1. Element restarts at zero,
            ' so this register holds only what these eight items produce, with nothing kept from
            ' its earlier value.
            For LI = 0 To 7                                                                 ' Maandag
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(LI + 16) = True Then                 ' Maandag
                    Element = Element Or Bset(LI)                                           ' Maandag
                Else                                                                        ' Maandag
                    Element = Element And Bclr(LI)                                          ' Maandag
                End If                                                                      ' Maandag
            Next LI
            CnfgExtrPrm.SRegParam(17) = Element


            Element = 0
            LI = 0                                                                          ' Dinsdag
            ' Tuesday uses the same split, into registers 18 and 19; the remaining days follow the
            ' identical two-loop pattern.
            For LI = 0 To 15                                                                ' Dinsdag
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(LI) = True Then                     ' Dinsdag
                    Element = Element Or Bset(LI)                                           ' Dinsdag
                Else                                                                        ' Dinsdag
                    Element = Element And Bclr(LI)                                          ' Dinsdag
                End If                                                                      ' Dinsdag
            Next LI
            CnfgExtrPrm.SRegParam(18) = Element
            Element = 0
            LI = 0                                                                          ' Dinsdag
            For LI = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(LI + 16) = True Then                     ' Dinsdag
                    Element = Element Or Bset(LI)                                           ' Dinsdag
                Else                                                                        ' Dinsdag
                    Element = Element And Bclr(LI)                                          ' Dinsdag
                End If                                                                      ' Dinsdag
            Next LI
            CnfgExtrPrm.SRegParam(19) = Element

            Element = 0
            LI = 0                                                                          ' Woensdag
            For LI = 0 To 15                                                                ' Woensdag
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(LI) = True Then                     ' Woensdag
                    Element = Element Or Bset(LI)                                           ' Woensdag
                Else                                                                        ' Woensdag
                    Element = Element And Bclr(LI)                                          ' Woensdag
                End If                                                                      ' Woensdag
            Next LI
            CnfgExtrPrm.SRegParam(20) = Element
            Element = 0
            LI = 0                                                                          ' Woensdag
            For LI = 0 To 7                                                                 ' Woensdag
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(LI + 16) = True Then                 ' Woensdag
                    Element = Element Or Bset(LI)                                           ' Woensdag
                Else                                                                        ' Woensdag
                    Element = Element And Bclr(LI)                                          ' Woensdag
                End If                                                                      ' Woensdag
            Next LI
            CnfgExtrPrm.SRegParam(21) = Element


            Element = 0
            LI = 0                                                                          ' Donderdag
            For LI = 0 To 15                                                                ' Donderdag
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(LI) = True Then                     ' Donderdag
                    Element = Element Or Bset(LI)                                           ' Donderdag
                Else                                                                        ' Donderdag
                    Element = Element And Bclr(LI)                                          ' Donderdag
                End If                                                                      ' Donderdag
            Next LI
            CnfgExtrPrm.SRegParam(22) = Element
            Element = 0
            LI = 0                                                                          ' Donderdag
            For LI = 0 To 7                                                                 ' Donderdag
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(LI + 16) = True Then                 ' Donderdag
                    Element = Element Or Bset(LI)                                           ' Donderdag
                Else                                                                        ' Donderdag
                    Element = Element And Bclr(LI)                                          ' Donderdag
                End If                                                                      ' Donderdag
            Next LI
            CnfgExtrPrm.SRegParam(23) = Element


            Element = 0
            LI = 0                                                                          ' Vrijdag
            For LI = 0 To 15                                                                ' Vrijdag
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(LI) = True Then                     ' Vrijdag
                    Element = Element Or Bset(LI)                                           ' Vrijdag
                Else                                                                        ' Vrijdag
                    Element = Element And Bclr(LI)                                          ' Vrijdag
                End If                                                                      ' Vrijdag
            Next LI
            CnfgExtrPrm.SRegParam(24) = Element
            Element = 0
            LI = 0                                                                          ' Vrijdag
            For LI = 0 To 7                                                                 ' Vrijdag
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(LI + 16) = True Then                 ' Vrijdag
                    Element = Element Or Bset(LI)                                           ' Vrijdag
                Else                                                                        ' Vrijdag
                    Element = Element And Bclr(LI)                                          ' Vrijdag
                End If                                                                      ' Vrijdag
            Next LI
            CnfgExtrPrm.SRegParam(25) = Element


            Element = 0
            LI = 0                                                                          ' Zaterdag
            For LI = 0 To 15                                                                ' Zaterdag
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(LI) = True Then                     ' Zaterdag
                    Element = Element Or Bset(LI)                                           ' Zaterdag
                Else                                                                        ' Zaterdag
                    Element = Element And Bclr(LI)                                          ' Zaterdag
                End If                                                                      ' Zaterdag
            Next LI
            CnfgExtrPrm.SRegParam(26) = Element
            Element = 0
            LI = 0                                                                          ' Zaterdag
            For LI = 0 To 7                                                                 ' Zaterdag
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(LI + 16) = True Then                 ' Zaterdag
                    Element = Element Or Bset(LI)                                           ' Zaterdag
                Else                                                                        ' Zaterdag
                    Element = Element And Bclr(LI)                                          ' Zaterdag
                End If                                                                      ' Zaterdag
            Next LI
            CnfgExtrPrm.SRegParam(27) = Element


            ' Sunday fills the last pair, 28 and 29, so all fourteen registers from 16 to 29 are
            ' rewritten on every call.
            Element = 0
            LI = 0                                                                          ' Zondag
            For LI = 0 To 15                                                                ' Zondag
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(LI) = True Then                     ' Zondag
                    Element = Element Or Bset(LI)                                           ' Zondag
                Else                                                                        ' Zondag
                    Element = Element And Bclr(LI)                                          ' Zondag
                End If                                                                      ' Zondag
            Next LI
            CnfgExtrPrm.SRegParam(28) = Element
            Element = 0
            LI = 0                                                                          ' Zondag
            For LI = 0 To 7                                                                 ' Zondag
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(LI + 16) = True Then                 ' Zondag
                    Element = Element Or Bset(LI)                                           ' Zondag
                Else                                                                        ' Zondag
                    Element = Element And Bclr(LI)                                          ' Zondag
                End If                                                                      ' Zondag
            Next LI
            CnfgExtrPrm.SRegParam(29) = Element
            ' paginam 9 bitparam 4
            Element = 0
            ' Unlike BitParam(0) to (3), BitParam(4) is rebuilt from zero. Nothing from the word's
            ' earlier value survives, and its content comes only from this check box.
            If ChckBx_Cnfg_MdbMstrAct.Checked Then : Element = Element Or Bset(ModbusMasterActiveIx) : Else : Element = Element And Bclr(ModbusMasterActiveIx) : End If
            CnfgPrgPrm.BitParam(4) = Element
            ' paginam 9 sregparam

            StAdr = StrToChr(MskdTxtBx_Cnfg_SNTPAdr1.Text)
            ' The StrToChr output is resized to exactly the length of the existing SNTPAddr1
            ' buffer. Shorter text is padded with zero bytes, since ReDim Preserve fills new
            ' elements with 0, and longer text is cut off. For example, with a 32-byte buffer, 10
            ' bytes of text leave bytes 10 to 31 as zero.
            ReDim Preserve StAdr(0 To CnfgPrgPrm.SNTPAddr1.Length - 1)
            ' The buffer field is pointed at the resized array, so its length stays the same for
            ' the next call.
            CnfgPrgPrm.SNTPAddr1 = StAdr

            StAdr = StrToChr(MskdTxtBx_Cnfg_SNTPAdr2.Text)
            ' The second server follows the same sizing rule, measured against the length of
            ' SNTPAddr2.
            ReDim Preserve StAdr(0 To CnfgPrgPrm.SNTPAddr2.Length - 1)
            CnfgPrgPrm.SNTPAddr2 = StAdr

            ' Track bar positions go straight into WRegParam 4 to 6. The controls are used under
            ' their designer names, with TrackBar2 feeding register 6.
            CnfgPrgPrm.WRegParam(4) = CType(TrackBar4.Value, UInt16)
            CnfgPrgPrm.WRegParam(5) = CType(TrackBar5.Value, UInt16)
            CnfgPrgPrm.WRegParam(6) = CType(TrackBar2.Value, UInt16)

        Catch ex As Exception
            ' Exceptions stop here and are shown. Registers assigned before the failing line keep
            ' their new values and later ones keep their old values, so the parameter sets can be
            ' left partly updated.
            MsgBox("GetPageModuleConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
End Class
End Namespace
