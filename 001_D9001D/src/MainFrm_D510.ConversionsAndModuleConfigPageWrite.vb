' Fills the module configuration page of the form from two parameter blocks held by the form,
' CnfgPrgPrm and CnfgExtrPrm. SetPageModuleConfig reads their word registers, bit-flag words and
' address strings, and writes each value into a numeric box, combo box, check box, radio button,
' date-time picker or checked list. Two helpers decode packed data on the way: ChckBitOnValue
' tests one bit of a flag word, and CnvrtDtTmIntToStr turns a packed hour/minute word into a
' date-time string for the pickers. The page only mirrors what the parameter blocks hold, so they
' need to be filled before SetPageModuleConfig runs.
Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits Form

    ''' <summary>
    ''' Decodes a packed time word: the low byte is the hour and the high byte is the minute. For
    ''' example, &amp;H1E08 gives hour 8 and minute 30, so the result is "01.01.2001 08:30". The
    ''' date part is fixed, so only the time differs between results.
    ''' </summary>
    Private Function CnvrtDtTmIntToStr(ByVal DtTMVal As UInt16) As String
        Try
            Dim TmpStr As String = ""
            ' An hour above 23 or a minute above 59 falls back to midnight instead of building a
            ' string that would not convert to a valid time. For example, &H3C00 has minute 60 and
            ' returns "01.01.2001 00:00".
            If (DtTMVal And &HFF) > 23 Or (DtTMVal >> 8) > 59 Then Return "01.01.2001 00:00"
            TmpStr = String.Format("01.01.2001 {0:00}:{1:00}", (DtTMVal And &HFF), (DtTMVal >> 8))
            Return TmpStr
        Catch ex As Exception
            ' Any exception also yields the midnight default, so callers always receive a usable
            ' string.
            Return "01.01.2001 00:00"
        End Try
    End Function

    ''' <summary>
    ''' Returns True when Val ANDed with BSET(BitIx) is nonzero. An exception returns False, so
    ''' callers can assign the result straight to a Checked property.
    ''' </summary>
    Private Function ChckBitOnValue(ByVal Val As UInt16, ByVal BitIx As Integer) As Boolean
        Try
            If (Val And BSET(BitIx)) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The whole body shares one Try with an empty Catch, so the first exception silently stops
    ''' filling every control that comes after it. Controls already set keep their new values.
    ''' </summary>
    Private Sub SetPageModuleConfig()
        Try
            Dim TmpReg, MxGen As UInt16
            Dim TmpTime As Integer

            SetNumUpDwnValue(NumUpDwn_Cnfg_LcdCntrst, CnfgPrgPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ScrnScrlTmr, CnfgPrgPrm.SRegParam(1))
            SetNumUpDwnValue(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses, CnfgPrgPrm.SRegParam(6))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RtcCoef, CnfgPrgPrm.SRegParam(16))

            SetCmbBxIndex(CmbBx_Cnfg_GDefDsply, CnfgPrgPrm.SRegParam(3))
            SetCmbBxIndex(CmbBx_Cnfg_Lng, CnfgPrgPrm.SRegParam(2))

            ' The highest allowed index for the unit-functionality combo depends on DeviceType: 5
            ' for type 1 and 3 for every other type.
            MxGen = 0
            If (DeviceType = 1) Then
                MxGen = 5 ' 1.0 Lib = 0, 1.0 - m3 = 1, 1.0 MGal = 2, 0.01 MGal = 3, MPH = 4; 1.15 New Lib = 5
            ElseIf DeviceType = 2 Then
                MxGen = 3 ' 1.0 Lib = 0, 1.0 - m3 = 1
            Else
                MxGen = 3 ' NOT ALLOWED VAL !!!
            End If

            ' Register 44 is clamped to that maximum. For example, with DeviceType 2 a stored 7
            ' selects index 3, while a stored 2 selects index 2.
            If (CnfgPrgPrm.SRegParam(44) > MxGen) Then SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, MxGen) Else SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, CnfgPrgPrm.SRegParam(44))

            ' Registers 15 and 43 are scaled by 5 before display; for example, a stored 20 shows
            ' as 100.
            TmpTime = CnfgPrgPrm.SRegParam(15) * 5
            ' Keeping only the low 16 bits lets the Integer product fit into the UInt16 TmpReg.
            TmpReg = (TmpTime And 65535)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOn, TmpReg)

            TmpTime = CnfgPrgPrm.SRegParam(43) * 5
            TmpReg = (TmpTime And 65535)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOff, TmpReg)

            SetNumUpDwnValue(NumUpDwn_Cnfg_AlrmRly, CnfgPrgPrm.SRegParam(5))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FltHldOf, CnfgPrgPrm.SRegParam(4))

            ' Flag word 1 drives the status, remote and event check boxes below, and bits 3 and 4
            ' select a radio button and a combo index.
            TmpReg = CnfgPrgPrm.BitParam(1)

            ChckBx_Cnfg_StsPrmptEn.Checked = ChckBitOnValue(TmpReg, 14)
            ChckBx_Cnfg_RemConEn.Checked = ChckBitOnValue(TmpReg, 12)
            ChckBx_Cnfg_EngCntOnly.Checked = ChckBitOnValue(TmpReg, 13)

            ChckBx_Cnfg_EvntPrdc.Checked = ChckBitOnValue(TmpReg, 5)
            ChckBx_Cnfg_EvntMdChng.Checked = ChckBitOnValue(TmpReg, 6)
            ChckBx_Cnfg_EvntMnFail.Checked = ChckBitOnValue(TmpReg, 7)
            ChckBx_Cnfg_EvntMnRstr.Checked = ChckBitOnValue(TmpReg, 8)
            ChckBx_Cnfg_EvntShtDwn.Checked = ChckBitOnValue(TmpReg, 9)
            ChckBx_Cnfg_EvntLdDmp.Checked = ChckBitOnValue(TmpReg, 10)
            ChckBx_Cnfg_EvntWrn.Checked = ChckBitOnValue(TmpReg, 11)
            ChckBx_Cnfg_EvntPgmEnt.Checked = ChckBitOnValue(TmpReg, 15)

            ' Bit 3 picks one of the two radio buttons, so exactly one of the pair is set by this
            ' line.
            If (ChckBitOnValue(TmpReg, 3)) Then RdBtn_Cnfg_CTLctn_Load.Checked = True Else RdBtn_Cnfg_CTLctn_Gens.Checked = True
            If (ChckBitOnValue(TmpReg, 4)) Then CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1 Else CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0

            ' Flag word 0 is read here and again before the exerciser check boxes, because words 2
            ' and 3 overwrite TmpReg in between.
            TmpReg = CnfgPrgPrm.BitParam(0)

            ChckBx_Cnfg_IntAlrmRly.Checked = ChckBitOnValue(TmpReg, 0)
            ChckBx_Cnfg_WrnBfrStrt.Checked = ChckBitOnValue(TmpReg, 12)
            ChckBx_Cnfg_LtchAllWrn.Checked = ChckBitOnValue(TmpReg, 13)

            ChckBx_Cnfg_EmrBckUp.Checked = ChckBitOnValue(TmpReg, 2)

            ChckBx_Cnfg_DlydSimMain.Checked = ChckBitOnValue(TmpReg, 4)

            ChckBx_Cnfg_OilPrsSwPr.Checked = ChckBitOnValue(TmpReg, 9)

            TmpReg = CnfgPrgPrm.BitParam(2)

            ChckBx_Cnfg_CheckUnitNotTested.Checked = ChckBitOnValue(TmpReg, 13)

            ChckBx_Cnfg_DisStopLoadDump.Checked = ChckBitOnValue(TmpReg, 14)

            TmpReg = CnfgPrgPrm.BitParam(3)

            ChckBx_Cnfg_SmsCommandsEnb.Checked = ChckBitOnValue(TmpReg, 0)

            ChckBx_Cnfg_OpenWithLastMode.Checked = ChckBitOnValue(TmpReg, 1)

            ChckBx_Cnfg_CheckAutoNotReady.Checked = ChckBitOnValue(TmpReg, 3)

            ChckBx_Cnfg_EMailOnMainsChange.Checked = ChckBitOnValue(TmpReg, 2)

            ChckBx_FuelCounterPulsesFromMPU.Checked = ChckBitOnValue(TmpReg, 4)
            ' Bit 5 chooses fuel volume unit index 1 when set and index 0 when clear; bit 8 does
            ' the same for the fuel counter type below.
            If ChckBitOnValue(TmpReg, 5) Then CmbBx_FuelVolumeUnit.SelectedIndex = 1 Else CmbBx_FuelVolumeUnit.SelectedIndex = 0

            ChckBx_Cnfg_SmsOnEngineRunStop.Checked = ChckBitOnValue(TmpReg, 6)
            ChckBx_Cnfg_EMailOnEngineRunStop.Checked = ChckBitOnValue(TmpReg, 7)

            If ChckBitOnValue(TmpReg, 8) Then CmbBx_FuelCntType.SelectedIndex = 1 Else CmbBx_FuelCntType.SelectedIndex = 0

            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = ChckBitOnValue(TmpReg, 9)

            ChckBx_Cnfg_CTSec.Checked = ChckBitOnValue(TmpReg, 10)

            ChckBx_Cnfg_StpStsScr.Checked = ChckBitOnValue(TmpReg, 13)

            ChckBx_Cnfg_GSMLocActive.Checked = ChckBitOnValue(TmpReg, 14)

            GensVoltLimLblSet(255)
            GensFrqLimLblSet(255)
            MainsVoltLimLblSet(255)
            MainsFrqLimLblSet(255)
            EngRpmLimLblSet(255)

            ' Reloaded because TmpReg now holds flag word 3.
            TmpReg = CnfgPrgPrm.BitParam(0)

            ChckBx_Cnfg_MdExrOnLd.Checked = ChckBitOnValue(TmpReg, 3)
            ChckBx_Cnfg_MdExrEnb.Checked = ChckBitOnValue(TmpReg, 15)

            ' Runs after MdExrEnb.Checked is set, so the group boxes follow the loaded bit 15
            ' rather than the previous check state.
            ExrcsPageGrpBxEnable(ChckBx_Cnfg_MdExrEnb.Checked)

            ' Seven exerciser slots each use three consecutive registers starting at 30. The first
            ' register packs the week index in its low byte and the day index in its high byte,
            ' the second is the start time and the third is the duration, both in
            ' CnvrtDtTmIntToStr's hour/minute format. Slot 7 therefore uses registers 48, 49 and
            ' 50.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk1, ((CnfgExtrPrm.SRegParam(30)) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay1, ((CnfgExtrPrm.SRegParam(30)) >> 8))
            ' The returned string is converted to a DateTime when assigned to Value.
            DtTmPckr_ExrStrTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(31))
            DtTmPckr_ExrDrtTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(32))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk2, ((CnfgExtrPrm.SRegParam(33)) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay2, ((CnfgExtrPrm.SRegParam(33)) >> 8))
            DtTmPckr_ExrStrTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(34))
            DtTmPckr_ExrDrtTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(35))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk3, ((CnfgExtrPrm.SRegParam(36)) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay3, ((CnfgExtrPrm.SRegParam(36)) >> 8))
            DtTmPckr_ExrStrTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(37))
            DtTmPckr_ExrDrtTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(38))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk4, ((CnfgExtrPrm.SRegParam(39)) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay4, ((CnfgExtrPrm.SRegParam(39)) >> 8))
            DtTmPckr_ExrStrTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(40))
            DtTmPckr_ExrDrtTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(41))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk5, ((CnfgExtrPrm.SRegParam(42)) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay5, ((CnfgExtrPrm.SRegParam(42)) >> 8))
            DtTmPckr_ExrStrTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(43))
            DtTmPckr_ExrDrtTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(44))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk6, ((CnfgExtrPrm.SRegParam(45)) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay6, ((CnfgExtrPrm.SRegParam(45)) >> 8))
            DtTmPckr_ExrStrTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(46))
            DtTmPckr_ExrDrtTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(47))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk7, ((CnfgExtrPrm.SRegParam(48)) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay7, ((CnfgExtrPrm.SRegParam(48)) >> 8))
            DtTmPckr_ExrStrTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(49))
            DtTmPckr_ExrDrtTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(50))

            ' Each weekday uses two registers, Monday 16/17 through Sunday 28/29. Bits 0 to 15 of
            ' the first register check list items 0 to 15, and bits 0 to 7 of the second check
            ' items 16 to 23, so each list needs at least 24 items.
            TmpReg = CnfgExtrPrm.SRegParam(16)
            For TmpIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(TmpIx, ChckBitOnValue(TmpReg, TmpIx))
            Next
            TmpReg = CnfgExtrPrm.SRegParam(17)
            For TmpIx = 0 To 7
                ' For example, a second register of &H0005 checks items 16 and 18 and clears items
                ' 17 and 19 to 23.
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(TmpIx + 16, ChckBitOnValue(TmpReg, TmpIx))
            Next

            TmpReg = CnfgExtrPrm.SRegParam(18)
            For TmpIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(TmpIx, ChckBitOnValue(TmpReg, TmpIx))
            Next
            TmpReg = CnfgExtrPrm.SRegParam(19)
            For TmpIx = 0 To 7
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(TmpIx + 16, ChckBitOnValue(TmpReg, TmpIx))
            Next

            TmpReg = CnfgExtrPrm.SRegParam(20)
            For TmpIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(TmpIx, ChckBitOnValue(TmpReg, TmpIx))
            Next
            TmpReg = CnfgExtrPrm.SRegParam(21)
            For TmpIx = 0 To 7
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(TmpIx + 16, ChckBitOnValue(TmpReg, TmpIx))
            Next

            TmpReg = CnfgExtrPrm.SRegParam(22)
            For TmpIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(TmpIx, ChckBitOnValue(TmpReg, TmpIx))
            Next
            TmpReg = CnfgExtrPrm.SRegParam(23)
            For TmpIx = 0 To 7
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(TmpIx + 16, ChckBitOnValue(TmpReg, TmpIx))
            Next

            TmpReg = CnfgExtrPrm.SRegParam(24)
            For TmpIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(TmpIx, ChckBitOnValue(TmpReg, TmpIx))
            Next
            TmpReg = CnfgExtrPrm.SRegParam(25)
            For TmpIx = 0 To 7
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(TmpIx + 16, ChckBitOnValue(TmpReg, TmpIx))
            Next

            TmpReg = CnfgExtrPrm.SRegParam(26)
            For TmpIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(TmpIx, ChckBitOnValue(TmpReg, TmpIx))
            Next
            TmpReg = CnfgExtrPrm.SRegParam(27)
            For TmpIx = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(TmpIx + 16, ChckBitOnValue(TmpReg, TmpIx))
            Next

            TmpReg = CnfgExtrPrm.SRegParam(28)
            For TmpIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(TmpIx, ChckBitOnValue(TmpReg, TmpIx))
            Next
            TmpReg = CnfgExtrPrm.SRegParam(29)
            For TmpIx = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(TmpIx + 16, ChckBitOnValue(TmpReg, TmpIx))
            Next

            ' ****************************************************************************
            ' IP Reports and Remote Control Config Page

            TmpReg = CnfgPrgPrm.BitParam(2)

            ' TmpReg was last set from SRegParam(29) by the Sunday loop, so flag word 2 is
            ' reloaded on the line above before bits 1 to 12 are read.
            ChckBx_Cnfg_RvrsCTDir.Checked = ChckBitOnValue(TmpReg, 1)

            ChckBx_Cnfg_SmsOnIPChng.Checked = ChckBitOnValue(TmpReg, 2)
            ChckBx_Cnfg_EMailOnIPChng.Checked = ChckBitOnValue(TmpReg, 3)

            ChckBx_Cnfg_WebCntrl.Checked = ChckBitOnValue(TmpReg, 4)
            ChckBx_Cnfg_WebPrgrm.Checked = ChckBitOnValue(TmpReg, 5)

            ChckBx_Cnfg_EthrntGtwyEnb.Checked = ChckBitOnValue(TmpReg, 6)

            ChckBx_Cnfg_GprsGtWyEnb.Checked = ChckBitOnValue(TmpReg, 7)

            ChckBx_Cnfg_EvntEngStr.Checked = ChckBitOnValue(TmpReg, 8)
            ChckBx_Cnfg_EvntEngStp.Checked = ChckBitOnValue(TmpReg, 9)

            ChckBx_Cnfg_EvntGnsOnLd.Checked = ChckBitOnValue(TmpReg, 10)
            ChckBx_Cnfg_EvntGnsOffLd.Checked = ChckBitOnValue(TmpReg, 11)

            ChckBx_Cnfg_RmtLckEn.Checked = ChckBitOnValue(TmpReg, 12)

            SetNumUpDwnValue(NumUpDwn_Cnfg_DtLogPeriod, CnfgPrgPrm.SRegParam(56))
            SetNumUpDwnValue(NumUpDwn_Cnfg_BckLghOffTmr, CnfgPrgPrm.SRegParam(57))


            SetNumUpDwnValue(NumUpDwn_Cnfg_PriorToTransfer_Tmr, CnfgPrgPrm.SRegParam(58))

            ' Register 59 stores the time zone offset by 12: a stored 12 shows 0, 15 shows +3 and
            ' 0 shows -12.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LclTmZn, CnfgPrgPrm.SRegParam(59) - 12)
            TmpReg = CnfgPrgPrm.BitParam(4)

            ' The bit position comes from the ModbusMasterActiveIx field instead of a literal
            ' index.
            ChckBx_Cnfg_MdbMstrAct.Checked = ChckBitOnValue(TmpReg, ModbusMasterActiveIx)

            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTP_RfrshRt, CnfgPrgPrm.WRegParam(3))

            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort1, CnfgPrgPrm.WRegParam(1))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort2, CnfgPrgPrm.WRegParam(2))

            ' The two SNTP address strings are converted from their stored character form by
            ' ChrToStr.
            MskdTxtBx_Cnfg_SNTPAdr1.Text = ChrToStr(CnfgPrgPrm.SNTPAddr1)
            MskdTxtBx_Cnfg_SNTPAdr2.Text = ChrToStr(CnfgPrgPrm.SNTPAddr2)

            ' Converting to Decimal first keeps the fraction; a stored 125 shows as 12.5, and for
            ' the next box a stored 7 divided by 2 shows as 3.5.
            SetNumUpDwnValue(NumericUpDown4, CDec(CnfgPrgPrm.WRegParam(4)) / 10)

            SetNumUpDwnValue(NumericUpDown5, CDec(CnfgPrgPrm.WRegParam(5)) / 2)

            SetNumUpDwnValue(NumericUpDown2, CDec(CnfgPrgPrm.WRegParam(6)) / 10)

        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
