' Reads the module configuration page's controls and writes them into the register images
' CnfgPrgPrm and CnfgExtrPrm. Numeric boxes, combo indexes and track bars are converted and stored
' directly into SRegParam and WRegParam slots. Check boxes are gathered in the local accumulators
' ModuleBitSum or TempByt, which are then stored as whole 16-bit words. Exercise schedules and
' weekly check-list grids go into CnfgExtrPrm.SRegParam(16) to (50). SNTP address text is
' converted to bytes and fitted to the length the address arrays already have. Steps run strictly
' top to bottom inside one Try, so the first conversion that throws ends the copy.
Option Explicit On

Imports System.ComponentModel.ByteConverter
Imports System.Data.OleDb
Imports System.Data.OleDb.OleDbConnection
Imports System.Math
Imports System.IO.File

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the configuration screen into the CnfgPrgPrm and CnfgExtrPrm registers. Any exception
    ''' is caught and shown in a message; registers written before the failing step keep their new
    ''' values and later ones keep their old values.
    ''' </summary>
    Private Sub GetPageModuleConfig()

        ' Holds the tested condition for the SIM PIN check, each weekly check-list item and the
        ' Modbus master box; it carries no value from one step to the next.
        Dim localVar As Boolean ' Used in all If selections

        ' Read-modify-write accumulator: loaded from BitParam(0) to (3) in turn, edited bit by
        ' bit, then stored back. BitParam(4) is built in TempByt instead.
        Dim ModuleBitSum As UShort ' apply 16 bits to cnfgprgprm.bitparam(0 ... 4)
        ' Holds packed two-byte schedule words and weekly masks, not single bytes; each use starts
        ' from a fresh assignment.
        Dim TempByt As UShort

        ' Index into the weekly check lists, reset to 0 before each loop.
        Dim i As Integer

        Try

            ' configuration parameters
            CnfgPrgPrm.SRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_LcdCntrst.Value)
            ' NumericUpDown.Value is a Decimal, and Convert.ToUInt16 rounds it to the nearest
            ' whole number with ties to even, so 2.5 gives 2. A value below 0 or above 65535
            ' throws OverflowException and jumps to the Catch.
            CnfgPrgPrm.SRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_ScrnScrlTmr.Value)

            ' The combo position itself is stored, so reordering the list items changes the code
            ' that is written. With nothing selected, SelectedIndex is -1, CUShort throws
            ' OverflowException and the copy stops here.
            CnfgPrgPrm.SRegParam(2) = CUShort(CmbBx_Cnfg_Lng.SelectedIndex)

            CnfgPrgPrm.SRegParam(3) = CUShort(CmbBx_Cnfg_GDefDsply.SelectedIndex)

            CnfgPrgPrm.SRegParam(4) = Convert.ToUInt16(NumUpDwn_Cnfg_FltHldOf.Value)
            CnfgPrgPrm.SRegParam(5) = Convert.ToUInt16(NumUpDwn_Cnfg_AlrmRly.Value)

            ' Same Decimal-to-UInt16 conversion and range rules as the slots above.
            CnfgPrgPrm.SRegParam(6) = Convert.ToUInt16(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)

            ' GSM Pin
            localVar = (MskdTxtBx_Cnfg_SimCPin.Text = "")
            ' An empty box stores 0 rather than throwing. Any other text must parse as a whole
            ' number from 0 to 65535, or Convert.ToUInt16 throws FormatException or
            ' OverflowException.
            If localVar Then
                CnfgPrgPrm.SRegParam(11) = 0
            Else
                CnfgPrgPrm.SRegParam(11) = Convert.ToUInt16(MskdTxtBx_Cnfg_SimCPin.Text)
            End If

            ' The screen value is divided by 5 in Decimal before rounding. For example 250 gives
            ' 50, 12 gives 2.4 and so 2, and 17.5 gives 3.5 and so 4 (ties to even). Reading the
            ' value back to the screen needs the matching multiply by 5.
            CnfgPrgPrm.SRegParam(15) = Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOn.Value / 5)
            CnfgPrgPrm.SRegParam(43) = Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOff.Value / 5)
            ' Slots are written out of index order (15, 43, 44, then 16), so a failure here leaves
            ' 16 and later slots unchanged even though 43 and 44 were set.
            CnfgPrgPrm.SRegParam(44) = CUShort(CmbBx_Cnfg_UntFnctntly.SelectedIndex)

            CnfgPrgPrm.SRegParam(16) = Convert.ToUInt16(NumUpDwn_Cnfg_RtcCoef.Value)

            ' Three timers copied straight across with the same Decimal rounding and 0 to 65535
            ' range.
            CnfgPrgPrm.SRegParam(56) = Convert.ToUInt16(NumUpDwn_Cnfg_DtLogPeriod.Value)
            CnfgPrgPrm.SRegParam(57) = Convert.ToUInt16(NumUpDwn_Cnfg_BckLghOffTmr.Value)
            CnfgPrgPrm.SRegParam(58) = Convert.ToUInt16(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)

            ' Time zone correction
            CnfgPrgPrm.SRegParam(59) = CUShort(TrckBr_Cnfg_LclTmZn.Value)

            ' SNTP poll
            CnfgPrgPrm.WRegParam(3) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTP_RfrshRt.Value)

            ' Both SNTP port numbers must fit in 0 to 65535 or the conversion throws.
            CnfgPrgPrm.WRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTPPort1.Value)
            CnfgPrgPrm.WRegParam(2) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTPPort2.Value)

            ' ModuleBitSum initialised as CnfgPrgPrm.BitParam(1)
            ModuleBitSum = CnfgPrgPrm.BitParam(1)

            ' Each check box below either ORs in the BSET mask for its position or ANDs in the
            ' BCLR mask. Positions 0, 1 and 2 are not passed to BSET or BCLR in this block, so
            ' they keep what BitParam(1) held on entry.
            If ChckBx_Cnfg_StsPrmptEn.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(14)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(14)
            End If
            If ChckBx_Cnfg_RemConEn.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(12)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(12)
            End If
            If ChckBx_Cnfg_EngCntOnly.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(13)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(13)
            End If
            If ChckBx_Cnfg_EvntPrdc.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(5)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(5)
            End If
            If ChckBx_Cnfg_EvntMdChng.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(6)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(6)
            End If
            If ChckBx_Cnfg_EvntMnFail.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(7)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(7)
            End If
            If ChckBx_Cnfg_EvntMnRstr.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(8)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(8)
            End If
            If ChckBx_Cnfg_EvntShtDwn.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(9)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(9)
            End If
            If ChckBx_Cnfg_EvntLdDmp.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(10)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(10)
            End If
            If ChckBx_Cnfg_EvntWrn.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(11)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(11)
            End If

            If ChckBx_Cnfg_EvntPgmEnt.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(15)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(15)
            End If

            ' Only combo index 1 sets position 4. Index 0, any index of 2 or more, and -1 (nothing
            ' selected) all take the BCLR branch.
            If (CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1) Then
                ModuleBitSum = ModuleBitSum Or BSET(4)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(4)
            End If

            ' The two radio buttons are tested separately. If neither is checked, position 3 is
            ' neither set nor cleared and keeps its value from BitParam(1).
            If (RdBtn_Cnfg_CTLctn_Load.Checked = True) Then
                ModuleBitSum = ModuleBitSum Or BSET(3)
            ElseIf (RdBtn_Cnfg_CTLctn_Gens.Checked = True) Then
                ModuleBitSum = ModuleBitSum And BCLR(3)
            End If
            ' Stored only after all positions are applied, so a throw earlier in this block leaves
            ' BitParam(1) untouched.
            CnfgPrgPrm.BitParam(1) = ModuleBitSum

            ' Same pattern as BitParam(1). Positions 0, 2, 3, 4, 9, 12, 13 and 15 are driven by
            ' check boxes; 1, 5 to 8, 10, 11 and 14 are not named here and carry over from the
            ' current register.
            ModuleBitSum = CnfgPrgPrm.BitParam(0)

            If ChckBx_Cnfg_IntAlrmRly.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(0)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(0)
            End If
            If ChckBx_Cnfg_WrnBfrStrt.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(12)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(12)
            End If
            If ChckBx_Cnfg_LtchAllWrn.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(13)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(13)
            End If


            If ChckBx_Cnfg_EmrBckUp.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(2)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(2)
            End If

            If ChckBx_Cnfg_DlydSimMain.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(4)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(4)
            End If

            If ChckBx_Cnfg_OilPrsSwPr.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(9)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(9)
            End If

            If ChckBx_Cnfg_MdExrOnLd.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(3)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(3)
            End If


            If ChckBx_Cnfg_MdExrEnb.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(15)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(15)
            End If
            ' Positions 12 and 13 also appear in BitParam(1) above, but these are separate words,
            ' so the two writes do not interfere.
            CnfgPrgPrm.BitParam(0) = ModuleBitSum

            ' Positions 1 to 14 are each driven by one check box. Positions 0 and 15 are not named
            ' and keep the current register value.
            ModuleBitSum = CnfgPrgPrm.BitParam(2)

            If ChckBx_Cnfg_RvrsCTDir.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(1)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(1)
            End If

            If ChckBx_Cnfg_SmsOnIPChng.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(2)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(2)
            End If

            If ChckBx_Cnfg_EMailOnIPChng.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(3)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(3)
            End If

            If ChckBx_Cnfg_WebCntrl.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(4)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(4)
            End If

            If ChckBx_Cnfg_WebPrgrm.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(5)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(5)
            End If

            If ChckBx_Cnfg_EthrntGtwyEnb.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(6)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(6)
            End If

            If ChckBx_Cnfg_GprsGtWyEnb.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(7)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(7)
            End If

            If ChckBx_Cnfg_EvntEngStr.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(8)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(8)
            End If

            If ChckBx_Cnfg_EvntEngStp.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(9)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(9)
            End If

            If ChckBx_Cnfg_EvntGnsOnLd.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(10)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(10)
            End If

            If ChckBx_Cnfg_EvntGnsOffLd.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(11)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(11)
            End If

            ' Position 12 of this word is distinct from position 12 of BitParam(0) and
            ' BitParam(1); each word is stored separately.
            If ChckBx_Cnfg_RmtLckEn.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(12)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(12)
            End If

            If ChckBx_Cnfg_CheckUnitNotTested.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(13)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(13)
            End If

            If ChckBx_Cnfg_DisStopLoadDump.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(14)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(14)
            End If
            CnfgPrgPrm.BitParam(2) = ModuleBitSum

            ' register "enbl_registers_channel3"
            ModuleBitSum = CnfgPrgPrm.BitParam(3)

            If ChckBx_Cnfg_SmsCommandsEnb.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(0)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(0)
            End If

            If ChckBx_Cnfg_OpenWithLastMode.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(1)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(1)
            End If

            If ChckBx_Cnfg_EMailOnMainsChange.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(2)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(2)
            End If

            If ChckBx_Cnfg_CheckAutoNotReady.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(3)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(3)
            End If

            If ChckBx_FuelCounterPulsesFromMPU.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(4)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(4)
            End If

            ' Tested with > 0, so index 0 and -1 (no selection) both clear position 5, and any
            ' later entry sets it.
            If CmbBx_FuelVolumeUnit.SelectedIndex > 0 Then
                ModuleBitSum = ModuleBitSum Or BSET(5)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(5)
            End If

            If ChckBx_Cnfg_SmsOnEngineRunStop.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(6)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(6)
            End If

            If ChckBx_Cnfg_EMailOnEngineRunStop.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(7)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(7)
            End If

            ' Same > 0 rule as the fuel volume unit: only the first entry or no selection leaves
            ' position 8 cleared.
            If CmbBx_FuelCntType.SelectedIndex > 0 Then
                ModuleBitSum = ModuleBitSum Or BSET(8)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(8)
            End If

            If ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(9)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(9)
            End If

            If ChckBx_Cnfg_CTSec.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(10)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(10)
            End If

            If ChckBx_Cnfg_StpStsScr.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(13)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(13)
            End If

            If ChckBx_Cnfg_GSMLocActive.Checked Then
                ModuleBitSum = ModuleBitSum Or BSET(14)
            Else
                ModuleBitSum = ModuleBitSum And BCLR(14)
            End If


            ' Last of the read-modify-write words. BitParam(4) below is rebuilt from zero rather
            ' than read first.
            CnfgPrgPrm.BitParam(3) = ModuleBitSum


            ' collect exercise register info 
            ' exercise_day_w:id for sundy to everyday

            TempByt = 0

            ' Day index goes in the high byte and week index in the low byte. For example day 3
            ' and week 2 give (3 << 8) + 2 = &H302 = 770. With no selection, -1 << 8 And &HFF00
            ' gives &HFF00, and -1 And &HFF gives 255, so an unselected combo stores 255 in its
            ' byte instead of throwing.
            TempByt = (CmbBx_Cnfg_MdExrDay1.SelectedIndex << 8) And &HFF00 ' pick up day
            TempByt = TempByt + (CmbBx_Cnfg_MdExrWk1.SelectedIndex And &HFF) ' pick up wk 
            ' The seven exercises each use three consecutive slots (day/week, start, duration):
            ' exercise n starts at slot 30 + 3 × (n - 1), so exercise 7 ends at slot 50.
            CnfgExtrPrm.SRegParam(30) = TempByt  'day and wek for first exercise

            ' start exercise 
            TempByt = ((DtTmPckr_ExrStrTm1.Value).Minute << 8) And &HFF00
            ' Unlike the day/week word, the minute is in the high byte and the hour in the low
            ' byte. For example 07:30 gives (30 << 8) + 7 = 7687. The picker's date and seconds
            ' are dropped.
            TempByt = TempByt + ((DtTmPckr_ExrStrTm1.Value).Hour And &HFF)
            CnfgExtrPrm.SRegParam(31) = TempByt

            ' 'duration '
            TempByt = ((DtTmPckr_ExrDrtTm1.Value).Minute << 8) And &HFF00
            ' Duration is read from the time of day of a picker using the same minute-high,
            ' hour-low layout. For example 01:15 gives (15 << 8) + 1 = 3841.
            TempByt = TempByt + ((DtTmPckr_ExrDrtTm1.Value).Hour And &HFF)
            CnfgExtrPrm.SRegParam(32) = TempByt

            ' schedule day and week 2 
            TempByt = (CmbBx_Cnfg_MdExrDay2.SelectedIndex << 8) And &HFF00
            TempByt = TempByt + (CmbBx_Cnfg_MdExrWk2.SelectedIndex And &HFF)
            ' Second exercise uses the same packing, including 255 for an unselected day or week.
            CnfgExtrPrm.SRegParam(33) = TempByt  'day and wek for second exercise

            ' start exercise 2
            TempByt = ((DtTmPckr_ExrStrTm2.Value).Minute << 8) And &HFF00
            TempByt = TempByt + ((DtTmPckr_ExrStrTm2.Value).Hour And &HFF)
            ' Same minute-high, hour-low layout as the first start time.
            CnfgExtrPrm.SRegParam(34) = TempByt

            ' 'duration 2'
            TempByt = ((DtTmPckr_ExrDrtTm2.Value).Minute << 8) And &HFF00
            TempByt = TempByt + ((DtTmPckr_ExrDrtTm2.Value).Hour And &HFF)
            ' Same duration packing as the first exercise.
            CnfgExtrPrm.SRegParam(35) = TempByt

            ' schedule day and week 3 
            TempByt = (CmbBx_Cnfg_MdExrDay3.SelectedIndex << 8) And &HFF00
            TempByt = TempByt + (CmbBx_Cnfg_MdExrWk3.SelectedIndex And &HFF)
            ' Third exercise, same day-high, week-low layout.
            CnfgExtrPrm.SRegParam(36) = TempByt  'day and wek for third exercise

            ' start exercise 3
            TempByt = ((DtTmPckr_ExrStrTm3.Value).Minute << 8) And &HFF00
            TempByt = TempByt + ((DtTmPckr_ExrStrTm3.Value).Hour And &HFF)
            CnfgExtrPrm.SRegParam(37) = TempByt

            ' 'duration 3'
            TempByt = ((DtTmPckr_ExrDrtTm3.Value).Minute << 8) And &HFF00
            TempByt = TempByt + ((DtTmPckr_ExrDrtTm3.Value).Hour And &HFF)
            CnfgExtrPrm.SRegParam(38) = TempByt


            ' schedule day and week 4 
            TempByt = (CmbBx_Cnfg_MdExrDay4.SelectedIndex << 8) And &HFF00
            TempByt = TempByt + (CmbBx_Cnfg_MdExrWk4.SelectedIndex And &HFF) ' pick up wk 
            ' Fourth exercise, same layout, slots 39 to 41.
            CnfgExtrPrm.SRegParam(39) = TempByt  ' day and wek for fourth exercise

            ' start exercise 4
            TempByt = ((DtTmPckr_ExrStrTm4.Value).Minute << 8) And &HFF00
            TempByt = TempByt + ((DtTmPckr_ExrStrTm4.Value).Hour And &HFF)
            CnfgExtrPrm.SRegParam(40) = TempByt

            ' 'duration 4'
            TempByt = ((DtTmPckr_ExrDrtTm4.Value).Minute << 8) And &HFF00
            TempByt = TempByt + ((DtTmPckr_ExrDrtTm4.Value).Hour And &HFF)
            CnfgExtrPrm.SRegParam(41) = TempByt

            ' schedule day and week 5
            TempByt = (CmbBx_Cnfg_MdExrDay5.SelectedIndex << 8) And &HFF00 ' pick up day
            TempByt = TempByt + (CmbBx_Cnfg_MdExrWk5.SelectedIndex And &HFF) ' pick up wk 
            ' Fifth exercise, same layout, slots 42 to 44.
            CnfgExtrPrm.SRegParam(42) = TempByt  'day and wek for fifth exercise

            ' start exercise 5
            TempByt = ((DtTmPckr_ExrStrTm5.Value).Minute << 8) And &HFF00
            TempByt = TempByt + ((DtTmPckr_ExrStrTm5.Value).Hour And &HFF)
            CnfgExtrPrm.SRegParam(43) = TempByt

            ' 'duration 5'
            TempByt = ((DtTmPckr_ExrDrtTm5.Value).Minute << 8) And &HFF00
            TempByt = TempByt + ((DtTmPckr_ExrDrtTm5.Value).Hour And &HFF)
            CnfgExtrPrm.SRegParam(44) = TempByt


            ' schedule day and week 6
            TempByt = (CmbBx_Cnfg_MdExrDay6.SelectedIndex << 8) And &HFF00 ' pick up day
            TempByt = TempByt + (CmbBx_Cnfg_MdExrWk6.SelectedIndex And &HFF) ' pick up wk 
            ' Sixth exercise, same layout, slots 45 to 47.
            CnfgExtrPrm.SRegParam(45) = TempByt  'day and wek for sixth exercise

            ' start exercise 6
            TempByt = ((DtTmPckr_ExrStrTm6.Value).Minute << 8) And &HFF00
            TempByt = TempByt + ((DtTmPckr_ExrStrTm6.Value).Hour And &HFF)
            CnfgExtrPrm.SRegParam(46) = TempByt

            ' 'duration 6'
            TempByt = ((DtTmPckr_ExrDrtTm6.Value).Minute << 8) And &HFF00
            TempByt = TempByt + ((DtTmPckr_ExrDrtTm6.Value).Hour And &HFF)
            CnfgExtrPrm.SRegParam(47) = TempByt


            ' schedule day and week 7
            TempByt = (CmbBx_Cnfg_MdExrDay7.SelectedIndex << 8) And &HFF00 ' pick up day
            TempByt = TempByt + (CmbBx_Cnfg_MdExrWk7.SelectedIndex And &HFF) ' pick up wk 
            ' Seventh and last exercise, slots 48 to 50, ending the block that starts at 30.
            CnfgExtrPrm.SRegParam(48) = TempByt  'day and wek for seventh exercise

            ' start exercise 7
            TempByt = ((DtTmPckr_ExrStrTm7.Value).Minute << 8) And &HFF00
            TempByt = TempByt + ((DtTmPckr_ExrStrTm7.Value).Hour And &HFF)
            CnfgExtrPrm.SRegParam(49) = TempByt

            ' 'duration 7'
            TempByt = ((DtTmPckr_ExrDrtTm7.Value).Minute << 8) And &HFF00
            TempByt = TempByt + ((DtTmPckr_ExrDrtTm7.Value).Hour And &HFF)
            CnfgExtrPrm.SRegParam(50) = TempByt


            ' Each day's check list is read as 24 items. Items 0 to 15 fill one word and items 16
            ' to 23 fill the low eight positions of the next. A list with fewer than 24 items
            ' makes GetItemChecked throw ArgumentOutOfRangeException. TempByt starts at 0, so only
            ' checked items pass BSET into the word.
            TempByt = 0
            i = 0
            While (i <= 15)
                localVar = (ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(i) = True)
                If localVar Then
                    TempByt = TempByt Or BSET(i)
                Else
                    TempByt = TempByt And BCLR(i)
                End If
                i = i + 1
            End While
            ' Monday uses slots 16 and 17; each later day takes the next pair, ending with Sunday
            ' at 28 and 29.
            CnfgExtrPrm.SRegParam(16) = TempByt


            TempByt = 0
            i = 0
            While (i <= 7)
                ' The item index is offset by 16 while the position stays i. For example, item 17
                ' checked sets position 1 of SRegParam(17).
                localVar = (ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(i + 16) = True)
                If localVar Then
                    TempByt = TempByt Or BSET(i)
                Else
                    TempByt = TempByt And BCLR(i)
                End If
                i = i + 1
            End While
            ' Only positions 0 to 7 of this word are ever set, because TempByt starts at 0 and the
            ' loop stops at 7.
            CnfgExtrPrm.SRegParam(17) = TempByt



            TempByt = 0
            i = 0
            While (i <= 15)
                ' Tuesday follows the same 16 + 8 split into slots 18 and 19.
                localVar = (ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(i) = True)
                If localVar Then
                    TempByt = TempByt Or BSET(i)
                Else
                    TempByt = TempByt And BCLR(i)
                End If
                i = i + 1
            End While
            CnfgExtrPrm.SRegParam(18) = TempByt


            TempByt = 0
            i = 0
            While (i <= 7)
                localVar = (ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(i + 16) = True)
                If localVar Then
                    TempByt = TempByt Or BSET(i)
                Else
                    TempByt = TempByt And BCLR(i)
                End If
                i = i + 1
            End While
            CnfgExtrPrm.SRegParam(19) = TempByt


            TempByt = 0
            i = 0
            While (i <= 15)
                ' Wednesday, slots 20 and 21.
                localVar = (ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(i) = True)
                If localVar Then
                    TempByt = TempByt Or BSET(i)
                Else
                    TempByt = TempByt And BCLR(i)
                End If
                i = i + 1
            End While
            CnfgExtrPrm.SRegParam(20) = TempByt


            TempByt = 0
            i = 0
            While (i <= 7)
                localVar = (ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(i + 16) = True)
                If localVar Then
                    TempByt = TempByt Or BSET(i)
                Else
                    TempByt = TempByt And BCLR(i)
                End If
                i = i + 1
            End While
            CnfgExtrPrm.SRegParam(21) = TempByt

            TempByt = 0
            i = 0
            While (i <= 15)
                ' Thursday, slots 22 and 23.
                localVar = (ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(i) = True)
                If localVar Then
                    TempByt = TempByt Or BSET(i)
                Else
                    TempByt = TempByt And BCLR(i)
                End If
                i = i + 1
            End While
            CnfgExtrPrm.SRegParam(22) = TempByt


            TempByt = 0
            i = 0
            While (i <= 7)
                localVar = (ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(i + 16) = True)
                If localVar Then
                    TempByt = TempByt Or BSET(i)
                Else
                    TempByt = TempByt And BCLR(i)
                End If
                i = i + 1
            End While
            CnfgExtrPrm.SRegParam(23) = TempByt

            TempByt = 0
            i = 0
            While (i <= 15)
                ' Friday, slots 24 and 25.
                localVar = (ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(i) = True)
                If localVar Then
                    TempByt = TempByt Or BSET(i)
                Else
                    TempByt = TempByt And BCLR(i)
                End If
                i = i + 1
            End While
            CnfgExtrPrm.SRegParam(24) = TempByt

            TempByt = 0
            i = 0
            While (i <= 7)
                localVar = (ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(i + 16) = True)
                If localVar Then
                    TempByt = TempByt Or BSET(i)
                Else
                    TempByt = TempByt And BCLR(i)
                End If
                i = i + 1
            End While
            CnfgExtrPrm.SRegParam(25) = TempByt

            TempByt = 0
            i = 0
            While (i <= 15)
                ' Saturday, slots 26 and 27.
                localVar = (ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(i) = True)
                If localVar Then
                    TempByt = TempByt Or BSET(i)
                Else
                    TempByt = TempByt And BCLR(i)
                End If
                i = i + 1
            End While
            CnfgExtrPrm.SRegParam(26) = TempByt

            TempByt = 0
            i = 0
            While (i <= 7)
                localVar = (ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(i + 16) = True)
                If localVar Then
                    TempByt = TempByt Or BSET(i)
                Else
                    TempByt = TempByt And BCLR(i)
                End If
                i = i + 1
            End While
            CnfgExtrPrm.SRegParam(27) = TempByt

            TempByt = 0
            i = 0
            While (i <= 15)
                ' Sunday, slots 28 and 29, the last of the weekly grid.
                localVar = (ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(i) = True)
                If localVar Then
                    TempByt = TempByt Or BSET(i)
                Else
                    TempByt = TempByt And BCLR(i)
                End If
                i = i + 1
            End While
            CnfgExtrPrm.SRegParam(28) = TempByt

            TempByt = 0
            i = 0
            While (i <= 7)
                localVar = (ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(i + 16) = True)
                If localVar Then
                    TempByt = TempByt Or BSET(i)
                Else
                    TempByt = TempByt And BCLR(i)
                End If
                i = i + 1
            End While
            CnfgExtrPrm.SRegParam(29) = TempByt


            'End of extra register

            ' configuration register bit sum 4
            TempByt = 0
            ' The word starts at 0 instead of the register's value, so every position other than
            ' the one given by ModbusMasterActiveIx ends up as BCLR left it on zero.
            localVar = ChckBx_Cnfg_MdbMstrAct.Checked
            If localVar Then
                TempByt = TempByt Or BSET(ModbusMasterActiveIx)
            Else
                TempByt = TempByt And BCLR(ModbusMasterActiveIx)
            End If
            CnfgPrgPrm.BitParam(4) = TempByt

            ' convert to bytes 
            Dim tempbyts() As Byte
            ' The text is converted by StrToChr, then resized to the length the stored array
            ' already has. Longer text is cut off, and shorter text is padded with zero elements
            ' by ReDim Preserve. The stored array's size therefore never changes.
            tempbyts = StrToChr(MskdTxtBx_Cnfg_SNTPAdr1.Text())
            ' resize chars to the address length
            ReDim Preserve tempbyts(CnfgPrgPrm.SNTPAddr1.Length - 1)
            ' save SNTP address 1
            CnfgPrgPrm.SNTPAddr1 = tempbyts

            ' convert to bytes 
            tempbyts = StrToChr(MskdTxtBx_Cnfg_SNTPAdr2.Text())
            ' resize chars to the address length
            ReDim Preserve tempbyts(CnfgPrgPrm.SNTPAddr2.Length - 1)
            ' save SNTP address 2
            CnfgPrgPrm.SNTPAddr2 = tempbyts


            ' The track bar numbers do not match the slot numbers: TrackBar4 goes to 4, TrackBar5
            ' to 5 and TrackBar2 to 6. Keep this mapping when renaming controls.
            CnfgPrgPrm.WRegParam(4) = TrackBar4.Value
            CnfgPrgPrm.WRegParam(5) = TrackBar5.Value
            CnfgPrgPrm.WRegParam(6) = TrackBar2.Value


        Catch ex As Exception
            ' The exception is not rethrown, so the caller sees a normal return and cannot tell a
            ' partial copy from a full one. Only the exception's message text is shown.
            MsgBox("GetPageModuleConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try


    End Sub


End Class
End Namespace
