' Copies the configuration page's controls into the parameter structures CnfgPrgPrm and
' CnfgExtrPrm, all inside a single Try block. Numeric controls and combo indexes become 16-bit
' words in SRegParam and WRegParam. Check boxes are folded into the BitParam words through
' read-modify-write with BSET and BCLR masks. Exercise slots and weekly schedule lists are packed
' into consecutive CnfgExtrPrm registers, and the SNTP address texts are fitted into the existing
' fixed-length byte arrays. An exception ends the copy at that point and is reported in a message
' box.
Imports D9001D.XML
Imports System.IO.Ports
Imports System.Net.Sockets


Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

#Region "----- Configuration Page -----"

#Region "    -----> Get Configuration Variables"

    ''' <summary>
    ''' Only reads controls and writes fields; it returns nothing and leaves the controls unchanged.
    ''' The sections run in a fixed order: words, bit words, exercise slots, weekly lists, the
    ''' Modbus flag, then SNTP addresses. A failure part way through leaves a mix of new and old
    ''' values.
    ''' </summary>
    Private Sub GetPageModuleConfig()
        '---------------------------------------------------
        ' Purpose: vou stelnw tis metablhtes apo to Main Window
        '          sta arxikopoihthkan parametroi toy programmatos
        '---------------------------------------------------
        Try
            ' Any exception ends the method with a message. Registers assigned before the
            ' failing step keep their new values, and all later ones keep their previous values.
            CnfgPrgPrm.SRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_LcdCntrst.Value)
            ' Convert.ToUInt16 on a Decimal rounds half to even, so 2.5 gives 2 and 3.5 gives 4. A
            ' value below 0 or above 65535 throws OverflowException, which ends the method in the
            ' Catch.
            CnfgPrgPrm.SRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_ScrnScrlTmr.Value)
            ' SelectedIndex is -1 when nothing is selected. Under VB's default overflow checking,
            ' CType of -1 to UInt16 throws, so an empty combo stops the copy here.
            CnfgPrgPrm.SRegParam(2) = CType(CmbBx_Cnfg_Lng.SelectedIndex, UInt16)
            CnfgPrgPrm.SRegParam(3) = CType(CmbBx_Cnfg_GDefDsply.SelectedIndex, UInt16)
            CnfgPrgPrm.SRegParam(4) = Convert.ToUInt16(NumUpDwn_Cnfg_FltHldOf.Value)
            CnfgPrgPrm.SRegParam(5) = Convert.ToUInt16(NumUpDwn_Cnfg_AlrmRly.Value)
            CnfgPrgPrm.SRegParam(6) = Convert.ToUInt16(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)
            ' An empty PIN is stored as 0. Text that is not a whole number from 0 to 65535 is reported,
            ' the register keeps its earlier value, and the remaining assignments still run.
            Dim SimPin As UInt16 = 0
            If MskdTxtBx_Cnfg_SimCPin.Text = "" OrElse UInt16.TryParse(MskdTxtBx_Cnfg_SimCPin.Text, SimPin) Then CnfgPrgPrm.SRegParam(11) = SimPin Else MsgBox(languageDict("GSMSimCardPinNo") & " : " & languageDict("CntrsSetClearMsg3"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            ' The on and off flash times are stored in steps of 5. For example, 250 gives 50, 12
            ' gives 2.4 and rounds to 2, and 12.5 gives 2.5 and rounds to the even value 2.
            CnfgPrgPrm.SRegParam(15) = Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOn.Value / 5)
            CnfgPrgPrm.SRegParam(43) = Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOff.Value / 5)
            CnfgPrgPrm.SRegParam(44) = CType(CmbBx_Cnfg_UntFnctntly.SelectedIndex, UInt16)
            CnfgPrgPrm.SRegParam(16) = Convert.ToUInt16(NumUpDwn_Cnfg_RtcCoef.Value)
            CnfgPrgPrm.SRegParam(56) = Convert.ToUInt16(NumUpDwn_Cnfg_DtLogPeriod.Value)
            CnfgPrgPrm.SRegParam(57) = Convert.ToUInt16(NumUpDwn_Cnfg_BckLghOffTmr.Value)
            CnfgPrgPrm.SRegParam(58) = Convert.ToUInt16(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)
            ' A negative trackbar value cannot convert to UInt16 and raises the exception to the
            ' Catch.
            CnfgPrgPrm.SRegParam(59) = CType(TrckBr_Cnfg_LclTmZn.Value, UInt16)
            ' The three WRegParam words are independent, so their assignment order has no effect
            ' on the result.
            CnfgPrgPrm.WRegParam(3) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTP_RfrshRt.Value)
            CnfgPrgPrm.WRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTPPort1.Value)
            CnfgPrgPrm.WRegParam(2) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTPPort2.Value)

            Dim Val As UInt16
            '---------------------------------------------------
            Val = CnfgPrgPrm.BitParam(1)
            ' Val starts from the stored BitParam(1), so bits this block never touches (0, 1 and
            ' 2) keep their earlier values. Each listed bit is set when its control is checked and
            ' cleared otherwise.
            If (ChckBx_Cnfg_StsPrmptEn.Checked) Then Val = Val Or BSET(14) Else Val = Val And BCLR(14)
            If (ChckBx_Cnfg_RemConEn.Checked) Then Val = Val Or BSET(12) Else Val = Val And BCLR(12)
            If (ChckBx_Cnfg_EngCntOnly.Checked) Then Val = Val Or BSET(13) Else Val = Val And BCLR(13)
            If (ChckBx_Cnfg_EvntPrdc.Checked) Then Val = Val Or BSET(5) Else Val = Val And BCLR(5)
            If (ChckBx_Cnfg_EvntMdChng.Checked) Then Val = Val Or BSET(6) Else Val = Val And BCLR(6)
            If (ChckBx_Cnfg_EvntMnFail.Checked) Then Val = Val Or BSET(7) Else Val = Val And BCLR(7)
            If (ChckBx_Cnfg_EvntMnRstr.Checked) Then Val = Val Or BSET(8) Else Val = Val And BCLR(8)
            If (ChckBx_Cnfg_EvntShtDwn.Checked) Then Val = Val Or BSET(9) Else Val = Val And BCLR(9)
            If (ChckBx_Cnfg_EvntLdDmp.Checked) Then Val = Val Or BSET(10) Else Val = Val And BCLR(10)
            If (ChckBx_Cnfg_EvntWrn.Checked) Then Val = Val Or BSET(11) Else Val = Val And BCLR(11)
            If (ChckBx_Cnfg_EvntPgmEnt.Checked) Then Val = Val Or BSET(15) Else Val = Val And BCLR(15)
            ' Only index 1 sets bit 4. Index 0, any higher index, and -1 (no selection) all clear
            ' it.
            If (CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1) Then Val = Val Or BSET(4) Else Val = Val And BCLR(4)
            ' The Else holds a second If with no Else. When neither radio button is checked, bit 3
            ' keeps whatever value BitParam(1) already had.
            If (RdBtn_Cnfg_CTLctn_Load.Checked) Then Val = Val Or BSET(3) Else If (RdBtn_Cnfg_CTLctn_Gens.Checked) Then Val = Val And BCLR(3)
            CnfgPrgPrm.BitParam(1) = Val

            ' Read-modify-write of BitParam(0) that touches bits 0, 2, 3, 4, 9, 12, 13 and 15.
            ' Bits 1, 5 to 8, 10, 11 and 14 pass through unchanged.
            Val = CnfgPrgPrm.BitParam(0)
            If (ChckBx_Cnfg_IntAlrmRly.Checked) Then Val = Val Or BSET(0) Else Val = Val And BCLR(0)
            If (ChckBx_Cnfg_WrnBfrStrt.Checked) Then Val = Val Or BSET(12) Else Val = Val And BCLR(12)
            If (ChckBx_Cnfg_LtchAllWrn.Checked) Then Val = Val Or BSET(13) Else Val = Val And BCLR(13)
            If (ChckBx_Cnfg_EmrBckUp.Checked) Then Val = Val Or BSET(2) Else Val = Val And BCLR(2)
            If (ChckBx_Cnfg_DlydSimMain.Checked) Then Val = Val Or BSET(4) Else Val = Val And BCLR(4)
            If (ChckBx_Cnfg_OilPrsSwPr.Checked) Then Val = Val Or BSET(9) Else Val = Val And BCLR(9)
            If (ChckBx_Cnfg_MdExrOnLd.Checked) Then Val = Val Or BSET(3) Else Val = Val And BCLR(3)
            If (ChckBx_Cnfg_MdExrEnb.Checked) Then Val = Val Or BSET(15) Else Val = Val And BCLR(15)
            CnfgPrgPrm.BitParam(0) = Val

            ' BitParam(2) gets bits 0 to 14 from the check boxes, and bit 15 keeps its stored
            ' value. BitParam(3) below is rebuilt the same way for bits 0 to 10, 13 and 14,
            ' leaving bits 11, 12 and 15 as they were.
            Val = CnfgPrgPrm.BitParam(2)
            If (ChckBx_Cnfg_BzrEnb.Checked) Then Val = Val Or BSET(0) Else Val = Val And BCLR(0)
            If (ChckBx_Cnfg_RvrsCTDir.Checked) Then Val = Val Or BSET(1) Else Val = Val And BCLR(1)
            If (ChckBx_Cnfg_SmsOnIPChng.Checked) Then Val = Val Or BSET(2) Else Val = Val And BCLR(2)
            If (ChckBx_Cnfg_EMailOnIPChng.Checked) Then Val = Val Or BSET(3) Else Val = Val And BCLR(3)
            If (ChckBx_Cnfg_WebCntrl.Checked) Then Val = Val Or BSET(4) Else Val = Val And BCLR(4)
            If (ChckBx_Cnfg_WebPrgrm.Checked) Then Val = Val Or BSET(5) Else Val = Val And BCLR(5)
            If (ChckBx_Cnfg_EthrntGtwyEnb.Checked) Then Val = Val Or BSET(6) Else Val = Val And BCLR(6)
            If (ChckBx_Cnfg_GprsGtWyEnb.Checked) Then Val = Val Or BSET(7) Else Val = Val And BCLR(7)
            If (ChckBx_Cnfg_EvntEngStr.Checked) Then Val = Val Or BSET(8) Else Val = Val And BCLR(8)
            If (ChckBx_Cnfg_EvntEngStp.Checked) Then Val = Val Or BSET(9) Else Val = Val And BCLR(9)
            If (ChckBx_Cnfg_EvntGnsOnLd.Checked) Then Val = Val Or BSET(10) Else Val = Val And BCLR(10)
            If (ChckBx_Cnfg_EvntGnsOffLd.Checked) Then Val = Val Or BSET(11) Else Val = Val And BCLR(11)
            If (ChckBx_Cnfg_RmtLckEn.Checked) Then Val = Val Or BSET(12) Else Val = Val And BCLR(12)
            If (ChckBx_Cnfg_CheckUnitNotTested.Checked) Then Val = Val Or BSET(13) Else Val = Val And BCLR(13)
            If (ChckBx_Cnfg_DisStopLoadDump.Checked) Then Val = Val Or BSET(14) Else Val = Val And BCLR(14)
            CnfgPrgPrm.BitParam(2) = Val
            Val = CnfgPrgPrm.BitParam(3)
            If (ChckBx_Cnfg_SmsCommandsEnb.Checked) Then Val = Val Or BSET(0) Else Val = Val And BCLR(0)
            If (ChckBx_Cnfg_OpenWithLastMode.Checked) Then Val = Val Or BSET(1) Else Val = Val And BCLR(1)
            If (ChckBx_Cnfg_EMailOnMainsChange.Checked) Then Val = Val Or BSET(2) Else Val = Val And BCLR(2)
            If (ChckBx_Cnfg_CheckAutoNotReady.Checked) Then Val = Val Or BSET(3) Else Val = Val And BCLR(3)
            If (ChckBx_FuelCounterPulsesFromMPU.Checked) Then Val = Val Or BSET(4) Else Val = Val And BCLR(4)
            ' Any index above 0 sets the bit, while index 0 and -1 clear it; the same rule applies
            ' to bit 8 from the fuel counter type.
            If (CmbBx_FuelVolumeUnit.SelectedIndex > 0) Then Val = Val Or BSET(5) Else Val = Val And BCLR(5)
            If (ChckBx_Cnfg_SmsOnEngineRunStop.Checked) Then Val = Val Or BSET(6) Else Val = Val And BCLR(6)
            If (ChckBx_Cnfg_EMailOnEngineRunStop.Checked) Then Val = Val Or BSET(7) Else Val = Val And BCLR(7)
            If (CmbBx_FuelCntType.SelectedIndex > 0) Then Val = Val Or BSET(8) Else Val = Val And BCLR(8)
            If (ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked) Then Val = Val Or BSET(9) Else Val = Val And BCLR(9)
            If (ChckBx_Cnfg_CTSec.Checked) Then Val = Val Or BSET(10) Else Val = Val And BCLR(10)
            If (ChckBx_Cnfg_StpStsScr.Checked) Then Val = Val Or BSET(13) Else Val = Val And BCLR(13)
            If (ChckBx_Cnfg_GSMLocActive.Checked) Then Val = Val Or BSET(14) Else Val = Val And BCLR(14)
            CnfgPrgPrm.BitParam(3) = Val
            '---------------------------------------------------
            Dim ExerciseTime As UInt16 = 0
            ' The day index goes in the high byte and the week index in the low byte. For example,
            ' day 3 and week 2 give 0x0300 + 0x02 = 0x0302 (770). With both combos unselected, -1
            ' << 8 masked with &HFF00 gives 0xFF00, -1 And &HFF gives 0xFF, and the word becomes
            ' 0xFFFF.
            ExerciseTime = CType((CmbBx_Cnfg_MdExrDay1.SelectedIndex << 8) And &HFF00, UInt16)
            ' The two masks cover separate bytes, so the sum can never pass 0xFFFF and the CType
            ' cannot overflow.
            ExerciseTime = CType(ExerciseTime + (CmbBx_Cnfg_MdExrWk1.SelectedIndex And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(30) = ExerciseTime
            '-----------------------------------------------------------
            'SRegParam(31) = StartTime
            'SRegParam(32) = DurationTime
            ExerciseTime = CType((DtTmPckr_ExrStrTm1.Value.Minute << 8) And &HFF00, UInt16)
            ' Start time is packed with the minute in the high byte and the hour in the low byte.
            ' For example, 14:30 gives (30 << 8) + 14 = 0x1E0E (7694). Seconds and the date part
            ' of the picker are dropped.
            ExerciseTime = CType(ExerciseTime + (DtTmPckr_ExrStrTm1.Value.Hour And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(31) = ExerciseTime

            ' The duration picker uses the same minute-high, hour-low layout, so a duration of 1 h
            ' 45 min is stored as 0x2D01.
            ExerciseTime = CType((DtTmPckr_ExrDrtTm1.Value.Minute << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (DtTmPckr_ExrDrtTm1.Value.Hour And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(32) = ExerciseTime
            '---------------------------------------------------
            ExerciseTime = CType((CmbBx_Cnfg_MdExrDay2.SelectedIndex << 8) And &HFF00, UInt16)
            ' Each exercise slot n takes three consecutive registers starting at 30 + 3·(n−1):
            ' day/week, start, then duration. Slot 2 therefore uses 33 to 35, and slot 7 ends at
            ' 50.
            ExerciseTime = CType(ExerciseTime + (CmbBx_Cnfg_MdExrWk2.SelectedIndex And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(33) = ExerciseTime
            ExerciseTime = CType((DtTmPckr_ExrStrTm2.Value.Minute << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (DtTmPckr_ExrStrTm2.Value.Hour And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(34) = ExerciseTime
            ExerciseTime = CType((DtTmPckr_ExrDrtTm2.Value.Minute << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (DtTmPckr_ExrDrtTm2.Value.Hour And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(35) = ExerciseTime
            '---------------------------------------------------
            ExerciseTime = CType((CmbBx_Cnfg_MdExrDay3.SelectedIndex << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (CmbBx_Cnfg_MdExrWk3.SelectedIndex And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(36) = ExerciseTime
            ExerciseTime = CType((DtTmPckr_ExrStrTm3.Value.Minute << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (DtTmPckr_ExrStrTm3.Value.Hour And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(37) = ExerciseTime
            ExerciseTime = CType((DtTmPckr_ExrDrtTm3.Value.Minute << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (DtTmPckr_ExrDrtTm3.Value.Hour And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(38) = ExerciseTime
            '---------------------------------------------------
            ExerciseTime = CType((CmbBx_Cnfg_MdExrDay4.SelectedIndex << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (CmbBx_Cnfg_MdExrWk4.SelectedIndex And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(39) = ExerciseTime
            ExerciseTime = CType((DtTmPckr_ExrStrTm4.Value.Minute << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (DtTmPckr_ExrStrTm4.Value.Hour And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(40) = ExerciseTime
            ExerciseTime = CType((DtTmPckr_ExrDrtTm4.Value.Minute << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (DtTmPckr_ExrDrtTm4.Value.Hour And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(41) = ExerciseTime
            '---------------------------------------------------
            ExerciseTime = CType((CmbBx_Cnfg_MdExrDay5.SelectedIndex << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (CmbBx_Cnfg_MdExrWk5.SelectedIndex And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(42) = ExerciseTime
            ExerciseTime = CType((DtTmPckr_ExrStrTm5.Value.Minute << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (DtTmPckr_ExrStrTm5.Value.Hour And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(43) = ExerciseTime
            ExerciseTime = CType((DtTmPckr_ExrDrtTm5.Value.Minute << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (DtTmPckr_ExrDrtTm5.Value.Hour And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(44) = ExerciseTime
            '---------------------------------------------------
            ExerciseTime = CType((CmbBx_Cnfg_MdExrDay6.SelectedIndex << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (CmbBx_Cnfg_MdExrWk6.SelectedIndex And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(45) = ExerciseTime
            ExerciseTime = CType((DtTmPckr_ExrStrTm6.Value.Minute << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (DtTmPckr_ExrStrTm6.Value.Hour And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(46) = ExerciseTime
            ExerciseTime = CType((DtTmPckr_ExrDrtTm6.Value.Minute << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (DtTmPckr_ExrDrtTm6.Value.Hour And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(47) = ExerciseTime
            '---------------------------------------------------
            ExerciseTime = CType((CmbBx_Cnfg_MdExrDay7.SelectedIndex << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (CmbBx_Cnfg_MdExrWk7.SelectedIndex And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(48) = ExerciseTime
            ExerciseTime = CType((DtTmPckr_ExrStrTm7.Value.Minute << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (DtTmPckr_ExrStrTm7.Value.Hour And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(49) = ExerciseTime
            ExerciseTime = CType((DtTmPckr_ExrDrtTm7.Value.Minute << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (DtTmPckr_ExrDrtTm7.Value.Hour And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(50) = ExerciseTime
            '---------------------------------------------------------
            Val = 0
            ' Val is reset to 0 first, so the word depends only on the list. Item i sets bit i of
            ' register 16 for items 0 to 15. The list must hold at least 24 items, or
            ' GetItemChecked throws ArgumentOutOfRangeException into the Catch.
            For i As Integer = 0 To 15
                If (ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(i)) Then Val = Val Or BSET(i) Else Val = Val And BCLR(i)
            Next
            CnfgExtrPrm.SRegParam(16) = Val

            Val = 0
            ' Items 16 to 23 map to bits 0 to 7 of the next register, and its upper byte stays 0.
            ' For example, with only items 0 and 17 checked, register 16 = 1 and register 17 = 2.
            For i As Integer = 0 To 7
                If (ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(i + 16)) Then Val = Val Or BSET(i) Else Val = Val And BCLR(i)
            Next
            CnfgExtrPrm.SRegParam(17) = Val

            Val = 0
            ' Each day uses its own pair of registers, in order: Mon 16/17, Tue 18/19, Wed 20/21,
            ' Thu 22/23, Fri 24/25, Sat 26/27, Sun 28/29.
            For i As Integer = 0 To 15
                If (ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(i)) Then Val = Val Or BSET(i) Else Val = Val And BCLR(i)
            Next
            CnfgExtrPrm.SRegParam(18) = Val

            Val = 0
            For i As Integer = 0 To 7
                If (ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(i + 16)) Then Val = Val Or BSET(i) Else Val = Val And BCLR(i)
            Next
            CnfgExtrPrm.SRegParam(19) = Val

            Val = 0
            For i As Integer = 0 To 15
                If (ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(i)) Then Val = Val Or BSET(i) Else Val = Val And BCLR(i)
            Next
            CnfgExtrPrm.SRegParam(20) = Val

            Val = 0
            For i As Integer = 0 To 7
                If (ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(i + 16)) Then Val = Val Or BSET(i) Else Val = Val And BCLR(i)
            Next
            CnfgExtrPrm.SRegParam(21) = Val

            Val = 0
            For i As Integer = 0 To 15
                If (ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(i)) Then Val = Val Or BSET(i) Else Val = Val And BCLR(i)
            Next
            CnfgExtrPrm.SRegParam(22) = Val

            Val = 0
            For i As Integer = 0 To 7
                If (ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(i + 16)) Then Val = Val Or BSET(i) Else Val = Val And BCLR(i)
            Next
            CnfgExtrPrm.SRegParam(23) = Val

            Val = 0
            For i As Integer = 0 To 15
                If (ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(i)) Then Val = Val Or BSET(i) Else Val = Val And BCLR(i)
            Next
            CnfgExtrPrm.SRegParam(24) = Val

            Val = 0
            For i As Integer = 0 To 7
                If (ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(i + 16)) Then Val = Val Or BSET(i) Else Val = Val And BCLR(i)
            Next
            CnfgExtrPrm.SRegParam(25) = Val

            Val = 0
            For i As Integer = 0 To 15
                If (ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(i)) Then Val = Val Or BSET(i) Else Val = Val And BCLR(i)
            Next
            CnfgExtrPrm.SRegParam(26) = Val

            Val = 0
            For i As Integer = 0 To 7
                If (ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(i + 16)) Then Val = Val Or BSET(i) Else Val = Val And BCLR(i)
            Next
            CnfgExtrPrm.SRegParam(27) = Val

            Val = 0
            For i As Integer = 0 To 15
                If (ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(i)) Then Val = Val Or BSET(i) Else Val = Val And BCLR(i)
            Next
            CnfgExtrPrm.SRegParam(28) = Val

            Val = 0
            For i As Integer = 0 To 7
                If (ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(i + 16)) Then Val = Val Or BSET(i) Else Val = Val And BCLR(i)
            Next
            CnfgExtrPrm.SRegParam(29) = Val

            '---------------------------------------------------
            Val = 0
            ' Unlike the other BitParam words, BitParam(4) is built from 0. Every bit except the
            ' ModbusMasterActiveIx bit is cleared on each call.
            If (ChckBx_Cnfg_MdbMstrAct.Checked) Then Val = Val Or BSET(ModbusMasterActiveIx) Else Val = Val And BCLR(ModbusMasterActiveIx)
            CnfgPrgPrm.BitParam(4) = Val
            '---------------------------------------------------
            Dim Stingg() As Byte
            ' The byte array from StrToChr is resized to the length of the array already stored.
            ' Longer text is truncated, and shorter text is padded with zero bytes, because new
            ' Byte elements default to 0.
            Stingg = StrToChr(MskdTxtBx_Cnfg_SNTPAdr1.Text)
            ' This reads the current SNTPAddr1 length, so the field must already hold an array; if
            ' it is Nothing, the call throws into the Catch. The same applies to SNTPAddr2 two
            ' lines below.
            ReDim Preserve Stingg(CnfgPrgPrm.SNTPAddr1.Length - 1)
            CnfgPrgPrm.SNTPAddr1 = Stingg
            Stingg = StrToChr(MskdTxtBx_Cnfg_SNTPAdr2.Text)
            ReDim Preserve Stingg(CnfgPrgPrm.SNTPAddr2.Length - 1)
            CnfgPrgPrm.SNTPAddr2 = Stingg
            '---------------------------------------------------
        Catch ex As Exception
            ' Reports any failure above with the exception text under the program title.
            ' Assignments made before the failure are not rolled back.
            MsgBox("GetPageModuleConfig() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region


#End Region


End Class
End Namespace
