' Copies the module configuration page of the main form into the register images held by
' CnfgPrgPrm and CnfgExtrPrm. Numeric boxes, combo box indexes and a track bar go straight into
' word registers. Check boxes are folded into the BitParam words one bit at a time. Exerciser
' slots are packed as two bytes per word, and the weekly schedule lists become 24-bit masks split
' across register pairs. Any exception stops the read without a message, so registers written
' before the failing control are updated and the rest keep their old values.
Imports System.IO.Ports
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Windows.Forms.DataVisualization.Charting
'~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
Namespace D9001D
'~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form
    '-----------------------------------------------------------------------------
    Private Sub GetPageModuleConfig()
        '****************************************************
        Try
            'Page_Module_Configuration
            Dim bitTmp As UInt16
            ' Loop index for the weekly schedule lists, used for both the item number and the bit
            ' number.
            Dim ixBit As Integer
            ' Holds each packed exerciser word while its high byte and low byte are combined.
            Dim ixVl As UInt16 = 0
            ' Convert.ToUInt16 on a Decimal rounds to the nearest whole number, with ties going to
            ' the even number, and raises OverflowException for values outside 0 to 65535; that
            ' exception lands in the silent Catch and skips every later register.
            CnfgPrgPrm.SRegParam(0) = System.Convert.ToUInt16(NumUpDwn_Cnfg_LcdCntrst.Value)
            CnfgPrgPrm.SRegParam(1) = System.Convert.ToUInt16(NumUpDwn_Cnfg_ScrnScrlTmr.Value)
            ' SelectedIndex is -1 when nothing is chosen, and CUShort(-1) throws
            ' OverflowException, so an empty combo box ends the whole read here.
            CnfgPrgPrm.SRegParam(2) = CUShort(CmbBx_Cnfg_Lng.SelectedIndex)
            CnfgPrgPrm.SRegParam(3) = CUShort(CmbBx_Cnfg_GDefDsply.SelectedIndex)
            CnfgPrgPrm.SRegParam(4) = System.Convert.ToUInt16(NumUpDwn_Cnfg_FltHldOf.Value)
            CnfgPrgPrm.SRegParam(5) = System.Convert.ToUInt16(NumUpDwn_Cnfg_AlrmRly.Value)
            '
            CnfgPrgPrm.SRegParam(6) = System.Convert.ToUInt16(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value) 'FuelVolumePerInputPulses
            '
            If MskdTxtBx_Cnfg_SimCPin.Text = "" Then
                ' An empty mask is stored as 0. Text that is not a number from 0 to 65535 is reported,
                ' the register keeps its earlier value, and the settings that follow are still read.
                CnfgPrgPrm.SRegParam(11) = 0
            Else
                ' TryParse accepts only a whole number from 0 to 65535, so a longer numeric PIN
                ' fails and takes the message branch.
                Dim SimPin As UInt16
                If UInt16.TryParse(MskdTxtBx_Cnfg_SimCPin.Text, SimPin) Then
                    CnfgPrgPrm.SRegParam(11) = SimPin
                Else
                    MsgBox(languageDict("GSMSimCardPinNo") & " : " & languageDict("CntrsSetClearMsg3"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            End If
            ' The register holds the time in steps of 5 units. For example, 250 becomes 50, and 12
            ' becomes 2.4, which rounds to 2. A value of 17.5 becomes 3.5, which rounds to 4
            ' because Convert rounds ties to even.
            CnfgPrgPrm.SRegParam(15) = System.Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOn.Value / 5)
            CnfgPrgPrm.SRegParam(43) = System.Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOff.Value / 5)
            ' Registers are written out of index order here; each index is distinct, so the order
            ' does not change the result.
            CnfgPrgPrm.SRegParam(44) = CUShort(CmbBx_Cnfg_UntFnctntly.SelectedIndex)
            CnfgPrgPrm.SRegParam(16) = System.Convert.ToUInt16(NumUpDwn_Cnfg_RtcCoef.Value)
            CnfgPrgPrm.SRegParam(57) = System.Convert.ToUInt16(NumUpDwn_Cnfg_BckLghOffTmr.Value)
            CnfgPrgPrm.SRegParam(58) = System.Convert.ToUInt16(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)
            ' CUShort of a negative track bar value throws OverflowException, ending the read
            ' before the SNTP words and all bit words.
            CnfgPrgPrm.SRegParam(59) = CUShort(TrckBr_Cnfg_LclTmZn.Value)
            ' These three words go into WRegParam, a separate array from SRegParam, so their
            ' indexes do not collide with SRegParam(1) to SRegParam(3) above.
            CnfgPrgPrm.WRegParam(3) = System.Convert.ToUInt16(NumUpDwn_Cnfg_SNTP_RfrshRt.Value)
            CnfgPrgPrm.WRegParam(1) = System.Convert.ToUInt16(NumUpDwn_Cnfg_SNTPPort1.Value)
            CnfgPrgPrm.WRegParam(2) = System.Convert.ToUInt16(NumUpDwn_Cnfg_SNTPPort2.Value)
            'Page_Module_Configuration_Alarms
            bitTmp = CnfgPrgPrm.BitParam(1)
            ' bitTmp starts from the stored BitParam(1) rather than 0, so positions no check box
            ' sets here (bits 0 to 2) keep their stored value. Each check box either sets its bit
            ' with BSET or clears it with BCLR.
            If ChckBx_Cnfg_StsPrmptEn.Checked = True Then
                bitTmp = bitTmp Or BSET(14)
            Else
                bitTmp = bitTmp And BCLR(14)
            End If
            If ChckBx_Cnfg_RemConEn.Checked = True Then
                bitTmp = bitTmp Or BSET(12)
            Else
                bitTmp = bitTmp And BCLR(12)
            End If
            If ChckBx_Cnfg_EngCntOnly.Checked = True Then
                bitTmp = bitTmp Or BSET(13)
            Else
                bitTmp = bitTmp And BCLR(13)
            End If
            If ChckBx_Cnfg_EvntPrdc.Checked = True Then
                bitTmp = bitTmp Or BSET(5)
            Else
                bitTmp = bitTmp And BCLR(5)
            End If
            If ChckBx_Cnfg_EvntMdChng.Checked = True Then
                bitTmp = bitTmp Or BSET(6)
            Else
                bitTmp = bitTmp And BCLR(6)
            End If
            If ChckBx_Cnfg_EvntMnFail.Checked = True Then
                bitTmp = bitTmp Or BSET(7)
            Else
                bitTmp = bitTmp And BCLR(7)
            End If
            If ChckBx_Cnfg_EvntMnRstr.Checked = True Then
                bitTmp = bitTmp Or BSET(8)
            Else
                bitTmp = bitTmp And BCLR(8)
            End If
            If ChckBx_Cnfg_EvntShtDwn.Checked = True Then
                bitTmp = bitTmp Or BSET(9)
            Else
                bitTmp = bitTmp And BCLR(9)
            End If
            If ChckBx_Cnfg_EvntLdDmp.Checked = True Then
                bitTmp = bitTmp Or BSET(10)
            Else
                bitTmp = bitTmp And BCLR(10)
            End If
            If ChckBx_Cnfg_EvntWrn.Checked = True Then
                bitTmp = bitTmp Or BSET(11)
            Else
                bitTmp = bitTmp And BCLR(11)
            End If
            If ChckBx_Cnfg_EvntPgmEnt.Checked = True Then
                bitTmp = bitTmp Or BSET(15)
            Else
                bitTmp = bitTmp And BCLR(15)
            End If
            ' Only index 1 sets bit 4; index 0, any higher index and no selection (-1) all clear
            ' it.
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1 Then
                bitTmp = bitTmp Or BSET(4)
            Else
                bitTmp = bitTmp And BCLR(4)
            End If
            ' These are two radio buttons; if neither is checked, bit 3 is left as it was loaded
            ' from BitParam(1).
            If RdBtn_Cnfg_CTLctn_Load.Checked = True Then
                bitTmp = bitTmp Or BSET(3)
            ElseIf RdBtn_Cnfg_CTLctn_Gens.Checked = True Then
                bitTmp = bitTmp And BCLR(3)
            End If
            ' The word is written back only after every bit is decided, so the stored BitParam(1)
            ' changes in one assignment.
            CnfgPrgPrm.BitParam(1) = bitTmp
            '
            bitTmp = CnfgPrgPrm.BitParam(0)
            ' bitTmp was reloaded from BitParam(0), so positions 1, 5 to 8, 10, 11 and 14 keep
            ' their stored values. Only the eight bits below are driven by the page.
            If ChckBx_Cnfg_IntAlrmRly.Checked = True Then
                bitTmp = bitTmp Or BSET(0)
            Else
                bitTmp = bitTmp And BCLR(0)
            End If
            If ChckBx_Cnfg_WrnBfrStrt.Checked = True Then
                bitTmp = bitTmp Or BSET(12)
            Else
                bitTmp = bitTmp And BCLR(12)
            End If
            If ChckBx_Cnfg_LtchAllWrn.Checked = True Then
                bitTmp = bitTmp Or BSET(13)
            Else
                bitTmp = bitTmp And BCLR(13)
            End If
            If ChckBx_Cnfg_EmrBckUp.Checked = True Then
                bitTmp = bitTmp Or BSET(2)
            Else
                bitTmp = bitTmp And BCLR(2)
            End If
            If ChckBx_Cnfg_DlydSimMain.Checked = True Then
                bitTmp = bitTmp Or BSET(4)
            Else
                bitTmp = bitTmp And BCLR(4)
            End If
            If ChckBx_Cnfg_OilPrsSwPr.Checked = True Then
                bitTmp = bitTmp Or BSET(9)
            Else
                bitTmp = bitTmp And BCLR(9)
            End If
            If ChckBx_Cnfg_MdExrOnLd.Checked = True Then
                bitTmp = bitTmp Or BSET(3)
            Else
                bitTmp = bitTmp And BCLR(3)
            End If
            If ChckBx_Cnfg_MdExrEnb.Checked = True Then
                bitTmp = bitTmp Or BSET(15)
            Else
                bitTmp = bitTmp And BCLR(15)
            End If
            ' BitParam(0) receives the merged word; bits that no check box names survive from the
            ' value read before the block.
            CnfgPrgPrm.BitParam(0) = bitTmp
            '
            'Page_Module_Configuration_CustomLogic
            bitTmp = CnfgPrgPrm.BitParam(2)
            ' This word is read-modify-write as well: bits 1, 2 and 6 to 14 follow the page. Bits
            ' 0, 3 to 5 and 15 keep what BitParam(2) already held.
            If ChckBx_Cnfg_RvrsCTDir.Checked = True Then
                bitTmp = bitTmp Or BSET(1)
            Else
                bitTmp = bitTmp And BCLR(1)
            End If
            If ChckBx_Cnfg_SmsOnIPChng.Checked = True Then
                bitTmp = bitTmp Or BSET(2)
            Else
                bitTmp = bitTmp And BCLR(2)
            End If
            If ChckBx_Cnfg_GprsGtWyEnb.Checked = True Then
                bitTmp = bitTmp Or BSET(7)
            Else
                bitTmp = bitTmp And BCLR(7)
            End If
            If ChckBx_Cnfg_EvntEngStr.Checked = True Then
                bitTmp = bitTmp Or BSET(8)
            Else
                bitTmp = bitTmp And BCLR(8)
            End If
            If ChckBx_Cnfg_EvntEngStp.Checked = True Then
                bitTmp = bitTmp Or BSET(9)
            Else
                bitTmp = bitTmp And BCLR(9)
            End If
            If ChckBx_Cnfg_EvntGnsOnLd.Checked = True Then
                bitTmp = bitTmp Or BSET(10)
            Else
                bitTmp = bitTmp And BCLR(10)
            End If
            If ChckBx_Cnfg_EvntGnsOffLd.Checked = True Then
                bitTmp = bitTmp Or BSET(11)
            Else
                bitTmp = bitTmp And BCLR(11)
            End If
            If ChckBx_Cnfg_RmtLckEn.Checked = True Then
                bitTmp = bitTmp Or BSET(12)
            Else
                bitTmp = bitTmp And BCLR(12)
            End If
            If ChckBx_Cnfg_CheckUnitNotTested.Checked = True Then
                bitTmp = bitTmp Or BSET(13)
            Else
                bitTmp = bitTmp And BCLR(13)
            End If
            If ChckBx_Cnfg_DisStopLoadDump.Checked = True Then
                bitTmp = bitTmp Or BSET(14)
            Else
                bitTmp = bitTmp And BCLR(14)
            End If
            If ChckBx_Cnfg_EthrntGtwyEnb.Checked = True Then
                bitTmp = bitTmp Or BSET(6)
            Else
                bitTmp = bitTmp And BCLR(6)
            End If
            ' Stores the merged custom logic word back into BitParam(2).
            CnfgPrgPrm.BitParam(2) = bitTmp
            '
            'Page_Module_Configuration_BitPrm_4
            bitTmp = CnfgPrgPrm.BitParam(3)
            ' BitParam(3) is read-modify-write; bits 0 to 10, 13 and 14 come from the page. Bits
            ' 11, 12 and 15 pass through unchanged.
            If ChckBx_Cnfg_SmsCommandsEnb.Checked = True Then
                bitTmp = bitTmp Or BSET(0)
            Else
                bitTmp = bitTmp And BCLR(0)
            End If
            If ChckBx_Cnfg_OpenWithLastMode.Checked = True Then
                bitTmp = bitTmp Or BSET(1)
            Else
                bitTmp = bitTmp And BCLR(1)
            End If
            If ChckBx_Cnfg_EMailOnMainsChange.Checked = True Then
                bitTmp = bitTmp Or BSET(2)
            Else
                bitTmp = bitTmp And BCLR(2)
            End If
            If ChckBx_Cnfg_CheckAutoNotReady.Checked = True Then
                bitTmp = bitTmp Or BSET(3)
            Else
                bitTmp = bitTmp And BCLR(3)
            End If
            If ChckBx_FuelCounterPulsesFromMPU.Checked = True Then
                bitTmp = bitTmp Or BSET(4)
            Else
                bitTmp = bitTmp And BCLR(4)
            End If
            ' Any unit index above 0 sets bit 5, so the bit only separates the first list entry
            ' from all others. No selection (-1) clears it.
            If CmbBx_FuelVolumeUnit.SelectedIndex > 0 Then
                bitTmp = bitTmp Or BSET(5)
            Else
                bitTmp = bitTmp And BCLR(5)
            End If
            If ChckBx_Cnfg_SmsOnEngineRunStop.Checked = True Then
                bitTmp = bitTmp Or BSET(6)
            Else
                bitTmp = bitTmp And BCLR(6)
            End If
            If ChckBx_Cnfg_EMailOnEngineRunStop.Checked = True Then
                bitTmp = bitTmp Or BSET(7)
            Else
                bitTmp = bitTmp And BCLR(7)
            End If
            ' As with the volume unit, index 0 or no selection clears bit 8 and every other index
            ' sets it.
            If CmbBx_FuelCntType.SelectedIndex > 0 Then
                bitTmp = bitTmp Or BSET(8)
            Else
                bitTmp = bitTmp And BCLR(8)
            End If
            If ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = True Then
                bitTmp = bitTmp Or BSET(9)
            Else
                bitTmp = bitTmp And BCLR(9)
            End If
            If ChckBx_Cnfg_CTSec.Checked = True Then
                bitTmp = bitTmp Or BSET(10)
            Else
                bitTmp = bitTmp And BCLR(10)
            End If
            If ChckBx_Cnfg_StpStsScr.Checked = True Then
                bitTmp = bitTmp Or BSET(13)
            Else
                bitTmp = bitTmp And BCLR(13)
            End If

            If ChckBx_Cnfg_GSMLocActive.Checked = True Then
                bitTmp = bitTmp Or BSET(14)
            Else
                bitTmp = bitTmp And BCLR(14)
            End If
            ' The fourth bit word is written back after its last check box is decided.
            CnfgPrgPrm.BitParam(3) = bitTmp
            '
            'Page_Module_Configuration_UniExerciser
            '
            ixVl = 0
            ' Each exerciser slot uses three consecutive CnfgExtrPrm registers starting at 30: day
            ' and week, start time, and duration. Slot n begins at 30 + 3 × (n − 1), so slot 7
            ' ends at 50. In this word, the day index sits in the high byte and the week index
            ' sits in the low byte. For example, day 3 and week 2 give &H0300 + 2 = &H0302 (770).
            ' With no selection, -1 masks to &HFF in its byte, so both empty gives &HFFFF without
            ' an overflow.
            ixVl = CUShort((CmbBx_Cnfg_MdExrDay1.SelectedIndex << 8) And &HFF00)
            ' The two bytes never overlap, so this UInt16 addition acts as a bitwise OR and cannot
            ' exceed 65535.
            ixVl = ixVl + CUShort(CmbBx_Cnfg_MdExrWk1.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(30) = ixVl
            ' Times are packed with minutes in the high byte and hours in the low byte. For
            ' example, a start at 06:30 gives (30 << 8) + 6 = 7686 (&H1E06). Only the time of day
            ' of the picker is used; its date is ignored.
            ixVl = CUShort((DtTmPckr_ExrStrTm1.Value.Minute << 8) And &HFF00)
            ixVl = ixVl + CUShort(DtTmPckr_ExrStrTm1.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(31) = ixVl
            ' The duration uses the same layout, taken from a time picker. For example, 1 hour 45
            ' minutes gives (45 << 8) + 1 = &H2D01.
            ixVl = CUShort((DtTmPckr_ExrDrtTm1.Value.Minute << 8) And &HFF00)
            ixVl = ixVl + CUShort(DtTmPckr_ExrDrtTm1.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(32) = ixVl
            ' Slot 2 follows the same three-word layout in registers 33 to 35.
            ixVl = CUShort((CmbBx_Cnfg_MdExrDay2.SelectedIndex << 8) And &HFF00)
            ixVl = ixVl + CUShort(CmbBx_Cnfg_MdExrWk2.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(33) = ixVl
            ixVl = CUShort((DtTmPckr_ExrStrTm2.Value.Minute << 8) And &HFF00)
            ixVl = ixVl + CUShort(DtTmPckr_ExrStrTm2.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(34) = ixVl
            ixVl = CUShort((DtTmPckr_ExrDrtTm2.Value.Minute << 8) And &HFF00)
            ixVl = ixVl + CUShort(DtTmPckr_ExrDrtTm2.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(35) = ixVl
            ' Slot 3 uses registers 36 to 38.
            ixVl = CUShort((CmbBx_Cnfg_MdExrDay3.SelectedIndex << 8) And &HFF00)
            ixVl = ixVl + CUShort(CmbBx_Cnfg_MdExrWk3.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(36) = ixVl
            ixVl = CUShort((DtTmPckr_ExrStrTm3.Value.Minute << 8) And &HFF00)
            ixVl = ixVl + CUShort(DtTmPckr_ExrStrTm3.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(37) = ixVl
            ixVl = CUShort((DtTmPckr_ExrDrtTm3.Value.Minute << 8) And &HFF00)
            ixVl = ixVl + CUShort(DtTmPckr_ExrDrtTm3.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(38) = ixVl
            ' Slot 4 uses registers 39 to 41.
            ixVl = CUShort((CmbBx_Cnfg_MdExrDay4.SelectedIndex << 8) And &HFF00)
            ixVl = ixVl + CUShort(CmbBx_Cnfg_MdExrWk4.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(39) = ixVl
            ixVl = CUShort((DtTmPckr_ExrStrTm4.Value.Minute << 8) And &HFF00)
            ixVl = ixVl + CUShort(DtTmPckr_ExrStrTm4.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(40) = ixVl
            ixVl = CUShort((DtTmPckr_ExrDrtTm4.Value.Minute << 8) And &HFF00)
            ixVl = ixVl + CUShort(DtTmPckr_ExrDrtTm4.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(41) = ixVl
            ' Slot 5 uses registers 42 to 44.
            ixVl = CUShort((CmbBx_Cnfg_MdExrDay5.SelectedIndex << 8) And &HFF00)
            ixVl = ixVl + CUShort(CmbBx_Cnfg_MdExrWk5.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(42) = ixVl
            ixVl = CUShort((DtTmPckr_ExrStrTm5.Value.Minute << 8) And &HFF00)
            ixVl = ixVl + CUShort(DtTmPckr_ExrStrTm5.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(43) = ixVl
            ixVl = CUShort((DtTmPckr_ExrDrtTm5.Value.Minute << 8) And &HFF00)
            ixVl = ixVl + CUShort(DtTmPckr_ExrDrtTm5.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(44) = ixVl
            ' Slot 6 uses registers 45 to 47.
            ixVl = CUShort((CmbBx_Cnfg_MdExrDay6.SelectedIndex << 8) And &HFF00)
            ixVl = ixVl + CUShort(CmbBx_Cnfg_MdExrWk6.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(45) = ixVl
            ixVl = CUShort((DtTmPckr_ExrStrTm6.Value.Minute << 8) And &HFF00)
            ixVl = ixVl + CUShort(DtTmPckr_ExrStrTm6.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(46) = ixVl
            ixVl = CUShort((DtTmPckr_ExrDrtTm6.Value.Minute << 8) And &HFF00)
            ixVl = ixVl + CUShort(DtTmPckr_ExrDrtTm6.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(47) = ixVl
            ' Slot 7 uses registers 48 to 50, the last of the exerciser block.
            ixVl = CUShort((CmbBx_Cnfg_MdExrDay7.SelectedIndex << 8) And &HFF00)
            ixVl = ixVl + CUShort(CmbBx_Cnfg_MdExrWk7.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(48) = ixVl
            ixVl = CUShort((DtTmPckr_ExrStrTm7.Value.Minute << 8) And &HFF00)
            ixVl = ixVl + CUShort(DtTmPckr_ExrStrTm7.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(49) = ixVl
            ixVl = CUShort((DtTmPckr_ExrDrtTm7.Value.Minute << 8) And &HFF00)
            ixVl = ixVl + CUShort(DtTmPckr_ExrDrtTm7.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(50) = ixVl
            '
            'Page_Module_Configuration_MaskCheckBox
            bitTmp = 0
            ' Each day list holds 24 entries, which become a 24-bit mask split across two
            ' registers. Items 0 to 15 map to bits 0 to 15 of the first register, and items 16 to
            ' 23 map to bits 0 to 7 of the second. bitTmp starts at 0, so the registers reflect
            ' only the list. For example, with items 0 and 17 checked, register 16 gets &H0001 and
            ' register 17 gets &H0002. A list with fewer than 24 items makes GetItemChecked throw,
            ' ending the read.
            For ixBit = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(ixBit) = True Then
                    bitTmp = bitTmp Or BSET(ixBit)
                Else
                    bitTmp = bitTmp And BCLR(ixBit)
                End If
            Next
            CnfgExtrPrm.SRegParam(16) = bitTmp
            bitTmp = 0
            ' Item ixBit + 16 lands on bit ixBit, so the upper byte of this register stays 0.
            For ixBit = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(ixBit + 16) = True Then
                    bitTmp = bitTmp Or BSET(ixBit)
                Else
                    bitTmp = bitTmp And BCLR(ixBit)
                End If
            Next
            CnfgExtrPrm.SRegParam(17) = bitTmp
            bitTmp = 0
            ' Tuesday uses the register pair 18 and 19, in the same layout as Monday.
            For ixBit = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(ixBit) = True Then
                    bitTmp = bitTmp Or BSET(ixBit)
                Else
                    bitTmp = bitTmp And BCLR(ixBit)
                End If
            Next
            CnfgExtrPrm.SRegParam(18) = bitTmp
            bitTmp = 0
            For ixBit = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(ixBit + 16) = True Then
                    bitTmp = bitTmp Or BSET(ixBit)
                Else
                    bitTmp = bitTmp And BCLR(ixBit)
                End If
            Next
            CnfgExtrPrm.SRegParam(19) = bitTmp
            bitTmp = 0
            ' Wednesday uses registers 20 and 21.
            For ixBit = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(ixBit) = True Then
                    bitTmp = bitTmp Or BSET(ixBit)
                Else
                    bitTmp = bitTmp And BCLR(ixBit)
                End If
            Next
            CnfgExtrPrm.SRegParam(20) = bitTmp
            bitTmp = 0
            For ixBit = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(ixBit + 16) = True Then
                    bitTmp = bitTmp Or BSET(ixBit)
                Else
                    bitTmp = bitTmp And BCLR(ixBit)
                End If
            Next
            CnfgExtrPrm.SRegParam(21) = bitTmp
            bitTmp = 0
            ' Thursday uses registers 22 and 23.
            For ixBit = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(ixBit) = True Then
                    bitTmp = bitTmp Or BSET(ixBit)
                Else
                    bitTmp = bitTmp And BCLR(ixBit)
                End If
            Next
            CnfgExtrPrm.SRegParam(22) = bitTmp
            bitTmp = 0
            For ixBit = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(ixBit + 16) = True Then
                    bitTmp = bitTmp Or BSET(ixBit)
                Else
                    bitTmp = bitTmp And BCLR(ixBit)
                End If
            Next
            CnfgExtrPrm.SRegParam(23) = bitTmp
            bitTmp = 0
            ' Friday uses registers 24 and 25.
            For ixBit = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(ixBit) = True Then
                    bitTmp = bitTmp Or BSET(ixBit)
                Else
                    bitTmp = bitTmp And BCLR(ixBit)
                End If
            Next
            CnfgExtrPrm.SRegParam(24) = bitTmp
            bitTmp = 0
            For ixBit = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(ixBit + 16) = True Then
                    bitTmp = bitTmp Or BSET(ixBit)
                Else
                    bitTmp = bitTmp And BCLR(ixBit)
                End If
            Next
            CnfgExtrPrm.SRegParam(25) = bitTmp
            bitTmp = 0
            ' Saturday uses registers 26 and 27.
            For ixBit = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(ixBit) = True Then
                    bitTmp = bitTmp Or BSET(ixBit)
                Else
                    bitTmp = bitTmp And BCLR(ixBit)
                End If
            Next
            CnfgExtrPrm.SRegParam(26) = bitTmp
            bitTmp = 0
            For ixBit = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(ixBit + 16) = True Then
                    bitTmp = bitTmp Or BSET(ixBit)
                Else
                    bitTmp = bitTmp And BCLR(ixBit)
                End If
            Next
            CnfgExtrPrm.SRegParam(27) = bitTmp
            bitTmp = 0
            ' Sunday uses registers 28 and 29, so the seven days fill registers 16 to 29 without
            ' gaps.
            For ixBit = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(ixBit) = True Then
                    bitTmp = bitTmp Or BSET(ixBit)
                Else
                    bitTmp = bitTmp And BCLR(ixBit)
                End If
            Next
            CnfgExtrPrm.SRegParam(28) = bitTmp
            bitTmp = 0
            For ixBit = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(ixBit + 16) = True Then
                    bitTmp = bitTmp Or BSET(ixBit)
                Else
                    bitTmp = bitTmp And BCLR(ixBit)
                End If
            Next
            CnfgExtrPrm.SRegParam(29) = bitTmp
            bitTmp = 0
            ' Unlike the other bit words, BitParam(4) is built from 0. Every bit except the one at
            ' ModbusMasterActiveIx is therefore written as cleared, whatever was stored before.
            If ChckBx_Cnfg_MdbMstrAct.Checked = True Then
                bitTmp = bitTmp Or BSET(ModbusMasterActiveIx)
            Else
                bitTmp = bitTmp And BCLR(ModbusMasterActiveIx)
            End If
            CnfgPrgPrm.BitParam(4) = bitTmp
            Dim addrtmp() As Byte
            ' The text is turned into a byte array by StrToChr. ReDim Preserve then sizes it to
            ' the current length of SNTPAddr1, so longer text is cut off and shorter text is
            ' padded with zero bytes. The stored array must already exist, because its Length sets
            ' the size.
            addrtmp = StrToChr(MskdTxtBx_Cnfg_SNTPAdr1.Text)
            ReDim Preserve addrtmp(CnfgPrgPrm.SNTPAddr1.Length - 1)
            CnfgPrgPrm.SNTPAddr1 = addrtmp
            ' The second address is handled the same way, using the length of SNTPAddr2.
            addrtmp = StrToChr(MskdTxtBx_Cnfg_SNTPAdr2.Text)
            ReDim Preserve addrtmp(CnfgPrgPrm.SNTPAddr2.Length - 1)
            CnfgPrgPrm.SNTPAddr2 = addrtmp

            '
        Catch ex As Exception
        End Try
    End Sub
    '-----------------------------------------------------------------------------
End Class
End Namespace
