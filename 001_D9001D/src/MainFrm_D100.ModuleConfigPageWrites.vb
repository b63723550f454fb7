' Loads the module configuration page from two parameter tables held by the form. Plain numeric
' registers go to up-down controls. Packed registers are split into combo box indexes and time
' pickers. Bit-field registers are spread over check boxes, radio buttons and two-state combo
' boxes. General settings come from CnfgPrgPrm, and the exercise slots and weekly schedule come
' from CnfgExtrPrm, so both tables must already hold the device values before this runs.
Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits Form

#Region "Setpage Function..."
    ''' <summary>
    ''' Fills the page top to bottom in one pass, with no return value. Several registers are read
    ''' more than once: BitParam(0) and BitParam(2) are loaded in two separate places. Each visit
    ''' only touches bits not set elsewhere, so the order of the groups does not change the result.
    ''' </summary>
    Private Sub SetPageModuleConfig()
        ' Any exception stops the fill at the control that raised it. Controls further down keep
        ' whatever they showed before, and the empty Catch reports nothing.
        Try
            ' LocalBitFld is reused as the working copy of whichever bit-field register is being
            ' spread over controls at that point.
            Dim LocalBitFld As UShort
            Dim TmpIx As Integer
            Dim TmpInt As Integer
            Dim TmpUsh As UShort
            Dim LclLmThVal As UShort

            ' Registers 0, 1, 6 and 16 are passed to their up-down controls unchanged, with no
            ' scaling.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LcdCntrst, CnfgPrgPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ScrnScrlTmr, CnfgPrgPrm.SRegParam(1))

            'Engine
            SetNumUpDwnValue(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses, CnfgPrgPrm.SRegParam(6))

            SetNumUpDwnValue(NumUpDwn_Cnfg_RtcCoef, CnfgPrgPrm.SRegParam(16))

            'Display
            SetCmbBxIndex(CmbBx_Cnfg_GDefDsply, CnfgPrgPrm.SRegParam(3))
            ' Combo box indexes are the raw register values, so the item order in each combo box
            ' must match the register encoding.
            SetCmbBxIndex(CmbBx_Cnfg_Lng, CnfgPrgPrm.SRegParam(2))
            ' Picks the highest functionality index allowed for the device type: 5 for type 1 and
            ' 3 for every other type.
            LclLmThVal = 0
            Select Case DeviceType
                Case 1
                    LclLmThVal = 5
                Case 2
                    LclLmThVal = 3
                Case Else 'Enhance
                    LclLmThVal = 3
            End Select
            ' Clamps register 44 to that limit. For example, a register value of 7 on device type
            ' 2 selects index 3, while a value of 2 selects index 2.
            If CnfgPrgPrm.SRegParam(44) > LclLmThVal Then
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, LclLmThVal)
            Else
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, CnfgPrgPrm.SRegParam(44))
            End If

            ' The flash relay on and off registers are shown times 5. The product is taken as an
            ' Integer and masked to 16 bits, so a stored 20 shows as 100. An oversized 13200
            ' becomes 66000 And &HFFFF = 464.
            TmpInt = CnfgPrgPrm.SRegParam(15) * 5
            TmpUsh = CUShort(&HFFFF And TmpInt)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOn, TmpUsh)
            TmpInt = CnfgPrgPrm.SRegParam(43) * 5
            TmpUsh = CUShort(&HFFFF And TmpInt)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOff, TmpUsh)

            'Generator
            SetNumUpDwnValue(NumUpDwn_Cnfg_AlrmRly, CnfgPrgPrm.SRegParam(5))

            SetNumUpDwnValue(NumUpDwn_Cnfg_FltHldOf, CnfgPrgPrm.SRegParam(4))

            ' BitParam(1) bits 3 to 15 drive this group, and each check box mirrors one bit as
            ' tested by ChckBitOnValue.
            LocalBitFld = CnfgPrgPrm.BitParam(1)
            ChckBx_Cnfg_StsPrmptEn.Checked = ChckBitOnValue(LocalBitFld, 14)
            ChckBx_Cnfg_RemConEn.Checked = ChckBitOnValue(LocalBitFld, 12)
            ChckBx_Cnfg_EngCntOnly.Checked = ChckBitOnValue(LocalBitFld, 13)
            ChckBx_Cnfg_EvntPrdc.Checked = ChckBitOnValue(LocalBitFld, 5)
            ChckBx_Cnfg_EvntMdChng.Checked = ChckBitOnValue(LocalBitFld, 6)
            ChckBx_Cnfg_EvntMnFail.Checked = ChckBitOnValue(LocalBitFld, 7)
            ChckBx_Cnfg_EvntMnRstr.Checked = ChckBitOnValue(LocalBitFld, 8)
            ChckBx_Cnfg_EvntShtDwn.Checked = ChckBitOnValue(LocalBitFld, 9)
            ChckBx_Cnfg_EvntLdDmp.Checked = ChckBitOnValue(LocalBitFld, 10)
            ChckBx_Cnfg_EvntWrn.Checked = ChckBitOnValue(LocalBitFld, 11)
            ChckBx_Cnfg_EvntPgmEnt.Checked = ChckBitOnValue(LocalBitFld, 15)
            ' Bit 3 selects exactly one of the two CT location radio buttons, so one of them is
            ' always checked after loading.
            If ChckBitOnValue(LocalBitFld, 3) Then
                RdBtn_Cnfg_CTLctn_Load.Checked = True
            Else
                RdBtn_Cnfg_CTLctn_Gens.Checked = True
            End If
            ' Bit 4 becomes the exercise period combo index directly: set gives 1, clear gives 0.
            If ChckBitOnValue(LocalBitFld, 4) Then
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1
            Else
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            End If

            ' BitParam(0) is read here for bits 0, 2, 4, 9, 12 and 13. Bits 3 and 15 of the same
            ' register are read later in the exercise section.
            LocalBitFld = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_IntAlrmRly.Checked = ChckBitOnValue(LocalBitFld, 0)

            ChckBx_Cnfg_WrnBfrStrt.Checked = ChckBitOnValue(LocalBitFld, 12)

            ChckBx_Cnfg_LtchAllWrn.Checked = ChckBitOnValue(LocalBitFld, 13)

            ChckBx_Cnfg_EmrBckUp.Checked = ChckBitOnValue(LocalBitFld, 2)

            ChckBx_Cnfg_DlydSimMain.Checked = ChckBitOnValue(LocalBitFld, 4)

            ChckBx_Cnfg_OilPrsSwPr.Checked = ChckBitOnValue(LocalBitFld, 9)

            ' Only bits 13 and 14 of BitParam(2) are read here. Bits 1 to 3 and 7 to 12 are
            ' handled further down.
            LocalBitFld = CnfgPrgPrm.BitParam(2)

            ChckBx_Cnfg_CheckUnitNotTested.Checked = ChckBitOnValue(LocalBitFld, 13)
            ChckBx_Cnfg_DisStopLoadDump.Checked = ChckBitOnValue(LocalBitFld, 14)

            ' BitParam(3) supplies check boxes for bits 0 to 4, 6, 7, 9, 10, 13 and 14. Bits 5 and
            ' 8 each choose a two-item combo index.
            LocalBitFld = CnfgPrgPrm.BitParam(3)
            ChckBx_Cnfg_SmsCommandsEnb.Checked = ChckBitOnValue(LocalBitFld, 0)
            ChckBx_Cnfg_OpenWithLastMode.Checked = ChckBitOnValue(LocalBitFld, 1)
            ChckBx_Cnfg_CheckAutoNotReady.Checked = ChckBitOnValue(LocalBitFld, 3)

            ChckBx_Cnfg_EMailOnMainsChange.Checked = ChckBitOnValue(LocalBitFld, 2)
            ChckBx_FuelCounterPulsesFromMPU.Checked = ChckBitOnValue(LocalBitFld, 4)

            If ChckBitOnValue(LocalBitFld, 5) Then
                CmbBx_FuelVolumeUnit.SelectedIndex = 1
            Else
                CmbBx_FuelVolumeUnit.SelectedIndex = 0
            End If
            ChckBx_Cnfg_SmsOnEngineRunStop.Checked = ChckBitOnValue(LocalBitFld, 6)

            ChckBx_Cnfg_EMailOnEngineRunStop.Checked = ChckBitOnValue(LocalBitFld, 7)

            If ChckBitOnValue(LocalBitFld, 8) Then
                CmbBx_FuelCntType.SelectedIndex = 1
            Else
                CmbBx_FuelCntType.SelectedIndex = 0
            End If

            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = ChckBitOnValue(LocalBitFld, 9)
            ChckBx_Cnfg_CTSec.Checked = ChckBitOnValue(LocalBitFld, 10)
            ChckBx_Cnfg_StpStsScr.Checked = ChckBitOnValue(LocalBitFld, 13)
            ChckBx_Cnfg_GSMLocActive.Checked = ChckBitOnValue(LocalBitFld, 14)

            '/***********************************************************************
            '** Limit Thresholds Value...
            '/***********************************************************************
            GensVoltLimLblSet(255)
            GensFrqLimLblSet(255)
            MainsVoltLimLblSet(255)
            MainsFrqLimLblSet(255)
            EngRpmLimLblSet(255)

            '/***********************************************************************
            '** Exercise System Setting...
            '/***********************************************************************
            LocalBitFld = CnfgPrgPrm.BitParam(0)
            ' Bits 3 and 15 of BitParam(0) are reloaded into the exercise check boxes.
            ChckBx_Cnfg_MdExrOnLd.Checked = ChckBitOnValue(LocalBitFld, 3)
            ChckBx_Cnfg_MdExrEnb.Checked = ChckBitOnValue(LocalBitFld, 15)
            ' Runs after the enable box is set, so the group boxes follow the value just loaded
            ' rather than the previous state of the page.
            ExrcsPageGrpBxEnable(ChckBx_Cnfg_MdExrEnb.Checked)
            ' Each of the seven exercise slots uses three consecutive registers starting at 30, so
            ' slot n begins at 30 + 3*(n-1). The first register packs week in the low byte and day
            ' in the high byte. For example, 0x0302 gives week index 2 and day index 3. The next
            ' two registers go through CnvrtDtTmIntToStr into the start and duration pickers.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk1, CUShort(CnfgExtrPrm.SRegParam(30) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay1, CnfgExtrPrm.SRegParam(30) >> 8)
            DtTmPckr_ExrStrTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(31))
            DtTmPckr_ExrDrtTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(32))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk2, CUShort(CnfgExtrPrm.SRegParam(33) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay2, CnfgExtrPrm.SRegParam(33) >> 8)
            DtTmPckr_ExrStrTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(34))
            DtTmPckr_ExrDrtTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(35))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk3, CUShort(CnfgExtrPrm.SRegParam(36) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay3, CnfgExtrPrm.SRegParam(36) >> 8)
            DtTmPckr_ExrStrTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(37))
            DtTmPckr_ExrDrtTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(38))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk4, CUShort(CnfgExtrPrm.SRegParam(39) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay4, CnfgExtrPrm.SRegParam(39) >> 8)
            DtTmPckr_ExrStrTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(40))
            DtTmPckr_ExrDrtTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(41))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk5, CUShort(CnfgExtrPrm.SRegParam(42) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay5, CnfgExtrPrm.SRegParam(42) >> 8)
            DtTmPckr_ExrStrTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(43))
            DtTmPckr_ExrDrtTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(44))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk6, CUShort(CnfgExtrPrm.SRegParam(45) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay6, CnfgExtrPrm.SRegParam(45) >> 8)
            DtTmPckr_ExrStrTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(46))
            DtTmPckr_ExrDrtTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(47))

            ' Slot 7 is the last one, using registers 48 to 50.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk7, CUShort(CnfgExtrPrm.SRegParam(48) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay7, CnfgExtrPrm.SRegParam(48) >> 8)
            DtTmPckr_ExrStrTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(49))
            DtTmPckr_ExrDrtTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(50))

            'weekly
            LocalBitFld = CnfgExtrPrm.SRegParam(16)
            For TmpIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(TmpIx, ChckBitOnValue(LocalBitFld, TmpIx))
            Next

            ' Only the low 8 bits of the second register are used, checking items 16 to 23. For
            ' example, a value of 5 checks items 16 and 18. Each list therefore needs at least 24
            ' items, or SetItemChecked throws and the rest of the fill is abandoned.
            LocalBitFld = CnfgExtrPrm.SRegParam(17)

            For TmpIx = 0 To 7
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(TmpIx + 16, ChckBitOnValue(LocalBitFld, TmpIx))
            Next

            LocalBitFld = CnfgExtrPrm.SRegParam(18)

            For TmpIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(TmpIx, ChckBitOnValue(LocalBitFld, TmpIx))
            Next

            LocalBitFld = CnfgExtrPrm.SRegParam(19)

            For TmpIx = 0 To 7
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(TmpIx + 16, ChckBitOnValue(LocalBitFld, TmpIx))
            Next


            LocalBitFld = CnfgExtrPrm.SRegParam(20)

            For TmpIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(TmpIx, ChckBitOnValue(LocalBitFld, TmpIx))
            Next

            LocalBitFld = CnfgExtrPrm.SRegParam(21)

            For TmpIx = 0 To 7
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(TmpIx + 16, ChckBitOnValue(LocalBitFld, TmpIx))
            Next

            LocalBitFld = CnfgExtrPrm.SRegParam(22)

            For TmpIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(TmpIx, ChckBitOnValue(LocalBitFld, TmpIx))
            Next

            LocalBitFld = CnfgExtrPrm.SRegParam(23)

            For TmpIx = 0 To 7
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(TmpIx + 16, ChckBitOnValue(LocalBitFld, TmpIx))
            Next

            LocalBitFld = CnfgExtrPrm.SRegParam(24)

            For TmpIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(TmpIx, ChckBitOnValue(LocalBitFld, TmpIx))
            Next

            LocalBitFld = CnfgExtrPrm.SRegParam(25)

            For TmpIx = 0 To 7
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(TmpIx + 16, ChckBitOnValue(LocalBitFld, TmpIx))
            Next

            LocalBitFld = CnfgExtrPrm.SRegParam(26)

            For TmpIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(TmpIx, ChckBitOnValue(LocalBitFld, TmpIx))
            Next

            LocalBitFld = CnfgExtrPrm.SRegParam(27)

            For TmpIx = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(TmpIx + 16, ChckBitOnValue(LocalBitFld, TmpIx))
            Next

            LocalBitFld = CnfgExtrPrm.SRegParam(28)

            For TmpIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(TmpIx, ChckBitOnValue(LocalBitFld, TmpIx))
            Next

            LocalBitFld = CnfgExtrPrm.SRegParam(29)

            For TmpIx = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(TmpIx + 16, ChckBitOnValue(LocalBitFld, TmpIx))
            Next

            ' Back to BitParam(2) for the bits skipped earlier: 1 to 3 and 7 to 12.
            LocalBitFld = CnfgPrgPrm.BitParam(2)
            ChckBx_Cnfg_RvrsCTDir.Checked = ChckBitOnValue(LocalBitFld, 1)

            ChckBx_Cnfg_SmsOnIPChng.Checked = ChckBitOnValue(LocalBitFld, 2)

            ChckBx_Cnfg_EMailOnIPChng.Checked = ChckBitOnValue(LocalBitFld, 3)
            ChckBx_Cnfg_GprsGtWyEnb.Checked = ChckBitOnValue(LocalBitFld, 7)
            ChckBx_Cnfg_EvntEngStr.Checked = ChckBitOnValue(LocalBitFld, 8)
            ChckBx_Cnfg_EvntEngStp.Checked = ChckBitOnValue(LocalBitFld, 9)
            ChckBx_Cnfg_EvntGnsOnLd.Checked = ChckBitOnValue(LocalBitFld, 10)
            ChckBx_Cnfg_EvntGnsOffLd.Checked = ChckBitOnValue(LocalBitFld, 11)
            ChckBx_Cnfg_RmtLckEn.Checked = ChckBitOnValue(LocalBitFld, 12)

            '/***********************************************************************
            '** SRec 56...
            '/***********************************************************************
            SetNumUpDwnValue(NumUpDwn_Cnfg_DtLogPeriod, CnfgPrgPrm.SRegParam(56))
            SetNumUpDwnValue(NumUpDwn_Cnfg_BckLghOffTmr, CnfgPrgPrm.SRegParam(57))
            SetNumUpDwnValue(NumUpDwn_Cnfg_PriorToTransfer_Tmr, CnfgPrgPrm.SRegParam(58))
            ' The local time zone is stored offset by 12, so a register value of 14 shows as +2
            ' and 0 shows as -12.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LclTmZn, CnfgPrgPrm.SRegParam(59) - 12)
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
End Namespace
