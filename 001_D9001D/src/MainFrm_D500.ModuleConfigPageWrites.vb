' Copies a device configuration already held in CnfgPrgPrm and CnfgExtrPrm into the controls of
' the module configuration page; nothing is written back to the parameters. SetPageModuleConfig
' reads scalar registers (SRegParam, WRegParam), unpacks single flags from the 16-bit BitParam
' words, and expands packed schedule words from CnfgExtrPrm into combo boxes, date-time pickers
' and checked list boxes. The whole fill is one Try block. An exception stops it at the failing
' control, so every control after that point keeps whatever value it showed before.
Namespace D9001D
Partial Class MainFrm_D500
    Inherits System.Windows.Forms.Form

#Region "Page Settings"
#Region "Configurations" 'page 5
    ''' <summary>
    ''' Assumes CnfgPrgPrm, CnfgExtrPrm and DeviceType are already filled for the connected unit,
    ''' and that every combo box and checked list box already has its items. Otherwise an index
    ''' assignment throws and ends the fill early.
    ''' </summary>
    Private Sub SetPageModuleConfig()
        Try
            '#Region "LCD Parameters"
            SetNumUpDwnValue(NumUpDwn_Cnfg_LcdCntrst, CnfgPrgPrm.SRegParam(0)) '0x800000
            SetNumUpDwnValue(NumUpDwn_Cnfg_ScrnScrlTmr, CnfgPrgPrm.SRegParam(1)) '0x800001
            '#End Region

            '#Region "Engine Parameters"
            SetNumUpDwnValue(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses, CnfgPrgPrm.SRegParam(6)) '0x800006
            '#End Region

            '#Region "RTC Parameters"
            SetNumUpDwnValue(NumUpDwn_Cnfg_RtcCoef, CnfgPrgPrm.SRegParam(16)) '0x800010
            '#End Region

            SetCmbBxIndex(CmbBx_Cnfg_GDefDsply, CnfgPrgPrm.SRegParam(3)) '0x800003
            SetCmbBxIndex(CmbBx_Cnfg_Lng, CnfgPrgPrm.SRegParam(2)) '0x800002
            ' The unit-function index is capped by device type: type 1 allows indexes up to 5, and
            ' every other type allows up to 3.
            Dim MaxUnitVal As UInt16 = 0
            Select Case DeviceType
                Case 1 'P-TYPE
                    MaxUnitVal = 5
                Case 2 't-TYPE
                    MaxUnitVal = 3
                Case Else
                    MaxUnitVal = 3
            End Select
            ' Values above the cap are replaced by the cap itself rather than rejected. For
            ' example, DeviceType 2 with a stored 4 selects index 3, while a stored 2 is used
            ' unchanged.
            If CnfgPrgPrm.SRegParam(44) > MaxUnitVal Then
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, MaxUnitVal) '0x80002C
            Else
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, CnfgPrgPrm.SRegParam(44)) '0x80002C
            End If

            ' The stored relay-flash value is scaled by 5 for display, computed in 32 bits and
            ' then masked to its low 16 bits. A stored 20 shows 100, but a stored 13200 gives
            ' 66000 and, after the mask, 464.
            Dim buiOverFlow_32Bit As Int32 = CnfgPrgPrm.SRegParam(15) * 5
            Dim tempValue As UInt16 = &HFFFF And buiOverFlow_32Bit
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOn, tempValue) '0x80000F

            ' The relay-off value uses the same ×5 scaling and 16-bit mask as the relay-on value
            ' above.
            buiOverFlow_32Bit = CnfgPrgPrm.SRegParam(43) * 5
            tempValue = &HFFFF And buiOverFlow_32Bit
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOff, tempValue) '0x80002B

            SetNumUpDwnValue(NumUpDwn_Cnfg_AlrmRly, CnfgPrgPrm.SRegParam(5)) '0x800005
            SetNumUpDwnValue(NumUpDwn_Cnfg_FltHldOf, CnfgPrgPrm.SRegParam(4)) '0x800004

            'BitParam[1]------------------------------------
            Dim TmpUInt16 = CnfgPrgPrm.BitParam(1)
            ' The second argument to ChckBitOnValue is a bit number within the word, 0 to 15,
            ' written in hex. &HE is bit 14.
            ChckBx_Cnfg_StsPrmptEn.Checked = ChckBitOnValue(TmpUInt16, &HE) 'Bit 14 in BitParam[1] '0x800E
            ChckBx_Cnfg_RemConEn.Checked = ChckBitOnValue(TmpUInt16, &HC) 'Bit 12 in BitParam[1] '0x800C
            ChckBx_Cnfg_EngCntOnly.Checked = ChckBitOnValue(TmpUInt16, &HD) '0x800D

            ChckBx_Cnfg_EvntPrdc.Checked = ChckBitOnValue(TmpUInt16, &H5) 'Bit 5 in BitParam[1] '0x8005
            ChckBx_Cnfg_EvntMdChng.Checked = ChckBitOnValue(TmpUInt16, &H6) 'Bit 6 in BitParam[1] '0x8006
            ChckBx_Cnfg_EvntMnFail.Checked = ChckBitOnValue(TmpUInt16, &H7) 'Bit 7 in BitParam[1] '0x8007
            ChckBx_Cnfg_EvntMnRstr.Checked = ChckBitOnValue(TmpUInt16, &H8) 'Bit 8 in BitParam[1] '0x8008
            ChckBx_Cnfg_EvntShtDwn.Checked = ChckBitOnValue(TmpUInt16, &H9) 'Bit 9 in BitParam[1] '0x8009
            ChckBx_Cnfg_EvntLdDmp.Checked = ChckBitOnValue(TmpUInt16, &HA) 'Bit 10 in BitParam[1] '0x800A
            ChckBx_Cnfg_EvntWrn.Checked = ChckBitOnValue(TmpUInt16, &HB) 'Bit 11 in BitParam[1] '0x800B
            ChckBx_Cnfg_EvntPgmEnt.Checked = ChckBitOnValue(TmpUInt16, &HF) 'Bit 15 in BitParam[1] '0x800F

            ' Setting one radio button to True clears its partner when both are in the same
            ' container, so one bit selects between the two choices: set picks Load, clear picks
            ' Gens.
            If ChckBitOnValue(TmpUInt16, &H3) Then 'Bit 3 in BitParam[1] '0x8003
                 RdBtn_Cnfg_CTLctn_Load.Checked = True
            Else 
                 RdBtn_Cnfg_CTLctn_Gens.Checked = True
            End If

            If ChckBitOnValue(TmpUInt16, &H4) Then 'Bit 4 in BitParam[1] '0x8004
                 ' Bit 4 becomes a combo index directly: set gives 1, clear gives 0. The combo
                 ' must therefore have at least two items.
                 CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1
            Else 
                 CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            End If
            '-----------------------------------------------

            'BitParam[0]------------------------------------
            TmpUInt16 = CnfgPrgPrm.BitParam(0)
            ' BitParam(0) is a different word from BitParam(1), so the same bit numbers here refer
            ' to different settings than in the block above.
            ChckBx_Cnfg_IntAlrmRly.Checked = ChckBitOnValue(TmpUInt16, &H0) 'Bit 0 in BitParam[0] '0x8100
            ChckBx_Cnfg_WrnBfrStrt.Checked = ChckBitOnValue(TmpUInt16, &HC) 'Bit 12 in BitParam[0] '0x810C
            ChckBx_Cnfg_LtchAllWrn.Checked = ChckBitOnValue(TmpUInt16, &HD) 'Bit 13 in BitParam[0] '0x810D
            ChckBx_Cnfg_EmrBckUp.Checked = ChckBitOnValue(TmpUInt16, &H2) 'Bit 2 in BitParam[0] '0x8102
            ChckBx_Cnfg_DlydSimMain.Checked = ChckBitOnValue(TmpUInt16, &H4) 'Bit 4 in BitParam[0] '0x8104
            ChckBx_Cnfg_OilPrsSwPr.Checked = ChckBitOnValue(TmpUInt16, &H9) 'Bit 9 in BitParam[0] '0x8109
            '-----------------------------------------------

            'BitParam[2]------------------------------------
            TmpUInt16 = CnfgPrgPrm.BitParam(2)
            ChckBx_Cnfg_CheckUnitNotTested.Checked = ChckBitOnValue(TmpUInt16, &HD)  'Bit 13 in BitParam[2] 
            ChckBx_Cnfg_DisStopLoadDump.Checked = ChckBitOnValue(TmpUInt16, &HE)  'Bit 14 in BitParam[2] 
            '-----------------------------------------------

            'BitParam[3]------------------------------------
            TmpUInt16 = CnfgPrgPrm.BitParam(3)
            ' Each of the five checkboxes that follow reads one bit of BitParam(3). The bits are
            ' not read in order: bit 3 comes before bit 2.
            ChckBx_Cnfg_SmsCommandsEnb.Checked = ChckBitOnValue(TmpUInt16, &H0)  'Bit 0
            ChckBx_Cnfg_OpenWithLastMode.Checked = ChckBitOnValue(TmpUInt16, &H1)
            ChckBx_Cnfg_CheckAutoNotReady.Checked = ChckBitOnValue(TmpUInt16, &H3)
            ChckBx_Cnfg_EMailOnMainsChange.Checked = ChckBitOnValue(TmpUInt16, &H2)
            ChckBx_FuelCounterPulsesFromMPU.Checked = ChckBitOnValue(TmpUInt16, &H4)
            '----------------------------------
            ' CmbBx_FuelVolumeUnit (Combo box) UNIT = CmbBx_Cnfg_(element).SelectedIndex
            If ChckBitOnValue(TmpUInt16, &H5) Then ' Bit 5
                ' Bit 5 of BitParam(3) picks the fuel volume unit: set gives index 1, clear gives
                ' index 0.
                CmbBx_FuelVolumeUnit.SelectedIndex = 1 ' LITER
            Else
                CmbBx_FuelVolumeUnit.SelectedIndex = 0 ' GALLON
            End If

            '-----------------------------------------------
            ChckBx_Cnfg_SmsOnEngineRunStop.Checked = ChckBitOnValue(TmpUInt16, &H6)  'Bit 6 in BitParam[3] 
            ChckBx_Cnfg_EMailOnEngineRunStop.Checked = ChckBitOnValue(TmpUInt16, &H7)  'Bit 7 in BitParam[3] 
            '-----------------------------------------------

            'Fuel Counter Type = Bit8 in Bit_param[3]
            If ChckBitOnValue(TmpUInt16, &H8) Then ' Bit 8
                ' Bit 8 of BitParam(3) picks the fuel counter type the same way, with set giving
                ' index 1.
                CmbBx_FuelCntType.SelectedIndex = 1
            Else
                CmbBx_FuelCntType.SelectedIndex = 0
            End If

            ' Bits 11 and 12 of BitParam(3) are not read by this page.
            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = ChckBitOnValue(TmpUInt16, &H9)  'Bit 9 in BitParam[3] 
            ChckBx_Cnfg_CTSec.Checked = ChckBitOnValue(TmpUInt16, &HA)  'Bit 10 in BitParam[3] 
            ChckBx_Cnfg_StpStsScr.Checked = ChckBitOnValue(TmpUInt16, &HD)  'Bit 13 in BitParam[3] 
            ChckBx_Cnfg_GSMLocActive.Checked = ChckBitOnValue(TmpUInt16, &HE)  'Bit 14 in BitParam[3] 

            ' The five limit-label refreshers run only after the unit-function combo and the flag
            ' checkboxes above have been loaded. Each receives the same argument, 255.
            GensVoltLimLblSet(255)
            GensFrqLimLblSet(255)
            MainsVoltLimLblSet(255)
            MainsFrqLimLblSet(255)
            EngRpmLimLblSet(255)

            ' BitParam(0) is read again because TmpUInt16 currently holds BitParam(3).
            TmpUInt16 = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_MdExrOnLd.Checked = ChckBitOnValue(TmpUInt16, &H3)  'Bit 3 in BitParam[0] 0x8103
            ChckBx_Cnfg_MdExrEnb.Checked = ChckBitOnValue(TmpUInt16, &HF)  'Bit 15 in BitParam[0] 0x810F
            ' The exercise group box is enabled from the checkbox just loaded, so the page's
            ' enabled state follows stored bit 15 rather than the checkbox's earlier state.
            ExrcsPageGrpBxEnable(ChckBx_Cnfg_MdExrEnb.Checked)

            'Bit 0-7  = Week No in Extra Parameters (Cnfg_MdExrStp)
            'Bit 8-15 = Day in Extra Parameters (Cnfg_MdExrStp)

            'Cnfg_MdExrXxx
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk1, (CnfgExtrPrm.SRegParam(30) And &HFF))
            ' Seven exercise slots take three consecutive extra registers each, starting at 30: a
            ' packed week/day word, a start time and a duration. In the packed word the low byte
            ' is the week index and the high byte is the day index. For example, &H0302 selects
            ' week index 2 and day index 3.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay1, (CnfgExtrPrm.SRegParam(30) >> 8))
            ' The start and duration registers are converted by CnvrtDtTmIntToStr before being
            ' assigned to the picker's Value.
            DtTmPckr_ExrStrTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(31))
            DtTmPckr_ExrDrtTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(32))

            ' Slot 2 begins at register 33, three past slot 1. The later slots continue the same
            ' step through register 48.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk2, (CnfgExtrPrm.SRegParam(33) And &HFF))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay2, (CnfgExtrPrm.SRegParam(33) >> 8))
            DtTmPckr_ExrStrTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(34))
            DtTmPckr_ExrDrtTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(35))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk3, (CnfgExtrPrm.SRegParam(36) And &HFF))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay3, (CnfgExtrPrm.SRegParam(36) >> 8))
            DtTmPckr_ExrStrTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(37))
            DtTmPckr_ExrDrtTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(38))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk4, (CnfgExtrPrm.SRegParam(39) And &HFF))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay4, (CnfgExtrPrm.SRegParam(39) >> 8))
            DtTmPckr_ExrStrTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(40))
            DtTmPckr_ExrDrtTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(41))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk5, (CnfgExtrPrm.SRegParam(42) And &HFF))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay5, (CnfgExtrPrm.SRegParam(42) >> 8))
            DtTmPckr_ExrStrTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(43))
            DtTmPckr_ExrDrtTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(44))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk6, (CnfgExtrPrm.SRegParam(45) And &HFF))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay6, (CnfgExtrPrm.SRegParam(45) >> 8))
            DtTmPckr_ExrStrTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(46))
            DtTmPckr_ExrDrtTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(47))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk7, (CnfgExtrPrm.SRegParam(48) And &HFF))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay7, (CnfgExtrPrm.SRegParam(48) >> 8))
            DtTmPckr_ExrStrTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(49))
            DtTmPckr_ExrDrtTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(50))
            '-----------------------------------------------

            'Cnfg_WklySchxx
            'CMB_Mon--------------------------------------
            TmpUInt16 = CnfgExtrPrm.SRegParam(16) 'Cnfg_MdExrStp16 {0x10E5}
            'MON
            For bitId = 0 To 15
                ' Each weekday uses two extra registers. All 16 bits of the first set items 0 to
                ' 15, and bits 0 to 7 of the second set items 16 to 23. Each day's checked list
                ' box therefore needs at least 24 items, or SetItemChecked throws.
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(bitId, ChckBitOnValue(TmpUInt16, bitId))
            Next

            TmpUInt16 = CnfgExtrPrm.SRegParam(17) 'Cnfg_MdExrStp17 {0x10E6}
            For bitId = 0 To 7
                ' Only the low 8 bits of the second word are used; its high byte is ignored. Bit n
                ' lands on item n + 16, so a word of &H0081 checks items 16 and 23.
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(bitId + 16, ChckBitOnValue(TmpUInt16, bitId))
            Next
            '-----------------------------------------------

            'CMB_Tue--------------------------------------
            TmpUInt16 = CnfgExtrPrm.SRegParam(18) 'Cnfg_MdExrStp18 {0x10E7}
            'Tue
            For bitId = 0 To 15
                ' Tuesday follows the same two-word pattern as Monday, with its first word at
                ' register 18.
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(bitId, ChckBitOnValue(TmpUInt16, bitId))
            Next

            TmpUInt16 = CnfgExtrPrm.SRegParam(HarmChnIxMax) 'Cnfg_MdExrStp19 {0x10E8}
            For bitId = 0 To 7
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(bitId + 16, ChckBitOnValue(TmpUInt16, bitId))
            Next
            '-----------------------------------------------

            'CMB_Wed--------------------------------------
            TmpUInt16 = CnfgExtrPrm.SRegParam(20) 'Cnfg_MdExrStp20 {0x10E9}
            'Wed
            For bitId = 0 To 15
                ' Wednesday through Sunday use register pairs 20/21, 22/23, 24/25, 26/27 and
                ' 28/29, in that order.
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(bitId, ChckBitOnValue(TmpUInt16, bitId))
            Next

            TmpUInt16 = CnfgExtrPrm.SRegParam(21) 'Cnfg_MdExrStp21 {0x10EA}
            For bitId = 0 To 7
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(bitId + 16, ChckBitOnValue(TmpUInt16, bitId))
            Next
            '-----------------------------------------------

            'CMB_Thu--------------------------------------
            TmpUInt16 = CnfgExtrPrm.SRegParam(22) 'Cnfg_MdExrStp22 {0x10EB}
            'Thu
            For bitId = 0 To 15
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(bitId, ChckBitOnValue(TmpUInt16, bitId))
            Next

            TmpUInt16 = CnfgExtrPrm.SRegParam(23) 'Cnfg_MdExrStp23 {0x10EC}
            For bitId = 0 To 7
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(bitId + 16, ChckBitOnValue(TmpUInt16, bitId))
            Next
            '-----------------------------------------------

            'CMB_Fri--------------------------------------
            TmpUInt16 = CnfgExtrPrm.SRegParam(24) 'Cnfg_MdExrStp24 {0x10ED}
            'Fri
            For bitId = 0 To 15
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(bitId, ChckBitOnValue(TmpUInt16, bitId))
            Next
            TmpUInt16 = CnfgExtrPrm.SRegParam(25) 'Cnfg_MdExrStp25 {0x10EE}
            For bitId = 0 To 7
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(bitId + 16, ChckBitOnValue(TmpUInt16, bitId))
            Next
            '-----------------------------------------------

            'CMB_Sat--------------------------------------
            TmpUInt16 = CnfgExtrPrm.SRegParam(26) 'Cnfg_MdExrStp26 {0x10EF}
            'Sat
            For bitId = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(bitId, ChckBitOnValue(TmpUInt16, bitId))
            Next

            TmpUInt16 = CnfgExtrPrm.SRegParam(27) 'Cnfg_MdExrStp27 {0x10F0}
            For bitId = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(bitId + 16, ChckBitOnValue(TmpUInt16, bitId))
            Next
            '-----------------------------------------------

            'Sun--------------------------------------
            TmpUInt16 = CnfgExtrPrm.SRegParam(28) 'Cnfg_MdExrStp28 {0x10F1}
            'Sun
            For bitId = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(bitId, ChckBitOnValue(TmpUInt16, bitId))
            Next

            TmpUInt16 = CnfgExtrPrm.SRegParam(29) 'Cnfg_MdExrStp29 {0x10F2}
            For bitId = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(bitId + 16, ChckBitOnValue(TmpUInt16, bitId))
            Next
            '-----------------------------------------------


            'BitParam[2]------------------------------------
            TmpUInt16 = CnfgPrgPrm.BitParam(2)
            ' BitParam(2) is read again here because TmpUInt16 held the extra-parameter schedule
            ' words. Every checkbox down to the remote lock reads this same word.
            ChckBx_Cnfg_RvrsCTDir.Checked = ChckBitOnValue(TmpUInt16, &H1)  'Bit 1 in BitParam[2] 
            '-----------------------------------------------

            ChckBx_Cnfg_SmsOnIPChng.Checked = ChckBitOnValue(TmpUInt16, &H2)
            ' Bits 2 and 3 of BitParam(2) control the SMS and e-mail options for IP changes.
            ChckBx_Cnfg_EMailOnIPChng.Checked = ChckBitOnValue(TmpUInt16, &H3)

            ChckBx_Cnfg_WebCntrl.Checked = ChckBitOnValue(TmpUInt16, &H4) '0x9104
            ChckBx_Cnfg_WebPrgrm.Checked = ChckBitOnValue(TmpUInt16, &H5) '0x9105
            ChckBx_Cnfg_EthrntGtwyEnb.Checked = ChckBitOnValue(TmpUInt16, &H6) '0x9106

            ChckBx_Cnfg_GprsGtWyEnb.Checked = ChckBitOnValue(TmpUInt16, &H7) '0x9107

            '-----------------------------------------------
            ChckBx_Cnfg_EvntEngStr.Checked = ChckBitOnValue(TmpUInt16, &H8) '0x9108
            ChckBx_Cnfg_EvntEngStp.Checked = ChckBitOnValue(TmpUInt16, &H9) '0x9109
            ChckBx_Cnfg_EvntGnsOnLd.Checked = ChckBitOnValue(TmpUInt16, &HA) '0x910A
            ChckBx_Cnfg_EvntGnsOffLd.Checked = ChckBitOnValue(TmpUInt16, &HB) '0x910B

            ' Bit 12 is the last BitParam(2) flag read on this page. Bits 13 and 14 of the same
            ' word were loaded earlier.
            ChckBx_Cnfg_RmtLckEn.Checked = ChckBitOnValue(TmpUInt16, &HC) '0x910C
            '-----------------------------------------------

            SetNumUpDwnValue(NumUpDwn_Cnfg_DtLogPeriod, CnfgPrgPrm.SRegParam(56)) '0x8038
            SetNumUpDwnValue(NumUpDwn_Cnfg_BckLghOffTmr, CnfgPrgPrm.SRegParam(57)) '0x8039
            SetNumUpDwnValue(NumUpDwn_Cnfg_PriorToTransfer_Tmr, CnfgPrgPrm.SRegParam(58)) '0x803A
            ' The time zone is stored with an offset of 12 so that it stays non-negative. A stored
            ' 14 shows +2, a stored 12 shows 0, and a stored 0 shows -12.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LclTmZn, CnfgPrgPrm.SRegParam(59) - 12) '0x803B

            'BitParam[4]------------------------------------
            TmpUInt16 = CnfgPrgPrm.BitParam(4)
            ' The bit number comes from ModbusMasterActiveIx instead of a literal, so the bit
            ' checked depends on that value.
            ChckBx_Cnfg_MdbMstrAct.Checked = ChckBitOnValue(TmpUInt16, ModbusMasterActiveIx) '0x9110
            '-----------------------------------------------

            '#Region "MODBUS Master Tab"

            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTP_RfrshRt, CnfgPrgPrm.WRegParam(3)) '0x9113

            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort1, CnfgPrgPrm.WRegParam(1)) '0x9111
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort2, CnfgPrgPrm.WRegParam(2)) '0x9112
            ' ChrToStr turns the stored character array into text for the masked text box, one for
            ' each of the two SNTP server addresses.
            MskdTxtBx_Cnfg_SNTPAdr1.Text = ChrToStr(CnfgPrgPrm.SNTPAddr1)      '0x9119-911D
            MskdTxtBx_Cnfg_SNTPAdr2.Text = ChrToStr(CnfgPrgPrm.SNTPAddr2)        '0x911E-9122

            ' CDec keeps the division in Decimal, the type NumericUpDown uses, so fractions
            ' survive. A stored 125 shows 12.5.
            SetNumUpDwnValue(NumericUpDown4, CDec(CnfgPrgPrm.WRegParam(4)) / 10) '0x9114
            ' This value is stored in halves: a stored 7 shows 3.5.
            SetNumUpDwnValue(NumericUpDown5, CDec(CnfgPrgPrm.WRegParam(5)) / 2) '0x9115
            ' Same tenths scaling as above: a stored 48 shows 4.8.
            SetNumUpDwnValue(NumericUpDown2, CDec(CnfgPrgPrm.WRegParam(6)) / 10) '0x9116

        Catch ex As Exception
            ' The condition 1 = 0 is always false, so a failure produces no message. The page is
            ' simply left partly filled.
            If 1 = 0 Then
                MessageBox.Show("SetPageModuleConfig() ---> : " & vbNewLine & ex.ToString,
                      MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
#End Region 'Module 1
#End Region 'Page Settings

End Class
End Namespace
