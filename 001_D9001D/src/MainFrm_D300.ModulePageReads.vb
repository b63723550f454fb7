' Copies the settings shown on the module configuration page of MainFrm_D300 into the register
' arrays CnfgPrgPrm and CnfgExtrPrm. GetPageModuleConfig reads numeric boxes, combo boxes, check
' boxes, date pickers, checked lists and track bars in a fixed order. Plain values come first,
' then the flag words in CnfgPrgPrm.BitParam, then seven exercise slots packed two bytes per
' register, then a bit mask per weekday, and last three track bar values. The flag words are
' updated from their existing contents, so CnfgPrgPrm must already hold the values meant to
' survive in bits the page does not show. Any exception ends the method quietly: registers set
' before the failing step keep their new values and later ones keep their old ones.
Option Explicit On

Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports AxWMPLib
Imports System.Net.Sockets
Imports System.Net.Mail

Imports WMPLib
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; its only output is the writes into
    ''' CnfgPrgPrm.SRegParam, BitParam and WRegParam and into CnfgExtrPrm.SRegParam. The register
    ''' indexes are not contiguous: 15, 43 and 44 are written next to each other, and indexes 7 to
    ''' 10 and 12 to 14 of CnfgPrgPrm.SRegParam are not written here at all.
    ''' </summary>
    Private Sub GetPageModuleConfig()
        ' Shared loop counter for all fourteen weekly schedule loops; each For resets it, so no
        ' value carries over from one day to the next.
        Dim iii As Integer

        ' Everything runs inside one Try, so the first conversion or list index that throws skips
        ' all remaining assignments, including the flag words and the schedule.
        Try

            ' NumericUpDown.Value is a Decimal. Convert.ToUInt16 rounds it to the nearest whole
            ' number, sending halves to the even neighbour (2.5 becomes 2, 3.5 becomes 4). It
            ' throws OverflowException below 0 or above 65535, which would end the method on this
            ' line.
            CnfgPrgPrm.SRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_LcdCntrst.Value)
            CnfgPrgPrm.SRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_ScrnScrlTmr.Value)
            ' Combo box positions are stored as they are, so the value written is the zero-based
            ' order of the items in the list, and reordering the items changes what the register
            ' receives.
            CnfgPrgPrm.SRegParam(2) = CmbBx_Cnfg_Lng.SelectedIndex
            CnfgPrgPrm.SRegParam(3) = CmbBx_Cnfg_GDefDsply.SelectedIndex

            CnfgPrgPrm.SRegParam(4) = Convert.ToUInt16(NumUpDwn_Cnfg_FltHldOf.Value)

            CnfgPrgPrm.SRegParam(5) = Convert.ToUInt16(NumUpDwn_Cnfg_AlrmRly.Value)

            CnfgPrgPrm.SRegParam(6) = Convert.ToUInt16(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)

            ' An empty PIN field is sent as 0. Text that is not a number, or a value above 65535, is
            ' reported, the register keeps its earlier value, and the settings that follow are still read.
            If (MskdTxtBx_Cnfg_SimCPin.Text = "") Then
                CnfgPrgPrm.SRegParam(11) = 0
            Else
                Dim SimPin As UShort
                If UShort.TryParse(MskdTxtBx_Cnfg_SimCPin.Text, SimPin) Then
                    CnfgPrgPrm.SRegParam(11) = SimPin
                Else
                    MsgBox(languageDict("GSMSimCardPinNo") & " : " & languageDict("CntrsSetClearMsg3"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            End If
            ' The on time is divided by 5 before storing, so the register counts steps of five of
            ' the box's unit. For example, 25 is stored as 5, 12 as 2 (2.4 rounded down), and 12.5
            ' also as 2, because 2.5 rounds to even.
            CnfgPrgPrm.SRegParam(15) = Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOn.Value / 5)
            ' Same scaling by five as the on time. The two relay times land in registers 15 and
            ' 43, which are far apart in SRegParam.
            CnfgPrgPrm.SRegParam(43) = Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOff.Value / 5)
            ' The functionality combo box goes to index 44, directly after the relay off time at
            ' 43, not in numeric order with the surrounding writes.
            CnfgPrgPrm.SRegParam(44) = CmbBx_Cnfg_UntFnctntly.SelectedIndex

            CnfgPrgPrm.SRegParam(16) = Convert.ToUInt16(NumUpDwn_Cnfg_RtcCoef.Value)

            CnfgPrgPrm.SRegParam(56) = Convert.ToUInt16(NumUpDwn_Cnfg_DtLogPeriod.Value)
            CnfgPrgPrm.SRegParam(57) = Convert.ToUInt16(NumUpDwn_Cnfg_BckLghOffTmr.Value)
            CnfgPrgPrm.SRegParam(58) = Convert.ToUInt16(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)
            CnfgPrgPrm.SRegParam(59) = TrckBr_Cnfg_LclTmZn.Value

            ' tmp_BitParam is the working copy of each flag word in turn, and later the
            ' accumulator for the weekly schedule masks.
            Dim tmp_BitParam As UInt16

            'Register 49
            tmp_BitParam = CnfgPrgPrm.BitParam(1)
            ' Each flag word is loaded from BitParam first and written back only at the end. Bits
            ' with no control on this page (here 0, 1 and 2) therefore keep whatever BitParam
            ' already held. Every check box picks between Or BSET(bit) when ticked and And
            ' BCLR(bit) when not.
            If (ChckBx_Cnfg_StsPrmptEn.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(14)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(14)
            End If

            If (ChckBx_Cnfg_RemConEn.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(12)  'Allow Remote Control Over GSM
            Else
                tmp_BitParam = tmp_BitParam And BCLR(12)
            End If

            If (ChckBx_Cnfg_EngCntOnly.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(13)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(13)
            End If

            If (ChckBx_Cnfg_EvntPrdc.Checked = True) Then 'Log Event Periodicly
                tmp_BitParam = tmp_BitParam Or BSET(5)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(5)
            End If

            If (ChckBx_Cnfg_EvntMdChng.Checked = True) Then 'Log Event Mode Change
                tmp_BitParam = tmp_BitParam Or BSET(6)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(6)
            End If

            If (ChckBx_Cnfg_EvntMnFail.Checked = True) Then 'Log Event Mains Failure
                tmp_BitParam = tmp_BitParam Or BSET(7)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(7)
            End If

            If (ChckBx_Cnfg_EvntMnRstr.Checked = True) Then 'Log Event Mains Restored
                tmp_BitParam = tmp_BitParam Or BSET(8)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(8)
            End If

            If (ChckBx_Cnfg_EvntShtDwn.Checked = True) Then 'Log Event Shtdwn Alrm
                tmp_BitParam = tmp_BitParam Or BSET(9)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(9)
            End If

            If (ChckBx_Cnfg_EvntLdDmp.Checked = True) Then 'Log Event Load Dump
                tmp_BitParam = tmp_BitParam Or BSET(10)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(10)
            End If

            If (ChckBx_Cnfg_EvntWrn.Checked = True) Then 'Log Event  Warning
                tmp_BitParam = tmp_BitParam Or BSET(11)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(11)
            End If

            If (ChckBx_Cnfg_EvntPgmEnt.Checked = True) Then 'Log Event Entered Programming Mode
                tmp_BitParam = tmp_BitParam Or BSET(15)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(15)
            End If

            ' Only the second entry (index 1) sets bit 4; index 0, any later index and no
            ' selection (-1) all clear it.
            If (CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1) Then 'Exercise the Genset every Day
                tmp_BitParam = tmp_BitParam Or BSET(4)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(4)
            End If

            ' Bit 3 changes only when one of the two radio buttons is checked. If neither is
            ' checked, the bit keeps its loaded value rather than being cleared.
            If (RdBtn_Cnfg_CTLctn_Load.Checked = True) Then 'Current Transformers installed in Load Side
                tmp_BitParam = tmp_BitParam Or BSET(3)
            ElseIf (RdBtn_Cnfg_CTLctn_Gens.Checked = True) Then 'Current Transformers installed in Generator Side
                tmp_BitParam = tmp_BitParam And BCLR(3)
            End If
            ' All changes are made on the copy, so BitParam(1) is replaced in one assignment; an
            ' exception earlier in this block leaves it untouched.
            CnfgPrgPrm.BitParam(1) = tmp_BitParam

            'Register 48
            tmp_BitParam = CnfgPrgPrm.BitParam(0)

            ' This word handles bits 0, 2, 3, 4, 9, 12, 13 and 15, not in bit order; bits 1, 5 to
            ' 8, 10, 11 and 14 pass through unchanged from BitParam(0).
            If (ChckBx_Cnfg_IntAlrmRly.Checked = True) Then 'Internal Alarm Relay
                tmp_BitParam = tmp_BitParam Or BSET(0)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(0)
            End If

            If (ChckBx_Cnfg_WrnBfrStrt.Checked = True) Then 'Warning Before Start
                tmp_BitParam = tmp_BitParam Or BSET(12)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(12)
            End If

            If (ChckBx_Cnfg_LtchAllWrn.Checked = True) Then  'Latch All Warnings
                tmp_BitParam = tmp_BitParam Or BSET(13)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(13)
            End If

            If (ChckBx_Cnfg_EmrBckUp.Checked = True) Then  'Emergency Back Up
                tmp_BitParam = tmp_BitParam Or BSET(2)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(2)
            End If

            If (ChckBx_Cnfg_DlydSimMain.Checked = True) Then  'Delayed Siumultaneous Mains
                tmp_BitParam = tmp_BitParam Or BSET(4)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(4)
            End If

            If (ChckBx_Cnfg_OilPrsSwPr.Checked = True) Then  'Oil Pressure Switch Presence
                tmp_BitParam = tmp_BitParam Or BSET(9)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(9)
            End If

            If (ChckBx_Cnfg_MdExrOnLd.Checked = True) Then  'Exercise On Load
                tmp_BitParam = tmp_BitParam Or BSET(3)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(3)
            End If

            If (ChckBx_Cnfg_MdExrEnb.Checked = True) Then  'Enable Automatic mode exercise
                tmp_BitParam = tmp_BitParam Or BSET(15)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(15)
            End If

            CnfgPrgPrm.BitParam(0) = tmp_BitParam

            'Register 50
            tmp_BitParam = CnfgPrgPrm.BitParam(2)
            ' BitParam(2) takes bits 1 to 3 and 7 to 14 from the page; bits 0, 4, 5, 6 and 15 are
            ' carried over as loaded.
            If (ChckBx_Cnfg_RvrsCTDir.Checked = True) Then  'Reverse Current Direction
                tmp_BitParam = tmp_BitParam Or BSET(1)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(1)
            End If

            If (ChckBx_Cnfg_SmsOnIPChng.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(2)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(2)
            End If

            If (ChckBx_Cnfg_EMailOnIPChng.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(3)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(3)
            End If

            If (ChckBx_Cnfg_GprsGtWyEnb.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(7)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(7)
            End If

            If (ChckBx_Cnfg_EvntEngStr.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(8)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(8)
            End If

            If (ChckBx_Cnfg_EvntEngStp.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(9)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(9)
            End If

            If (ChckBx_Cnfg_EvntGnsOnLd.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(10)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(10)
            End If

            If (ChckBx_Cnfg_EvntGnsOffLd.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(11)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(11)
            End If

            ' Bit 12 here belongs to BitParam(2). The same bit number in BitParam(0) and
            ' BitParam(1) is set by other boxes, and the words do not interact.
            If (ChckBx_Cnfg_RmtLckEn.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(12)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(12)
            End If

            If (ChckBx_Cnfg_CheckUnitNotTested.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(13)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(13)
            End If

            If (ChckBx_Cnfg_DisStopLoadDump.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(14)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(14)
            End If
            CnfgPrgPrm.BitParam(2) = tmp_BitParam

            ' This fourth flag word has no register label in the code. It takes bits 0 to 10, 13
            ' and 14, leaving bits 11, 12 and 15 as loaded.
            tmp_BitParam = CnfgPrgPrm.BitParam(3)
            If (ChckBx_Cnfg_SmsCommandsEnb.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(0)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(0)
            End If

            If (ChckBx_Cnfg_OpenWithLastMode.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(1)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(1)
            End If

            If (ChckBx_Cnfg_EMailOnMainsChange.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(2)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(2)
            End If

            If (ChckBx_Cnfg_CheckAutoNotReady.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(3)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(3)
            End If

            If (ChckBx_FuelCounterPulsesFromMPU.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(4)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(4)
            End If

            ' Any selection after the first item sets bit 5. No selection (-1) clears it, just
            ' like index 0.
            If (CmbBx_FuelVolumeUnit.SelectedIndex > 0) Then  '0=lt 1=gal
                tmp_BitParam = tmp_BitParam Or BSET(5)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(5)
            End If

            If (ChckBx_Cnfg_SmsOnEngineRunStop.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(6)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(6)
            End If

            If (ChckBx_Cnfg_EMailOnEngineRunStop.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(7)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(7)
            End If

            ' The fuel counter type follows the same rule: index 0 or no selection clears bit 8,
            ' and any higher index sets it.
            If (CmbBx_FuelCntType.SelectedIndex > 0) Then
                tmp_BitParam = tmp_BitParam Or BSET(8)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(8)
            End If

            If (ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(9)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(9)
            End If

            If (ChckBx_Cnfg_CTSec.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(10)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(10)
            End If

            If (ChckBx_Cnfg_StpStsScr.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(13)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(13)
            End If

            If (ChckBx_Cnfg_GSMLocActive.Checked = True) Then
                tmp_BitParam = tmp_BitParam Or BSET(14)
            Else
                tmp_BitParam = tmp_BitParam And BCLR(14)
            End If

            CnfgPrgPrm.BitParam(3) = tmp_BitParam

            '////////////////////////////////////////////////////////////////
            Dim tmpBlt As UShort = 0
            ' Each exercise slot uses three CnfgExtrPrm registers, starting at 30 and stepping by
            ' 3 up to 48 to 50 for slot 7. The first register packs the day combo index into the
            ' high byte and the week combo index into the low byte: day 3 and week 2 give &H0302,
            ' which is 770. With nothing selected, -1 masks to &HFF in either byte, so an empty
            ' slot yields &HFFFF.
            tmpBlt = (CmbBx_Cnfg_MdExrDay1.SelectedIndex << 8) And &HFF00
            tmpBlt += (CmbBx_Cnfg_MdExrWk1.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(30) = tmpBlt

            ' Times are stored with the minute in the high byte and the hour in the low byte. A
            ' start of 14:30 gives (30 << 8) + 14 = 7694 (&H1E0E). Shift binds tighter than And in
            ' Visual Basic, so the mask applies to the shifted value, and += adds the whole masked
            ' hour. Only the time part of the picker's Value is used; its date is ignored.
            tmpBlt = DtTmPckr_ExrStrTm1.Value.Minute << 8 And &HFF00
            tmpBlt += DtTmPckr_ExrStrTm1.Value.Hour And &HFF
            CnfgExtrPrm.SRegParam(31) = tmpBlt

            ' The duration picker is packed the same way and read as a time of day: 1 hour 45
            ' minutes becomes (45 << 8) + 1 = 11521. The longest duration it can express is
            ' therefore 23:59.
            tmpBlt = DtTmPckr_ExrDrtTm1.Value.Minute << 8 And &HFF00
            tmpBlt += DtTmPckr_ExrDrtTm1.Value.Hour And &HFF
            CnfgExtrPrm.SRegParam(32) = tmpBlt
            '////////////////////////////////////////////////////////////////////

            tmpBlt = CmbBx_Cnfg_MdExrDay2.SelectedIndex << 8 And &HFF00
            ' Slots 2 to 7 repeat the slot 1 packing with their own controls; only the register
            ' indexes advance, here to 33 through 35.
            tmpBlt += CmbBx_Cnfg_MdExrWk2.SelectedIndex And &HFF
            CnfgExtrPrm.SRegParam(33) = tmpBlt

            tmpBlt = DtTmPckr_ExrStrTm2.Value.Minute << 8 And &HFF00
            tmpBlt += DtTmPckr_ExrStrTm2.Value.Hour And &HFF
            CnfgExtrPrm.SRegParam(34) = tmpBlt

            tmpBlt = DtTmPckr_ExrDrtTm2.Value.Minute << 8 And &HFF00
            tmpBlt += DtTmPckr_ExrDrtTm2.Value.Hour And &HFF
            CnfgExtrPrm.SRegParam(35) = tmpBlt
            '//////////////////////////////////////////////////////////
            tmpBlt = CmbBx_Cnfg_MdExrDay3.SelectedIndex << 8 And &HFF00
            ' Slot 3 fills registers 36 to 38.
            tmpBlt += CmbBx_Cnfg_MdExrWk3.SelectedIndex And &HFF
            CnfgExtrPrm.SRegParam(36) = tmpBlt

            tmpBlt = DtTmPckr_ExrStrTm3.Value.Minute << 8 And &HFF00
            tmpBlt += DtTmPckr_ExrStrTm3.Value.Hour And &HFF
            CnfgExtrPrm.SRegParam(37) = tmpBlt

            tmpBlt = DtTmPckr_ExrDrtTm3.Value.Minute << 8 And &HFF00
            tmpBlt += DtTmPckr_ExrDrtTm3.Value.Hour And &HFF
            CnfgExtrPrm.SRegParam(38) = tmpBlt
            '//////////////////////////////////////////////////////////
            tmpBlt = CmbBx_Cnfg_MdExrDay4.SelectedIndex << 8 And &HFF00
            ' Slot 4 fills registers 39 to 41.
            tmpBlt += CmbBx_Cnfg_MdExrWk4.SelectedIndex And &HFF
            CnfgExtrPrm.SRegParam(39) = tmpBlt

            tmpBlt = DtTmPckr_ExrStrTm4.Value.Minute << 8 And &HFF00
            tmpBlt += DtTmPckr_ExrStrTm4.Value.Hour And &HFF
            CnfgExtrPrm.SRegParam(40) = tmpBlt

            tmpBlt = DtTmPckr_ExrDrtTm4.Value.Minute << 8 And &HFF00
            tmpBlt += DtTmPckr_ExrDrtTm4.Value.Hour And &HFF
            CnfgExtrPrm.SRegParam(41) = tmpBlt
            '//////////////////////////////////////////////////////////
            tmpBlt = CmbBx_Cnfg_MdExrDay5.SelectedIndex << 8 And &HFF00
            ' Slot 5 fills registers 42 to 44.
            tmpBlt += CmbBx_Cnfg_MdExrWk5.SelectedIndex And &HFF
            CnfgExtrPrm.SRegParam(42) = tmpBlt

            tmpBlt = DtTmPckr_ExrStrTm5.Value.Minute << 8 And &HFF00
            tmpBlt += DtTmPckr_ExrStrTm5.Value.Hour And &HFF
            CnfgExtrPrm.SRegParam(43) = tmpBlt

            tmpBlt = DtTmPckr_ExrDrtTm5.Value.Minute << 8 And &HFF00
            tmpBlt += DtTmPckr_ExrDrtTm5.Value.Hour And &HFF
            CnfgExtrPrm.SRegParam(44) = tmpBlt
            '//////////////////////////////////////////////////////////
            tmpBlt = CmbBx_Cnfg_MdExrDay6.SelectedIndex << 8 And &HFF00
            ' Slot 6 fills registers 45 to 47.
            tmpBlt += CmbBx_Cnfg_MdExrWk6.SelectedIndex And &HFF
            CnfgExtrPrm.SRegParam(45) = tmpBlt

            tmpBlt = DtTmPckr_ExrStrTm6.Value.Minute << 8 And &HFF00
            tmpBlt += DtTmPckr_ExrStrTm6.Value.Hour And &HFF
            CnfgExtrPrm.SRegParam(46) = tmpBlt

            tmpBlt = DtTmPckr_ExrDrtTm6.Value.Minute << 8 And &HFF00
            tmpBlt += DtTmPckr_ExrDrtTm6.Value.Hour And &HFF
            CnfgExtrPrm.SRegParam(47) = tmpBlt
            '//////////////////////////////////////////////////////////
            tmpBlt = CmbBx_Cnfg_MdExrDay7.SelectedIndex << 8 And &HFF00
            ' Slot 7 fills registers 48 to 50, the last of the exercise block and just above the
            ' weekly masks at 16 to 29.
            tmpBlt += CmbBx_Cnfg_MdExrWk7.SelectedIndex And &HFF
            CnfgExtrPrm.SRegParam(48) = tmpBlt

            tmpBlt = DtTmPckr_ExrStrTm7.Value.Minute << 8 And &HFF00
            tmpBlt += DtTmPckr_ExrStrTm7.Value.Hour And &HFF
            CnfgExtrPrm.SRegParam(49) = tmpBlt

            tmpBlt = DtTmPckr_ExrDrtTm7.Value.Minute << 8 And &HFF00
            tmpBlt += DtTmPckr_ExrDrtTm7.Value.Hour And &HFF
            CnfgExtrPrm.SRegParam(50) = tmpBlt
            '//////////////////////////////////////////////////////////////////
            '//////////////////////////////////////////////////////////////////

            tmp_BitParam = 0
            ' Each weekday's checked list maps to two registers: items 0 to 15 become bits 0 to 15
            ' of the first, and items 16 to 23 become bits 0 to 7 of the second. Monday uses 16
            ' and 17, and each later day moves up by two. Unlike the flag words, these registers
            ' are rebuilt from 0, so the And BCLR branch changes nothing and the result depends
            ' only on which items are checked.
            For iii = 0 To 15
                If (ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(iii) = True) Then
                    tmp_BitParam = tmp_BitParam Or BSET(iii)
                Else
                    tmp_BitParam = tmp_BitParam And BCLR(iii)
                End If
            Next

            CnfgExtrPrm.SRegParam(16) = tmp_BitParam
            '//////////////////////////////////////////////

            tmp_BitParam = 0
            ' Item 16 + iii lands on bit iii. Monday with only items 0 and 17 checked gives
            ' SRegParam(16) = 1 and SRegParam(17) = 2, and the upper eight bits of this register
            ' are always 0. Each list needs at least 24 items; for an index past the end,
            ' GetItemChecked throws ArgumentOutOfRangeException, which skips the rest of the
            ' method.
            For iii = 0 To 7
                If (ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(iii + 16) = True) Then
                    tmp_BitParam = tmp_BitParam Or BSET(iii)
                Else
                    tmp_BitParam = tmp_BitParam And BCLR(iii)
                End If
            Next
            CnfgExtrPrm.SRegParam(17) = tmp_BitParam

            '/////////////////////////////////////////////////////////////////////////
            '//////////////////////////////////////////////////////////////////
            tmp_BitParam = 0
            ' Tuesday fills registers 18 and 19 with the same 16 plus 8 split.
            For iii = 0 To 15
                If (ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(iii) = True) Then
                    tmp_BitParam = tmp_BitParam Or BSET(iii)
                Else
                    tmp_BitParam = tmp_BitParam And BCLR(iii)
                End If
            Next

            CnfgExtrPrm.SRegParam(18) = tmp_BitParam
            '//////////////////////////////////////////////

            tmp_BitParam = 0
            For iii = 0 To 7
                If (ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(iii + 16) = True) Then
                    tmp_BitParam = tmp_BitParam Or BSET(iii)
                Else
                    tmp_BitParam = tmp_BitParam And BCLR(iii)
                End If
            Next
            CnfgExtrPrm.SRegParam(19) = tmp_BitParam

            '/////////////////////////////////////////////////////////////////////////
            '//////////////////////////////////////////////////////////////////
            tmp_BitParam = 0
            ' Wednesday fills registers 20 and 21.
            For iii = 0 To 15
                If (ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(iii) = True) Then
                    tmp_BitParam = tmp_BitParam Or BSET(iii)
                Else
                    tmp_BitParam = tmp_BitParam And BCLR(iii)
                End If
            Next

            CnfgExtrPrm.SRegParam(20) = tmp_BitParam
            '//////////////////////////////////////////////

            tmp_BitParam = 0
            For iii = 0 To 7
                If (ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(iii + 16) = True) Then
                    tmp_BitParam = tmp_BitParam Or BSET(iii)
                Else
                    tmp_BitParam = tmp_BitParam And BCLR(iii)
                End If
            Next
            CnfgExtrPrm.SRegParam(21) = tmp_BitParam

            '/////////////////////////////////////////////////////////////////////////
            '//////////////////////////////////////////////////////////////////
            tmp_BitParam = 0
            ' Thursday fills registers 22 and 23.
            For iii = 0 To 15
                If (ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(iii) = True) Then
                    tmp_BitParam = tmp_BitParam Or BSET(iii)
                Else
                    tmp_BitParam = tmp_BitParam And BCLR(iii)
                End If
            Next

            CnfgExtrPrm.SRegParam(22) = tmp_BitParam
            '//////////////////////////////////////////////

            tmp_BitParam = 0
            For iii = 0 To 7
                If (ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(iii + 16) = True) Then
                    tmp_BitParam = tmp_BitParam Or BSET(iii)
                Else
                    tmp_BitParam = tmp_BitParam And BCLR(iii)
                End If
            Next
            CnfgExtrPrm.SRegParam(23) = tmp_BitParam

            '/////////////////////////////////////////////////////////////////////////
            '//////////////////////////////////////////////////////////////////
            tmp_BitParam = 0
            ' Friday fills registers 24 and 25.
            For iii = 0 To 15
                If (ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(iii) = True) Then
                    tmp_BitParam = tmp_BitParam Or BSET(iii)
                Else
                    tmp_BitParam = tmp_BitParam And BCLR(iii)
                End If
            Next

            CnfgExtrPrm.SRegParam(24) = tmp_BitParam
            '//////////////////////////////////////////////

            tmp_BitParam = 0
            For iii = 0 To 7
                If (ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(iii + 16) = True) Then
                    tmp_BitParam = tmp_BitParam Or BSET(iii)
                Else
                    tmp_BitParam = tmp_BitParam And BCLR(iii)
                End If
            Next
            CnfgExtrPrm.SRegParam(25) = tmp_BitParam

            '/////////////////////////////////////////////////////////////////////////
            '//////////////////////////////////////////////////////////////////
            tmp_BitParam = 0
            ' Saturday fills registers 26 and 27.
            For iii = 0 To 15
                If (ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(iii) = True) Then
                    tmp_BitParam = tmp_BitParam Or BSET(iii)
                Else
                    tmp_BitParam = tmp_BitParam And BCLR(iii)
                End If
            Next

            CnfgExtrPrm.SRegParam(26) = tmp_BitParam
            '//////////////////////////////////////////////

            tmp_BitParam = 0
            For iii = 0 To 7
                If (ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(iii + 16) = True) Then
                    tmp_BitParam = tmp_BitParam Or BSET(iii)
                Else
                    tmp_BitParam = tmp_BitParam And BCLR(iii)
                End If
            Next
            CnfgExtrPrm.SRegParam(27) = tmp_BitParam

            '/////////////////////////////////////////////////////////////////////////
            '//////////////////////////////////////////////////////////////////
            tmp_BitParam = 0
            ' Sunday fills registers 28 and 29, the last of the weekly masks.
            For iii = 0 To 15
                If (ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(iii) = True) Then
                    tmp_BitParam = tmp_BitParam Or BSET(iii)
                Else
                    tmp_BitParam = tmp_BitParam And BCLR(iii)
                End If
            Next

            CnfgExtrPrm.SRegParam(28) = tmp_BitParam
            '//////////////////////////////////////////////

            tmp_BitParam = 0
            For iii = 0 To 7
                If (ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(iii + 16) = True) Then
                    tmp_BitParam = tmp_BitParam Or BSET(iii)
                Else
                    tmp_BitParam = tmp_BitParam And BCLR(iii)
                End If
            Next
            CnfgExtrPrm.SRegParam(29) = tmp_BitParam


            'General Defaults
            CnfgPrgPrm.WRegParam(4) = TrackBar4.Value
            ' These are the last writes, so any earlier exception leaves them at their previous
            ' values. The track bar numbers do not follow the register order: TrackBar2 feeds
            ' index 6.
            CnfgPrgPrm.WRegParam(5) = TrackBar5.Value
            CnfgPrgPrm.WRegParam(6) = TrackBar2.Value


        Catch ex As Exception
            ' Because 1 = 0 is always False, the message box never appears. The exception is
            ' dropped, and the caller cannot tell that later registers were skipped.
            If (1 = 0) Then _
      MsgBox("GetPageModuleConfig() : ---> " & ex.Message, _
             MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub


End Class
End Namespace
