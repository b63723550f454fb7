' Copies the Module Configuration page's controls into the in-memory register images CnfgPrgPrm
' and CnfgExtrPrm. Numeric controls and combo indices go straight into SRegParam and WRegParam
' slots, some of them scaled. Check boxes, radio buttons and some combo choices become single bits
' of BitParam words 0 to 4; words 0 to 3 are edited starting from their stored value, while word 4
' is rebuilt from zero. The seven exercise slots each pack a day/week index pair and two
' hour/minute pairs into byte halves of CnfgExtrPrm registers. Each weekday's checked list becomes
' a 16-bit and an 8-bit register. The method does no I/O of its own; it only writes these arrays,
' or shows a message box when a step throws.
Option Explicit On

Imports System
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO.Ports
Imports System.Math
Imports System.Threading.Thread
Imports System.ComponentModel.ByteConverter

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads WinForms controls directly, so it belongs on the thread that owns the form. It takes
    ''' no arguments; its only outputs are the register arrays it writes and, on failure, a message
    ''' box.
    ''' </summary>
    Private Sub GetPageModuleConfig()

        ' Any exception ends the method at the step that failed. Registers already written keep
        ' their new values, later ones keep their old values, and a message shows the error.
        Try
            ' tmpUshort holds the working copy of one BitParam word at a time. m is scratch space
            ' for packed registers, schedule registers and BitParam(4). ix indexes the items of
            ' the schedule lists.
            Dim tmpUshort As UInt16
            Dim ix As Integer
            Dim m As UInt16
            Dim DateTimeTmp As DateTime
            With Me
                ' Page 2 - Module Configuration
                CnfgPrgPrm.SRegParam(0) = .NumUpDwn_Cnfg_LcdCntrst.Value
                ' NumericUpDown.Value is a Decimal, and these first slots take it through implicit
                ' conversion to SRegParam's element type. Option Strict is not on, so for an
                ' integer element a fractional value is rounded and an out-of-range value throws.
                CnfgPrgPrm.SRegParam(1) = .NumUpDwn_Cnfg_ScrnScrlTmr.Value
                ' SelectedIndex is stored as it stands, so a combo with nothing selected passes -1
                ' into the conversion.
                CnfgPrgPrm.SRegParam(2) = .CmbBx_Cnfg_Lng.SelectedIndex
                CnfgPrgPrm.SRegParam(3) = .CmbBx_Cnfg_GDefDsply.SelectedIndex
                CnfgPrgPrm.SRegParam(4) = .NumUpDwn_Cnfg_FltHldOf.Value
                CnfgPrgPrm.SRegParam(5) = .NumUpDwn_Cnfg_AlrmRly.Value
                CnfgPrgPrm.SRegParam(6) = .nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value
                ' An empty mask text stores 0 instead of being parsed. Any other text must parse
                ' as a whole number from 0 to 65535, or Convert.ToUInt16 throws FormatException or
                ' OverflowException and no later register is written.
                If .MskdTxtBx_Cnfg_SimCPin.Text = "" Then
                    CnfgPrgPrm.SRegParam(11) = 0
                Else
                    CnfgPrgPrm.SRegParam(11) = Convert.ToUInt16(.MskdTxtBx_Cnfg_SimCPin.Text)
                End If
                ' The relay on-time is stored in units of 5 of the control's value, and CUShort
                ' rounds the quotient to the nearest integer. For example, 10 gives 2, and 13
                ' gives 2.6, which becomes 3. A negative control value such as -5 makes CUShort
                ' throw.
                CnfgPrgPrm.SRegParam(15) = CUShort(.NumUpDwn_Cnfg_FlshRlyOn.Value / 5)
                ' Uses the same divide-by-5 scaling as the on-time, but the off-time lands in
                ' register 43.
                CnfgPrgPrm.SRegParam(43) = CUShort(.NumUpDwn_Cnfg_FlshRlyOff.Value / 5)
                ' CUShort on an Integer is overflow-checked. With no item selected, SelectedIndex
                ' is -1, so this line throws and the method stops here.
                CnfgPrgPrm.SRegParam(44) = CUShort(.CmbBx_Cnfg_UntFnctntly.SelectedIndex)
                CnfgPrgPrm.SRegParam(16) = CUShort(.NumUpDwn_Cnfg_RtcCoef.Value)

                ' CUShort rounds a fractional Decimal and throws OverflowException when the
                ' rounded value falls below 0 or above 65535.
                CnfgPrgPrm.SRegParam(56) = CUShort(.NumUpDwn_Cnfg_DtLogPeriod.Value)

                CnfgPrgPrm.SRegParam(57) = CUShort(.NumUpDwn_Cnfg_BckLghOffTmr.Value)
                CnfgPrgPrm.SRegParam(58) = CUShort(.NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)
                ' TrackBar.Value is an Integer, so a negative track-bar position makes CUShort
                ' throw here.
                CnfgPrgPrm.SRegParam(59) = CUShort(.TrckBr_Cnfg_LclTmZn.Value)

                ' 0x1002, BitParam[1]
                tmpUshort = CnfgPrgPrm.BitParam(1)
                ' The word is edited starting from its stored value, not from zero. Each control
                ' below either ORs in BSET(n) or ANDs with BCLR(n). Bits 0 to 2 are never named in
                ' this block, so only the stored BitParam(1) supplies them.
                If .ChckBx_Cnfg_StsPrmptEn.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(14) '0x4000
                Else
                    tmpUshort = tmpUshort And BCLR(14)
                End If
                If .ChckBx_Cnfg_RemConEn.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(12)  '0x1000
                Else
                    tmpUshort = tmpUshort And BCLR(12)
                End If
                If .ChckBx_Cnfg_EngCntOnly.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(13) '0x2000
                Else
                    tmpUshort = tmpUshort And BCLR(13)
                End If
                If .ChckBx_Cnfg_EvntPrdc.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(5) '0x0020
                Else
                    tmpUshort = tmpUshort And BCLR(5)
                End If
                If .ChckBx_Cnfg_EvntMdChng.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(6) '0x0040
                Else
                    tmpUshort = tmpUshort And BCLR(6)
                End If
                If .ChckBx_Cnfg_EvntMnFail.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(7) '0x0080
                Else
                    tmpUshort = tmpUshort And BCLR(7)
                End If
                If .ChckBx_Cnfg_EvntMnRstr.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(8) '0x0100
                Else
                    tmpUshort = tmpUshort And BCLR(8)
                End If
                If .ChckBx_Cnfg_EvntShtDwn.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(9) '0x0200
                Else
                    tmpUshort = tmpUshort And BCLR(9)
                End If
                If .ChckBx_Cnfg_EvntLdDmp.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(10) '0x0400
                Else
                    tmpUshort = tmpUshort And BCLR(10)
                End If
                If .ChckBx_Cnfg_EvntWrn.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(11) '0x0800
                Else
                    tmpUshort = tmpUshort And BCLR(11)
                End If
                If .ChckBx_Cnfg_EvntPgmEnt.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(15) '0x8000
                Else : tmpUshort = tmpUshort And BCLR(15)
                End If
                ' Only index 1 sets bit 4. Index 0, any other index, and no selection (-1) all
                ' clear it.
                If .CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1 Then
                    tmpUshort = tmpUshort Or BSET(4) '0x0010
                Else
                    tmpUshort = tmpUshort And BCLR(4)
                End If
                ' The Load button sets bit 3 and Gens clears it. If neither radio button is
                ' checked, neither branch runs and bit 3 keeps its stored value.
                If .RdBtn_Cnfg_CTLctn_Load.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(3) '0x0008
                ElseIf .RdBtn_Cnfg_CTLctn_Gens.Checked = True Then
                    tmpUshort = tmpUshort And BCLR(3)
                End If
                ' The array gets the finished word in a single assignment, so BitParam(1) never
                ' holds a half-edited value.
                CnfgPrgPrm.BitParam(1) = tmpUshort
                ' ----------------------------------------------------------------
                ' Page 2 - Module Configuration
                ' 0x1003, BitParam[0]
                tmpUshort = CnfgPrgPrm.BitParam(0)
                ' BitParam(0) is edited in place in the same way. Bits 1, 5 to 8, 10, 11 and 14
                ' are never named here, so they come only from the stored word.
                If .ChckBx_Cnfg_IntAlrmRly.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(0) '0x0001
                Else
                    tmpUshort = tmpUshort And BCLR(0)
                End If
                If .ChckBx_Cnfg_WrnBfrStrt.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(12) '0x1000
                Else
                    tmpUshort = tmpUshort And BCLR(12)
                End If
                If .ChckBx_Cnfg_LtchAllWrn.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(13) '0x2000
                Else
                    tmpUshort = tmpUshort And BCLR(13)
                End If

                If .ChckBx_Cnfg_EmrBckUp.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(2) '0x0004
                Else : tmpUshort = tmpUshort And BCLR(2)
                End If
                If .ChckBx_Cnfg_DlydSimMain.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(4) '0x0010
                Else : tmpUshort = tmpUshort And BCLR(4)
                End If
                ' Bit 9 here is BitParam(0)'s own bit. It is unrelated to bit 9 of BitParam(1),
                ' which the shutdown-event box drives.
                If .ChckBx_Cnfg_OilPrsSwPr.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(9) '0x0200
                Else
                    tmpUshort = tmpUshort And BCLR(9)
                End If
                If .ChckBx_Cnfg_MdExrOnLd.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(3) '0x0008
                Else : tmpUshort = tmpUshort And BCLR(3)
                End If
                If .ChckBx_Cnfg_MdExrEnb.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(15) '0x8000
                Else : tmpUshort = tmpUshort And BCLR(15)
                End If
                ' The word goes back only after all of BitParam(0)'s bits are applied.
                CnfgPrgPrm.BitParam(0) = tmpUshort
                ' 0x1004, BitParam[2]
                tmpUshort = CnfgPrgPrm.BitParam(2)
                ' BitParam(2) follows the same in-place pattern. Bits 0, 4 to 6, 12, 13 and 15 are
                ' not named here and come from the stored word.
                If .ChckBx_Cnfg_RvrsCTDir.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(1) '0x0002
                Else : tmpUshort = tmpUshort And BCLR(1)
                End If
                If .ChckBx_Cnfg_SmsOnIPChng.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(2) '0x0004
                Else : tmpUshort = tmpUshort And BCLR(2)
                End If
                If .ChckBx_Cnfg_EMailOnIPChng.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(3) '0x0008
                Else : tmpUshort = tmpUshort And BCLR(3)
                End If
                If .ChckBx_Cnfg_GprsGtWyEnb.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(7) '0x0080
                Else : tmpUshort = tmpUshort And BCLR(7)
                End If
                If .ChckBx_Cnfg_EvntEngStr.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(8) '0x0100
                Else : tmpUshort = tmpUshort And BCLR(8)
                End If
                If .ChckBx_Cnfg_EvntEngStp.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(9) '0x0200
                Else
                    tmpUshort = tmpUshort And BCLR(9)
                End If
                If .ChckBx_Cnfg_EvntGnsOnLd.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(10) '0x0400
                Else
                    tmpUshort = tmpUshort And BCLR(10)
                End If

                If .ChckBx_Cnfg_EvntGnsOffLd.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(11) '0x0800
                Else
                    tmpUshort = tmpUshort And BCLR(11)
                End If

                ' Bit 14 is the last bit this block names, so BitParam(2) is complete once it is
                ' decided.
                If .ChckBx_Cnfg_DisStopLoadDump.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(14) '0x4000
                Else
                    tmpUshort = tmpUshort And BCLR(14)
                End If

                CnfgPrgPrm.BitParam(2) = tmpUshort

                ' 0x1005, BitParam[3]
                tmpUshort = CnfgPrgPrm.BitParam(3)
                ' BitParam(3) is edited in place as well. Bits 11, 12 and 15 are the only ones
                ' this block leaves to the stored word.
                If .ChckBx_Cnfg_SmsCommandsEnb.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(0) '0x0001
                Else : tmpUshort = tmpUshort And BCLR(0)
                End If
                If .ChckBx_Cnfg_OpenWithLastMode.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(1) '0x0002
                Else : tmpUshort = tmpUshort And BCLR(1)
                End If
                If .ChckBx_Cnfg_EMailOnMainsChange.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(2) '0x0004
                Else : tmpUshort = tmpUshort And BCLR(2)
                End If
                If .ChckBx_Cnfg_CheckAutoNotReady.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(3) '0x0008
                Else : tmpUshort = tmpUshort And BCLR(3)
                End If
                If .ChckBx_FuelCounterPulsesFromMPU.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(4)
                Else : tmpUshort = tmpUshort And BCLR(4)
                End If
                ' Any unit after the first (index > 0) sets bit 5. The first unit and no selection
                ' both clear it, so the bit records only first versus not-first, never which later
                ' unit was chosen.
                If .CmbBx_FuelVolumeUnit.SelectedIndex > 0 Then
                    tmpUshort = tmpUshort Or BSET(5)
                Else : tmpUshort = tmpUshort And BCLR(5)
                End If
                If .ChckBx_Cnfg_SmsOnEngineRunStop.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(6) '0x0040
                Else : tmpUshort = tmpUshort And BCLR(6)
                End If
                If .ChckBx_Cnfg_EMailOnEngineRunStop.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(7) '0x0080
                Else : tmpUshort = tmpUshort And BCLR(7)
                End If
                ' Same rule as the fuel unit: index 0 or no selection clears bit 8, and any higher
                ' index sets it.
                If .CmbBx_FuelCntType.SelectedIndex > 0 Then
                    tmpUshort = tmpUshort Or BSET(8)
                Else : tmpUshort = tmpUshort And BCLR(8)
                End If
                If .ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(9) '0 = Tmrs (1) = Eq (Dual control)
                Else : tmpUshort = tmpUshort And BCLR(9)
                End If
                If .ChckBx_Cnfg_CTSec.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(10) '0x0400
                Else : tmpUshort = tmpUshort And BCLR(10)
                End If
                If .ChckBx_Cnfg_StpStsScr.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(13)
                Else : tmpUshort = tmpUshort And BCLR(13)
                End If
                If .ChckBx_Cnfg_GSMLocActive.Checked = True Then
                    tmpUshort = tmpUshort Or BSET(14) '0x4000
                Else : tmpUshort = tmpUshort And BCLR(14)
                End If


                ' Once this write is done, all four in-place BitParam words hold the page's
                ' choices.
                CnfgPrgPrm.BitParam(3) = tmpUshort

                ' 0x1006, MexrDay1, MexrWk1
                m = 0
                ' The day index goes to the high byte and the week index to the low byte. Day 2
                ' with week 3 gives (2 << 8) + 3 = 0x0203 = 515. With no selection, -1 << 8 masked
                ' by &HFF00 gives 0xFF00, and -1 And &HFF gives 0xFF, so an empty combo stores
                ' 0xFF in its byte instead of throwing.
                m = CUShort((.CmbBx_Cnfg_MdExrDay1.SelectedIndex << 8) And &HFF00)
                m = CUShort(m + (.CmbBx_Cnfg_MdExrWk1.SelectedIndex And &HFF))
                CnfgExtrPrm.SRegParam(30) = m
                ' 0x1007
                DateTimeTmp = .DtTmPckr_ExrStrTm1.Value
                ' The start time packs the minute into the high byte and the hour into the low
                ' byte. 14:30 gives (30 << 8) + 14 = 7694 (0x1E0E). The picker's date and seconds
                ' are dropped.
                m = CUShort((DateTimeTmp.Minute() << 8) And &HFF00)
                m = CUShort(m + (DateTimeTmp.Hour() And &HFF))
                CnfgExtrPrm.SRegParam(31) = m
                ' 0x1008
                DateTimeTmp = .DtTmPckr_ExrDrtTm1.Value
                ' The duration is read from a time picker in the same way, which limits it to 23 h
                ' 59 min. 1 h 45 min gives (45 << 8) + 1 = 11521.
                m = CUShort((DateTimeTmp.Minute() << 8) And &HFF00)
                m = CUShort(m + (DateTimeTmp.Hour() And &HFF))
                CnfgExtrPrm.SRegParam(32) = m
                ' 0x1009, MexrDay2, MexrWk2
                m = 0
                ' Slot 2 repeats slot 1's layout in the next three registers: day/week in 33,
                ' start in 34, duration in 35.
                m = CUShort((.CmbBx_Cnfg_MdExrDay2.SelectedIndex << 8) And &HFF00)
                m = CUShort(m + (.CmbBx_Cnfg_MdExrWk2.SelectedIndex And &HFF))
                CnfgExtrPrm.SRegParam(33) = m
                ' 0x100A
                DateTimeTmp = .DtTmPckr_ExrStrTm2.Value
                m = CUShort((DateTimeTmp.Minute() << 8) And &HFF00)
                m = CUShort(m + (DateTimeTmp.Hour() And &HFF))
                CnfgExtrPrm.SRegParam(34) = m
                ' 0x100B
                DateTimeTmp = .DtTmPckr_ExrDrtTm2.Value
                m = CUShort((DateTimeTmp.Minute() << 8) And &HFF00)
                m = CUShort(m + (DateTimeTmp.Hour() And &HFF))
                CnfgExtrPrm.SRegParam(35) = m
                ' 0x100C, MexrDay3, MexrWk3
                m = 0
                ' Slot 3 continues the pattern in registers 36 to 38. Every sum stays at or below
                ' 0xFFFF, so CUShort cannot overflow in these packs.
                m = CUShort((.CmbBx_Cnfg_MdExrDay3.SelectedIndex << 8) And &HFF00)
                m = CUShort(m + (.CmbBx_Cnfg_MdExrWk3.SelectedIndex And &HFF))
                CnfgExtrPrm.SRegParam(36) = m
                ' 0x100D
                DateTimeTmp = .DtTmPckr_ExrStrTm3.Value
                m = CUShort((DateTimeTmp.Minute() << 8) And &HFF00)
                m = CUShort(m + (DateTimeTmp.Hour() And &HFF))
                CnfgExtrPrm.SRegParam(37) = m
                ' 0x100E
                DateTimeTmp = .DtTmPckr_ExrDrtTm3.Value
                m = CUShort((DateTimeTmp.Minute() << 8) And &HFF00)
                m = CUShort(m + (DateTimeTmp.Hour() And &HFF))
                CnfgExtrPrm.SRegParam(38) = m
                ' 0x100F, MexrDay4, MexrWk4
                m = 0
                ' Slot 4 uses registers 39 to 41. An hour of at most 23 and a minute of at most 59
                ' always fit their bytes.
                m = CUShort((.CmbBx_Cnfg_MdExrDay4.SelectedIndex << 8) And &HFF00)
                m = CUShort(m + (.CmbBx_Cnfg_MdExrWk4.SelectedIndex And &HFF))
                CnfgExtrPrm.SRegParam(39) = m
                ' 0x1010
                DateTimeTmp = .DtTmPckr_ExrStrTm4.Value
                m = CUShort((DateTimeTmp.Minute() << 8) And &HFF00)
                m = CUShort(m + (DateTimeTmp.Hour() And &HFF))
                CnfgExtrPrm.SRegParam(40) = m
                ' 0x1011
                DateTimeTmp = .DtTmPckr_ExrDrtTm4.Value
                m = CUShort((DateTimeTmp.Minute() << 8) And &HFF00)
                m = CUShort(m + (DateTimeTmp.Hour() And &HFF))
                CnfgExtrPrm.SRegParam(41) = m
                ' 0x1012, MexrDay5, MexrWk5
                m = 0
                m = CUShort((.CmbBx_Cnfg_MdExrDay5.SelectedIndex << 8) And &HFF00)
                m = CUShort(m + (.CmbBx_Cnfg_MdExrWk5.SelectedIndex And &HFF))
                CnfgExtrPrm.SRegParam(42) = m
                ' 0x1013
                DateTimeTmp = .DtTmPckr_ExrStrTm5.Value
                m = CUShort((DateTimeTmp.Minute() << 8) And &HFF00)
                m = CUShort(m + (DateTimeTmp.Hour() And &HFF))
                CnfgExtrPrm.SRegParam(43) = m
                ' 0x1014
                DateTimeTmp = .DtTmPckr_ExrDrtTm5.Value
                m = CUShort((DateTimeTmp.Minute() << 8) And &HFF00)
                m = CUShort(m + (DateTimeTmp.Hour() And &HFF))
                CnfgExtrPrm.SRegParam(44) = m
                ' 0x1015, MexrDay6, MexrWk6
                m = 0
                ' Slot 6 fills 45 to 47, and slot 7 below ends the exercise block at register 50.
                m = CUShort((.CmbBx_Cnfg_MdExrDay6.SelectedIndex << 8) And &HFF00)
                m = CUShort(m + (.CmbBx_Cnfg_MdExrWk6.SelectedIndex And &HFF))
                CnfgExtrPrm.SRegParam(45) = m
                ' 0x1016
                DateTimeTmp = .DtTmPckr_ExrStrTm6.Value
                m = CUShort((DateTimeTmp.Minute() << 8) And &HFF00)
                m = CUShort(m + (DateTimeTmp.Hour() And &HFF))
                CnfgExtrPrm.SRegParam(46) = m
                ' 0x1017
                DateTimeTmp = .DtTmPckr_ExrDrtTm6.Value
                m = CUShort((DateTimeTmp.Minute() << 8) And &HFF00)
                m = CUShort(m + (DateTimeTmp.Hour() And &HFF))
                CnfgExtrPrm.SRegParam(47) = m
                ' 0x1018, MexrDay7, MexrWk7
                m = 0
                m = CUShort((.CmbBx_Cnfg_MdExrDay7.SelectedIndex << 8) And &HFF00)
                m = CUShort(m + (.CmbBx_Cnfg_MdExrWk7.SelectedIndex And &HFF))
                CnfgExtrPrm.SRegParam(48) = m
                ' 0x1019
                DateTimeTmp = .DtTmPckr_ExrStrTm7.Value
                m = CUShort((DateTimeTmp.Minute() << 8) And &HFF00)
                m = CUShort(m + (DateTimeTmp.Hour() And &HFF))
                CnfgExtrPrm.SRegParam(49) = m
                ' 0x101A
                DateTimeTmp = .DtTmPckr_ExrDrtTm7.Value
                m = CUShort((DateTimeTmp.Minute() << 8) And &HFF00)
                m = CUShort(m + (DateTimeTmp.Hour() And &HFF))
                CnfgExtrPrm.SRegParam(50) = m
                '===========
                ' WklyMexrEvnt1_H,L
                m = 0
                ' m starts at 0, so the Else branch has nothing to clear, and the result is the OR
                ' of BSET(ix) over the checked items. Items 0 to 15 of Monday's list map to bits 0
                ' to 15 of this low register. GetItemChecked throws ArgumentOutOfRangeException
                ' for an index past the list's end, so each day's list needs at least 24 items.
                ix = 0 ' Monday
                ' WklyMexrEvnt1_L
                Do

                    If .ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(ix) = True Then
                        m = CUShort(m Or BSET(ix)) '0x0001
                    Else
                        m = CUShort(m And BCLR(ix))
                    End If
                    ix += 1
                Loop While ix <= 15
                CnfgExtrPrm.SRegParam(16) = m

                m = 0
                ' The high register takes items 16 to 23 as bits 0 to 7. If only items 0 and 17
                ' are checked, the low register is BSET(0) and this one is BSET(1).
                ix = 0 ' Monday
                ' WklyMexrEvnt1_H
                Do
                    If .ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(ix + 16) = True Then
                        m = CUShort(m Or BSET(ix)) '0x0001
                    Else
                        m = CUShort(m And BCLR(ix))
                    End If
                    ix += 1
                Loop While ix <= 7
                CnfgExtrPrm.SRegParam(17) = m

                ' WklyMexrEvnt2_H,L
                m = 0
                ' Tuesday repeats Monday's two loops on its own list. Its low register is 18, and
                ' its high register goes to the slot indexed by HarmChnIxMax.
                ix = 0 ' Tuesday
                ' WklyMexrEvnt2_L
                Do

                    If .ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(ix) = True Then
                        m = CUShort(m Or BSET(ix)) '0x0001
                    Else
                        m = CUShort(m And BCLR(ix))
                    End If
                    ix += 1
                Loop While ix <= 15
                CnfgExtrPrm.SRegParam(18) = m

                m = 0
                ix = 0 ' Tuesday
                ' WklyMexrEvnt2_H
                Do

                    If .ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(ix + 16) = True Then
                        m = CUShort(m Or BSET(ix)) '0x0001
                    Else
                        m = CUShort(m And BCLR(ix))
                    End If
                    ix += 1
                Loop While ix <= 7
                CnfgExtrPrm.SRegParam(HarmChnIxMax) = m

                ' WklyMexrEvnt3_H,L
                m = 0
                ' Wednesday's pair fills registers 20 and 21.
                ix = 0 ' Wednesday
                ' WklyMexrEvnt3_L
                Do

                    If .ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(ix) = True Then
                        m = CUShort(m Or BSET(ix)) '0x0001
                    Else
                        m = CUShort(m And BCLR(ix))
                    End If
                    ix += 1
                Loop While ix <= 15
                CnfgExtrPrm.SRegParam(20) = m

                m = 0
                ix = 0 ' Wednesday
                ' WklyMexrEvnt3_H
                Do
                    If .ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(ix + 16) = True Then
                        m = CUShort(m Or BSET(ix)) '0x0001
                    Else
                        m = CUShort(m And BCLR(ix))
                    End If
                    ix += 1
                Loop While ix <= 7
                CnfgExtrPrm.SRegParam(21) = m

                ' WklyMexrEvnt4_H,L
                m = 0
                ' Thursday's pair fills registers 22 and 23.
                ix = 0 ' Thursday
                ' WklyMexrEvnt4_L
                Do
                    If .ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(ix) = True Then
                        m = CUShort(m Or BSET(ix)) '0x0001
                    Else
                        m = CUShort(m And BCLR(ix))
                    End If
                    ix += 1
                Loop While ix <= 15
                CnfgExtrPrm.SRegParam(22) = m

                m = 0
                ix = 0 ' Thursday
                ' WklyMexrEvnt4_H
                Do
                    If .ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(ix + 16) = True Then
                        m = CUShort(m Or BSET(ix)) '0x0001
                    Else
                        m = CUShort(m And BCLR(ix))
                    End If
                    ix += 1
                Loop While ix <= 7
                CnfgExtrPrm.SRegParam(23) = m

                ' WklyMexrEvnt5_H,L
                m = 0
                ' Friday's pair fills registers 24 and 25.
                ix = 0 '  Friday
                ' WklyMexrEvnt5_L
                Do

                    If .ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(ix) = True Then
                        m = CUShort(m Or BSET(ix)) '0x0001
                    Else
                        m = CUShort(m And BCLR(ix))
                    End If
                    ix += 1
                Loop While ix <= 15
                CnfgExtrPrm.SRegParam(24) = m

                m = 0
                ix = 0 '  Friday
                ' WklyMexrEvnt5_H
                Do

                    If .ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(ix + 16) = True Then
                        m = CUShort(m Or BSET(ix)) '0x0001
                    Else
                        m = CUShort(m And BCLR(ix))
                    End If
                    ix += 1
                Loop While ix <= 7
                CnfgExtrPrm.SRegParam(25) = m

                ' WklyMexrEvnt6_H,L
                m = 0
                ' Saturday's pair fills registers 26 and 27.
                ix = 0 ' Saturday
                ' WklyMexrEvnt6_L
                Do

                    If .ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(ix) = True Then
                        m = CUShort(m Or BSET(ix)) '0x0001
                    Else
                        m = CUShort(m And BCLR(ix))
                    End If
                    ix += 1
                Loop While ix <= 15
                CnfgExtrPrm.SRegParam(26) = m

                m = 0
                ix = 0 ' Saturday
                ' WklyMexrEvnt6_H
                Do

                    If .ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(ix + 16) = True Then
                        m = CUShort(m Or BSET(ix)) '0x0001
                    Else
                        m = CUShort(m And BCLR(ix))
                    End If
                    ix += 1
                Loop While ix <= 7
                CnfgExtrPrm.SRegParam(27) = m

                ' WklyMexrEvnt7_H,L
                m = 0
                ' Sunday's pair fills registers 28 and 29, ending the schedule block that began
                ' with Monday at 16.
                ix = 0 '  Sunday
                ' WklyMexrEvnt7_L
                Do
                    If .ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(ix) = True Then
                        m = CUShort(m Or BSET(ix)) '0x0001
                    Else
                        m = CUShort(m And BCLR(ix))
                    End If
                    ix += 1
                Loop While ix <= 15
                CnfgExtrPrm.SRegParam(28) = m

                m = 0
                ix = 0 ' Sunday
                ' WklyMexrEvnt7_H
                Do
                    If .ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(ix + 16) = True Then
                        m = CUShort(m Or BSET(ix)) '0x0001
                    Else
                        m = CUShort(m And BCLR(ix))
                    End If
                    ix += 1
                Loop While ix <= 7
                CnfgExtrPrm.SRegParam(29) = m




                ' ----------------------------------------------------------------------------------
                ' ModbusMasterActive
                ' ----------------------------------------------------------------------------------
                ' BitParam[4]
                m = 0
                ' BitParam(4) is rebuilt from zero, not edited in place. It becomes exactly
                ' BSET(ModbusMasterActiveIx) when the box is checked and 0 otherwise, so nothing
                ' previously stored in BitParam(4) survives.
                If .ChckBx_Cnfg_MdbMstrAct.Checked = True Then
                    m = CUShort(m Or BSET(ModbusMasterActiveIx))
                Else : m = CUShort(m And BCLR(ModbusMasterActiveIx))
                End If
                CnfgPrgPrm.BitParam(4) = m

                ' ----------------------------------------------------------------------------------
                CnfgPrgPrm.WRegParam(4) = CUShort(.TrackBar4.Value)
                ' Track-bar positions go into WRegParam, and a negative position makes CUShort
                ' throw. These are the last writes, so an exception here leaves every earlier
                ' register already updated.
                CnfgPrgPrm.WRegParam(5) = CUShort(.TrackBar5.Value)
                CnfgPrgPrm.WRegParam(6) = CUShort(.TrackBar2.Value)

            End With
        Catch ex As Exception
            Dim isFalse As Boolean = False
            If isFalse = False Then
                ' The text is prefixed with the method name, marking which page-reading routine
                ' raised the error. Only ex.Message is shown, so the message does not name the
                ' control that failed.
                MsgBox("GetPageModuleConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

End Class
End Namespace
