Imports FSK.Navigation
Imports System.Math
Imports DK.WinControls
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Threading


Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

#Region " Module Configuration Page"

    '**********************************************************************************************************************
    ' GET_MODULE_CONFIGURATION()
    '
    ' Get the inputs from the Module COnfiguration GUI tab and put them into the variables
    ' that will update the clsSet register array

    ' All the registers chanegd in this page, including sub tabs must be listed here
    '
    '**********************************************************************************************************************
    '
    Private Sub GetPageModuleConfig()

        ' Any exception ends the method at that point. Registers written before the failure keep
        ' their new values and the rest keep their old ones, so the tables can hold a mix of new
        ' and old settings.
        Try

            ' dont clear th reg addreses...always static

            ' If any array values are not in this list it is because they were set by another procedure
            ' In this case the ByVal should be set true at the form level to preserve its value

            ' Set the rest of the configuration values from the other groups in dialog
            ''========================================================UNIT CONFIG PARAMETERS===================================================
            CnfgPrgPrm.SRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_LcdCntrst.Value)
            ' NumericUpDown.Value is Decimal. Convert.ToUInt16 rounds it to the nearest whole
            ' number, with ties going to the even one, and throws if the result is below 0 or
            ' above 65535. That exception ends the method through the Catch.
            CnfgPrgPrm.SRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_ScrnScrlTmr.Value)
            ' SelectedIndex is -1 when nothing is chosen, and that -1 is passed on unchanged.
            CnfgPrgPrm.SRegParam(2) = CInt(CmbBx_Cnfg_Lng.SelectedIndex)
            CnfgPrgPrm.SRegParam(3) = CInt(CmbBx_Cnfg_GDefDsply.SelectedIndex)
            CnfgPrgPrm.SRegParam(4) = Convert.ToUInt16(NumUpDwn_Cnfg_FltHldOf.Value)
            CnfgPrgPrm.SRegParam(5) = Convert.ToUInt16(NumUpDwn_Cnfg_AlrmRly.Value)
            ' Fuel volume per pulse is stored as a whole number. Any fraction shown in the box is
            ' rounded as described above.
            CnfgPrgPrm.SRegParam(6) = Convert.ToUInt16(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)

            ' An empty box is stored as 0. Text that is not a number, or is above 65535, is
            ' reported, the register keeps its earlier value, and the settings that follow are still
            ' read.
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

            'Table 13 - Flash System Settings , Row 1, Flash System Relay register group data address
            CnfgPrgPrm.SRegParam(15) = Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOn.Value / 5)
            ' Both relay times are stored in steps of 5, as with the On time above. For example,
            ' 250 is sent as 50. A value that is not a multiple of 5 is rounded: 12 / 5 = 2.4 is
            ' sent as 2, and 13 / 5 = 2.6 as 3.
            CnfgPrgPrm.SRegParam(43) = Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOff.Value / 5)

            ' Register 44 is written out of numeric order. Each index is assigned once, so the
            ' order of these lines does not matter.
            CnfgPrgPrm.SRegParam(44) = CInt(CmbBx_Cnfg_UntFnctntly.SelectedIndex)

            CnfgPrgPrm.SRegParam(16) = Convert.ToUInt16(NumUpDwn_Cnfg_RtcCoef.Value)

            CnfgPrgPrm.SRegParam(56) = Convert.ToUInt16(NumUpDwn_Cnfg_DtLogPeriod.Value)

            'Table 53: Backlight Off Timer
            'Table 54: Prior to Transfer Timers**************************************

            'Time SQ_BcklghOffTm, Prior to Transfer Timer
            CnfgPrgPrm.SRegParam(57) = Convert.ToUInt16(NumUpDwn_Cnfg_BckLghOffTmr.Value)
            ' Both timers are sent unscaled, in the units the boxes show.
            CnfgPrgPrm.SRegParam(58) = Convert.ToUInt16(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)

            '*****************************************************************
            'SQ_LclTmZn signed

            CnfgPrgPrm.SRegParam(59) = CUShort(TrckBr_Cnfg_LclTmZn.Value)

            ''========================================================UNIT CONFIG BIT REGISTERS===================================================

            Dim Tmp As UInt16 = CnfgPrgPrm.BitParam(1)

            ''bit 14-SNT_STP_STS_PMPT_ENBL
            If ChckBx_Cnfg_StsPrmptEn.Checked Then
                ' Each flag is set or cleared in a copy of the current word. Any bit not handled
                ' below (bits 0-2 here) keeps whatever BitParam(1) already held.
                Tmp = Tmp Or BSET(14)
            Else
                Tmp = Tmp And BCLR(14)
            End If
            ''bit 12-REM_CNTROL_ENBL
            If ChckBx_Cnfg_RemConEn.Checked Then
                Tmp = Tmp Or BSET(12)
            Else
                Tmp = Tmp And BCLR(12)
            End If
            ''bit 13-ENG_ONLY_CNTR
            If ChckBx_Cnfg_EngCntOnly.Checked Then
                ' Bits are handled out of numeric order. Each If touches only its own bit, so
                ' reordering these blocks changes nothing.
                Tmp = Tmp Or BSET(13)
            Else
                Tmp = Tmp And BCLR(13)
            End If
            ''bit 5-EVNT_PRDC_ENBL
            If ChckBx_Cnfg_EvntPrdc.Checked Then
                Tmp = Tmp Or BSET(5)
            Else
                Tmp = Tmp And BCLR(5)
            End If
            ''bit 6-EVNT_MD_CHNG_ENBL
            If ChckBx_Cnfg_EvntMdChng.Checked Then
                Tmp = Tmp Or BSET(6)
            Else
                Tmp = Tmp And BCLR(6)
            End If
            ''bit 7-EVNT_MN_FAIL_ENBL
            If ChckBx_Cnfg_EvntMnFail.Checked Then
                Tmp = Tmp Or BSET(7)
            Else
                Tmp = Tmp And BCLR(7)
            End If
            ''bit 8-EVNT_MN_RSTR_ENBL
            If ChckBx_Cnfg_EvntMnRstr.Checked Then
                Tmp = Tmp Or BSET(8)
            Else
                Tmp = Tmp And BCLR(8)
            End If
            ''bit 9-EVNT_SHTDWN_ENBL
            If ChckBx_Cnfg_EvntShtDwn.Checked Then
                Tmp = Tmp Or BSET(9)
            Else
                Tmp = Tmp And BCLR(9)
            End If
            ''bit 10-EVNT_LD_DMP_ENBL
            If ChckBx_Cnfg_EvntLdDmp.Checked Then
                Tmp = Tmp Or BSET(10)
            Else
                Tmp = Tmp And BCLR(10)
            End If
            ''bit 11-EVNT_WRN_ENBL
            If ChckBx_Cnfg_EvntWrn.Checked Then
                Tmp = Tmp Or BSET(11)
            Else
                Tmp = Tmp And BCLR(11)
            End If
            ''bit 15-EVNT_PGM_ENT_ENBL
            If ChckBx_Cnfg_EvntPgmEnt.Checked Then
                Tmp = Tmp Or BSET(15)
            Else
                Tmp = Tmp And BCLR(15)
            End If
            ''bit 4-EXRSIZR_PRD_CNFG_BIT
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1 Then '0=Daily, 1 = Weekly
                ' Only index 1 (Weekly) sets bit 4. Index 0 and no selection (-1) both clear it.
                Tmp = Tmp Or BSET(4)
            Else
                Tmp = Tmp And BCLR(4)
            End If
            ''bit 3 = CT_CIRCT_LOC_CNFG_BIT
            If RdBtn_Cnfg_CTLctn_Load.Checked Then
                ' Load sets bit 3 and Gens clears it. If neither button is checked, bit 3 keeps
                ' its previous value.
                Tmp = Tmp Or BSET(3)
            ElseIf RdBtn_Cnfg_CTLctn_Gens.Checked Then
                Tmp = Tmp And BCLR(3)
            End If
            ' The whole word is stored once, after every flag has been applied to the copy.
            CnfgPrgPrm.BitParam(1) = Tmp
            '------------------------------------------------------------------------------------------------------------------
            '
            Tmp = CnfgPrgPrm.BitParam(0)

            ''bit 0-IN_OUT_ALRM_CNFG_BI'
            If ChckBx_Cnfg_IntAlrmRly.Checked Then
                ' Read-modify-write as above. Bits 1, 5-8, 10, 11 and 14 of BitParam(0) are not
                ' touched here and keep their values.
                Tmp = Tmp Or BSET(0)
            Else
                Tmp = Tmp And BCLR(0)
            End If
            ''bit 12-WRN_BFR_STRT_TME_CNFG_BIT
            If ChckBx_Cnfg_WrnBfrStrt.Checked Then
                Tmp = Tmp Or BSET(12)
            Else
                Tmp = Tmp And BCLR(12)
            End If
            ''bit 13-LTCH_ALL_WRN_CNFG_BIT
            If ChckBx_Cnfg_LtchAllWrn.Checked Then
                Tmp = Tmp Or BSET(13)
            Else
                Tmp = Tmp And BCLR(13)
            End If
            ''bit 2-EMR_BKUP_CNFG_BIT
            If ChckBx_Cnfg_EmrBckUp.Checked Then
                Tmp = Tmp Or BSET(2)
            Else
                Tmp = Tmp And BCLR(2)
            End If
            ''bit 4-DLYD_SIM_MAIN_CNFG_BIT: Simultaneous Transfer
            If ChckBx_Cnfg_DlydSimMain.Checked Then
                Tmp = Tmp Or BSET(4)
            Else
                Tmp = Tmp And BCLR(4)
            End If

            ''bit 9-OIL_PRS_SW_PR_CNFG_BIT
            If ChckBx_Cnfg_OilPrsSwPr.Checked Then
                Tmp = Tmp Or BSET(9)
            Else
                Tmp = Tmp And BCLR(9)
            End If
            ''bit 3-MD_EXR_ON_LD_CNFG_BIT
            If ChckBx_Cnfg_MdExrOnLd.Checked Then
                Tmp = Tmp Or BSET(3)
            Else
                Tmp = Tmp And BCLR(3)
            End If

            ''bit 15-MD_EXR_ENBL_CNFG_BIT
            If ChckBx_Cnfg_MdExrEnb.Checked Then
                Tmp = Tmp Or BSET(15)
            Else
                Tmp = Tmp And BCLR(15)
            End If
            ' The whole of BitParam(0) is written back in one store, after all its flags are
            ' applied.
            CnfgPrgPrm.BitParam(0) = Tmp

            ''*****************************************************************************
            'Bit #3-bit0 - Unused (spare), Displays: 0
            'Bit #3-bit1 - RvrsCntDirCnfgBit, Checkbox  (0 or 2) so in the check setting with the bit shit, (True)* bit1 equals 2; 
            ' should set if bit equals 1 or 2 (checked means reverse )
            'Bit #3-bit2 - SendSMSonIPChngBit, Checkbox
            'Bit #3-bit3 - SendEmailonIPChngBit, CheckBox
            'Bit #3-bit4 - Not Used
            'Bit #3-bit5 - Not Used
            'Bit #3-bit6 - Not Used
            'Bit #3-bit7 - GPRS_GTWY_ENBL_CNFG_BIT, Checkbox
            'Bit #3-bit8 - EVNT_ENG_STR_ENBL_CNFG_BIT
            'Bit #3-bit9 - EVNT_ENG_STP_ENBL_CNFG_BIT
            'Bit #3-bit10 - EVNT_GNS_ON_LD_ENBL_CNFG_BIT
            'Bit #3-bit11 - EVNT_GNS_OFF_LD_ENBL_CNFG_BIT
            'Bit #3-bit12 - RMT_LCK_ENBL_CNFG_BIT,
            'Bit #3-bit13 - ChckUnitNotTested,
            'Bit #3-bit14 - DisStpButonLoadDump,
            'Bit #3-bit15 - Not Used

            Tmp = CnfgPrgPrm.BitParam(2)

            ''bit 1-RV_PWR_CNT_DIR_CNFG_BIT
            If ChckBx_Cnfg_RvrsCTDir.Checked Then
                ' Bit 1 set reads back as 2 in the word. Bit 0 is left as it was.
                Tmp = Tmp Or BSET(1)
            Else
                Tmp = Tmp And BCLR(1)
            End If
            ''bit 2-SND_SMS_IP_CHNG_BIT
            If ChckBx_Cnfg_SmsOnIPChng.Checked Then
                Tmp = Tmp Or BSET(2)
            Else
                Tmp = Tmp And BCLR(2)
            End If
            ''bit 3-SndEmilonMainsChng_CNFG_BIT  (resued for Email on IP has changed)
            If ChckBx_Cnfg_EMailOnIPChng.Checked Then
                Tmp = Tmp Or BSET(3)
            Else
                Tmp = Tmp And BCLR(3)
            End If

            ' bit 7-GPRS_GTWY_ENBL_CNFG_BIT, per the table above. Bits 4-6 and 15 are never
            ' changed by this page.
            If ChckBx_Cnfg_GprsGtWyEnb.Checked Then
                Tmp = Tmp Or BSET(7)
            Else
                Tmp = Tmp And BCLR(7)
            End If
            ''bit 8-EVNT_ENG_STR_ENBL_CNFG_BIT
            If ChckBx_Cnfg_EvntEngStr.Checked Then
                Tmp = Tmp Or BSET(8)
            Else
                Tmp = Tmp And BCLR(8)
            End If
            ''bit 9-EVNT_ENG_STP_ENBL_CNFG_BIT
            If ChckBx_Cnfg_EvntEngStp.Checked Then
                Tmp = Tmp Or BSET(9)
            Else
                Tmp = Tmp And BCLR(9)
            End If
            ''bit 10-EVNT_GNS_ON_LD_ENBL_CNFG_BIT
            If ChckBx_Cnfg_EvntGnsOnLd.Checked Then
                Tmp = Tmp Or BSET(10)
            Else
                Tmp = Tmp And BCLR(10)
            End If
            ''bit 11-EVNT_GNS_OFF_LD_ENBL_CNFG_BIT
            If ChckBx_Cnfg_EvntGnsOffLd.Checked Then
                Tmp = Tmp Or BSET(11)
            Else
                Tmp = Tmp And BCLR(11)
            End If
            ''bit 12-RMT_LCK_ENBL_CNFG_BIT
            If ChckBx_Cnfg_RmtLckEn.Checked Then
                Tmp = Tmp Or BSET(12)
            Else
                Tmp = Tmp And BCLR(12)
            End If
            ''bit 13-UNIT_NOT_TESTED_BIT
            If ChckBx_Cnfg_CheckUnitNotTested.Checked Then
                Tmp = Tmp Or BSET(13)
            Else
                Tmp = Tmp And BCLR(13)
            End If
            ''bit 14-DIS_STP_BTN_INTRPT_LOD_DMP_BIT
            If ChckBx_Cnfg_DisStopLoadDump.Checked Then
                Tmp = Tmp Or BSET(14)
            Else
                Tmp = Tmp And BCLR(14)
            End If
            ' Bits 0, 4, 5, 6 and 15 of BitParam(2) keep whatever value they had before this
            ' method ran.
            CnfgPrgPrm.BitParam(2) = Tmp

            '*************************************************************
            'UnitConfig Bit #4
            'Bit #4-Bit0, SndSMStoGens_CNFG_BIT, Checkbox
            'Bit #4-Bit1, ReadytoAutoBitTag (open with last mode), Checkbox
            'Bit #4-Bit2, SendEmailonMainsChngBit, Checkbox
            'Bit #4-Bit3, CheckAutoNotReadyCheckBox
            'Bit #4-Bit4 FuelCntrPulseMPU, Checkbox
            'Bit #4-Bit5 Fuel volume unit
            'Bit #4-Bit6 SendSMSonEngineRunStop, Checkbox
            'Bit #4-Bit7 SendEmailonEngineRunStop, Checkbox
            'Bit #4-Bit8 Fuel count type
            'Bit #4-Bit9 EnableSystemTimersAgingDualEqualization
            'Bit #4-Bit10 CTSecondayCircuitLctn
            'Bit #4-Bit11 Not Used
            'Bit #4-Bit12 Not Used
            'Bit #4-Bit13 StpSdwnScrn_CNFG_BIT: Bit #4-Bit13-StopShutdowScreenRdbtn
            'Bit #4-Bit14 GSM_LOC_STTS_BIT 'Bit #4-Bit14 GSMLocActiveChckBx
            'Bit #4-Bit15 Not Used
            Tmp = CnfgPrgPrm.BitParam(3)

            ''bit 0-SndSMStoGens_CNFG_BIT
            If ChckBx_Cnfg_SmsCommandsEnb.Checked Then
                ' Bits 11, 12 and 15 of BitParam(3) are not handled below and keep their previous
                ' values.
                Tmp = Tmp Or BSET(0)
            Else
                Tmp = Tmp And BCLR(0)
            End If
            ''bit 1-ReadytoAutoBitTag_CNFG_BIT
            If ChckBx_Cnfg_OpenWithLastMode.Checked Then
                Tmp = Tmp Or BSET(1)
            Else
                Tmp = Tmp And BCLR(1)
            End If
            ''bit 2-SndEmilonMainsChng_CNFG_BIT 'Added 6/15/2011 Before this was used for Email on IP has changed
            If ChckBx_Cnfg_EMailOnMainsChange.Checked Then
                Tmp = Tmp Or BSET(2)
            Else
                Tmp = Tmp And BCLR(2)
            End If
            ''bit 3-NOT_RDY_AUTO_CNFG_BIT
            If ChckBx_Cnfg_CheckAutoNotReady.Checked Then
                Tmp = Tmp Or BSET(3)
            Else
                Tmp = Tmp And BCLR(3)
            End If


            ''bit 4-Use MPU pulses for Fuel Counting
            If ChckBx_FuelCounterPulsesFromMPU.Checked Then
                Tmp = Tmp Or BSET(4)
            Else
                Tmp = Tmp And BCLR(4)
            End If

            ''bit 5-Display 0 as Litre else 1
            If CmbBx_FuelVolumeUnit.SelectedIndex > 0 Then
                ' Any entry after the first sets bit 5. No selection (-1) clears it, the same as
                ' index 0.
                Tmp = Tmp Or BSET(5)
            Else
                Tmp = Tmp And BCLR(5)
            End If

            ' bit 6-SendSMSonEngineRunStop, per the table above.
            If ChckBx_Cnfg_SmsOnEngineRunStop.Checked Then
                Tmp = Tmp Or BSET(6)
            Else
                Tmp = Tmp And BCLR(6)
            End If

            ' bit 7-SendEmailonEngineRunStop, per the table above.
            If ChckBx_Cnfg_EMailOnEngineRunStop.Checked Then
                Tmp = Tmp Or BSET(7)
            Else
                Tmp = Tmp And BCLR(7)
            End If

            ' bit 8. Index 0 clears it, and any later index sets it. No selection (-1) counts as
            ' index 0.
            If CmbBx_FuelCntType.SelectedIndex > 0 Then '0=freqency else =pulse
                Tmp = Tmp Or BSET(8)
            Else
                Tmp = Tmp And BCLR(8)
            End If


            ''bit 9-EnableSystemTimersAgingDualEqualization
            If ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked Then
                ' bit 9 and bit 10 below are independent of the CT location bit 3 in BitParam(1).
                ' Both are sent as set here.
                Tmp = Tmp Or BSET(9)
            Else
                Tmp = Tmp And BCLR(9)
            End If

            ''bit 10-CtSecondayCircuit
            If ChckBx_Cnfg_CTSec.Checked Then
                Tmp = Tmp Or BSET(10)
            Else
                Tmp = Tmp And BCLR(10)
            End If


            ''Bit #13-StpSdwnScrn_CNFG_BIT
            If ChckBx_Cnfg_StpStsScr.Checked Then
                Tmp = Tmp Or BSET(13)
            Else
                Tmp = Tmp And BCLR(13)
            End If
            ''bit 14-GSM_LOC_STTS_BIT
            If ChckBx_Cnfg_GSMLocActive.Checked Then
                Tmp = Tmp Or BSET(14)
            Else
                Tmp = Tmp And BCLR(14)
            End If

            ' Every bit written to BitParam(3) comes from controls on this page or its sub tabs.
            ' If a control moves to another page, its bit still has to be set here or it keeps its
            ' old value.
            CnfgPrgPrm.BitParam(3) = Tmp

            ''========================================================UNIT EXERCISER PARAMETERS===================================================
            Dim addr As UInt16
            ' UnitExerciser GroupBox Controls
            ''1-day and week - STRT_DAY_CNFG_ADDR = MdExrDay1.Value, MdExrWk1.Value
            addr = 0
            ' Packs the day index into the high byte and the week index into the low byte. Shift
            ' binds tighter than And, so this is (index << 8) And &HFF00. For example, day 3 and
            ' week 2 give &H0302 = 770. With nothing selected, SelectedIndex is -1 and each byte
            ' becomes 255, giving &HFFFF.
            addr = CmbBx_Cnfg_MdExrDay1.SelectedIndex << 8 And &HFF00
            addr = addr + (CmbBx_Cnfg_MdExrWk1.SelectedIndex And &HFF)
            ' These go to CnfgExtrPrm, not CnfgPrgPrm. Registers 30-50 hold seven periods of three
            ' words each: day/week, start, duration. Period n starts at 30 + 3*(n-1).
            CnfgExtrPrm.SRegParam(30) = addr

            ''2-Exerciser Start Time  EXRSZR_STRT_TM_HR_CNFG_ADDR = DtTmPckr_ExrStrTm1.Value.Minute, .Hour
            addr = DtTmPckr_ExrStrTm1.Value.Minute << 8 And &HFF00
            addr = addr + (DtTmPckr_ExrStrTm1.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(31) = addr

            '3- Exerciser Duration Time EXRSZR_DUR_TME_HR_CNFG_ADDR = DtTmPckr_ExrDrtTm1.Value.Minute, .Hour
            addr = DtTmPckr_ExrDrtTm1.Value.Minute << 8 And &HFF00
            addr = addr + (DtTmPckr_ExrDrtTm1.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(32) = addr

            ''4-day and week - STRT_DAY_CNFG_ADDR = MdExrDay2.Value, MdExrWk2.Value
            addr = CmbBx_Cnfg_MdExrDay2.SelectedIndex << 8 And &HFF00
            addr = addr + (CmbBx_Cnfg_MdExrWk2.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(33) = addr

            ''5-SQ_ExrStrTm2 Tseconds Exerciser Start Time  EXRSZR_STRT_TM_HR_CNFG_ADDR = DtTmPckr_ExrStrTm2.Value.Minute, .Hour
            addr = DtTmPckr_ExrStrTm2.Value.Minute << 8 And &HFF00
            addr = addr + (DtTmPckr_ExrStrTm2.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(34) = addr

            '6- Exerciser Duration Time EXRSZR_DUR_TME_HR_CNFG_ADDR = DtTmPckr_ExrDrtTm2.Value.Minute, .Hour
            addr = DtTmPckr_ExrDrtTm2.Value.Minute << 8 And &HFF00
            addr = addr + (DtTmPckr_ExrDrtTm2.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(35) = addr

            ''7-day and week - STRT_DAY_CNFG_ADDR = MdExrDay3.Value, MdExrWk3.Value
            addr = CmbBx_Cnfg_MdExrDay3.SelectedIndex << 8 And &HFF00
            addr = addr + (CmbBx_Cnfg_MdExrWk3.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(36) = addr

            ''8-SQ_ExrStrTm3 Thirds Exerciser Start Time  EXRSZR_STRT_TM_HR_CNFG_ADDR = DtTmPckr_ExrStrTm3.Value.Minute, .Hour
            addr = DtTmPckr_ExrStrTm3.Value.Minute << 8 And &HFF00
            addr = addr + (DtTmPckr_ExrStrTm3.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(37) = addr

            '9- Exerciser Duration Time EXRSZR_DUR_TME_HR_CNFG_ADDR = DtTmPckr_ExrDrtTm3.Value.Minute, .Hour
            addr = DtTmPckr_ExrDrtTm3.Value.Minute << 8 And &HFF00
            addr = addr + (DtTmPckr_ExrDrtTm3.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(38) = addr

            ''10-day and week - STRT_DAY_CNFG_ADDR = MdExrDay4.Value, MdExrWk4.Value
            addr = CmbBx_Cnfg_MdExrDay4.SelectedIndex << 8 And &HFF00
            addr = addr + (CmbBx_Cnfg_MdExrWk4.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(39) = addr

            ''11-SQ_ExrStrTm4 Fourths Exerciser Start Time  EXRSZR_STRT_TM_HR_CNFG_ADDR = DtTmPckr_ExrStrTm4.Value.Minute, .Hour
            addr = DtTmPckr_ExrStrTm4.Value.Minute << 8 And &HFF00
            addr = addr + (DtTmPckr_ExrStrTm4.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(40) = addr

            '12- Exerciser Duration Time EXRSZR_DUR_TME_HR_CNFG_ADDR = DtTmPckr_ExrDrtTm4.Value.Minute, .Hour
            addr = DtTmPckr_ExrDrtTm4.Value.Minute << 8 And &HFF00
            addr = addr + (DtTmPckr_ExrDrtTm4.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(41) = addr

            ''13-day and week - STRT_DAY_CNFG_ADDR = MdExrDay5.Value, MdExrWk5.Value
            addr = CmbBx_Cnfg_MdExrDay5.SelectedIndex << 8 And &HFF00
            addr = addr + (CmbBx_Cnfg_MdExrWk5.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(42) = addr

            ''14-SQ_ExrStrTm5 Fifths Exerciser Start Time  EXRSZR_STRT_TM_HR_CNFG_ADDR = DtTmPckr_ExrStrTm5.Value.Minute, .Hour
            addr = DtTmPckr_ExrStrTm5.Value.Minute << 8 And &HFF00
            addr = addr + (DtTmPckr_ExrStrTm5.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(43) = addr

            '15- Exerciser Duration Time EXRSZR_DUR_TME_HR_CNFG_ADDR = DtTmPckr_ExrDrtTm5.Value.Minute, .Hour
            addr = DtTmPckr_ExrDrtTm5.Value.Minute << 8 And &HFF00
            addr = addr + (DtTmPckr_ExrDrtTm5.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(44) = addr

            ''16-day and week - STRT_DAY_CNFG_ADDR = MdExrDay6.Value, MdExrWk6.Value
            addr = CmbBx_Cnfg_MdExrDay6.SelectedIndex << 8 And &HFF00
            addr = addr + (CmbBx_Cnfg_MdExrWk6.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(45) = addr

            ''17-SQ_ExrStrTm6 Sixths Exerciser Start Time  EXRSZR_STRT_TM_HR_CNFG_ADDR = DtTmPckr_ExrStrTm6.Value.Minute, .Hour
            addr = DtTmPckr_ExrStrTm6.Value.Minute << 8 And &HFF00
            addr = addr + (DtTmPckr_ExrStrTm6.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(46) = addr

            '18- Exerciser Duration Time EXRSZR_DUR_TME_HR_CNFG_ADDR = DtTmPckr_ExrDrtTm6.Value.Minute, .Hour
            addr = DtTmPckr_ExrDrtTm6.Value.Minute << 8 And &HFF00
            addr = addr + (DtTmPckr_ExrDrtTm6.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(47) = addr

            ''19-day and week - STRT_DAY_CNFG_ADDR = MdExrDay7.Value, MdExrWk7.Value
            addr = CmbBx_Cnfg_MdExrDay7.SelectedIndex << 8 And &HFF00
            addr = addr + (CmbBx_Cnfg_MdExrWk7.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(48) = addr

            ''20-SQ_ExrStrTm7 Sevenths Exerciser Start Time  EXRSZR_STRT_TM_HR_CNFG_ADDR = DtTmPckr_ExrStrTm7.Value.Minute, .Hour
            addr = DtTmPckr_ExrStrTm7.Value.Minute << 8 And &HFF00
            addr = addr + (DtTmPckr_ExrStrTm7.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(49) = addr

            '21- Exerciser Duration Time EXRSZR_DUR_TME_HR_CNFG_ADDR = DtTmPckr_ExrDrtTm7.Value.Minute, .Hour
            addr = DtTmPckr_ExrDrtTm7.Value.Minute << 8 And &HFF00
            addr = addr + (DtTmPckr_ExrDrtTm7.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(50) = addr

            '*************************************************Weekly Schedule Tab, Bit Registers*************************************************
            Dim LpCntr As Integer

            ''Write to SQ_WklySchdleMn(16addr) = ChckdLBx_Cnfg_WklySch_Mon rows (0-15), & ChckdLBx_Cnfg_WklySch_Mon rows (16-23) to
            'CnfgExtrPrm.SRegParam(16), (17)
            'Write to SQ_WklySchdleTues(16addr) = ChckdLBx_Cnfg_WklySch_Tue rows (0-15), & ChckdLBx_Cnfg_WklySch_Tue (16-23)to
            'CnfgExtrPrm.SRegParam(18), (19)
            'Write to SQ_WklySchdleWed(16addr) = ChckdLBx_Cnfg_WklySch_Wed rows (0-15), & ChckdLBx_Cnfg_WklySch_Wed (16-23)to
            'CnfgExtrPrm.SRegParam(20), (21)
            'Write to SQ_WklySchdleThurs(16addr) = ChckdLBx_Cnfg_WklySch_Thu rows (0-15), & ChckdLBx_Cnfg_WklySch_Thu rows (16-23) to
            'CnfgExtrPrm.SRegParam(22), (23)
            'Write to SQ_WklySchdleFri(16addr) = ChckdLBx_Cnfg_WklySch_Fri rows (0-15), & ChckdLBx_Cnfg_WklySch_Fri rows (16-23) to
            'CnfgExtrPrm.SRegParam(24), (25)
            'Write to SQ_WklySchdleSat(16addr) = ChckdLBx_Cnfg_WklySch_Sat rows (0-15), & ChckdLBx_Cnfg_WklySch_Sat rows (16-23) to
            'CnfgExtrPrm.SRegParam(26), (27)
            'Write to SQ_WklySchdleSun(16addr) = ChckdLBx_Cnfg_WklySch_Sun rows (0-15), & ChckdLBx_Cnfg_WklySch_Sun rows (16-23) to
            'CnfgExtrPrm.SRegParam(28), (29)

            '************************************Moved the Weeklyschdule hear so it is all together ********************************

            ' Monday, have to do a 16 and a 8 bit sections for each monday - sunday
            ' bit array is 24 bits long, 3 bytes- first byte mask all options are inclusive
            'low = 1 $01 0x0001
            ' low= 2 $02 0x0002
            ' low= 4 $04 0x0004
            ' low= 8 $08 0x0008
            ' low= 16 $10 0x0010
            ' low= 32 $20 0x0020
            ' low= 64 $40 0x0040
            ' low= 128 $80 0x0080
            '------------------18
            ' low = 256  $100 0x0100
            ' low = 512  $200 0x0200
            'low = 1024 $400 0x0400
            'low 2048 $800 0x0800
            'low 4096 $1000 0x1000
            'low 8192 $2000 0x2000
            'low 16384  $4000 0x4000
            'low= 32768 $$8000 0x8000


            Tmp = 0
            ' Tmp is reset to 0 for each day, so the schedule word is rebuilt from the list alone
            ' and never merged with the value already in the table. That makes the BCLR branch a
            ' no-op here. The list must have at least 24 rows, or GetItemChecked throws and the
            ' later days are left unwritten.
            For LpCntr = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(LpCntr) Then
                    Tmp = Tmp Or BSET(LpCntr)
                Else
                    Tmp = Tmp And BCLR(LpCntr)
                End If
            Next
            ' Monday uses registers 16 and 17, and each later day uses the next two, through
            ' Sunday at 28 and 29.
            CnfgExtrPrm.SRegParam(16) = Tmp

            Tmp = 0
            ' Rows 16-23 go into bits 0-7 of the second word, so bits 8-15 of that word are always
            ' 0. For example, with rows 0 and 17 checked, register 16 = 1 and register 17 = 2.
            For LpCntr = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(LpCntr + 16) Then
                    Tmp = Tmp Or BSET(LpCntr)
                Else
                    Tmp = Tmp And BCLR(LpCntr)
                End If
            Next
            CnfgExtrPrm.SRegParam(17) = Tmp

            Tmp = 0
            ' Same split as Monday: rows 0-15 go into the first word and rows 16-23 into the low
            ' byte of the next.
            For LpCntr = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(LpCntr) Then
                    Tmp = Tmp Or BSET(LpCntr)
                Else
                    Tmp = Tmp And BCLR(LpCntr)
                End If
            Next
            CnfgExtrPrm.SRegParam(18) = Tmp

            Tmp = 0
            For LpCntr = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(LpCntr + 16) Then
                    Tmp = Tmp Or BSET(LpCntr)
                Else
                    Tmp = Tmp And BCLR(LpCntr)
                End If
            Next
            CnfgExtrPrm.SRegParam(19) = Tmp

            Tmp = 0
            For LpCntr = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(LpCntr) Then
                    Tmp = Tmp Or BSET(LpCntr)
                Else
                    Tmp = Tmp And BCLR(LpCntr)
                End If
            Next
            CnfgExtrPrm.SRegParam(20) = Tmp

            Tmp = 0
            For LpCntr = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(LpCntr + 16) Then
                    Tmp = Tmp Or BSET(LpCntr)
                Else
                    Tmp = Tmp And BCLR(LpCntr)
                End If
            Next
            CnfgExtrPrm.SRegParam(21) = Tmp

            Tmp = 0
            For LpCntr = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(LpCntr) Then
                    Tmp = Tmp Or BSET(LpCntr)
                Else
                    Tmp = Tmp And BCLR(LpCntr)
                End If
            Next
            CnfgExtrPrm.SRegParam(22) = Tmp

            Tmp = 0
            For LpCntr = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(LpCntr + 16) Then
                    Tmp = Tmp Or BSET(LpCntr)
                Else
                    Tmp = Tmp And BCLR(LpCntr)
                End If
            Next
            CnfgExtrPrm.SRegParam(23) = Tmp

            Tmp = 0
            For LpCntr = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(LpCntr) Then
                    Tmp = Tmp Or BSET(LpCntr)
                Else
                    Tmp = Tmp And BCLR(LpCntr)
                End If
            Next
            CnfgExtrPrm.SRegParam(24) = Tmp

            Tmp = 0
            For LpCntr = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(LpCntr + 16) Then
                    Tmp = Tmp Or BSET(LpCntr)
                Else
                    Tmp = Tmp And BCLR(LpCntr)
                End If
            Next
            CnfgExtrPrm.SRegParam(25) = Tmp

            Tmp = 0
            For LpCntr = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(LpCntr) Then
                    Tmp = Tmp Or BSET(LpCntr)
                Else
                    Tmp = Tmp And BCLR(LpCntr)
                End If
            Next
            CnfgExtrPrm.SRegParam(26) = Tmp

            Tmp = 0
            For LpCntr = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(LpCntr + 16) Then
                    Tmp = Tmp Or BSET(LpCntr)
                Else
                    Tmp = Tmp And BCLR(LpCntr)
                End If
            Next
            CnfgExtrPrm.SRegParam(27) = Tmp

            Tmp = 0
            For LpCntr = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(LpCntr) Then
                    Tmp = Tmp Or BSET(LpCntr)
                Else
                    Tmp = Tmp And BCLR(LpCntr)
                End If
            Next
            CnfgExtrPrm.SRegParam(28) = Tmp

            Tmp = 0
            For LpCntr = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(LpCntr + 16) Then
                    Tmp = Tmp Or BSET(LpCntr)
                Else
                    Tmp = Tmp And BCLR(LpCntr)
                End If
            Next
            ' Sunday's second word is the last register this method writes.
            CnfgExtrPrm.SRegParam(29) = Tmp

            '************************************************************************************************************************************

        Catch ex As Exception
            ' The user is told which conversion failed.
            MsgBox("GetPageModuleConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub

#End Region ' Module Configuration Page Functions


End Class
End Namespace
