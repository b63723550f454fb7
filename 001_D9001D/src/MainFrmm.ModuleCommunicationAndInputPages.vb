Namespace D9001D
Partial Public Class MainFrmm

    ' The configuration pages' read and fill subs that MainFrmm's pieces call and none of them holds,
    ' written as MainFrm_D700MK2's (the same pages and records).

    ''' <summary>
    ''' Copies the configuration page controls into the CnfgPrgPrm and CnfgExtrPrm register images.
    ''' Nothing is sent to the device here.
    ''' </summary>
    Private Sub GetPageModuleConfig()
        '---------------------------------------------------
        ' Purpose: vou stelnw tis metablhtes apo to Main Window
        '          sta arxikopoihthkan parametroi toy programmatos
        '---------------------------------------------------
        Try
            ' Any exception ends the method through the empty Catch. Registers assigned before the
            ' failing step keep their new values, and all later ones keep their previous values.
            CnfgPrgPrm.SRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_LcdCntrst.Value)
            CnfgPrgPrm.SRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_ScrnScrlTmr.Value)
            ' With no selection, SelectedIndex is -1. The checked conversion to UInt16 then
            ' throws, and the rest of the method is skipped.
            CnfgPrgPrm.SRegParam(2) = CType(CmbBx_Cnfg_Lng.SelectedIndex, UInt16)
            CnfgPrgPrm.SRegParam(3) = CType(CmbBx_Cnfg_GDefDsply.SelectedIndex, UInt16)
            CnfgPrgPrm.SRegParam(4) = Convert.ToUInt16(NumUpDwn_Cnfg_FltHldOf.Value)
            CnfgPrgPrm.SRegParam(5) = Convert.ToUInt16(NumUpDwn_Cnfg_AlrmRly.Value)
            CnfgPrgPrm.SRegParam(6) = Convert.ToUInt16(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)
            ' An empty PIN is stored as 0. Text that is not a whole number from 0 to 65535 is reported,
            ' the register keeps its earlier value, and the remaining assignments still run.
            Dim SimPin As UInt16 = 0
            If MskdTxtBx_Cnfg_SimCPin.Text = "" OrElse UInt16.TryParse(MskdTxtBx_Cnfg_SimCPin.Text, SimPin) Then CnfgPrgPrm.SRegParam(11) = SimPin Else MsgBox(languageDict("GSMSimCardPinNo") & " : " & languageDict("CntrsSetClearMsg3"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            ' The relay flash times are stored in steps of 5. Convert.ToUInt16 on a Decimal rounds
            ' to nearest with ties to even. For example 15 gives 3, 12 gives 2 (2.4), and 12.5
            ' gives 2 (2.5).
            CnfgPrgPrm.SRegParam(15) = Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOn.Value / 5)
            CnfgPrgPrm.SRegParam(43) = Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOff.Value / 5)
            CnfgPrgPrm.SRegParam(44) = CType(CmbBx_Cnfg_UntFnctntly.SelectedIndex, UInt16)
            CnfgPrgPrm.SRegParam(16) = Convert.ToUInt16(NumUpDwn_Cnfg_RtcCoef.Value)
            ' Numeric up-down values are Decimal. Fractions round to the nearest whole value, and
            ' anything outside 0 to 65535 throws.
            CnfgPrgPrm.SRegParam(56) = Convert.ToUInt16(NumUpDwn_Cnfg_DtLogPeriod.Value)
            CnfgPrgPrm.SRegParam(57) = Convert.ToUInt16(NumUpDwn_Cnfg_BckLghOffTmr.Value)
            CnfgPrgPrm.SRegParam(58) = Convert.ToUInt16(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)
            ' The track bar value must lie from 0 to 65535. A negative value cannot convert to
            ' UInt16 and throws.
            CnfgPrgPrm.SRegParam(59) = CType(TrckBr_Cnfg_LclTmZn.Value, UInt16)
            ' The time server settings go into WRegParam, not SRegParam.
            CnfgPrgPrm.WRegParam(3) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTP_RfrshRt.Value)
            CnfgPrgPrm.WRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTPPort1.Value)
            CnfgPrgPrm.WRegParam(2) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTPPort2.Value)

            ' BitParam(0) to BitParam(3) are read, changed and written back. Bits these checks
            ' never touch keep whatever the register already held.
            Dim Val As UInt16
            '---------------------------------------------------
            Val = CnfgPrgPrm.BitParam(1)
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
            ' Only index 1 sets bit 4. Every other index, including -1, clears it.
            If (CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1) Then Val = Val Or BSET(4) Else Val = Val And BCLR(4)
            ' Bit 3 changes only when one of the two radio buttons is checked. With neither
            ' checked, the previous bit is kept.
            If (RdBtn_Cnfg_CTLctn_Load.Checked) Then Val = Val Or BSET(3) Else If (RdBtn_Cnfg_CTLctn_Gens.Checked) Then Val = Val And BCLR(3)
            CnfgPrgPrm.BitParam(1) = Val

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
            ' Any selection past the first sets bit 5. Index 0 and no selection (-1) both clear
            ' it.
            If (CmbBx_FuelVolumeUnit.SelectedIndex > 0) Then Val = Val Or BSET(5) Else Val = Val And BCLR(5)
            If (ChckBx_Cnfg_SmsOnEngineRunStop.Checked) Then Val = Val Or BSET(6) Else Val = Val And BCLR(6)
            If (ChckBx_Cnfg_EMailOnEngineRunStop.Checked) Then Val = Val Or BSET(7) Else Val = Val And BCLR(7)
            ' Same rule as the volume unit: index 0 or -1 clears bit 8 and any later index sets
            ' it.
            If (CmbBx_FuelCntType.SelectedIndex > 0) Then Val = Val Or BSET(8) Else Val = Val And BCLR(8)
            If (ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked) Then Val = Val Or BSET(9) Else Val = Val And BCLR(9)
            If (ChckBx_Cnfg_CTSec.Checked) Then Val = Val Or BSET(10) Else Val = Val And BCLR(10)
            If (ChckBx_Cnfg_StpStsScr.Checked) Then Val = Val Or BSET(13) Else Val = Val And BCLR(13)
            If (ChckBx_Cnfg_GSMLocActive.Checked) Then Val = Val Or BSET(14) Else Val = Val And BCLR(14)
            CnfgPrgPrm.BitParam(3) = Val
            '---------------------------------------------------
            Dim ExerciseTime As UInt16 = 0
            ' Each exercise slot fills three registers in a row: day in the high byte with week in
            ' the low byte, then start time, then duration. Slot n starts at SRegParam(30 + 3 * (n
            ' - 1)), so slot 7 ends at 50. For example day index 2 and week index 3 give &H0203 =
            ' 515. An empty combo (index -1) gives &HFF00 + &HFF = &HFFFF.
            ExerciseTime = CType((CmbBx_Cnfg_MdExrDay1.SelectedIndex << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (CmbBx_Cnfg_MdExrWk1.SelectedIndex And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(30) = ExerciseTime
            '-----------------------------------------------------------
            'SRegParam(31) = StartTime
            'SRegParam(32) = DurationTime
            ExerciseTime = CType((DtTmPckr_ExrStrTm1.Value.Minute << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (DtTmPckr_ExrStrTm1.Value.Hour And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(31) = ExerciseTime

            ExerciseTime = CType((DtTmPckr_ExrDrtTm1.Value.Minute << 8) And &HFF00, UInt16)
            ExerciseTime = CType(ExerciseTime + (DtTmPckr_ExrDrtTm1.Value.Hour And &HFF), UInt16)
            CnfgExtrPrm.SRegParam(32) = ExerciseTime
            '---------------------------------------------------
            ExerciseTime = CType((CmbBx_Cnfg_MdExrDay2.SelectedIndex << 8) And &HFF00, UInt16)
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
            ' Each weekday takes two registers. Items 0 to 15 map to bits 0 to 15 of the first,
            ' and items 16 to 23 map to bits 0 to 7 of the second, whose bits 8 to 15 stay zero.
            ' The list needs at least 24 items, or GetItemChecked throws.
            For i As Integer = 0 To 15
                If (ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(i)) Then Val = Val Or BSET(i) Else Val = Val And BCLR(i)
            Next
            CnfgExtrPrm.SRegParam(16) = Val

            Val = 0
            ' Item index i + 16 maps to bit i, so item 16 is bit 0 and item 23 is bit 7 of the odd
            ' register.
            For i As Integer = 0 To 7
                If (ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(i + 16)) Then Val = Val Or BSET(i) Else Val = Val And BCLR(i)
            Next
            CnfgExtrPrm.SRegParam(17) = Val

            Val = 0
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
            ' Unlike the other bit registers, BitParam(4) is built from zero. Every bit except
            ' ModbusMasterActiveIx is cleared on each call.
            If (ChckBx_Cnfg_MdbMstrAct.Checked) Then Val = Val Or BSET(ModbusMasterActiveIx) Else Val = Val And BCLR(ModbusMasterActiveIx)
            CnfgPrgPrm.BitParam(4) = Val
            '---------------------------------------------------
            Dim Stingg() As Byte
            ' The converted text is resized to the existing SNTPAddr1 length, so the register
            ' array keeps its size. Longer text is cut off and shorter text is padded with zero
            ' bytes.
            Stingg = StrToChr(MskdTxtBx_Cnfg_SNTPAdr1.Text)
            ReDim Preserve Stingg(CnfgPrgPrm.SNTPAddr1.Length - 1)
            CnfgPrgPrm.SNTPAddr1 = Stingg
            ' Same fixed-length rule as the first address, using the length of SNTPAddr2.
            Stingg = StrToChr(MskdTxtBx_Cnfg_SNTPAdr2.Text)
            ReDim Preserve Stingg(CnfgPrgPrm.SNTPAddr2.Length - 1)
            CnfgPrgPrm.SNTPAddr2 = Stingg
            '---------------------------------------------------
        Catch ex As Exception
            MsgBox("GetPageModuleConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every control on the communication page into the parameter structures; nothing is
    ''' sent here. One Try covers all steps, so the first exception stops the rest, keeps fields
    ''' already written, and shows a message.
    ''' </summary>
    Private Sub GetPageCommConfig()
        Try
            Dim JJ As Integer
            Dim JJJ As Integer
            Dim CharConfig() As Byte

            Dim tmpMsgWebServerByte() As Byte

            Dim tmpMsgN1N2N3Byte() As Byte


            ' Combo boxes store their zero-based item position, so reordering the items changes
            ' the value written. SelectedIndex is -1 when nothing is selected.
            CnfgPrgPrm.SRegParam(9) = CmbBx_Cnfg_MdmSlct.SelectedIndex
            CnfgPrgPrm.SRegParam(10) = CmbBx_Cnfg_MdmBaud.SelectedIndex
            ' NumericUpDown.Value is a Decimal and is converted implicitly to the register type. A
            ' value outside that type's range throws, and every later field is skipped.
            CnfgPrgPrm.SRegParam(12) = NumUpDwn_Cnfg_WebRfrsh.Value
            CnfgPrgPrm.SRegParam(13) = NumUpDwn_Cnfg_ModBusAdr.Value
            CnfgPrgPrm.SRegParam(14) = CmbBx_Cnfg_Rs485_Baud.SelectedIndex
            CnfgPrgPrm.SRegParam(45) = NumUpDwn_Cnfg_RbwSrvrPort1.Value
            CnfgPrgPrm.SRegParam(46) = NumUpDwn_Cnfg_RbwSrvrPort2.Value
            CnfgPrgPrm.SRegParam(51) = NumUpDwn_Cnfg_RbwRfrsh.Value
            CnfgPrgPrm.SRegParam(52) = NumUpDwn_Cnfg_WebSrvrPort.Value
            ' Added the below line to configure the TCP port for the MODBUS TCP protocol.
            CnfgPrgPrm.SRegParam(53) = NumUpDwn_Cnfg_ModBusTcpPort.Value
            CnfgPrgPrm.SRegParam(54) = NumUpDwn_Cnfg_SmtpPort.Value
            CnfgPrgPrm.SRegParam(55) = NumUpDwn_Cnfg_PingPeriod.Value
            If NmUpDown_Latitude.Value < 0 Then
                ' A negative value is scaled by 1,000,000, rounded by CInt, lowered by one and
                ' masked to 32 bits. For -1.5: -1,500,000 - 1 = -1,500,001, stored as
                ' 4,293,467,295. That is the bitwise complement of 1,500,000, not its two's
                ' complement 4,293,467,296.
                CnfgPrgPrm.DRegParam(0) = CUInt((-1L + CInt(NmUpDown_Latitude.Value * 1000000)) And &HFFFFFFFFL)
            Else
                ' Positive values get the same scaling without the offset; 12.345678 becomes
                ' 12,345,678.
                CnfgPrgPrm.DRegParam(0) = NmUpDown_Latitude.Value * 1000000
            End If
            If NmUpDown_Longitude.Value < 0 Then
                ' Longitude uses the same encoding as latitude.
                CnfgPrgPrm.DRegParam(1) = CUInt((-1L + CInt(NmUpDown_Longitude.Value * 1000000)) And &HFFFFFFFFL)
            Else
                CnfgPrgPrm.DRegParam(1) = NmUpDown_Longitude.Value * 1000000
            End If

            If (ChckBx_Cnfg_GprsEnb.Checked) Then
                ' Each flag is a read-modify-write on BitParam(0), so bits not handled here keep
                ' their previous state. The bits are 6 for GPRS, 5 for SMS, 14 for SMS on change,
                ' 8 for Ethernet, 7 for RS-485 and 1 for AnctrMd, and they must stay distinct.
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) Or BSET(6)
            Else
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) And BCLR(6)
            End If

            If (ChckBx_Cnfg_SmsEnb.Checked) Then
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) Or BSET(5)
            Else
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) And BCLR(5)
            End If

            If (ChckBx_Cnfg_SmsOnMnChng.Checked) Then
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) Or BSET(14)
            Else
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) And BCLR(14)
            End If

            If (ChckBx_Cnfg_EthrntEnb.Checked) Then
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) Or BSET(8)
            Else
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) And BCLR(8)
            End If

            If (ChckBx_Cnfg_Rs485Enb.Checked) Then
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) Or BSET(7)
            Else
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) And BCLR(7)
            End If

            If (ChckBx_Cnfg_AnctrMd.Checked) Then
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) Or BSET(1)
            Else
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) And BCLR(1)
            End If

            ' ReDim Preserve fits the converted text to the field's length. Longer text is cut
            ' off, and shorter text is padded with zero bytes.
            CharConfig = StrToChr(MskdTxtBx_Cnfg_EngSrlNum.Text)
            ReDim Preserve CharConfig(CnfgCommPrm.EngineSerialNo.Length - 1)

            ' The field takes the resized array, and the next StrToChr call gives CharConfig a new
            ' array.
            CnfgCommPrm.EngineSerialNo = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_SiteId.Text)
            ReDim Preserve CharConfig(CnfgCommPrm.EngineSiteID.Length - 1)
            CnfgCommPrm.EngineSiteID = CharConfig


            CharConfig = StrToChr(MskdTxtBx_Cnfg_MsgNum1.Text)
            ReDim Preserve CharConfig(CnfgCommPrm.PhoneNumber1.Length - 1)
            CnfgCommPrm.PhoneNumber1 = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_MsgNum2.Text)
            ReDim Preserve CharConfig(CnfgCommPrm.PhoneNumber2.Length - 1)
            CnfgCommPrm.PhoneNumber2 = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_MsgNum3.Text)
            ReDim Preserve CharConfig(CnfgCommPrm.PhoneNumber3.Length - 1)
            CnfgCommPrm.PhoneNumber3 = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_MsgNum4.Text)
            ReDim Preserve CharConfig(CnfgCommPrm.PhoneNumber4.Length - 1)
            CnfgCommPrm.PhoneNumber4 = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_MsgSrvcNum.Text)
            ReDim Preserve CharConfig(CnfgCommPrm.SMSServCenterNo.Length - 1)

            CnfgCommPrm.SMSServCenterNo = CharConfig

            ' Hasil convert ke bentuk stream of ASCII Code
            tmpMsgWebServerByte = StrToChr((MskdTxtBx_Cnfg_ApnNm.Text))
            ReDim Preserve tmpMsgWebServerByte(CnfgCommPrm.APNName.Length + CnfgIOPrm.APNNameExtn.Length - 1)

            ' The APN name is split across two structures: the first APNName.Length bytes go into
            ' CommPrm and the following bytes into IOPrm.APNNameExtn. The loop overwrites every
            ' element, so the old contents of CharConfig do not matter.
            ReDim Preserve CharConfig(CnfgCommPrm.APNName.Length - 1)
            For JJ = 0 To (CnfgCommPrm.APNName.Length - 1)
                CharConfig(JJ) = tmpMsgWebServerByte(JJ)
            Next
            ReDim Preserve CharConfig(CnfgCommPrm.APNName.Length - 1)
            CnfgCommPrm.APNName = CharConfig

            ReDim Preserve CharConfig(CnfgIOPrm.APNNameExtn.Length - 1)
            For JJ = 0 To (CnfgIOPrm.APNNameExtn.Length - 1)
                ' Reads up to index APNName.Length + APNNameExtn.Length - 1. With a 20-byte
                ' APNName, text byte 25 lands in APNNameExtn(5). The converted text is padded
                ' above to both fields together.
                CharConfig(JJ) = tmpMsgWebServerByte(CnfgCommPrm.APNName.Length + JJ)
            Next
            ReDim Preserve CharConfig(CnfgIOPrm.APNNameExtn.Length - 1)
            CnfgIOPrm.APNNameExtn = CharConfig


            CharConfig = StrToChr(MskdTxtBx_Cnfg_ApnUsrNm.Text)
            ReDim Preserve CharConfig(CnfgCommPrm.APNUserName.Length - 1)
            CnfgCommPrm.APNUserName = CharConfig


            CharConfig = StrToChr(MskdTxtBx_Cnfg_ApnUsrPsw.Text)
            ReDim Preserve CharConfig(CnfgCommPrm.APNPassword.Length - 1)
            CnfgCommPrm.APNPassword = CharConfig


            CharConfig = StrToChr(MskdTxtBx_Cnfg_DnsIpCnfrm.Text)
            ReDim Preserve CharConfig(CnfgInStr4Prm.DNSIpConfAddress.Length - 1)
            CnfgInStr4Prm.DNSIpConfAddress = CharConfig

            ' Hasil convert ke bentuk stream of ASCII Code
            tmpMsgN1N2N3Byte = StrToChr(MskdTxtBx_Cnfg_DnsDmnNm.Text)
            ReDim Preserve tmpMsgN1N2N3Byte(CnfgInStr4Prm.DNSDomainName.Length + CnfgCommPrm.DNSDomainNameExtn.Length - 1)

            ' Copy ASCII Code ke structure DNSDomainName
            ReDim Preserve CharConfig(CnfgInStr4Prm.DNSDomainName.Length - 1)
            ' The domain name is split the same way as the APN name: the first part goes into
            ' InStr4Prm.DNSDomainName and the remainder into CommPrm.DNSDomainNameExtn.
            For JJJ = 0 To (CnfgInStr4Prm.DNSDomainName.Length - 1)
                CharConfig(JJJ) = tmpMsgN1N2N3Byte(JJJ)
            Next
            ReDim Preserve CharConfig(CnfgInStr4Prm.DNSDomainName.Length - 1)
            CnfgInStr4Prm.DNSDomainName = CharConfig

            ' Copy ASCII Code ke structure DNSDomainNameExtn
            ReDim Preserve CharConfig(CnfgCommPrm.DNSDomainNameExtn.Length - 1)
            For JJJ = 0 To (CnfgCommPrm.DNSDomainNameExtn.Length - 1)
                CharConfig(JJJ) = tmpMsgN1N2N3Byte(CnfgInStr4Prm.DNSDomainName.Length + JJJ)
            Next
            ReDim Preserve CharConfig(CnfgCommPrm.DNSDomainNameExtn.Length - 1)
            CnfgCommPrm.DNSDomainNameExtn = CharConfig


            CharConfig = StrToChr(MskdTxtBx_Cnfg_DnsMmbrs.Text)
            ReDim Preserve CharConfig(CnfgInStr4Prm.DNSMmbrshpAddress.Length - 1)
            CnfgInStr4Prm.DNSMmbrshpAddress = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_PingAddr.Text)
            ReDim Preserve CharConfig(CnfgCommPrm.PingAddress.Length - 1)
            CnfgCommPrm.PingAddress = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_DnsUsrNm.Text)
            ReDim Preserve CharConfig(9)
            ' The user name and password share one buffer laid out as 10 name bytes, ":" at index
            ' 10, then 10 password bytes at 11 to 20. Each text is padded with zeros or cut to 10.
            For JJ = 0 To 9
                ' Writes into the existing DNSUsrNmPassWord array instead of replacing it, so that
                ' array needs at least 21 elements, and any bytes after index 20 keep their old
                ' values.
                CnfgInStr4Prm.DNSUsrNmPassWord(JJ) = CharConfig(JJ)
            Next
            CnfgInStr4Prm.DNSUsrNmPassWord(10) = CByte(Asc(":"))

            CharConfig = StrToChr(MskdTxtBx_Cnfg_DnsUsrPsw.Text)
            ReDim Preserve CharConfig(9)
            For JJ = 0 To 9
                ' The password starts at offset 11, just after the separator.
                CnfgInStr4Prm.DNSUsrNmPassWord(11 + JJ) = CharConfig(JJ)
            Next

            CharConfig = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr1.Text)
            ReDim Preserve CharConfig(CnfgPrgPrm.RbwSrvrAddr1.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr1 = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr2.Text)
            ReDim Preserve CharConfig(CnfgPrgPrm.RbwSrvrAddr2.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr2 = CharConfig



            ' Each octet is converted from Decimal to the array's element type. The octet order is
            ' the dotted order, so index 0 holds the first number of the address.
            CnfgCommPrm.NetworkIP(0) = NumUpDwn_Cnfg_NtwIpOct1.Value
            CnfgCommPrm.NetworkIP(1) = NumUpDwn_Cnfg_NtwIpOct2.Value
            CnfgCommPrm.NetworkIP(2) = NumUpDwn_Cnfg_NtwIpOct3.Value
            CnfgCommPrm.NetworkIP(3) = NumUpDwn_Cnfg_NtwIpOct4.Value

            CnfgCommPrm.GatewayIP(0) = NumUpDwn_Cnfg_GwyIpOct1.Value
            CnfgCommPrm.GatewayIP(1) = NumUpDwn_Cnfg_GwyIpOct2.Value
            CnfgCommPrm.GatewayIP(2) = NumUpDwn_Cnfg_GwyIpOct3.Value
            CnfgCommPrm.GatewayIP(3) = NumUpDwn_Cnfg_GwyIpOct4.Value

            CnfgCommPrm.SubnetMask(0) = NumUpDwn_Cnfg_SubMskOct1.Value
            CnfgCommPrm.SubnetMask(1) = NumUpDwn_Cnfg_SubMskOct2.Value
            CnfgCommPrm.SubnetMask(2) = NumUpDwn_Cnfg_SubMskOct3.Value
            CnfgCommPrm.SubnetMask(3) = NumUpDwn_Cnfg_SubMskOct4.Value

            CnfgCommPrm.UserIPNumber1(0) = NumUpDwn_Cnfg_UsrIp1Oct1.Value
            CnfgCommPrm.UserIPNumber1(1) = NumUpDwn_Cnfg_UsrIp1Oct2.Value
            CnfgCommPrm.UserIPNumber1(2) = NumUpDwn_Cnfg_UsrIp1Oct3.Value
            CnfgCommPrm.UserIPNumber1(3) = NumUpDwn_Cnfg_UsrIp1Oct4.Value

            CnfgCommPrm.UserIPNumber2(0) = NumUpDwn_Cnfg_UsrIp2Oct1.Value
            CnfgCommPrm.UserIPNumber2(1) = NumUpDwn_Cnfg_UsrIp2Oct2.Value
            CnfgCommPrm.UserIPNumber2(2) = NumUpDwn_Cnfg_UsrIp2Oct3.Value
            CnfgCommPrm.UserIPNumber2(3) = NumUpDwn_Cnfg_UsrIp2Oct4.Value

            CnfgCommPrm.UserIPNumber3(0) = NumUpDwn_Cnfg_UsrIp3Oct1.Value
            CnfgCommPrm.UserIPNumber3(1) = NumUpDwn_Cnfg_UsrIp3Oct2.Value
            CnfgCommPrm.UserIPNumber3(2) = NumUpDwn_Cnfg_UsrIp3Oct3.Value
            CnfgCommPrm.UserIPNumber3(3) = NumUpDwn_Cnfg_UsrIp3Oct4.Value




            ' The three e-mail address pairs are stored in different structures: pair 1 in IOPrm
            ' and pairs 2 and 3 in ExtrPrm. The server names, account and password go into ElcPrm.
            CharConfig = StrToChr(MskdTxtBx_Cnfg_EMailAdr1a.Text)
            ReDim Preserve CharConfig(CnfgIOPrm.EMailAddress1a.Length - 1)
            CnfgIOPrm.EMailAddress1a = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_EMailAdr1b.Text)
            ReDim Preserve CharConfig(CnfgIOPrm.EMailAddress1b.Length - 1)
            CnfgIOPrm.EMailAddress1b = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_EMailAdr2a.Text)
            ReDim Preserve CharConfig(CnfgExtrPrm.EMailAddress2a.Length - 1)
            CnfgExtrPrm.EMailAddress2a = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_EMailAdr2b.Text)
            ReDim Preserve CharConfig(CnfgExtrPrm.EMailAddress2b.Length - 1)
            CnfgExtrPrm.EMailAddress2b = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_EMailAdr3a.Text)
            ReDim Preserve CharConfig(CnfgExtrPrm.EMailAddress3a.Length - 1)
            CnfgExtrPrm.EMailAddress3a = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_EMailAdr3b.Text)
            ReDim Preserve CharConfig(CnfgExtrPrm.EMailAddress3b.Length - 1)
            CnfgExtrPrm.EMailAddress3b = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_EMailServer1.Text)
            ReDim Preserve CharConfig(CnfgElcPrm.EMailServerName1.Length - 1)
            CnfgElcPrm.EMailServerName1 = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_EMailServer2.Text)
            ReDim Preserve CharConfig(CnfgElcPrm.EMailServerName2.Length - 1)
            CnfgElcPrm.EMailServerName2 = CharConfig


            CharConfig = StrToChr(MskdTxtBx_Cnfg_EMailAccnt.Text)
            ReDim Preserve CharConfig(CnfgElcPrm.EMailAccntName.Length - 1)
            CnfgElcPrm.EMailAccntName = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_EMailPswrd.Text)
            ReDim Preserve CharConfig(CnfgElcPrm.EMailPswrd.Length - 1)
            CnfgElcPrm.EMailPswrd = CharConfig

        Catch ex As Exception
            ' The message includes the method name, so the failing step can be located from the
            ' exception text.
            MsgBox("GetPageCommConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the standard inputs page into the device configuration. For each of the twelve digital
    ''' inputs it packs seven combo box indices into DigINParam and, when the input's function index
    ''' is 0, copies the masked text box into that input's label field. Inputs are processed
    ''' strictly in order 1 to 12.
    ''' </summary>
    Private Sub GetPageStdInConfig()

        ' This single variable is reused for all twelve inputs. Each block sets all seven fields
        ' before packing, so no value from the previous input reaches RevParseInputData. A field
        ' added to INDataPars must also be set in every block, or it would carry over from the
        ' input before.
        Dim Deb_InFncDatPars As INDataPars
        Dim Dum_WrdByte As UInt16
        Dim Dum_StrByteArry() As Byte


        ' Any exception ends the whole method with a message. Inputs handled before the failing block
        ' are already written to CnfgIOPrm and CnfgInStr1Prm, and later inputs keep their previous
        ' values. A failure partway through can therefore leave a mix of new and old settings.
        Try
            ' Start with Digital Input 1
            ' ---------------------------

            With Deb_InFncDatPars
                ' SelectedIndex is -1 when a combo box has no selection. The packed value
                ' therefore relies on every one of the seven boxes holding a selection. The order
                ' of items in each box is what the stored number means, so reordering the items
                ' changes what gets saved.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN01.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN01.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN01.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN01.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN01.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN01.SelectedIndex
            End With

            ' RevParseInputData packs the seven indices into the single 16-bit word that is stored
            ' as this input's parameter.
            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            ' Input n is stored at DigINParam(n - 1), so inputs 1 to 12 fill indices 0 to 11.
            CnfgIOPrm.DigINParam(0) = Dum_WrdByte

            ' Label text is stored only when the function box is at index 0. For any other
            ' function, DigIN01Str keeps whatever it held before, so switching away from index 0
            ' does not clear an old label.
            If CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN01.Text)
                ' ReDim Preserve forces the label bytes to the exact length of the stored field.
                ' Shorter text is padded with zero bytes and longer text is cut off. For example,
                ' if StrToChr returns 4 bytes and DigIN01Str is 16 long, the result is those 4
                ' bytes followed by 12 zeros. If DigIN01Str is Nothing, its Length throws and the
                ' Catch below ends the method.
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN01Str.Length - 1)
                CnfgInStr1Prm.DigIN01Str = Dum_StrByteArry
            End If


            '----------------------------------------------------------
            With Deb_InFncDatPars
                ' Input 2 follows the same steps as input 1. Every later block does the same with
                ' its own controls: input n writes DigINParam(n - 1) and DigINnnStr.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN02.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN02.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN02.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN02.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN02.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN02.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(1) = Dum_WrdByte

            If CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN02.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN02Str.Length - 1)
                CnfgInStr1Prm.DigIN02Str = Dum_StrByteArry
            End If

            '----------------------------------------------------------
            With Deb_InFncDatPars
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN03.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN03.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN03.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN03.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN03.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN03.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(2) = Dum_WrdByte

            If CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN03.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN03Str.Length - 1)
                CnfgInStr1Prm.DigIN03Str = Dum_StrByteArry
            End If

            '----------------------------------------------------------

            With Deb_InFncDatPars
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN04.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN04.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN04.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN04.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN04.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN04.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(3) = Dum_WrdByte

            If CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN04.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN04Str.Length - 1)
                CnfgInStr1Prm.DigIN04Str = Dum_StrByteArry
            End If

            '----------------------------------------------------------
            With Deb_InFncDatPars
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN05.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN05.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN05.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN05.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN05.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN05.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(4) = Dum_WrdByte

            If CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN05.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN05Str.Length - 1)
                CnfgInStr1Prm.DigIN05Str = Dum_StrByteArry
            End If

            '----------------------------------------------------------
            With Deb_InFncDatPars
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN06.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN06.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN06.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN06.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN06.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN06.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(5) = Dum_WrdByte

            If CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN06.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN06Str.Length - 1)
                CnfgInStr1Prm.DigIN06Str = Dum_StrByteArry
            End If

            '----------------------------------------------------------
            With Deb_InFncDatPars
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN07.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN07.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN07.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN07.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN07.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN07.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(6) = Dum_WrdByte

            If CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN07.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN07Str.Length - 1)
                CnfgInStr1Prm.DigIN07Str = Dum_StrByteArry
            End If

            '----------------------------------------------------------
            With Deb_InFncDatPars
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN08.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN08.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN08.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN08.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN08.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN08.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(7) = Dum_WrdByte

            If CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN08.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN08Str.Length - 1)
                CnfgInStr1Prm.DigIN08Str = Dum_StrByteArry
            End If

            '----------------------------------------------------------
            With Deb_InFncDatPars
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN09.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN09.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN09.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN09.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN09.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN09.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN09.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(8) = Dum_WrdByte

            If CmbBx_Cnfg_Fnc_DigIN09.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN09.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN09Str.Length - 1)
                CnfgInStr1Prm.DigIN09Str = Dum_StrByteArry
            End If

            '----------------------------------------------------------
            With Deb_InFncDatPars
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN10.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN10.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN10.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN10.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN10.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN10.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN10.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(9) = Dum_WrdByte

            If CmbBx_Cnfg_Fnc_DigIN10.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN10.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN10Str.Length - 1)
                CnfgInStr1Prm.DigIN10Str = Dum_StrByteArry
            End If

            '----------------------------------------------------------
            With Deb_InFncDatPars
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN11.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN11.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN11.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN11.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN11.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN11.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN11.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(10) = Dum_WrdByte

            If CmbBx_Cnfg_Fnc_DigIN11.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN11.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN11Str.Length - 1)
                CnfgInStr1Prm.DigIN11Str = Dum_StrByteArry
            End If

            '----------------------------------------------------------

            With Deb_InFncDatPars
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN12.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN12.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN12.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN12.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN12.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN12.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN12.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(11) = Dum_WrdByte

            ' Input 12 is the last label field written. An exception anywhere earlier means this
            ' block never runs.
            If CmbBx_Cnfg_Fnc_DigIN12.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN12.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN12Str.Length - 1)
                CnfgInStr1Prm.DigIN12Str = Dum_StrByteArry
            End If
        Catch ex As Exception
            MsgBox("GetPageStdInConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the page settings for extended digital inputs 13 to 44 into CnfgIOPrm.DigINParam and
    ''' the label records. Every input follows the same steps. The six combo box indexes go into
    ''' DigINData, RevParseInputData packs them into one UShort, and the word is stored at index
    ''' input number minus one. If the function index is 0, the label text is copied too.
    ''' </summary>
    Private Sub GetPageExtInConfig()
        Try
            Dim DigINParam As UShort
            ' One DigINData is reused for all inputs. Every field is assigned again in each block,
            ' so no setting carries over from the previous input.
            Dim DigINData As INDataPars

            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex
            ' A combo box with no selection reports SelectedIndex -1. That value is passed on to
            ' RevParseInputData like any other index.
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN13.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN13.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN13.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN13.SelectedIndex
            ' Switch type has no control on this page, so it is always packed as 0 for these
            ' inputs.
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN13.SelectedIndex
            ' DigINParam is overwritten by each block. That is only correct because each value is
            ' stored in CnfgIOPrm before the next input is packed.
            DigINParam = RevParseInputData(DigINData)
            ' Input numbers map to zero-based indexes, so input 13 is stored at 12. Indexes 0 to
            ' 11 are not written by this routine.
            CnfgIOPrm.DigINParam(12) = DigINParam
            ' The label is stored only when function index 0 is chosen. For any other function the
            ' label already held in the record is left as it was, not cleared.
            If CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex = 0 Then
                ' TmpStr is declared inside the If block, so each input gets its own array.
                ' Assigning it to the record shares that array with the record.
                Dim TmpStr() As Byte
                ' The label comes from the masked text box Text. Whether prompt and literal
                ' characters are included depends on the box's TextMaskFormat setting.
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN13.Text)
                ' ReDim Preserve sizes the byte array to the exact length of the label field.
                ' Longer text is cut off, and shorter text is padded with zero bytes. With a
                ' 16-byte field, a 4-character label gives 4 text bytes and 12 zeros, and a
                ' 20-character label keeps only its first 16 bytes. The field is then replaced by
                ' this array, so its length stays fixed.
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN13Str.Length - 1)
                CnfgInStr2Prm.DigIN13Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN14.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN14.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN14.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN14.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN14.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(13) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN14.Text)
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN14Str.Length - 1)
                CnfgInStr2Prm.DigIN14Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN15.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN15.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN15.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN15.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN15.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(14) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN15.Text)
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN15Str.Length - 1)
                CnfgInStr2Prm.DigIN15Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN16.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN16.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN16.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN16.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN16.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(15) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN16.Text)
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN16Str.Length - 1)
                CnfgInStr2Prm.DigIN16Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN17.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN17.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN17.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN17.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN17.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(16) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN17.Text)
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN17Str.Length - 1)
                CnfgInStr2Prm.DigIN17Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN18.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN18.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN18.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN18.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN18.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(17) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN18.Text)
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN18Str.Length - 1)
                CnfgInStr2Prm.DigIN18Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN19.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN19.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN19.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN19.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN19.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(18) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN19.Text)
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN19Str.Length - 1)
                CnfgInStr2Prm.DigIN19Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN20.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN20.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN20.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN20.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN20.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(HarmChnIxMax) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN20.Text)
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN20Str.Length - 1)
                CnfgInStr2Prm.DigIN20Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN21.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN21.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN21.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN21.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN21.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(20) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN21.Text)
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN21Str.Length - 1)
                CnfgInStr2Prm.DigIN21Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN22.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN22.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN22.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN22.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN22.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(21) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN22.Text)
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN22Str.Length - 1)
                CnfgInStr2Prm.DigIN22Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN23.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN23.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN23.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN23.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN23.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(22) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN23.Text)
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN23Str.Length - 1)
                CnfgInStr2Prm.DigIN23Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN24.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN24.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN24.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN24.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN24.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(23) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN24.Text)
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN24Str.Length - 1)
                CnfgInStr2Prm.DigIN24Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN25.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN25.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN25.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN25.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN25.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(24) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN25.Text)
                ' From input 25 the labels go to CnfgInStr3Prm instead of CnfgInStr2Prm.
                ' CnfgInStr2Prm holds inputs 13 to 24 and CnfgInStr3Prm holds 25 to 36.
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN25Str.Length - 1)
                CnfgInStr3Prm.DigIN25Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN26.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN26.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN26.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN26.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN26.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(25) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN26.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN26Str.Length - 1)
                CnfgInStr3Prm.DigIN26Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN27.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN27.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN27.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN27.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN27.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(26) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN27.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN27Str.Length - 1)
                CnfgInStr3Prm.DigIN27Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN28.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN28.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN28.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN28.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN28.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(27) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN28.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN28Str.Length - 1)
                CnfgInStr3Prm.DigIN28Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN29.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN29.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN29.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN29.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN29.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(28) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN29.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN29Str.Length - 1)
                CnfgInStr3Prm.DigIN29Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN30.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN30.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN30.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN30.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN30.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(29) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN30.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN30Str.Length - 1)
                CnfgInStr3Prm.DigIN30Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN31.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN31.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN31.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN31.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN31.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(30) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN31.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN31Str.Length - 1)
                CnfgInStr3Prm.DigIN31Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN32.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN32.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN32.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN32.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN32.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(31) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN32.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN32Str.Length - 1)
                CnfgInStr3Prm.DigIN32Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN33.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN33.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN33.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN33.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN33.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(32) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN33.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN33Str.Length - 1)
                CnfgInStr3Prm.DigIN33Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN34.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN34.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN34.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN34.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN34.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(33) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN34.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN34Str.Length - 1)
                CnfgInStr3Prm.DigIN34Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN35.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN35.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN35.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN35.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN35.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(34) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN35.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN35Str.Length - 1)
                CnfgInStr3Prm.DigIN35Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN36.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN36.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN36.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN36.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN36.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(35) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN36.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN36Str.Length - 1)
                CnfgInStr3Prm.DigIN36Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN37.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN37.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN37.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN37.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN37.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(36) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN37.Text)
                ' From input 37 the labels go to CnfgInStr4Prm, which holds the last eight inputs,
                ' 37 to 44.
                ReDim Preserve TmpStr(CnfgInStr4Prm.DigIN37Str.Length - 1)
                CnfgInStr4Prm.DigIN37Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN38.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN38.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN38.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN38.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN38.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(37) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN38.Text)
                ReDim Preserve TmpStr(CnfgInStr4Prm.DigIN38Str.Length - 1)
                CnfgInStr4Prm.DigIN38Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN39.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN39.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN39.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN39.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN39.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN39.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(38) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN39.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN39.Text)
                ReDim Preserve TmpStr(CnfgInStr4Prm.DigIN39Str.Length - 1)
                CnfgInStr4Prm.DigIN39Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN40.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN40.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN40.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN40.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN40.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN40.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(39) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN40.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN40.Text)
                ReDim Preserve TmpStr(CnfgInStr4Prm.DigIN40Str.Length - 1)
                CnfgInStr4Prm.DigIN40Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN41.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN41.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN41.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN41.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN41.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN41.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(40) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN41.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN41.Text)
                ReDim Preserve TmpStr(CnfgInStr4Prm.DigIN41Str.Length - 1)
                CnfgInStr4Prm.DigIN41Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN42.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN42.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN42.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN42.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN42.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN42.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(41) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN42.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN42.Text)
                ReDim Preserve TmpStr(CnfgInStr4Prm.DigIN42Str.Length - 1)
                CnfgInStr4Prm.DigIN42Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN43.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN43.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN43.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN43.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN43.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN43.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            CnfgIOPrm.DigINParam(42) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN43.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN43.Text)
                ReDim Preserve TmpStr(CnfgInStr4Prm.DigIN43Str.Length - 1)
                CnfgInStr4Prm.DigIN43Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN44.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN44.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN44.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN44.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN44.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN44.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 44 at index 43 is the highest slot written. DigINParam needs at least 44
            ' elements, or this assignment throws and the Catch below reports it.
            CnfgIOPrm.DigINParam(43) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN44.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN44.Text)
                ReDim Preserve TmpStr(CnfgInStr4Prm.DigIN44Str.Length - 1)
                CnfgInStr4Prm.DigIN44Str = TmpStr
            End If
        Catch ex As Exception
            ' An exception in any block skips all the inputs after it. Inputs already handled keep
            ' their new values and later ones keep their old values. The error is shown in a
            ' message box.
            MsgBox("GetPageExtInConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the engine setup pages from the engine, electrical, program and sync parameter sets.
    ''' If any step throws, the steps after it are skipped and their controls keep their earlier
    ''' values.
    ''' </summary>
    Private Sub SetPageEngConfig()
        Try
            Dim tmpInt16 As UInt16
            Dim tmpIntM16 As UInt16
            Dim tmpDecimal As Decimal
#Region "Page 2: CONFIG_Engine_System"
            ' Program bit word 3 is read only for the maintenance-done bit on page 20.
            tmpIntM16 = CnfgPrgPrm.BitParam(3)

            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm1, CDec(CnfgEngPrm.SRegParam(0)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm2, CDec(CnfgEngPrm.SRegParam(1)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HtTemp, CDec(CnfgEngPrm.SRegParam(13)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtNum, CnfgEngPrm.SRegParam(22))

            ' HarmChnIxMax is used as a register index here. Zero selects timer-based heating, and
            ' any other value selects temperature-based heating.
            If (CnfgEngPrm.SRegParam(HarmChnIxMax) = 0) Then
                RdBtn_Cnfg_HtMth_Tmr.Checked = True
            Else
                RdBtn_Cnfg_HtMth_Tmp.Checked = True
            End If

            SetNumUpDwnValue(NumUpDwn_Cnfg_BatVltFail_Tmr, CDec(CnfgElcPrm.SRegParam(26)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RpmFail_Tmr, CDec(CnfgEngPrm.SRegParam(6)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CDec(CnfgEngPrm.SRegParam(14)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Prht_Tmr, CDec(CnfgEngPrm.SRegParam(15)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_Tmr, CnfgEngPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_WtSqCrnk_Tmr, CnfgEngPrm.SRegParam(17))
            SetNumUpDwnValue(NumUpDwn_Cnfg_EngHt_Tmr, CDec(CnfgEngPrm.SRegParam(18)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ColDwn_Tmr, CDec(CnfgEngPrm.SRegParam(20)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_StpSlnd_Tmr, CDec(CnfgEngPrm.SRegParam(21)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Chk_Tmr, CDec(CnfgEngPrm.SRegParam(23)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpd_Tmr, CDec(CnfgEngPrm.SRegParam(24)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlSpdStop_Tmr, CDec(CnfgEngPrm.SRegParam(84)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_IdlHldOf_Tmr, CDec(CnfgEngPrm.SRegParam(25)))
            SetNumUpDwnValue(NumUpDwn_Cnfg__GsSlnd_Tmr, CDec(CnfgEngPrm.SRegParam(26)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_ColFnOvrRn_Tmr, CDec(CnfgEngPrm.SRegParam(44)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_StrtReqTmOut_Tmr, CDec(CnfgEngPrm.SRegParam(85)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MsgDly_J1939, CDec(CnfgEngPrm.SRegParam(86)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpeedAbs_J1939, CDec(CnfgEngPrm.SRegParam(87)))
            ' One decimal place, so raw 125 shows as 12.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Crnk_OilPumpStpPres, CnfgEngPrm.SRegParam(88) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_SPNMask_J1939, CDec(CnfgEngPrm.SRegParam(89)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FMIMask_J1939, CDec(CnfgEngPrm.SRegParam(90)))

            tmpDecimal = 0
            ' Speed limits are stored with an offset of 1000 and one decimal place. For example,
            ' raw 1100 gives 10.0 and raw 950 gives -5.0.
            tmpDecimal = (CnfgEngPrm.SRegParam(3) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLLim_Rpm, tmpDecimal)
            tmpDecimal = (CnfgEngPrm.SRegParam(2) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLLim_Rpm, tmpDecimal)
            tmpDecimal = (CnfgEngPrm.SRegParam(4) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHLim_Rpm, tmpDecimal)
            tmpDecimal = (CnfgEngPrm.SRegParam(5) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHLim_Rpm, tmpDecimal)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlTmr_Rpm, CDec(CnfgEngPrm.SRegParam(6)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm, CnfgEngPrm.SRegParam(7) / 10D)

            tmpInt16 = CnfgPrgPrm.BitParam(0)
            ChckBx_RpmSns_FFreq.Checked = ChckBitOnValue(tmpInt16, 10)
            ' The stored pole setting is one-based and the list is zero-based, so raw 4 selects
            ' index 3. Raw 1 or less selects index 0.
            If CnfgPrgPrm.SRegParam(22) - 1 > 0 Then
                SetCmbBxIndex(CmbBx_PolNum_Rpm, CUShort(CnfgPrgPrm.SRegParam(22) - 1))
            Else
                SetCmbBxIndex(CmbBx_PolNum_Rpm, 0US)
            End If
            ' From here tmpInt16 holds the engine bit word, not the program bit word. Every later
            ' bit test up to the J1939 page reads this word, so moving this line changes the
            ' meaning of all of them.
            tmpInt16 = CnfgEngPrm.BitParam(0)
            ChckBx_LosSgnl_Chck.Checked = ChckBitOnValue(tmpInt16, 5)
            SetCmbBxIndex(CmbBx_LosSgnl_AlrmLvl, CnfgEngPrm.SRegParam(8))

            SetNumUpDwnValue(NumUpDwn_Cnfg_LosSgnlDly_Mpu, CDec(CnfgEngPrm.SRegParam(9)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_CrnkThtCnt_Mpu, CDec(CnfgPrgPrm.SRegParam(23)))
#End Region
#Region "Page 3: CONFIG_Electrical_System"
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnLVLim_Bat, CnfgElcPrm.SRegParam(23) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnLVLim_Bat, CnfgElcPrm.SRegParam(22) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WrnHVLim_Bat, CnfgElcPrm.SRegParam(24) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_ShtDwnHVLim_Bat, CnfgElcPrm.SRegParam(25) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlTmr_Bat, CDec(CnfgElcPrm.SRegParam(26)))


#End Region
#Region "Page 4: CONFIG_Charging_Alternator"
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlShtDwn_Chrg, CnfgEngPrm.SRegParam(11) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlWrn_Chrg, CnfgEngPrm.SRegParam(10) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_VFlDly_Chrg, CDec(CnfgEngPrm.SRegParam(12)))

#End Region
#Region "Page 5: CONFIG_Cranking_Control"
            ''Here, We do not use the INPUT of Cranking; therefore, only need update the parameters of Engine and Generator
            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlt_CrnkCt, CDec(CnfgEngPrm.SRegParam(27)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Frq_CrnkCt, CDec(CnfgEngPrm.SRegParam(28)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm_CrnkCt, CDec(CnfgEngPrm.SRegParam(29)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ChrgVlt_CrnkCt, CnfgEngPrm.SRegParam(30) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_Tmr_Crnk, CnfgEngPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RestTmr_Crnk, CnfgEngPrm.SRegParam(17))

            ' Bit 0 of the engine bit word.
            ChckBx_CrnkCtWOilPrs.Checked = ChckBitOnValue(tmpInt16, 0)

            SetNumUpDwnValue(NumUpDwn_Cnfg_DlyOilPrs_CrnkC, CDec(CnfgEngPrm.SRegParam(31)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_LLim_Pmp, CDec(CnfgPrgPrm.SRegParam(25)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HLim_Pmp, CDec(CnfgPrgPrm.SRegParam(26)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_Vlm_Tnk, CDec(CnfgEngPrm.SRegParam(32)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Hrly_Cnsmp, CnfgEngPrm.SRegParam(33) / 10D)

            SetNumUpDwnValue(NumUpDwn_Cnfg_FlWait_Tmr, CDec(CnfgEngPrm.SRegParam(14)))
#End Region
#Region "Page 6: CONFIG_Cooling_Heating_Cntrl"
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Colr, CDec(CnfgEngPrm.SRegParam(36)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Colr, CDec(CnfgEngPrm.SRegParam(37)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_TOn_Htr, CDec(CnfgEngPrm.SRegParam(40)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_TOf_Htr, CDec(CnfgEngPrm.SRegParam(41)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_OvrRnTmr_Fan, CDec(CnfgEngPrm.SRegParam(44)))

            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Cnpy, CDec(CnfgEngPrm.SRegParam(46)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Cnpy, CDec(CnfgEngPrm.SRegParam(47)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOn_Amb, CDec(CnfgEngPrm.SRegParam(50)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FnTOf_Amb, CDec(CnfgEngPrm.SRegParam(51)))

#End Region
#Region "Page 7: CONFIG_Service_Reminder"
            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc1, CDec(CnfgEngPrm.SRegParam(54)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc1, CDec(CnfgEngPrm.SRegParam(55)))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc1_AlrmL, CnfgEngPrm.SRegParam(56))
            ' Bits 7, 8 and 9 of the engine bit word hold the reset flags for services 1, 2 and 3.
            ChckBx_Cnfg_Srvc1_Rst.Checked = ChckBitOnValue(tmpInt16, 7)

            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc2, CDec(CnfgEngPrm.SRegParam(57)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc2, CDec(CnfgEngPrm.SRegParam(58)))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc2_AlrmL, CnfgEngPrm.SRegParam(59))
            ChckBx_Cnfg_Srvc2_Rst.Checked = ChckBitOnValue(tmpInt16, 8)

            SetNumUpDwnValue(NumUpDwn_Cnfg_HrTSrvc3, CDec(CnfgEngPrm.SRegParam(60)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_MtTSrvc3, CDec(CnfgEngPrm.SRegParam(61)))
            SetCmbBxIndex(CmbBx_Cnfg_Srvc3_AlrmL, CnfgEngPrm.SRegParam(62))
            ChckBx_Cnfg_Srvc3_Rst.Checked = ChckBitOnValue(tmpInt16, 9)

#End Region
#Region "Page 20: ENGINE MAINTAINANCE"
            ChckBx_Eng_Srv_Opt_MntDone.Checked = ChckBitOnValue(tmpIntM16, 12)
#End Region
#Region "Page 21: J1939"
            ' Bits 2, 10 and 11 of the engine bit word.
            ChckBx_CanEnb_J1939.Checked = ChckBitOnValue(tmpInt16, 2)
            ChckBx_CanDisECMSpeed.Checked = ChckBitOnValue(tmpInt16, 10)
            ChckBx_SpeedTggl_J1939.Checked = ChckBitOnValue(tmpInt16, 11)

            SetCmbBxIndex(CmbBx_EngBrnd_J1939, CnfgEngPrm.SRegParam(63))
            SetCmbBxIndex(CmbBx_EcuTyp_J1939, CnfgEngPrm.SRegParam(64))
            ' Same offset-1000, one-decimal encoding as the speed limits. Raw 1000 means no
            ' adjustment.
            tmpDecimal = (CnfgEngPrm.SRegParam(65) - 1000) / 10D
            SetNumUpDwnValue(NumUpDwn_Cnfg_SpdAdj_J1939, tmpDecimal)
            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirWrn_J1939, CDec(CnfgEngPrm.SRegParam(66)))
            SetNumUpDwnValue(NumUpDwn_Cnfg_HAirShd_J1939, CDec(CnfgEngPrm.SRegParam(67)))
            ' Bit 3 chooses between the two alarm levels: set gives index 1, clear gives index 0.
            If ChckBitOnValue(tmpInt16, 3) Then
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            End If

            SetNumUpDwnValue(NumUpDwn_Cnfg_LColWrn_J1939, CnfgEngPrm.SRegParam(68) / 10D)
            SetNumUpDwnValue(NumUpDwn_Cnfg_LColShd_J1939, CnfgEngPrm.SRegParam(69) / 10D)
            ' Bit 4 chooses the alarm level the same way as bit 3 above.
            If ChckBitOnValue(tmpInt16, 4) Then
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1
            Else
                CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0
            End If

            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgVlt, CnfgEngPrm.SRegParam(70) / 10D)

            ' Stored in half steps, so raw 7 shows as 3.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_BatChrgTmr, CnfgEngPrm.SRegParam(71) / 2D)

            SetNumUpDwnValue(NumUpDwn_Cnfg_FillOutTmr, CnfgEngPrm.SRegParam(72))


#End Region
#Region "Page 50 - GensetMultiLoad"
            ' Registers 73 to 83 map in order to slots 0 to 10.
            MBVariable.GensetMultiLoadParameters(0) = CnfgEngPrm.SRegParam(73)
            MBVariable.GensetMultiLoadParameters(1) = CnfgEngPrm.SRegParam(74)
            MBVariable.GensetMultiLoadParameters(2) = CnfgEngPrm.SRegParam(75)
            MBVariable.GensetMultiLoadParameters(3) = CnfgEngPrm.SRegParam(76)
            MBVariable.GensetMultiLoadParameters(4) = CnfgEngPrm.SRegParam(77)
            MBVariable.GensetMultiLoadParameters(5) = CnfgEngPrm.SRegParam(78)
            MBVariable.GensetMultiLoadParameters(6) = CnfgEngPrm.SRegParam(79)
            MBVariable.GensetMultiLoadParameters(7) = CnfgEngPrm.SRegParam(80)
            MBVariable.GensetMultiLoadParameters(8) = CnfgEngPrm.SRegParam(81)
            MBVariable.GensetMultiLoadParameters(9) = CnfgEngPrm.SRegParam(82)
            MBVariable.GensetMultiLoadParameters(10) = CnfgEngPrm.SRegParam(83)
            ' Must run after the slots above are filled, since it shows whatever the array holds.
            LoadValuesToGUI_GensetMultiLoadParameters()
#End Region
        Catch ex As Exception
            ' The message shows the full exception text, including the stack trace.
            MessageBox.Show("SetPageEngConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the communication page from the configuration structures already held on the form, and
    ''' writes nothing back. Every step runs inside one Try, so the first exception stops the load
    ''' at that point. Fields not yet reached keep whatever they showed before, and the full
    ''' exception text is shown in a message box.
    ''' </summary>
    Private Sub SetPageCommConfig()
        Try
            Dim LatTmp As Double

            Dim DRegVal As UInt32
            Dim SRegVal As UInt16

            SetCmbBxIndex(CmbBx_Cnfg_MdmSlct, CnfgPrgPrm.SRegParam(9))
            SetCmbBxIndex(CmbBx_Cnfg_MdmBaud, CnfgPrgPrm.SRegParam(10))

            MskdTxtBx_Cnfg_EngSrlNum.Text = ChrToStr(CnfgCommPrm.EngineSerialNo)
            MskdTxtBx_Cnfg_SiteId.Text = ChrToStr(CnfgCommPrm.EngineSiteID)

            ' These status bits are read once into SRegVal and used again further down for
            ' Ethernet, RS-485 and annunciator mode. This line has to stay ahead of all of those
            ' checks.
            SRegVal = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_GprsEnb.Checked = ChckBitOnValue(SRegVal, 6)
            ChckBx_Cnfg_SmsEnb.Checked = ChckBitOnValue(SRegVal, 5)
            ChckBx_Cnfg_SmsOnMnChng.Checked = ChckBitOnValue(SRegVal, 14)


            MskdTxtBx_Cnfg_MsgNum1.Text = ChrToStr(CnfgCommPrm.PhoneNumber1)
            MskdTxtBx_Cnfg_MsgNum2.Text = ChrToStr(CnfgCommPrm.PhoneNumber2)
            MskdTxtBx_Cnfg_MsgNum3.Text = ChrToStr(CnfgCommPrm.PhoneNumber3)
            MskdTxtBx_Cnfg_MsgNum4.Text = ChrToStr(CnfgCommPrm.PhoneNumber4)

            MskdTxtBx_Cnfg_MsgSrvcNum.Text = ChrToStr(CnfgCommPrm.SMSServCenterNo)

            ' The APN name is split across two structures. The tail held in CnfgIOPrm is appended
            ' to the part held in CnfgCommPrm to form one string.
            MskdTxtBx_Cnfg_ApnNm.Text = ChrToStr(CnfgCommPrm.APNName) + ChrToStr(CnfgIOPrm.APNNameExtn)
            MskdTxtBx_Cnfg_ApnUsrNm.Text = ChrToStr(CnfgCommPrm.APNUserName)
            MskdTxtBx_Cnfg_ApnUsrPsw.Text = ChrToStr(CnfgCommPrm.APNPassword)

            '---------------------------------------------------------------

            MskdTxtBx_Cnfg_DnsIpCnfrm.Text = ComFunc.ChrToStr(CnfgInStr4Prm.DNSIpConfAddress)
            ' The domain name is joined the same way, from CnfgInStr4Prm plus an extension held in
            ' CnfgCommPrm.
            MskdTxtBx_Cnfg_DnsDmnNm.Text = ComFunc.ChrToStr(CnfgInStr4Prm.DNSDomainName) + ChrToStr(CnfgCommPrm.DNSDomainNameExtn)
            MskdTxtBx_Cnfg_DnsMmbrs.Text = ComFunc.ChrToStr(CnfgInStr4Prm.DNSMmbrshpAddress)
            ' Both values are packed into one character array, and Mid counts from 1. Characters
            ' 1-10 are the user name and characters 12-21 the password, so the 11th character
            ' appears in neither box. A shorter string gives Mid a short or empty result rather
            ' than an error.
            MskdTxtBx_Cnfg_DnsUsrNm.Text = Mid(ChrToStr(CnfgInStr4Prm.DNSUsrNmPassWord), 1, 10)
            MskdTxtBx_Cnfg_DnsUsrPsw.Text = Mid(ChrToStr(CnfgInStr4Prm.DNSUsrNmPassWord), 12, 10)

            MskdTxtBx_Cnfg_PingAddr.Text = ChrToStr(CnfgCommPrm.PingAddress)

            ' This reuses the BitParam(0) value read above, not a separate register.
            ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(SRegVal, 8)

            SetNumUpDwnValue(NumUpDwn_Cnfg_WebRfrsh, CnfgPrgPrm.SRegParam(12))

            ' Assigning Value directly throws ArgumentOutOfRangeException when a byte lies outside
            ' the control's Minimum/Maximum. That ends the load here, and every field below is
            ' left unfilled. Each address is read as four bytes, indexes 0-3, with index 0 going
            ' into the first octet box.
            NumUpDwn_Cnfg_NtwIpOct1.Value = CnfgCommPrm.NetworkIP(0)
            NumUpDwn_Cnfg_NtwIpOct2.Value = CnfgCommPrm.NetworkIP(1)
            NumUpDwn_Cnfg_NtwIpOct3.Value = CnfgCommPrm.NetworkIP(2)
            NumUpDwn_Cnfg_NtwIpOct4.Value = CnfgCommPrm.NetworkIP(3)

            NumUpDwn_Cnfg_GwyIpOct1.Value = CnfgCommPrm.GatewayIP(0)
            NumUpDwn_Cnfg_GwyIpOct2.Value = CnfgCommPrm.GatewayIP(1)
            NumUpDwn_Cnfg_GwyIpOct3.Value = CnfgCommPrm.GatewayIP(2)
            NumUpDwn_Cnfg_GwyIpOct4.Value = CnfgCommPrm.GatewayIP(3)


            NumUpDwn_Cnfg_SubMskOct1.Value = CnfgCommPrm.SubnetMask(0)
            NumUpDwn_Cnfg_SubMskOct2.Value = CnfgCommPrm.SubnetMask(1)
            NumUpDwn_Cnfg_SubMskOct3.Value = CnfgCommPrm.SubnetMask(2)
            NumUpDwn_Cnfg_SubMskOct4.Value = CnfgCommPrm.SubnetMask(3)


            NumUpDwn_Cnfg_UsrIp1Oct1.Value = CnfgCommPrm.UserIPNumber1(0)
            NumUpDwn_Cnfg_UsrIp1Oct2.Value = CnfgCommPrm.UserIPNumber1(1)
            NumUpDwn_Cnfg_UsrIp1Oct3.Value = CnfgCommPrm.UserIPNumber1(2)
            NumUpDwn_Cnfg_UsrIp1Oct4.Value = CnfgCommPrm.UserIPNumber1(3)

            NumUpDwn_Cnfg_UsrIp2Oct1.Value = CnfgCommPrm.UserIPNumber2(0)
            NumUpDwn_Cnfg_UsrIp2Oct2.Value = CnfgCommPrm.UserIPNumber2(1)
            NumUpDwn_Cnfg_UsrIp2Oct3.Value = CnfgCommPrm.UserIPNumber2(2)
            NumUpDwn_Cnfg_UsrIp2Oct4.Value = CnfgCommPrm.UserIPNumber2(3)


            NumUpDwn_Cnfg_UsrIp3Oct1.Value = CnfgCommPrm.UserIPNumber3(0)
            NumUpDwn_Cnfg_UsrIp3Oct2.Value = CnfgCommPrm.UserIPNumber3(1)
            NumUpDwn_Cnfg_UsrIp3Oct3.Value = CnfgCommPrm.UserIPNumber3(2)
            NumUpDwn_Cnfg_UsrIp3Oct4.Value = CnfgCommPrm.UserIPNumber3(3)




            ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(SRegVal, 7)
            ChckBx_Cnfg_AnctrMd.Checked = ChckBitOnValue(SRegVal, 1)     'annunciator pc control only

            ' The RS-485 baud rate and the Modbus address come from SRegParam 14 and 13, in that
            ' order. They are not adjacent to the other serial settings above.
            SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, CnfgPrgPrm.SRegParam(14))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusAdr, CnfgPrgPrm.SRegParam(13))

            ' Each e-mail address is held as two halves, a and b, and each half goes into its own
            ' box without being joined. Address 1 comes from CnfgIOPrm, while addresses 2 and 3
            ' come from CnfgExtrPrm.
            MskdTxtBx_Cnfg_EMailAdr1a.Text = ChrToStr(CnfgIOPrm.EMailAddress1a)
            MskdTxtBx_Cnfg_EMailAdr1b.Text = ChrToStr(CnfgIOPrm.EMailAddress1b)
            MskdTxtBx_Cnfg_EMailAdr2a.Text = ChrToStr(CnfgExtrPrm.EMailAddress2a)
            MskdTxtBx_Cnfg_EMailAdr2b.Text = ChrToStr(CnfgExtrPrm.EMailAddress2b)
            MskdTxtBx_Cnfg_EMailAdr3a.Text = ChrToStr(CnfgExtrPrm.EMailAddress3a)
            MskdTxtBx_Cnfg_EMailAdr3b.Text = ChrToStr(CnfgExtrPrm.EMailAddress3b)

            MskdTxtBx_Cnfg_RbwSrvrAdr1.Text = ChrToStr(CnfgPrgPrm.RbwSrvrAddr1)
            MskdTxtBx_Cnfg_RbwSrvrAdr2.Text = ChrToStr(CnfgPrgPrm.RbwSrvrAddr2)

            ' The two server ports sit in SRegParam 45 and 46. The refresh period and the other
            ' service ports follow in 51-55.
            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwSrvrPort1, CnfgPrgPrm.SRegParam(45))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwSrvrPort2, CnfgPrgPrm.SRegParam(46))

            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwRfrsh, CnfgPrgPrm.SRegParam(51))
            SetNumUpDwnValue(NumUpDwn_Cnfg_WebSrvrPort, CnfgPrgPrm.SRegParam(52))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, CnfgPrgPrm.SRegParam(53))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SmtpPort, CnfgPrgPrm.SRegParam(54))
            SetNumUpDwnValue(NumUpDwn_Cnfg_PingPeriod, CnfgPrgPrm.SRegParam(55))

            ' Latitude is stored as a 32-bit value in millionths of a degree, so 41012345 shows as
            ' 41.012345. A value above &H7FFFFFFF has its top bit set and is taken as negative,
            ' with its size measured down from UInt32.MaxValue. For example, 4253967295 gives
            ' 4294967295 - 4253967295 = 41000000, which shows as -41.000000. Because both sides of
            ' "/" are integers, VB gives a Double here, so the fraction is kept.
            DRegVal = CnfgPrgPrm.DRegParam(0)
            If DRegVal > &H7FFFFFFF Then
                LatTmp = ((System.UInt32.MaxValue - DRegVal) / 1000000) * -1
                SetNumUpDwnValue(NmUpDown_Latitude, CDec(LatTmp))
            Else
                SetNumUpDwnValue(NmUpDown_Latitude, CDec(DRegVal / 1000000))
            End If

            ' Longitude uses the same encoding and the same sign test as latitude. LatTmp is
            ' reused for it.
            DRegVal = CnfgPrgPrm.DRegParam(1)
            If DRegVal > &H7FFFFFFF Then
                LatTmp = ((System.UInt32.MaxValue - DRegVal) / 1000000) * -1
                SetNumUpDwnValue(NmUpDown_Longitude, CDec(LatTmp))
            Else
                SetNumUpDwnValue(NmUpDown_Longitude, CDec(DRegVal / 1000000))
            End If

            ' The mail server names and account details are read from CnfgElcPrm, not from the
            ' communication structure.
            MskdTxtBx_Cnfg_EMailServer1.Text = ChrToStr(CnfgElcPrm.EMailServerName1)
            MskdTxtBx_Cnfg_EMailServer2.Text = ChrToStr(CnfgElcPrm.EMailServerName2)
            MskdTxtBx_Cnfg_EMailAccnt.Text = ChrToStr(CnfgElcPrm.EMailAccntName)
            MskdTxtBx_Cnfg_EMailPswrd.Text = ChrToStr(CnfgElcPrm.EMailPswrd)


        Catch ex As Exception
            MessageBox.Show("SetPageCommConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub

End Class
End Namespace
