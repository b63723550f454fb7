' Fills the module configuration page of the form from two register sets, CnfgPrgPrm and
' CnfgExtrPrm, which must already hold the device's values when SetPageModuleConfig runs. Plain
' registers go to numeric up-downs and combo boxes through SetNumUpDwnValue and SetCmbBxIndex,
' with some scaled, offset or clamped on the way. Bit-field registers are split into check boxes,
' radio buttons and two-choice combo boxes, one bit at a time, through ChckBitOnValue. The
' exercise page unpacks packed week/day registers and time registers, and the weekly schedule
' lists take 24 bits per day spread over two registers. An exception outside ChckBitOnValue ends
' the whole fill, so controls after the failing step keep their old values.
Imports System.IO.Ports
Imports System.Management
Imports System.Timers
Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns whether bit BitIx of Val is set: Val is ANDed with the value BSET returns for BitIx,
    ''' and any nonzero result converts to True. Any exception gives False, so the caller's control
    ''' shows unchecked, and a message appears only when Flgs.InfoDisp is set.
    ''' </summary>
    Private Function ChckBitOnValue(ByVal Val As UInt16, ByVal BitIx As Integer) As Boolean ' αν το Bit BitIx είναι Set
        Try
            If (Val And BSET(BitIx)) Then Return True Else Return False
        Catch ex As Exception
            If (Flgs.InfoDisp) Then MsgBox("ChckBitOnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Run-order matters inside this method: the exercise group boxes are enabled only after their
    ''' enable check box is set, and some bit registers are read twice, each time for a different
    ''' set of bits.
    ''' </summary>
    Private Sub SetPageModuleConfig()
        Try
            SetNumUpDwnValue(NumUpDwn_Cnfg_LcdCntrst, CnfgPrgPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ScrnScrlTmr, CnfgPrgPrm.SRegParam(1))
            SetNumUpDwnValue(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses, CnfgPrgPrm.SRegParam(6))
            ' Only for this DevTypInfo(0) value is register 16 stored with an offset of 2048, so a
            ' raw 2048 shows as 0 and a raw 2050 shows as 2; other devices show the raw value.
            If (MBVariable.DevTypInfo(0) = 54020) Then
                SetNumUpDwnValue(NumUpDwn_Cnfg_RtcCoef, CnfgPrgPrm.SRegParam(16) - 2048)
            Else
                SetNumUpDwnValue(NumUpDwn_Cnfg_RtcCoef, CnfgPrgPrm.SRegParam(16))
            End If ' If (MBVariable.DevTypInfo(0) = 54020)
            SetCmbBxIndex(CmbBx_Cnfg_GDefDsply, CnfgPrgPrm.SRegParam(3))
            SetCmbBxIndex(CmbBx_Cnfg_Lng, CnfgPrgPrm.SRegParam(2))

            Dim Temp16 As UInt16
            Dim Temp32 As Int32
            Dim isValid As UInt16 = 0
            ' isValid is the highest functionality index allowed: 5 for DeviceType 1 and 3 for any
            ' other type.
            If DeviceType = 1 Then
                isValid = 5
            ElseIf DeviceType = 2 Then
                isValid = 3
            Else
                isValid = 3
            End If
            ' Register 44 is clamped to that cap before it is shown, e.g. DeviceType 2 with a
            ' stored 4 selects index 3, while a stored 2 selects index 2.
            If CnfgPrgPrm.SRegParam(44) > isValid Then
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, isValid)
            Else
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, CnfgPrgPrm.SRegParam(44))
            End If
            ' -- CnfgPrgPrm.SRegParam(15) -->> σε μονάδες των 200ms
            Temp32 = CnfgPrgPrm.SRegParam(15) * 5
            ' The product is computed in Int32 and then masked to its low 16 bits, so a stored 20
            ' shows as 100, but a stored 14000 gives 70000, which wraps to 4464.
            Temp16 = &HFFFF And Temp32
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOn, Temp16)
            '---------------------------------------------------
            ' -- CnfgPrgPrm.SRegParam(43) -->> σε μονάδες των 200ms
            Temp32 = CnfgPrgPrm.SRegParam(43) * 5    '!!! 200ms singal timer
            ' Register 43 is scaled and masked the same way as register 15 above.
            Temp16 = &HFFFF And Temp32
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOff, Temp16)
            '---------------------------------------------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_AlrmRly, CnfgPrgPrm.SRegParam(5))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FltHldOf, CnfgPrgPrm.SRegParam(4))

            ' BitParam(1) holds the event and permission flags; bit 3 chooses between the two CT
            ' location radio buttons and bit 4 chooses combo index 1 or 0.
            Dim dlg As UInt16 = CnfgPrgPrm.BitParam(1)
            ChckBx_Cnfg_StsPrmptEn.Checked = ChckBitOnValue(dlg, 14)
            ChckBx_Cnfg_RemConEn.Checked = ChckBitOnValue(dlg, 12)
            ChckBx_Cnfg_EngCntOnly.Checked = ChckBitOnValue(dlg, 13)
            ChckBx_Cnfg_EvntPrdc.Checked = ChckBitOnValue(dlg, 5)
            ChckBx_Cnfg_EvntMdChng.Checked = ChckBitOnValue(dlg, 6)
            ChckBx_Cnfg_EvntMnFail.Checked = ChckBitOnValue(dlg, 7)
            ChckBx_Cnfg_EvntMnRstr.Checked = ChckBitOnValue(dlg, 8)
            ChckBx_Cnfg_EvntShtDwn.Checked = ChckBitOnValue(dlg, 9)
            ChckBx_Cnfg_EvntLdDmp.Checked = ChckBitOnValue(dlg, 10)
            ChckBx_Cnfg_EvntWrn.Checked = ChckBitOnValue(dlg, 11)
            ChckBx_Cnfg_EvntPgmEnt.Checked = ChckBitOnValue(dlg, 15)
            ' Only one radio button is set to True here: Load when the bit is set, Gens when it is
            ' clear.
            If (ChckBitOnValue(dlg, 3)) Then RdBtn_Cnfg_CTLctn_Load.Checked = True Else RdBtn_Cnfg_CTLctn_Gens.Checked = True
            If (ChckBitOnValue(dlg, 4)) Then CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1 Else CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            ' BitParam(0) is read again further down for exercise bits 3 and 15.
            Dim PrgPrmBitParam3 As UInt16 = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_IntAlrmRly.Checked = ChckBitOnValue(PrgPrmBitParam3, 0)
            ChckBx_Cnfg_WrnBfrStrt.Checked = ChckBitOnValue(PrgPrmBitParam3, 12)
            ChckBx_Cnfg_LtchAllWrn.Checked = ChckBitOnValue(PrgPrmBitParam3, 13)
            ChckBx_Cnfg_EmrBckUp.Checked = ChckBitOnValue(PrgPrmBitParam3, 2)
            ChckBx_Cnfg_DlydSimMain.Checked = ChckBitOnValue(PrgPrmBitParam3, 4)
            ChckBx_Cnfg_OilPrsSwPr.Checked = ChckBitOnValue(PrgPrmBitParam3, 9)
            ' Only bits 13 and 14 of BitParam(2) are taken here; bits 1 to 3 and 6 to 12 of the
            ' same register are taken later.
            PrgPrmBitParam3 = CnfgPrgPrm.BitParam(2)
            ChckBx_Cnfg_CheckUnitNotTested.Checked = ChckBitOnValue(PrgPrmBitParam3, 13)
            ChckBx_Cnfg_DisStopLoadDump.Checked = ChckBitOnValue(PrgPrmBitParam3, 14)

            ' BitParam(3) drives check boxes from bits 0 to 4, 6, 7, 9, 10, 13 and 14, and chooses
            ' combo index 1 or 0 from bits 5 and 8.
            PrgPrmBitParam3 = CnfgPrgPrm.BitParam(3)
            ChckBx_Cnfg_SmsCommandsEnb.Checked = ChckBitOnValue(PrgPrmBitParam3, 0)
            ChckBx_Cnfg_OpenWithLastMode.Checked = ChckBitOnValue(PrgPrmBitParam3, 1)
            ChckBx_Cnfg_CheckAutoNotReady.Checked = ChckBitOnValue(PrgPrmBitParam3, 3)
            ChckBx_Cnfg_EMailOnMainsChange.Checked = ChckBitOnValue(PrgPrmBitParam3, 2)
            ChckBx_FuelCounterPulsesFromMPU.Checked = ChckBitOnValue(PrgPrmBitParam3, 4)
            If (ChckBitOnValue(PrgPrmBitParam3, 5)) Then CmbBx_FuelVolumeUnit.SelectedIndex = 1 Else CmbBx_FuelVolumeUnit.SelectedIndex = 0
            ChckBx_Cnfg_SmsOnEngineRunStop.Checked = ChckBitOnValue(PrgPrmBitParam3, 6)
            ChckBx_Cnfg_EMailOnEngineRunStop.Checked = ChckBitOnValue(PrgPrmBitParam3, 7)
            If (ChckBitOnValue(PrgPrmBitParam3, 8)) Then CmbBx_FuelCntType.SelectedIndex = 1 Else CmbBx_FuelCntType.SelectedIndex = 0
            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = ChckBitOnValue(PrgPrmBitParam3, 9)
            ChckBx_Cnfg_CTSec.Checked = ChckBitOnValue(PrgPrmBitParam3, 10)
            ChckBx_Cnfg_StpStsScr.Checked = ChckBitOnValue(PrgPrmBitParam3, 13)
            ChckBx_Cnfg_GSMLocActive.Checked = ChckBitOnValue(PrgPrmBitParam3, 14)


            '------------------------------------------------------------------------------
            GensVoltLimLblSet(255)
            GensFrqLimLblSet(255)
            '------------------------------------------------------------------------------
            MainsVoltLimLblSet(255)
            MainsFrqLimLblSet(255)
            '------------------------------------------------------------------------------
            EngRpmLimLblSet(255)
            '---------------------------Page: Exercise---------------------------
            Dim ConfigDefSetBitMapr As UInt16 = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_MdExrOnLd.Checked = ChckBitOnValue(ConfigDefSetBitMapr, 3)
            ChckBx_Cnfg_MdExrEnb.Checked = ChckBitOnValue(ConfigDefSetBitMapr, 15)
            ' The group boxes follow the state just set from bit 15, so the exercise slots are
            ' enabled only when that bit is set.
            ExrcsPageGrpBxEnable(ChckBx_Cnfg_MdExrEnb.Checked)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk1, CnfgExtrPrm.SRegParam(30) And &HFF)
            ' Each exercise slot register keeps the week index in its low byte and the day index
            ' in its high byte, e.g. &H0302 selects week index 2 and day index 3.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay1, CInt(CnfgExtrPrm.SRegParam(30) >> 8))
            ' Slot 1 uses registers 30 to 32, and each later slot moves on by three registers, up
            ' to slot 7 at 48 to 50: packed week/day first, then start time, then duration.
            DtTmPckr_ExrStrTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(31))
            DtTmPckr_ExrDrtTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(32))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk2, CnfgExtrPrm.SRegParam(33) And &HFF)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay2, CInt(CnfgExtrPrm.SRegParam(33) >> 8))
            DtTmPckr_ExrStrTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(34))
            DtTmPckr_ExrDrtTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(35))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk3, CnfgExtrPrm.SRegParam(36) And &HFF)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay3, CInt(CnfgExtrPrm.SRegParam(36) >> 8))
            DtTmPckr_ExrStrTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(37))
            DtTmPckr_ExrDrtTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(38))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk4, CnfgExtrPrm.SRegParam(39) And &HFF)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay4, CInt(CnfgExtrPrm.SRegParam(39) >> 8))
            DtTmPckr_ExrStrTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(40))
            DtTmPckr_ExrDrtTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(41))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk5, CnfgExtrPrm.SRegParam(42) And &HFF)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay5, CInt(CnfgExtrPrm.SRegParam(42) >> 8))
            DtTmPckr_ExrStrTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(43))
            DtTmPckr_ExrDrtTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(44))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk6, CnfgExtrPrm.SRegParam(45) And &HFF)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay6, CInt(CnfgExtrPrm.SRegParam(45) >> 8))
            DtTmPckr_ExrStrTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(46))
            DtTmPckr_ExrDrtTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(47))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk7, CnfgExtrPrm.SRegParam(48) And &HFF)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay7, CInt(CnfgExtrPrm.SRegParam(48) >> 8))
            DtTmPckr_ExrStrTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(49))
            DtTmPckr_ExrDrtTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(50))
            ' Each day takes two registers, from 16/17 for Monday to 28/29 for Sunday; all 16 bits
            ' of the first check items 0 to 15.
            Dim WklySchdByte2 As UInt16 = CnfgExtrPrm.SRegParam(16)
            For Cntr = 0 To 15
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(Cntr, ChckBitOnValue(WklySchdByte2, Cntr))
            Next
            WklySchdByte2 = CnfgExtrPrm.SRegParam(17)
            For Cntr = 0 To 7
                ' Only bits 0 to 7 of the second register are used, placed at items 16 to 23, e.g.
                ' bit 2 of register 17 checks Monday item 18; the upper byte is ignored.
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(Cntr + 16, ChckBitOnValue(WklySchdByte2, Cntr))
            Next
            WklySchdByte2 = CnfgExtrPrm.SRegParam(18)
            For Cntr = 0 To 15
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(Cntr, ChckBitOnValue(WklySchdByte2, Cntr))
            Next
            WklySchdByte2 = CnfgExtrPrm.SRegParam(HarmChnIxMax)
            For Cntr = 0 To 7
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(Cntr + 16, ChckBitOnValue(WklySchdByte2, Cntr))
            Next
            WklySchdByte2 = CnfgExtrPrm.SRegParam(20)
            For Cntr = 0 To 15
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(Cntr, ChckBitOnValue(WklySchdByte2, Cntr))
            Next
            WklySchdByte2 = CnfgExtrPrm.SRegParam(21)
            For Cntr = 0 To 7
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(Cntr + 16, ChckBitOnValue(WklySchdByte2, Cntr))
            Next
            WklySchdByte2 = CnfgExtrPrm.SRegParam(22)
            For Cntr = 0 To 15
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(Cntr, ChckBitOnValue(WklySchdByte2, Cntr))
            Next
            WklySchdByte2 = CnfgExtrPrm.SRegParam(23)
            For Cntr = 0 To 7
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(Cntr + 16, ChckBitOnValue(WklySchdByte2, Cntr))
            Next
            WklySchdByte2 = CnfgExtrPrm.SRegParam(24)
            For Cntr = 0 To 15
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(Cntr, ChckBitOnValue(WklySchdByte2, Cntr))
            Next
            WklySchdByte2 = CnfgExtrPrm.SRegParam(25)
            For Cntr = 0 To 7
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(Cntr + 16, ChckBitOnValue(WklySchdByte2, Cntr))
            Next
            WklySchdByte2 = CnfgExtrPrm.SRegParam(26)
            For Cntr = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(Cntr, ChckBitOnValue(WklySchdByte2, Cntr))
            Next
            WklySchdByte2 = CnfgExtrPrm.SRegParam(27)
            For Cntr = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(Cntr + 16, ChckBitOnValue(WklySchdByte2, Cntr))
            Next
            WklySchdByte2 = CnfgExtrPrm.SRegParam(28)
            For Cntr = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(Cntr, ChckBitOnValue(WklySchdByte2, Cntr))
            Next
            WklySchdByte2 = CnfgExtrPrm.SRegParam(29)
            For Cntr = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(Cntr + 16, ChckBitOnValue(WklySchdByte2, Cntr))
            Next

            '--------------------------- DualEth INIT ---------------------------
            PrgPrmBitParam3 = CnfgPrgPrm.BitParam(2)
            ChckBx_Cnfg_RvrsCTDir.Checked = ChckBitOnValue(PrgPrmBitParam3, 1)
            ChckBx_Cnfg_SmsOnIPChng.Checked = ChckBitOnValue(PrgPrmBitParam3, 2)
            ChckBx_Cnfg_EMailOnIPChng.Checked = ChckBitOnValue(PrgPrmBitParam3, 3)
            ChckBx_Cnfg_EthrntGtwyEnb.Checked = ChckBitOnValue(PrgPrmBitParam3, 6)
            ChckBx_Cnfg_GprsGtWyEnb.Checked = ChckBitOnValue(PrgPrmBitParam3, 7)
            ChckBx_Cnfg_EvntEngStr.Checked = ChckBitOnValue(PrgPrmBitParam3, 8)
            ChckBx_Cnfg_EvntEngStp.Checked = ChckBitOnValue(PrgPrmBitParam3, 9)
            ChckBx_Cnfg_EvntGnsOnLd.Checked = ChckBitOnValue(PrgPrmBitParam3, 10)
            ChckBx_Cnfg_EvntGnsOffLd.Checked = ChckBitOnValue(PrgPrmBitParam3, 11)
            ChckBx_Cnfg_RmtLckEn.Checked = ChckBitOnValue(PrgPrmBitParam3, 12)
            SetNumUpDwnValue(NumUpDwn_Cnfg_DtLogPeriod, CnfgPrgPrm.SRegParam(56))
            SetNumUpDwnValue(NumUpDwn_Cnfg_BckLghOffTmr, CnfgPrgPrm.SRegParam(57))
            SetNumUpDwnValue(NumUpDwn_Cnfg_PriorToTransfer_Tmr, CnfgPrgPrm.SRegParam(58))
            ' Register 59 is stored with an offset of 12, so a raw 0 shows as -12 and a raw 12
            ' shows as 0.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LclTmZn, CnfgPrgPrm.SRegParam(59) - 12)
            '---------------------------------------------------------------
            '------------------ DualModbus Master enable -------------------
            PrgPrmBitParam3 = CnfgPrgPrm.BitParam(4)
            ' The bit tested here is whichever index ModbusMasterActiveIx holds, not a fixed
            ' number.
            ChckBx_Cnfg_MdbMstrAct.Checked = ChckBitOnValue(PrgPrmBitParam3, ModbusMasterActiveIx)
            ' -- Sntp CnfgParam
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTP_RfrshRt, CnfgPrgPrm.WRegParam(3))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort1, CnfgPrgPrm.WRegParam(1))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort2, CnfgPrgPrm.WRegParam(2))
            ' Both addresses pass through ChrToStr before they are written to the masked text
            ' boxes.
            MskdTxtBx_Cnfg_SNTPAdr1.Text = ChrToStr(CnfgPrgPrm.SNTPAddr1)
            MskdTxtBx_Cnfg_SNTPAdr2.Text = ChrToStr(CnfgPrgPrm.SNTPAddr2)
            ' Converting to Decimal before dividing keeps the fraction, e.g. WRegParam(4) = 125
            ' shows as 12.5 and WRegParam(5) = 5 shows as 2.5.
            SetNumUpDwnValue(NumericUpDown4, CDec(CnfgPrgPrm.WRegParam(4)) / 10)
            SetNumUpDwnValue(NumericUpDown5, CDec(CnfgPrgPrm.WRegParam(5)) / 2)
            SetNumUpDwnValue(NumericUpDown2, CDec(CnfgPrgPrm.WRegParam(6)) / 10)
        Catch ex As Exception
            ' The full exception text is shown only when Flgs.InfoDisp is set; otherwise the
            ' failure is silent and the page is left partly filled.
            If (Flgs.InfoDisp) Then MessageBox.Show("SetPageModuleConfig() ---> : " & vbCrLf & ex.ToString, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
End Namespace
