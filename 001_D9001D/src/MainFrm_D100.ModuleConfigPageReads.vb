' Copies the settings on the Module tab of the form into register arrays. Numeric and list
' settings go into CnfgPrgPrm.SRegParam. On/off options go into the four bit registers
' CnfgPrgPrm.BitParam(0) to (3). The seven exercise slots and the weekly schedule go into
' CnfgExtrPrm.SRegParam(16) to (50). Each bit register is read, changed one bit per control and
' written back, so bits with no control on this tab keep their earlier value. The schedule words
' are built from zero. The whole read runs inside one Try, so the first failing conversion stops
' every read after it, while registers already assigned keep their new values.
Imports System.IO.Ports
Imports System.Array
Imports System.Math
Imports System.Convert


Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form


#Region "MODULE     > Methods     > MODULE     > GET"


    '******************************************************************************************************************************
    ' SUB:
    '   Get the values for all UI controls on the Module tab.
    ' Return
    ' Nothing
    ' Implementation Notes/Assumptions
    '  See CnfgMain.ps for Bit Flag descriptions
    '*******************************************************************************************************************************
    Private Sub GetPageModuleConfig()
        ' Reused as the working word for every bit register and every weekly schedule word; it is
        ' reloaded or reset to 0 before each group, so no bits carry over from one group to the
        ' next.
        Dim BitFlgs As UInt16               'temp variable for storing shadow register value
        Dim ixBit As Integer                'bit index used by the FOR loop
        ' Holds one packed two-byte exercise value (day/week or minutes/hours) before it is
        ' stored.
        Dim WkRgstr As UInt16               'temp variable for storing register value
        ' Only the Minute and Hour of the picked time are used; the date and seconds are dropped.
        Dim TmpDtTM As DateTime             'temp variable for storing a DateTime value to convert to UInt16 value

        ' Every step below shares this Try, so a throw anywhere skips all later settings instead
        ' of only the failing one.
        Try
            ' Convert.ToUInt16 on the Decimal value rounds to the nearest whole number, with ties
            ' going to the even number. A value outside 0 to 65535 throws OverflowException and
            ' ends the read at the Catch.
            CnfgPrgPrm.SRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_LcdCntrst.Value)
            CnfgPrgPrm.SRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_ScrnScrlTmr.Value)
            ' The list position is stored, not the item text, so the register value follows the
            ' order of items in the combo box; reordering the items changes what number each
            ' choice is sent as.
            CnfgPrgPrm.SRegParam(2) = CmbBx_Cnfg_Lng.SelectedIndex
            CnfgPrgPrm.SRegParam(3) = CmbBx_Cnfg_GDefDsply.SelectedIndex
            CnfgPrgPrm.SRegParam(4) = Convert.ToUInt16(NumUpDwn_Cnfg_FltHldOf.Value)
            ' The numeric settings below follow the same rule as the one above: rounded to a whole
            ' number, and stopping the read if out of UInt16 range.
            CnfgPrgPrm.SRegParam(5) = Convert.ToUInt16(NumUpDwn_Cnfg_AlrmRly.Value)
            CnfgPrgPrm.SRegParam(6) = Convert.ToUInt16(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)
            ' An empty PIN is sent as 0. Leading zeros of other text are lost ("0123" becomes 123);
            ' text that is not a number from 0 to 65535 is reported, the register keeps its earlier
            ' value, and the settings after this one are still read.
            Dim SimPin As UInt16 = 0
            ' The warning MsgBox here is shown whatever GlblMsgBoxEnbl holds and blocks until
            ' closed; the read then carries on with the flash relay settings.
            If MskdTxtBx_Cnfg_SimCPin.Text = "" OrElse UInt16.TryParse(MskdTxtBx_Cnfg_SimCPin.Text, SimPin) Then CnfgPrgPrm.SRegParam(11) = SimPin Else MsgBox(languageDict("GSMSimCardPinNo") & " : " & languageDict("CntrsSetClearMsg3"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            ' The on time is stored in steps of 5. Example: 12 / 5 = 2.4, stored as 2; 13 / 5 =
            ' 2.6, stored as 3; 12.5 / 5 = 2.5, stored as 2 because ties round to even. Changing
            ' the divisor changes the meaning of every stored value.
            CnfgPrgPrm.SRegParam(15) = Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOn.Value / 5)
            ' The off time uses the same divide-by-5 scaling but lives at register 43, not next to
            ' the on time at 15.
            CnfgPrgPrm.SRegParam(43) = Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOff.Value / 5)
            ' Another list position stored directly, so the item order of this combo box defines
            ' the register values.
            CnfgPrgPrm.SRegParam(44) = CmbBx_Cnfg_UntFnctntly.SelectedIndex
            CnfgPrgPrm.SRegParam(16) = Convert.ToUInt16(NumUpDwn_Cnfg_RtcCoef.Value)
            CnfgPrgPrm.SRegParam(56) = Convert.ToUInt16(NumUpDwn_Cnfg_DtLogPeriod.Value)
            CnfgPrgPrm.SRegParam(57) = Convert.ToUInt16(NumUpDwn_Cnfg_BckLghOffTmr.Value)
            CnfgPrgPrm.SRegParam(58) = Convert.ToUInt16(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)
            ' The TrackBar position is an Integer and is stored without conversion, so the
            ' slider's Minimum/Maximum decide the range of values sent.
            CnfgPrgPrm.SRegParam(59) = TrckBr_Cnfg_LclTmZn.Value
            '--------------------------------------------------------------------------------------------------
            ' Get Config parameters that are bit fields in bit register 1 (present state)
            '--------------------------------------------------------------------------------------------------
            BitFlgs = CnfgPrgPrm.BitParam(1)
            'ON Control Function
            If ChckBx_Cnfg_StsPrmptEn.Checked Then
                ' Each block below touches exactly one bit: it ORs in BSET(n) when the option is
                ' on and ANDs with BCLR(n) when it is off. In register 1 the controls cover bits 3
                ' to 15; bits 0 to 2 keep whatever value was loaded.
                BitFlgs = BitFlgs Or BSET(14)
            Else
                BitFlgs = BitFlgs And BCLR(14)
            End If
            'Enables/Disables controlling the module from the PC application.
            If ChckBx_Cnfg_RemConEn.Checked Then
                BitFlgs = BitFlgs Or BSET(12)
            Else
                BitFlgs = BitFlgs And BCLR(12)
            End If
            'Engine Control Only
            If ChckBx_Cnfg_EngCntOnly.Checked Then
                BitFlgs = BitFlgs Or BSET(13)
            Else
                BitFlgs = BitFlgs And BCLR(13)
            End If
            'Use Event :Periodic
            If ChckBx_Cnfg_EvntPrdc.Checked Then
                BitFlgs = BitFlgs Or BSET(5)
            Else
                BitFlgs = BitFlgs And BCLR(5)
            End If
            'Use Event :Mode Change
            If ChckBx_Cnfg_EvntMdChng.Checked Then
                BitFlgs = BitFlgs Or BSET(6)
            Else
                BitFlgs = BitFlgs And BCLR(6)
            End If
            'Use Event :Mains Failure
            If ChckBx_Cnfg_EvntMnFail.Checked Then
                BitFlgs = BitFlgs Or BSET(7)
            Else
                BitFlgs = BitFlgs And BCLR(7)
            End If
            'Use Event :Mains Restore
            If ChckBx_Cnfg_EvntMnRstr.Checked Then
                BitFlgs = BitFlgs Or BSET(8)
            Else
                BitFlgs = BitFlgs And BCLR(8)
            End If
            'Use Event :Shut Down
            If ChckBx_Cnfg_EvntShtDwn.Checked Then
                BitFlgs = BitFlgs Or BSET(9)
            Else
                BitFlgs = BitFlgs And BCLR(9)
            End If
            'Use Event :Load Dump
            If ChckBx_Cnfg_EvntLdDmp.Checked Then
                BitFlgs = BitFlgs Or BSET(10)
            Else
                BitFlgs = BitFlgs And BCLR(10)
            End If
            'Use Event :Warning
            If ChckBx_Cnfg_EvntWrn.Checked Then
                BitFlgs = BitFlgs Or BSET(11)
            Else
                BitFlgs = BitFlgs And BCLR(11)
            End If
            'Use Event :Programmable Entry
            If ChckBx_Cnfg_EvntPgmEnt.Checked Then
                BitFlgs = BitFlgs Or BSET(15)
            Else
                BitFlgs = BitFlgs And BCLR(15)
            End If
            'Enable Exercise Timer
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1 Then
                ' Only list position 1 turns the exercise timer bit on; position 0, any higher
                ' position, and no selection (-1) all clear bit 4.
                BitFlgs = BitFlgs Or BSET(4)
            Else
                BitFlgs = BitFlgs And BCLR(4)
            End If
            'CT Location
            If RdBtn_Cnfg_CTLctn_Load.Checked = True Then
                ' If neither radio button is checked, bit 3 is left as loaded, the only option in
                ' this register that can stay unchanged.
                BitFlgs = BitFlgs Or BSET(3)      '0 = GensCT, 1 = LoadCT
            ElseIf RdBtn_Cnfg_CTLctn_Gens.Checked = True Then
                BitFlgs = BitFlgs And BCLR(3)
            End If
            ' Written back only after all bits are decided, so a throw part-way through leaves
            ' BitParam(1) as it was.
            CnfgPrgPrm.BitParam(1) = BitFlgs
            '--------------------------------------------------------------------------------------------------
            ' Get Config parameters that are bit fields in bit register 0 (present state)
            '--------------------------------------------------------------------------------------------------
            BitFlgs = CnfgPrgPrm.BitParam(0)
            'Th Internal alarm relay is active.
            If ChckBx_Cnfg_IntAlrmRly.Checked Then
                ' In register 0 the controls cover bits 0, 2, 3, 4, 9, 12, 13 and 15; bits 1, 5 to
                ' 8, 10, 11 and 14 keep their loaded value.
                BitFlgs = BitFlgs Or BSET(0)
            Else
                BitFlgs = BitFlgs And BCLR(0)
            End If
            'Enable Warnings: Gens are ready to start will latch warnings.
            If ChckBx_Cnfg_WrnBfrStrt.Checked Then
                BitFlgs = BitFlgs Or BSET(12)
            Else
                BitFlgs = BitFlgs And BCLR(12)
            End If
            'All warnings will latch.
            If ChckBx_Cnfg_LtchAllWrn.Checked Then
                BitFlgs = BitFlgs Or BSET(13)
            Else
                BitFlgs = BitFlgs And BCLR(13)
            End If
            'Emergency Backup
            If ChckBx_Cnfg_EmrBckUp.Checked Then
                BitFlgs = BitFlgs Or BSET(2)
            Else
                BitFlgs = BitFlgs And BCLR(2)
            End If
            'Delay Gen Stop in SIM Main
            If ChckBx_Cnfg_DlydSimMain.Checked Then
                BitFlgs = BitFlgs Or BSET(4)
            Else
                BitFlgs = BitFlgs And BCLR(4)
            End If
            'Oil Pressure Switch = Circuit Protector
            If ChckBx_Cnfg_OilPrsSwPr.Checked Then
                BitFlgs = BitFlgs Or BSET(9)
            Else
                BitFlgs = BitFlgs And BCLR(9)
            End If
            'Disable Exercise In Load; if checked disable and wait for next exercise sequence
            If ChckBx_Cnfg_MdExrOnLd.Checked Then
                BitFlgs = BitFlgs Or BSET(3)
            Else
                BitFlgs = BitFlgs And BCLR(3)
            End If
            'Mode Exercise Enable
            If ChckBx_Cnfg_MdExrEnb.Checked Then
                BitFlgs = BitFlgs Or BSET(15)
            Else
                BitFlgs = BitFlgs And BCLR(15)
            End If
            ' Stored as a whole word after all eight option bits have been applied.
            CnfgPrgPrm.BitParam(0) = BitFlgs
            '--------------------------------------------------------------------------------------------------
            ' Get Config parameters that are bit fields in bit register 2 (present state)
            '--------------------------------------------------------------------------------------------------
            BitFlgs = CnfgPrgPrm.BitParam(2)                'two bytes
            'Reverse CT Direction.
            If ChckBx_Cnfg_RvrsCTDir.Checked Then
                ' In register 2 the controls cover bits 1 to 3 and 7 to 14; bits 0, 4 to 6 and 15
                ' are carried over unchanged.
                BitFlgs = BitFlgs Or BSET(1)
            Else
                BitFlgs = BitFlgs And BCLR(1)
            End If
            'SMS on IP protocol changes.
            If ChckBx_Cnfg_SmsOnIPChng.Checked Then
                BitFlgs = BitFlgs Or BSET(2)
            Else
                BitFlgs = BitFlgs And BCLR(2)
            End If
            'Email on IP protocol changes.
            If ChckBx_Cnfg_EMailOnIPChng.Checked Then
                BitFlgs = BitFlgs Or BSET(3)
            Else
                BitFlgs = BitFlgs And BCLR(3)
            End If
            'Enable Gateway
            If ChckBx_Cnfg_GprsGtWyEnb.Checked Then
                BitFlgs = BitFlgs Or BSET(7)
            Else
                BitFlgs = BitFlgs And BCLR(7)
            End If
            'Enable Event Log for Engine Start parameters
            If ChckBx_Cnfg_EvntEngStr.Checked Then
                BitFlgs = BitFlgs Or BSET(8)
            Else
                BitFlgs = BitFlgs And BCLR(8)
            End If
            'Enable Event Log for Engine Stop parameters
            If ChckBx_Cnfg_EvntEngStp.Checked Then
                BitFlgs = BitFlgs Or BSET(9)
            Else
                BitFlgs = BitFlgs And BCLR(9)
            End If
            'Enable Event Log for Generator On Load
            If ChckBx_Cnfg_EvntGnsOnLd.Checked Then
                BitFlgs = BitFlgs Or BSET(10)
            Else
                BitFlgs = BitFlgs And BCLR(10)
            End If
            'Enable Event Log for Generator Off Load
            If ChckBx_Cnfg_EvntGnsOffLd.Checked Then
                BitFlgs = BitFlgs Or BSET(11)
            Else
                BitFlgs = BitFlgs And BCLR(11)
            End If
            'Enable Remote Lock
            If ChckBx_Cnfg_RmtLckEn.Checked Then
                BitFlgs = BitFlgs Or BSET(12)
            Else
                BitFlgs = BitFlgs And BCLR(12)
            End If
            'Check Unit Not Tested Prior To Start
            If ChckBx_Cnfg_CheckUnitNotTested.Checked Then
                BitFlgs = BitFlgs Or BSET(13)
            Else
                BitFlgs = BitFlgs And BCLR(13)
            End If
            'Disable Stop In Load Dump
            If ChckBx_Cnfg_DisStopLoadDump.Checked Then
                BitFlgs = BitFlgs Or BSET(14)
            Else
                BitFlgs = BitFlgs And BCLR(14)
            End If
            ' Register 2 is saved here before register 3 is loaded, because the same BitFlgs
            ' variable is reused.
            CnfgPrgPrm.BitParam(2) = BitFlgs        'saving two bytes
            '--------------------------------------------------------------------------------------------------
            ' Get Config parameters that are bit fields in bit register 3 (present state)
            '--------------------------------------------------------------------------------------------------
            BitFlgs = CnfgPrgPrm.BitParam(3)
            'Enable SMS Commands Enable.
            If ChckBx_Cnfg_SmsCommandsEnb.Checked Then
                ' In register 3 the controls cover bits 0 to 10, 13 and 14; bits 11, 12 and 15 are
                ' carried over unchanged.
                BitFlgs = BitFlgs Or BSET(0)
            Else
                BitFlgs = BitFlgs And BCLR(0)
            End If
            'Mode after ON
            If ChckBx_Cnfg_OpenWithLastMode.Checked Then
                BitFlgs = BitFlgs Or BSET(1)
            Else
                BitFlgs = BitFlgs And BCLR(1)
            End If
            '   Email message when Mains change.
            If ChckBx_Cnfg_EMailOnMainsChange.Checked Then
                BitFlgs = BitFlgs Or BSET(2)
            Else
                BitFlgs = BitFlgs And BCLR(2)
            End If
            'Check Auto Not Ready Prior To Start
            If ChckBx_Cnfg_CheckAutoNotReady.Checked Then
                BitFlgs = BitFlgs Or BSET(3)
            Else
                BitFlgs = BitFlgs And BCLR(3)
            End If
            'Fuel counter use pulses from MPU
            If ChckBx_FuelCounterPulsesFromMPU.Checked Then
                BitFlgs = BitFlgs Or BSET(4)    'Fuel Consumption Count Input Pulses From MPU(Magnetic Pickup Unit).
            Else
                BitFlgs = BitFlgs And BCLR(4)
            End If
            'Fuel volume unit
            If CmbBx_FuelVolumeUnit.SelectedIndex > 0 Then
                ' Any list position above 0 sets bit 5; position 0 and no selection (-1) both
                ' clear it. Adding a third unit to the list would still give only one bit.
                BitFlgs = BitFlgs Or BSET(5)     '1: gal     '0 = liter
            Else
                BitFlgs = BitFlgs And BCLR(5)
            End If
            'SMS on engine Run/Stop
            If ChckBx_Cnfg_SmsOnEngineRunStop.Checked Then
                BitFlgs = BitFlgs Or BSET(6)
            Else
                BitFlgs = BitFlgs And BCLR(6)
            End If
            'Email on engine Run/Stop
            If ChckBx_Cnfg_EMailOnEngineRunStop.Checked Then
                BitFlgs = BitFlgs Or BSET(7)
            Else
                BitFlgs = BitFlgs And BCLR(7)
            End If

            'Fuel count type
            If CmbBx_FuelCntType.SelectedIndex > 0 Then
                ' The same above-0 test applies here: with more than two fuel count types, every
                ' choice past the first gives the same bit 8.
                BitFlgs = BitFlgs Or BSET(8)
            Else
                BitFlgs = BitFlgs And BCLR(8)
            End If
            'Dual Equipment Aging checkbox
            If ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked Then
                BitFlgs = BitFlgs Or BSET(9)
            Else
                BitFlgs = BitFlgs And BCLR(9)
            End If
            'Enable in Vac ch box
            If ChckBx_Cnfg_CTSec.Checked Then
                BitFlgs = BitFlgs Or BSET(10)
            Else
                BitFlgs = BitFlgs And BCLR(10)
            End If
            'Enable Stop Message in Status Screen ch box
            If ChckBx_Cnfg_StpStsScr.Checked Then
                BitFlgs = BitFlgs Or BSET(13)
            Else
                BitFlgs = BitFlgs And BCLR(13)
            End If
            'Enable GSM Location
            If ChckBx_Cnfg_GSMLocActive.Checked Then
                BitFlgs = BitFlgs Or BSET(14)
            Else
                BitFlgs = BitFlgs And BCLR(14)
            End If
            ' Last of the four bit registers; the rest of the method fills CnfgExtrPrm instead of
            ' CnfgPrgPrm.
            CnfgPrgPrm.BitParam(3) = BitFlgs
            ' --- Exercise Schedule Configuration Parameters:
            'MODULES SCHEDULE:
            WkRgstr = 0
            ' Packs slot 1 day into the high byte and week into the low byte. Example: day index 3
            ' and week index 2 give (3 << 8) And 65280 = 768, plus 2 = 770. With no selection, -1
            ' becomes 255 in its byte: (-1 << 8) And 65280 = 65280, and -1 And 255 = 255.
            WkRgstr = CUShort((CmbBx_Cnfg_MdExrDay1.SelectedIndex << 8) And 65280)
            ' The high part is at most 65280 and the low part at most 255, so the sum never passes
            ' 65535 and the UInt16 add cannot overflow.
            WkRgstr += CUShort(CmbBx_Cnfg_MdExrWk1.SelectedIndex And 255)
            CnfgExtrPrm.SRegParam(30) = WkRgstr
            ' Slot 1 start time is packed with minutes high and hours low. Example: 06:30 gives 30
            ' * 256 + 6 = 7686. The hour is read again from the picker, not from TmpDtTM.
            TmpDtTM = DtTmPckr_ExrStrTm1.Value
            'high byte = minutes
            WkRgstr = CUShort((TmpDtTM.Minute << 8) And 65280)
            'low byte = hours
            WkRgstr += CUShort(DtTmPckr_ExrStrTm1.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(31) = WkRgstr
            ' The duration is read from a time picker and packed the same way. Example: 1 h 15 min
            ' gives 15 * 256 + 1 = 3841. A duration longer than 23 h 59 min cannot be entered this
            ' way.
            TmpDtTM = DtTmPckr_ExrDrtTm1.Value
            'high byte = minutes
            WkRgstr = CUShort((TmpDtTM.Minute << 8) And 65280)
            'low byte = hours
            WkRgstr += CUShort(DtTmPckr_ExrDrtTm1.Value.Hour And 255)
            ' Each slot takes three registers in a row (day/week, start, duration): slot k uses 30
            ' + 3(k-1) to 32 + 3(k-1), so slot 1 is 30 to 32 and slot 7 ends at 50.
            CnfgExtrPrm.SRegParam(32) = WkRgstr
            '-------------------------------
            WkRgstr = CUShort((CmbBx_Cnfg_MdExrDay2.SelectedIndex << 8) And 65280)
            WkRgstr += CUShort(CmbBx_Cnfg_MdExrWk2.SelectedIndex And 255)
            ' Slot 2 day/week, packed exactly as slot 1, at register 33.
            CnfgExtrPrm.SRegParam(33) = WkRgstr
            TmpDtTM = DtTmPckr_ExrStrTm2.Value
            'high byte = minutes
            WkRgstr = CUShort((TmpDtTM.Minute << 8) And 65280)
            'low byte = hours
            WkRgstr += CUShort(DtTmPckr_ExrStrTm2.Value.Hour And 255)
            ' Slot 2 start time, minutes high and hours low.
            CnfgExtrPrm.SRegParam(34) = WkRgstr
            TmpDtTM = DtTmPckr_ExrDrtTm2.Value
            'high byte = minutes
            WkRgstr = CUShort((TmpDtTM.Minute << 8) And 65280)
            'low byte = hours
            WkRgstr += CUShort(DtTmPckr_ExrDrtTm2.Value.Hour And 255)
            ' Slot 2 duration at 35, ending the second three-register group.
            CnfgExtrPrm.SRegParam(35) = WkRgstr
            '-------------------------------
            WkRgstr = CUShort((CmbBx_Cnfg_MdExrDay3.SelectedIndex << 8) And 65280)
            WkRgstr += CUShort(CmbBx_Cnfg_MdExrWk3.SelectedIndex And 255)
            ' Slot 3 starts at register 36 (30 + 3 * 2).
            CnfgExtrPrm.SRegParam(36) = WkRgstr
            TmpDtTM = DtTmPckr_ExrStrTm3.Value
            'high byte = minutes
            WkRgstr = CUShort((TmpDtTM.Minute << 8) And 65280)
            'low byte = hours
            WkRgstr += CUShort(DtTmPckr_ExrStrTm3.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(37) = WkRgstr
            TmpDtTM = DtTmPckr_ExrDrtTm3.Value
            'high byte = minutes
            WkRgstr = CUShort((TmpDtTM.Minute << 8) And 65280)
            'low byte = hours
            WkRgstr += CUShort(DtTmPckr_ExrDrtTm3.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(38) = WkRgstr
            '-------------------------------
            WkRgstr = CUShort((CmbBx_Cnfg_MdExrDay4.SelectedIndex << 8) And 65280)
            WkRgstr += CUShort(CmbBx_Cnfg_MdExrWk4.SelectedIndex And 255)
            ' Slot 4 starts at register 39 (30 + 3 * 3).
            CnfgExtrPrm.SRegParam(39) = WkRgstr
            TmpDtTM = DtTmPckr_ExrStrTm4.Value
            'high byte = minutes
            WkRgstr = CUShort((TmpDtTM.Minute << 8) And 65280)
            'low byte = hours
            WkRgstr += CUShort(DtTmPckr_ExrStrTm4.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(40) = WkRgstr
            TmpDtTM = DtTmPckr_ExrDrtTm4.Value
            'high byte = minutes
            WkRgstr = CUShort((TmpDtTM.Minute << 8) And 65280)
            'low byte = hours
            WkRgstr += CUShort(DtTmPckr_ExrDrtTm4.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(41) = WkRgstr
            '-------------------------------
            WkRgstr = CUShort((CmbBx_Cnfg_MdExrDay5.SelectedIndex << 8) And 65280)
            WkRgstr += CUShort(CmbBx_Cnfg_MdExrWk5.SelectedIndex And 255)
            ' Slot 5 starts at register 42 (30 + 3 * 4).
            CnfgExtrPrm.SRegParam(42) = WkRgstr
            TmpDtTM = DtTmPckr_ExrStrTm5.Value
            'high byte = minutes
            WkRgstr = CUShort((TmpDtTM.Minute << 8) And 65280)
            'low byte = hours
            WkRgstr += CUShort(DtTmPckr_ExrStrTm5.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(43) = WkRgstr
            TmpDtTM = DtTmPckr_ExrDrtTm5.Value
            'high byte = minutes
            WkRgstr = CUShort((TmpDtTM.Minute << 8) And 65280)
            'low byte = hours
            WkRgstr += CUShort(DtTmPckr_ExrDrtTm5.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(44) = WkRgstr
            '-------------------------------
            WkRgstr = CUShort((CmbBx_Cnfg_MdExrDay6.SelectedIndex << 8) And 65280)
            WkRgstr += CUShort(CmbBx_Cnfg_MdExrWk6.SelectedIndex And 255)
            ' Slot 6 starts at register 45 (30 + 3 * 5).
            CnfgExtrPrm.SRegParam(45) = WkRgstr
            TmpDtTM = DtTmPckr_ExrStrTm6.Value
            'high byte = minutes
            WkRgstr = CUShort((TmpDtTM.Minute << 8) And 65280)
            'low byte = hours
            WkRgstr += CUShort(DtTmPckr_ExrStrTm6.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(46) = WkRgstr
            TmpDtTM = DtTmPckr_ExrDrtTm6.Value
            'high byte = minutes
            WkRgstr = CUShort((TmpDtTM.Minute << 8) And 65280)
            'low byte = hours
            WkRgstr += CUShort(DtTmPckr_ExrDrtTm6.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(47) = WkRgstr
            '-------------------------------
            WkRgstr = CUShort((CmbBx_Cnfg_MdExrDay7.SelectedIndex << 8) And 65280)
            WkRgstr += CUShort(CmbBx_Cnfg_MdExrWk7.SelectedIndex And 255)
            ' Slot 7 starts at register 48 (30 + 3 * 6).
            CnfgExtrPrm.SRegParam(48) = WkRgstr
            TmpDtTM = DtTmPckr_ExrStrTm7.Value
            'high byte = minutes
            WkRgstr = CUShort((TmpDtTM.Minute << 8) And 65280)
            'low byte = hours
            WkRgstr += CUShort(DtTmPckr_ExrStrTm7.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(49) = WkRgstr
            TmpDtTM = DtTmPckr_ExrDrtTm7.Value
            'high byte = minutes
            WkRgstr = CUShort((TmpDtTM.Minute << 8) And 65280)
            'low byte = hours
            WkRgstr += CUShort(DtTmPckr_ExrDrtTm7.Value.Hour And 255)
            ' Register 50 is the last exercise register; the weekly schedule below uses 16 to 29.
            CnfgExtrPrm.SRegParam(50) = WkRgstr

            'Weekly schedule
            BitFlgs = 0
            ' Each day's checked list is read as 24 items. Items 0 to 15 fill bits 0 to 15 of the
            ' first register; items 16 to 23 fill bits 0 to 7 of the second. Unlike the bit
            ' registers above, each word is built from 0, so nothing earlier survives. A list with
            ' fewer than 24 items makes GetItemChecked throw ArgumentOutOfRangeException, which
            ' ends the read.
            For ixBit = 0 To 15 Step 1
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(ixBit) Then
                    BitFlgs = BitFlgs Or BSET(ixBit)
                Else
                    BitFlgs = BitFlgs And BCLR(ixBit)
                End If
            Next
            ' Monday items 0 to 15. Example: items 0 and 3 checked give 1 + 8 = 9.
            CnfgExtrPrm.SRegParam(16) = BitFlgs
            BitFlgs = 0
            ' Items 16 to 23 map to bits 0 to 7 through ixBit + 16. Example: item 18 checked sets
            ' bit 2, value 4. The upper byte of this register always stays 0.
            For ixBit = 0 To 7 Step 1
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(ixBit + 16) Then
                    BitFlgs = BitFlgs Or BSET(ixBit)
                Else
                    BitFlgs = BitFlgs And BCLR(ixBit)
                End If
            Next
            ' Monday takes registers 16 and 17; each following day takes the next pair, ending
            ' with Sunday at 28 and 29.
            CnfgExtrPrm.SRegParam(17) = BitFlgs
            BitFlgs = 0
            For ixBit = 0 To 15 Step 1
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(ixBit) Then
                    BitFlgs = BitFlgs Or BSET(ixBit)
                Else
                    BitFlgs = BitFlgs And BCLR(ixBit)
                End If
            Next
            ' Tuesday low word, same mapping as Monday.
            CnfgExtrPrm.SRegParam(18) = BitFlgs
            BitFlgs = 0
            For ixBit = 0 To 7 Step 1
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(ixBit + 16) Then
                    BitFlgs = BitFlgs Or BSET(ixBit)
                Else
                    BitFlgs = BitFlgs And BCLR(ixBit)
                End If
            Next
            ' Tuesday items 16 to 23 in the low byte of register 19.
            CnfgExtrPrm.SRegParam(19) = BitFlgs
            BitFlgs = 0
            For ixBit = 0 To 15 Step 1
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(ixBit) Then
                    BitFlgs = BitFlgs Or BSET(ixBit)
                Else
                    BitFlgs = BitFlgs And BCLR(ixBit)
                End If
            Next
            ' Wednesday uses register pair 20/21.
            CnfgExtrPrm.SRegParam(20) = BitFlgs
            BitFlgs = 0
            For ixBit = 0 To 7 Step 1
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(ixBit + 16) Then
                    BitFlgs = BitFlgs Or BSET(ixBit)
                Else
                    BitFlgs = BitFlgs And BCLR(ixBit)
                End If
            Next
            CnfgExtrPrm.SRegParam(21) = BitFlgs
            BitFlgs = 0
            For ixBit = 0 To 15 Step 1
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(ixBit) Then
                    BitFlgs = BitFlgs Or BSET(ixBit)
                Else
                    BitFlgs = BitFlgs And BCLR(ixBit)
                End If
            Next
            ' Thursday uses register pair 22/23.
            CnfgExtrPrm.SRegParam(22) = BitFlgs
            BitFlgs = 0
            For ixBit = 0 To 7 Step 1
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(ixBit + 16) Then
                    BitFlgs = BitFlgs Or BSET(ixBit)
                Else
                    BitFlgs = BitFlgs And BCLR(ixBit)
                End If
            Next
            CnfgExtrPrm.SRegParam(23) = BitFlgs
            BitFlgs = 0
            For ixBit = 0 To 15 Step 1
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(ixBit) Then
                    BitFlgs = BitFlgs Or BSET(ixBit)
                Else
                    BitFlgs = BitFlgs And BCLR(ixBit)
                End If
            Next
            ' Friday uses register pair 24/25.
            CnfgExtrPrm.SRegParam(24) = BitFlgs
            BitFlgs = 0
            For ixBit = 0 To 7 Step 1
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(ixBit + 16) Then
                    BitFlgs = BitFlgs Or BSET(ixBit)
                Else
                    BitFlgs = BitFlgs And BCLR(ixBit)
                End If
            Next
            CnfgExtrPrm.SRegParam(25) = BitFlgs
            BitFlgs = 0
            For ixBit = 0 To 15 Step 1
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(ixBit) Then
                    BitFlgs = BitFlgs Or BSET(ixBit)
                Else
                    BitFlgs = BitFlgs And BCLR(ixBit)
                End If
            Next
            ' Saturday uses register pair 26/27.
            CnfgExtrPrm.SRegParam(26) = BitFlgs
            BitFlgs = 0
            For ixBit = 0 To 7 Step 1
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(ixBit + 16) Then
                    BitFlgs = BitFlgs Or BSET(ixBit)
                Else
                    BitFlgs = BitFlgs And BCLR(ixBit)
                End If
            Next
            CnfgExtrPrm.SRegParam(27) = BitFlgs
            BitFlgs = 0
            For ixBit = 0 To 15 Step 1
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(ixBit) Then
                    BitFlgs = BitFlgs Or BSET(ixBit)
                Else
                    BitFlgs = BitFlgs And BCLR(ixBit)
                End If
            Next
            ' Sunday uses register pair 28/29.
            CnfgExtrPrm.SRegParam(28) = BitFlgs
            BitFlgs = 0
            For ixBit = 0 To 7 Step 1
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(ixBit + 16) Then
                    BitFlgs = BitFlgs Or BSET(ixBit)
                Else
                    BitFlgs = BitFlgs And BCLR(ixBit)
                End If
            Next
            ' Last assignment of the method. Reaching it means every setting on the tab was read
            ' without a throw.
            CnfgExtrPrm.SRegParam(29) = BitFlgs

        Catch ex As Exception
            ' A failure is reported only when GlblMsgBoxEnbl is set; otherwise it is silent. In
            ' both cases the registers assigned before the throw keep their new values and the
            ' rest keep their old ones. The caller gets no sign that the read stopped.
            If MBVariable.GlblMsgBoxEnbl Then MsgBox("GetPageModuleConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub

#End Region


End Class

End Namespace
