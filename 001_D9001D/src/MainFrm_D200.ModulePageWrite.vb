' Fills the controls of a configuration form page from two register arrays, CnfgPrgPrm and
' CnfgExtrPrm, which must already hold their values before SetPageModuleConfig runs. The method
' only reads those arrays and writes control properties. SRegParam words go to numeric up/down and
' combo boxes through the SetNumUpDwnValue and SetCmbBxIndex helpers, after scaling, clamping or
' offsetting in a few cases. BitParam words are split into single bits for check boxes, a radio
' pair and two-choice combo boxes. Packed CnfgExtrPrm words are split into bytes for the exercise
' slots and into bits for the seven weekly-schedule lists.
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads every control of this page from the register arrays in one pass inside a single Try.
    ''' If any step throws, the remaining controls keep their previous contents, while the ones
    ''' already set keep their new values.
    ''' </summary>
    Private Sub SetPageModuleConfig()
        ' Scratch word reused for each BitParam or SRegParam value that is split into bits or
        ' bytes below.
        Dim Reg16Value As UInt16
        ' Highest combo index allowed for the unit functionality box, chosen from DeviceType.
        Dim uintMaxUnit As UInt16
        ' Wide enough to hold a register times 5 before it is cut back to 16 bits.
        Dim Reg32Temp As Int32
        Dim Reg16Temp As UInt16
        Try

            ' address shows "modulo address - 1 "
            '________________________________________address__________________________
            ' Reg16Value	5        NOT USED
            ' Reg16Value	6        NOT USED
            SetNumUpDwnValue(NumUpDwn_Cnfg_LcdCntrst, CnfgPrgPrm.SRegParam(0))     ' address  7
            SetNumUpDwnValue(NumUpDwn_Cnfg_ScrnScrlTmr, CnfgPrgPrm.SRegParam(1))   ' address  8
            ' Reg16Value	9        NOT USED
            ' Reg16Value	10       NOT USED
            ' Reg16Value	11       NOT USED
            ' Reg16Value	12       NOT USED
            SetNumUpDwnValue(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses, CnfgPrgPrm.SRegParam(6))   ' address  13

            ' Reg16Value	14       NOT USED
            ' Reg16Value	15       NOT USED
            SetNumUpDwnValue(NumUpDwn_Cnfg_RtcCoef, CnfgPrgPrm.SRegParam(16))      ' address  17
            SetCmbBxIndex(CmbBx_Cnfg_GDefDsply, CnfgPrgPrm.SRegParam(3))           ' address  18, General Select
            SetCmbBxIndex(CmbBx_Cnfg_Lng, CnfgPrgPrm.SRegParam(2))                 ' address  19

            ' Reg16Value	20       NOT USED
            ' Reg16Value	21       NOT USED
            ' Reg16Value	22       NOT USED
            '________________________________________address__________________________
            ' Reg16Value	23         NOT USED
            ' Reg16Value	24         NOT USED
            ' Reg16Value	25         NOT USED
            ' Reg16Value	26         NOT USED
            ' Reg16Value	27         NOT USED
            ' Reg16Value	28         NOT USED
            ' Reg16Value	29         NOT USED
            ' Reg16Value	30         NOT USED
            ' Reg16Value	31         NOT USED
            ' Reg16Value	32         NOT USED
            ' Reg16Value	33         NOT USED
            ' Reg16Value	34         NOT USED
            ' Reg16Value	35---NOT USED

            If DeviceType = 1 Then
                ' DeviceType 1 allows indices up to 5; DeviceType 2 and every other value allow up
                ' to 3.
                uintMaxUnit = 5
            ElseIf DeviceType = 2 Then
                uintMaxUnit = 3
            Else
                uintMaxUnit = 3
            End If

            '_____________________________________________________________
            If CnfgPrgPrm.SRegParam(44) > uintMaxUnit Then
                ' Stored values above the limit are clamped rather than passed on. For example,
                ' with DeviceType 2 a stored 7 selects index 3, while a stored 2 selects index 2.
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, uintMaxUnit)                                  ' address  50
            Else
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, CnfgPrgPrm.SRegParam(44))                 ' address  50
            End If
            '_____________________________________________________________

            ' Reg16Value	 36         NOT USED
            ' Reg16Value	 37         NOT USED
            '________________________________________address__________________________
            Reg32Temp = CnfgPrgPrm.SRegParam(15) * 5
            ' The mask keeps the low 16 bits, so the result always fits in a UInt16 without an
            ' overflow exception. For example, a stored 20 gives 100, while 14000 gives 70000 and
            ' wraps to 70000 - 65536 = 4464.
            Reg16Temp = &HFFFF And Reg32Temp
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOn, Reg16Temp) ' address 16,   'Engine Run NECG_FlshRlyOn

            ' Same scaling by 5 and 16-bit mask as above, applied to SRegParam(43).
            Reg32Temp = CnfgPrgPrm.SRegParam(43) * 5
            Reg16Temp = &HFFFF And Reg32Temp

            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOff, Reg16Temp)                              ' address 44
            SetNumUpDwnValue(NumUpDwn_Cnfg_AlrmRly, CnfgPrgPrm.SRegParam(5))                   ' address 5

            SetNumUpDwnValue(NumUpDwn_Cnfg_FltHldOf, CnfgPrgPrm.SRegParam(4))                  ' address 4

            ' Reg16Value	41         NOT USED
            ' Reg16Value	42         NOT USED
            '________________________________________address__________________________
            ' Reg16Value	43         NOT USED

            '_____________________________________________________________________________
            Reg16Value = CnfgPrgPrm.BitParam(1)  ' address 1

            ' Each check box takes ChckBitOnValue of this BitParam(1) word with its own index.
            ' Indices 3 and 4 drive the radio pair and combo below, and indices 0 to 2 are not
            ' read from this word here.
            ChckBx_Cnfg_StsPrmptEn.Checked = ChckBitOnValue(Reg16Value, 14) 'address 8-0
            ChckBx_Cnfg_RemConEn.Checked = ChckBitOnValue(Reg16Value, 12)
            ChckBx_Cnfg_EngCntOnly.Checked = ChckBitOnValue(Reg16Value, 13)
            ChckBx_Cnfg_EvntPrdc.Checked = ChckBitOnValue(Reg16Value, 5)
            ChckBx_Cnfg_EvntMdChng.Checked = ChckBitOnValue(Reg16Value, 6)   'address 8-6
            ChckBx_Cnfg_EvntMnFail.Checked = ChckBitOnValue(Reg16Value, 7)
            ChckBx_Cnfg_EvntMnRstr.Checked = ChckBitOnValue(Reg16Value, 8)
            ChckBx_Cnfg_EvntShtDwn.Checked = ChckBitOnValue(Reg16Value, 9)   'address 8-9
            ChckBx_Cnfg_EvntLdDmp.Checked = ChckBitOnValue(Reg16Value, 10)
            ChckBx_Cnfg_EvntWrn.Checked = ChckBitOnValue(Reg16Value, 11)
            ChckBx_Cnfg_EvntPgmEnt.Checked = ChckBitOnValue(Reg16Value, 15)

            ' Exactly one of the two radio buttons is set True. When both sit in one container,
            ' WinForms clears the other one, so the pair always reflects the bit.
            If ChckBitOnValue(Reg16Value, 3) Then                                'address 8-3
                RdBtn_Cnfg_CTLctn_Load.Checked = True
            Else
                RdBtn_Cnfg_CTLctn_Gens.Checked = True
            End If

            If ChckBitOnValue(Reg16Value, 4) Then                                 'address 8-4
                ' The combo needs at least two items; otherwise setting SelectedIndex to 1 throws
                ' and the rest of the page is left unloaded.
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1
            Else
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            End If

            '_____________________________________________________________________________
            Reg16Value = CnfgPrgPrm.BitParam(0)                                     ' address 0
            ' BitParam(0) supplies indices 0, 2, 4, 9, 12 and 13 here. Indices 3 and 15 are read
            ' later after this word is loaded again.
            ChckBx_Cnfg_IntAlrmRly.Checked = ChckBitOnValue(Reg16Value, 0)          ' address 7-0
            ChckBx_Cnfg_WrnBfrStrt.Checked = ChckBitOnValue(Reg16Value, 12)
            ChckBx_Cnfg_LtchAllWrn.Checked = ChckBitOnValue(Reg16Value, 13)

            ChckBx_Cnfg_EmrBckUp.Checked = ChckBitOnValue(Reg16Value, 2)            '  address 7-2
            ChckBx_Cnfg_DlydSimMain.Checked = ChckBitOnValue(Reg16Value, 4)         '  address 7-4 ' Delayed transfer mode
            ChckBx_Cnfg_OilPrsSwPr.Checked = ChckBitOnValue(Reg16Value, 9)
            ' BitParam(2) is read here for indices 13 and 14 only; its other indices are loaded
            ' further down.
            Reg16Value = CnfgPrgPrm.BitParam(2)  ' address 2

            ChckBx_Cnfg_CheckUnitNotTested.Checked = ChckBitOnValue(Reg16Value, 13)
            ChckBx_Cnfg_DisStopLoadDump.Checked = ChckBitOnValue(Reg16Value, 14)

            Reg16Value = CnfgPrgPrm.BitParam(3)  ' address 3 '
            '___________________________'___________________________'___________________________'
            ChckBx_Cnfg_SmsCommandsEnb.Checked = ChckBitOnValue(Reg16Value, 0)
            ' BitParam(3) feeds check boxes and two two-choice combos. Indices 5 and 8 pick combo
            ' index 1 when set and 0 when clear.
            ChckBx_Cnfg_OpenWithLastMode.Checked = ChckBitOnValue(Reg16Value, 1)
            ChckBx_Cnfg_CheckAutoNotReady.Checked = ChckBitOnValue(Reg16Value, 3)
            ChckBx_Cnfg_EMailOnMainsChange.Checked = ChckBitOnValue(Reg16Value, 2)
            '___________________________'___________________________'___________________________'
            ChckBx_FuelCounterPulsesFromMPU.Checked = ChckBitOnValue(Reg16Value, 4) 'address 10-4
            If ChckBitOnValue(Reg16Value, 5) Then                                   'address 10-5
                CmbBx_FuelVolumeUnit.SelectedIndex = 1
            Else
                CmbBx_FuelVolumeUnit.SelectedIndex = 0
            End If
            ChckBx_Cnfg_SmsOnEngineRunStop.Checked = ChckBitOnValue(Reg16Value, 6)
            ChckBx_Cnfg_EMailOnEngineRunStop.Checked = ChckBitOnValue(Reg16Value, 7)
            If ChckBitOnValue(Reg16Value, 8) Then                                   'address 10-8
                CmbBx_FuelCntType.SelectedIndex = 1
            Else
                CmbBx_FuelCntType.SelectedIndex = 0
            End If


            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = ChckBitOnValue(Reg16Value, 9)
            ChckBx_Cnfg_CTSec.Checked = ChckBitOnValue(Reg16Value, 10)
            ChckBx_Cnfg_StpStsScr.Checked = ChckBitOnValue(Reg16Value, 13)
            ChckBx_Cnfg_GSMLocActive.Checked = ChckBitOnValue(Reg16Value, 14)


            GensVoltLimLblSet(255)
            GensFrqLimLblSet(255)
            MainsVoltLimLblSet(255)
            MainsFrqLimLblSet(255)
            EngRpmLimLblSet(255)

            ' Reg16Value was overwritten by BitParam(2) and BitParam(3), so BitParam(0) is fetched
            ' again before its remaining indices are used.
            Reg16Value = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_MdExrOnLd.Checked = ChckBitOnValue(Reg16Value, 3)   'address 7-3
            ChckBx_Cnfg_MdExrEnb.Checked = ChckBitOnValue(Reg16Value, 15)   'address 7-15

            ' Runs only after MdExrEnb has been set from the register, so the group box enabling
            ' follows the loaded value, not the one shown before.
            ExrcsPageGrpBxEnable(ChckBx_Cnfg_MdExrEnb.Checked)

            ' Each of the seven exercise slots uses three consecutive CnfgExtrPrm words, indices
            ' 30 to 50. The first word is packed: its low byte selects the week combo and its high
            ' byte selects the day combo, so &H0302 gives week index 2 and day index 3.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk1, CnfgExtrPrm.SRegParam(30) And &HFF)            'address 31
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay1, CnfgExtrPrm.SRegParam(30) >> 8)
            ' The slot's second word is the start time and its third word is the duration. Each is
            ' passed through CnvrtDtTmIntToStr into DateTimePicker.Value, which throws
            ' ArgumentOutOfRangeException outside MinDate to MaxDate and ends the load through the
            ' Catch.
            DtTmPckr_ExrStrTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(31))            'address 32
            DtTmPckr_ExrDrtTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(32))            'address 33

            ' Slot 2 uses words 33 to 35, with the same packing as slot 1.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk2, CnfgExtrPrm.SRegParam(33) And &HFF)             'address 34
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay2, CnfgExtrPrm.SRegParam(33) >> 8)
            DtTmPckr_ExrStrTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(34))            'address 35
            DtTmPckr_ExrDrtTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(35))            'address 36

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk3, CnfgExtrPrm.SRegParam(36) And &HFF)             'address 36
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay3, CnfgExtrPrm.SRegParam(36) >> 8)
            DtTmPckr_ExrStrTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(37))            'address 37
            DtTmPckr_ExrDrtTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(38))            'address 38

            ' Slots 4 to 7 continue the pattern, each starting three words after the previous one:
            ' 39, 42, 45 and 48.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk4, CnfgExtrPrm.SRegParam(39) And &HFF)             'address 39
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay4, CnfgExtrPrm.SRegParam(39) >> 8)
            DtTmPckr_ExrStrTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(40))            ' address 40
            DtTmPckr_ExrDrtTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(41))            'address 41

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk5, CnfgExtrPrm.SRegParam(42) And &HFF)             'address 42
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay5, CnfgExtrPrm.SRegParam(42) >> 8)
            DtTmPckr_ExrStrTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(43))            'address 43
            DtTmPckr_ExrDrtTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(44))            'address 44

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk6, CnfgExtrPrm.SRegParam(45) And &HFF)             'address 45
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay6, CnfgExtrPrm.SRegParam(45) >> 8)
            DtTmPckr_ExrStrTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(46))            'address 46 ' Exercise Exercise Start, Time 6
            DtTmPckr_ExrDrtTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(47))            'address 47 'Exercise Exercise Stop, Time 6

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk7, CnfgExtrPrm.SRegParam(48) And &HFF)              'address 48
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay7, CnfgExtrPrm.SRegParam(48) >> 8)
            DtTmPckr_ExrStrTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(49))             'address 49
            DtTmPckr_ExrDrtTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(50))             'address 50

            '____________________________________________________________________________'
            ' address named weekly schedule , adress 51 --->58
            '                                 16 bit                                                                                                          '
            '_______________________________________________________

            Reg16Value = CnfgExtrPrm.SRegParam(16)    'address 17
            ' Weekly schedule: each day uses two CnfgExtrPrm words in Monday to Sunday order,
            ' indices 16 to 29. The first word's bits 0 to 15 check list items 0 to 15, and the
            ' second word's bits 0 to 7 check items 16 to 23. Each day list therefore needs at
            ' least 24 items, or SetItemChecked throws.
            Dim i As Integer
            For i = 0 To 15                                                      ' 16 LSD Monday
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(i, ChckBitOnValue(Reg16Value, i))
            Next

            Reg16Value = CnfgExtrPrm.SRegParam(17)    'address 18
            For i = 0 To 7                                                      ' 16 MSD Monday
                ' The offset of 16 places the second word after the first. For example, a second
                ' word of &H0081 checks items 16 and 23 and clears items 17 to 22.
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(i + 16, ChckBitOnValue(Reg16Value, i))
            Next
            '_______________________________________________________
            Reg16Value = CnfgExtrPrm.SRegParam(18)   'address 19
            ' Tuesday uses words 18 and 19, with the same layout as Monday.
            For i = 0 To 15                                                      ' 16 LSD Tuesday
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(i, ChckBitOnValue(Reg16Value, i))
            Next
            '_______________________________________________________

            Reg16Value = CnfgExtrPrm.SRegParam(19)    'address  20
            For i = 0 To 7                                                          ' 16 MSD Tuesday
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(i + 16, ChckBitOnValue(Reg16Value, i))
            Next

            Reg16Value = CnfgExtrPrm.SRegParam(20)    'address 21
            ' Wednesday uses words 20 and 21.
            For i = 0 To 15                                                       ' 16 LSD Wedesday
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(i, ChckBitOnValue(Reg16Value, i))
            Next

            Reg16Value = CnfgExtrPrm.SRegParam(21)    'address 22
            For i = 0 To 7                                                            ' 16 MSD Wedesday
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(i + 16, ChckBitOnValue(Reg16Value, i))
            Next

            '_______________________________________________________
            Reg16Value = CnfgExtrPrm.SRegParam(22)        'address 23
            ' Thursday uses words 22 and 23.
            For i = 0 To 15                                                           ' 16 LSD Thursday
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(i, ChckBitOnValue(Reg16Value, i))
            Next

            Reg16Value = CnfgExtrPrm.SRegParam(23)          'address 24

            For i = 0 To 7                                                            ' 16 MSD Thursday
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(i + 16, ChckBitOnValue(Reg16Value, i))
            Next

            Reg16Value = CnfgExtrPrm.SRegParam(24)    'address 25
            ' Friday uses words 24 and 25.
            For i = 0 To 15                                                             ' 16 LSD Friday
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(i, ChckBitOnValue(Reg16Value, i))
            Next

            '_______________________________________________________
            Reg16Value = CnfgExtrPrm.SRegParam(25)     'address 26
            For i = 0 To 7                                                               ' 16 MSD Friday
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(i + 16, ChckBitOnValue(Reg16Value, i))
            Next
            '_______________________________________________________

            Reg16Value = CnfgExtrPrm.SRegParam(26)   ' address 27
            ' Saturday uses words 26 and 27.
            For i = 0 To 15                                                               ' 16 LSD Saterday
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i, ChckBitOnValue(Reg16Value, i))
            Next
            '_______________________________________________________

            Reg16Value = CnfgExtrPrm.SRegParam(27)   ' address 28
            For i = 0 To 7                                                              ' 16 MSD Saterday
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i + 16, ChckBitOnValue(Reg16Value, i))
            Next
            '_______________________________________________________

            Reg16Value = CnfgExtrPrm.SRegParam(28)
            ' Sunday uses words 28 and 29, the last pair of the schedule block.
            For i = 0 To 15                                                          ' 16 LSD Sunday
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i, ChckBitOnValue(Reg16Value, i))
            Next
            '_______________________________________________________
            Reg16Value = CnfgExtrPrm.SRegParam(29)     'address 30
            For i = 0 To 7                                                          ' 16 MSD Sunday
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i + 16, ChckBitOnValue(Reg16Value, i))
            Next


            '______________________________________________________
            '_______________________________________________________
            Reg16Value = CnfgPrgPrm.BitParam(2)  ' ADDRESS 2
            ' BitParam(2) is fetched again because Reg16Value holds other words at this point.
            ' This block uses indices 1 to 3 and 7 to 12, alongside indices 13 and 14 loaded
            ' earlier.
            ChckBx_Cnfg_RvrsCTDir.Checked = ChckBitOnValue(Reg16Value, 1)                 ' address 10-1

            ChckBx_Cnfg_SmsOnIPChng.Checked = ChckBitOnValue(Reg16Value, 2)
            ChckBx_Cnfg_EMailOnIPChng.Checked = ChckBitOnValue(Reg16Value, 3)

            ' Indices 4 to 6 of BitParam(2) are not read anywhere in this method.
            ChckBx_Cnfg_GprsGtWyEnb.Checked = ChckBitOnValue(Reg16Value, 7)       ' address 10-7
            ChckBx_Cnfg_EvntEngStr.Checked = ChckBitOnValue(Reg16Value, 8)        'address 10-8
            ChckBx_Cnfg_EvntEngStp.Checked = ChckBitOnValue(Reg16Value, 9)        'address 10-9
            ChckBx_Cnfg_EvntGnsOnLd.Checked = ChckBitOnValue(Reg16Value, 10)       'address 10-10
            ChckBx_Cnfg_EvntGnsOffLd.Checked = ChckBitOnValue(Reg16Value, 11)
            ChckBx_Cnfg_RmtLckEn.Checked = ChckBitOnValue(Reg16Value, 12)

            '_______________________________________________________
            SetNumUpDwnValue(NumUpDwn_Cnfg_DtLogPeriod, CnfgPrgPrm.SRegParam(56))             'address 56 'Data Log Period
            ' These timers pass their registers through unchanged; SetNumUpDwnValue decides how
            ' out-of-range values are handled.
            SetNumUpDwnValue(NumUpDwn_Cnfg_BckLghOffTmr, CnfgPrgPrm.SRegParam(57))            'address 57 'Backlight off timer
            SetNumUpDwnValue(NumUpDwn_Cnfg_PriorToTransfer_Tmr, CnfgPrgPrm.SRegParam(58))        'address 58 'Prior to Transfer time
            ' The register stores the zone offset shifted by 12, so a stored 14 shows as 2 and a
            ' stored 0 shows as -12.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LclTmZn, CnfgPrgPrm.SRegParam(59) - 12)           'address 59  Clock Local Time Zone

        Catch ex As Exception
            Dim boolCatch As Boolean = False
            ' boolCatch is fixed at False, so the message box never appears and any exception ends
            ' the load without notice. Only the controls set before the failing step hold the
            ' loaded values.
            If boolCatch Then
                MessageBox.Show("SetPageModuleConfig() ---> : " & vbCrLf & ex.ToString, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
End Class
End Namespace
