' Copies the module configuration page of the MainFrm_D500 form into the in-memory parameter sets
' CnfgPrgPrm and CnfgExtrPrm. Numeric boxes and combo selections go into word registers. Check
' boxes and a few combo and radio choices are folded into 16-bit bit registers through BSET and
' BCLR masks. The seven schedule entries, each a day, a week, a start time and a duration, are
' packed two bytes per register, and the seven checked-list schedules become register pairs. The
' method only fills these structures; one Try block covers all of it, so the first exception stops
' the copy and leaves the later fields with their earlier values.
Option Explicit On

Imports System
Imports System.IO.Ports
Imports D9001D.NativeMethods
Imports System.Data.SqlClient

Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form


#Region " Form Events "

    ''' <summary>
    ''' Reads every control on the page and writes its value into CnfgPrgPrm (SRegParam, WRegParam,
    ''' BitParam, SNTPAddr1, SNTPAddr2) and CnfgExtrPrm.SRegParam. Nothing is returned. Each field
    ''' is overwritten in place, so other code that reads these structures sees the page's values
    ''' only after this method has run.
    ''' </summary>
    Private Sub GetPageModuleConfig()
        Dim BitCnt As Integer
        Dim RegVal As UInt16
        Dim ChrArr() As Byte
        Dim dt As DateTime
        Dim ret As Boolean

        ' The assignments run in order with no rollback. If a conversion or list lookup throws
        ' halfway, the registers already written keep their new values and the ones after the
        ' failing line keep their old ones.
        Try


            ' NumericUpDown.Value is a Decimal. Convert.ToUInt16 rounds it to the nearest whole
            ' number, taking the even one on a tie, and throws OverflowException outside 0 to
            ' 65535. That exception lands in the Catch below.
            CnfgPrgPrm.SRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_LcdCntrst.Value)
            CnfgPrgPrm.SRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_ScrnScrlTmr.Value)

            ' The list position itself is the stored code, so reordering the combo items changes
            ' the value sent. The first item gives 0, and no selection gives -1.
            CnfgPrgPrm.SRegParam(2) = CmbBx_Cnfg_Lng.SelectedIndex
            CnfgPrgPrm.SRegParam(3) = CmbBx_Cnfg_GDefDsply.SelectedIndex

            CnfgPrgPrm.SRegParam(4) = Convert.ToUInt16(NumUpDwn_Cnfg_FltHldOf.Value)
            CnfgPrgPrm.SRegParam(5) = Convert.ToUInt16(NumUpDwn_Cnfg_AlrmRly.Value)
            CnfgPrgPrm.SRegParam(6) = Convert.ToUInt16(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)
            ' An empty PIN is stored as 0. Text that is not a number, or a value above 65535, is
            ' reported, the register keeps its earlier value, and the registers after it are still set.
            If MskdTxtBx_Cnfg_SimCPin.Text = "" Then
                CnfgPrgPrm.SRegParam(11) = 0
            Else
                Dim SimPin As UInt16
                If UInt16.TryParse(MskdTxtBx_Cnfg_SimCPin.Text, SimPin) Then
                    CnfgPrgPrm.SRegParam(11) = SimPin
                Else
                    MsgBox(languageDict("GSMSimCardPinNo") & " : " & languageDict("CntrsSetClearMsg3"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            End If

            ' The on and off times are held in units of 5. For example, 12 / 5 = 2.4 stores 2, and
            ' 17.5 / 5 = 3.5 stores 4 because the Decimal rounding goes to the even value.
            CnfgPrgPrm.SRegParam(15) = Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOn.Value / 5)
            CnfgPrgPrm.SRegParam(43) = Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOff.Value / 5)
            CnfgPrgPrm.SRegParam(44) = CmbBx_Cnfg_UntFnctntly.SelectedIndex

            CnfgPrgPrm.SRegParam(16) = Convert.ToUInt16(NumUpDwn_Cnfg_RtcCoef.Value)
            CnfgPrgPrm.SRegParam(56) = Convert.ToUInt16(NumUpDwn_Cnfg_DtLogPeriod.Value)
            CnfgPrgPrm.SRegParam(57) = Convert.ToUInt16(NumUpDwn_Cnfg_BckLghOffTmr.Value)
            CnfgPrgPrm.SRegParam(58) = Convert.ToUInt16(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)
            CnfgPrgPrm.SRegParam(59) = CInt(TrckBr_Cnfg_LclTmZn.Value)
            ' The SNTP refresh rate and both port numbers go into WRegParam rather than SRegParam.
            ' The order of these three writes does not matter, since each one sets its own index.
            CnfgPrgPrm.WRegParam(3) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTP_RfrshRt.Value)
            CnfgPrgPrm.WRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTPPort1.Value)
            CnfgPrgPrm.WRegParam(2) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTPPort2.Value)

            'Bit registers

            'Bit Parameter 1
            RegVal = CnfgPrgPrm.BitParam(1)

            ' Each bit register is updated read-modify-write. RegVal starts from the value already
            ' in BitParam(1), a checked box ORs in BSET(bit), and an unchecked one ANDs with
            ' BCLR(bit). Bits that this block does not name therefore keep whatever value they
            ' held before.
            If ChckBx_Cnfg_StsPrmptEn.Checked Then
                RegVal = RegVal Or BSET(BIT14)
            Else
                RegVal = RegVal And BCLR(BIT14)
            End If

            If ChckBx_Cnfg_RemConEn.Checked Then
                RegVal = RegVal Or BSET(BIT12)
            Else
                RegVal = RegVal And BCLR(BIT12)
            End If

            If ChckBx_Cnfg_EngCntOnly.Checked Then
                RegVal = RegVal Or BSET(BIT13)
            Else
                RegVal = RegVal And BCLR(BIT13)
            End If

            If ChckBx_Cnfg_EvntPrdc.Checked Then
                RegVal = RegVal Or BSET(BIT5)
            Else
                RegVal = RegVal And BCLR(BIT5)
            End If

            If ChckBx_Cnfg_EvntMdChng.Checked Then
                RegVal = RegVal Or BSET(BIT6)
            Else
                RegVal = RegVal And BCLR(BIT6)
            End If

            If ChckBx_Cnfg_EvntMnFail.Checked Then
                RegVal = RegVal Or BSET(BIT7)
            Else
                RegVal = RegVal And BCLR(BIT7)
            End If

            If ChckBx_Cnfg_EvntMnRstr.Checked Then
                RegVal = RegVal Or BSET(BIT8)
            Else
                RegVal = RegVal And BCLR(BIT8)
            End If

            If ChckBx_Cnfg_EvntShtDwn.Checked Then
                RegVal = RegVal Or BSET(BIT9)
            Else
                RegVal = RegVal And BCLR(BIT9)
            End If

            If ChckBx_Cnfg_EvntLdDmp.Checked Then
                RegVal = RegVal Or BSET(BIT10)
            Else
                RegVal = RegVal And BCLR(BIT10)
            End If

            If ChckBx_Cnfg_EvntWrn.Checked Then
                RegVal = RegVal Or BSET(BIT11)
            Else
                RegVal = RegVal And BCLR(BIT11)
            End If

            If ChckBx_Cnfg_EvntPgmEnt.Checked Then
                RegVal = RegVal Or BSET(BIT15)
            Else
                RegVal = RegVal And BCLR(BIT15)
            End If

            ' Only the item at index 1 sets BIT4. Index 0, any higher index, or no selection (-1)
            ' clears it.
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1 Then
                RegVal = RegVal Or BSET(BIT4)
            Else
                RegVal = RegVal And BCLR(BIT4)
            End If

            'Closing Time Gens (0) or Load (1)
            If RdBtn_Cnfg_CTLctn_Load.Checked Then
                ' If neither radio button is checked, BIT3 keeps the value it was read with
                ' instead of being forced to either state.
                RegVal = RegVal Or BSET(BIT3)
            ElseIf RdBtn_Cnfg_CTLctn_Gens.Checked Then
                RegVal = RegVal And BCLR(BIT3)
            End If

            ' The register is stored back only after all its bits have been adjusted, so the other
            ' registers are unaffected by this block.
            CnfgPrgPrm.BitParam(1) = RegVal

            'Bit Parameter 0
            RegVal = CnfgPrgPrm.BitParam(0)

            ' BitParam(0) follows the same read-modify-write pattern. Only BIT0, BIT2, BIT3, BIT4,
            ' BIT9, BIT12, BIT13 and BIT15 are driven from the page, and every other bit is
            ' carried over unchanged.
            If ChckBx_Cnfg_IntAlrmRly.Checked Then
                RegVal = RegVal Or BSET(BIT0)
            Else
                RegVal = RegVal And BCLR(BIT0)
            End If

            If ChckBx_Cnfg_WrnBfrStrt.Checked Then
                RegVal = RegVal Or BSET(BIT12)
            Else
                RegVal = RegVal And BCLR(BIT12)
            End If

            If ChckBx_Cnfg_LtchAllWrn.Checked Then
                RegVal = RegVal Or BSET(BIT13)
            Else
                RegVal = RegVal And BCLR(BIT13)
            End If

            If ChckBx_Cnfg_EmrBckUp.Checked Then
                RegVal = RegVal Or BSET(BIT2)
            Else
                RegVal = RegVal And BCLR(BIT2)
            End If

            If ChckBx_Cnfg_DlydSimMain.Checked Then
                RegVal = RegVal Or BSET(BIT4)
            Else
                RegVal = RegVal And BCLR(BIT4)
            End If

            If ChckBx_Cnfg_OilPrsSwPr.Checked Then
                RegVal = RegVal Or BSET(BIT9)
            Else
                RegVal = RegVal And BCLR(BIT9)
            End If

            If ChckBx_Cnfg_MdExrOnLd.Checked Then
                RegVal = RegVal Or BSET(BIT3)
            Else
                RegVal = RegVal And BCLR(BIT3)
            End If

            If ChckBx_Cnfg_MdExrEnb.Checked Then
                RegVal = RegVal Or BSET(BIT15)
            Else
                RegVal = RegVal And BCLR(BIT15)
            End If

            CnfgPrgPrm.BitParam(0) = RegVal

            'Bit Parameter 2
            RegVal = CnfgPrgPrm.BitParam(2)

            ' BitParam(2) is driven for BIT1 through BIT14. BIT0 and BIT15 are not named here, so
            ' they pass through untouched.
            If ChckBx_Cnfg_RvrsCTDir.Checked Then
                RegVal = RegVal Or BSET(BIT1)
            Else
                RegVal = RegVal And BCLR(BIT1)
            End If

            If ChckBx_Cnfg_SmsOnIPChng.Checked Then
                RegVal = RegVal Or BSET(BIT2)
            Else
                RegVal = RegVal And BCLR(BIT2)
            End If

            If ChckBx_Cnfg_EMailOnIPChng.Checked Then
                RegVal = RegVal Or BSET(BIT3)
            Else
                RegVal = RegVal And BCLR(BIT3)
            End If

            If ChckBx_Cnfg_WebCntrl.Checked Then
                RegVal = RegVal Or BSET(BIT4)
            Else
                RegVal = RegVal And BCLR(BIT4)
            End If

            If ChckBx_Cnfg_WebPrgrm.Checked Then
                RegVal = RegVal Or BSET(BIT5)
            Else
                RegVal = RegVal And BCLR(BIT5)
            End If

            If ChckBx_Cnfg_EthrntGtwyEnb.Checked Then
                RegVal = RegVal Or BSET(BIT6)
            Else
                RegVal = RegVal And BCLR(BIT6)
            End If

            If ChckBx_Cnfg_GprsGtWyEnb.Checked Then
                RegVal = RegVal Or BSET(BIT7)
            Else
                RegVal = RegVal And BCLR(BIT7)
            End If

            If ChckBx_Cnfg_EvntEngStr.Checked Then
                RegVal = RegVal Or BSET(BIT8)
            Else
                RegVal = RegVal And BCLR(BIT8)
            End If
            If ChckBx_Cnfg_EvntEngStp.Checked Then
                RegVal = RegVal Or BSET(BIT9)
            Else
                RegVal = RegVal And BCLR(BIT9)
            End If

            If ChckBx_Cnfg_EvntGnsOnLd.Checked Then
                RegVal = RegVal Or BSET(BIT10)
            Else
                RegVal = RegVal And BCLR(BIT10)
            End If

            If ChckBx_Cnfg_EvntGnsOffLd.Checked Then
                RegVal = RegVal Or BSET(BIT11)
            Else
                RegVal = RegVal And BCLR(BIT11)
            End If

            If ChckBx_Cnfg_RmtLckEn.Checked Then
                RegVal = RegVal Or BSET(BIT12)
            Else
                RegVal = RegVal And BCLR(BIT12)
            End If

            If ChckBx_Cnfg_CheckUnitNotTested.Checked Then
                RegVal = RegVal Or BSET(BIT13)
            Else
                RegVal = RegVal And BCLR(BIT13)
            End If

            If ChckBx_Cnfg_DisStopLoadDump.Checked Then
                RegVal = RegVal Or BSET(BIT14)
            Else
                RegVal = RegVal And BCLR(BIT14)
            End If

            CnfgPrgPrm.BitParam(2) = RegVal
            'Bit Parameter 3

            RegVal = CnfgPrgPrm.BitParam(3)

            ' In BitParam(3), BIT11, BIT12 and BIT15 are not named and keep their earlier state.
            If ChckBx_Cnfg_SmsCommandsEnb.Checked Then
                RegVal = RegVal Or BSET(BIT0)
            Else
                RegVal = RegVal And BCLR(BIT0)
            End If

            If ChckBx_Cnfg_OpenWithLastMode.Checked Then
                RegVal = RegVal Or BSET(BIT1)
            Else
                RegVal = RegVal And BCLR(BIT1)
            End If

            If ChckBx_Cnfg_EMailOnMainsChange.Checked Then
                RegVal = RegVal Or BSET(BIT2)
            Else
                RegVal = RegVal And BCLR(BIT2)
            End If

            If ChckBx_Cnfg_CheckAutoNotReady.Checked Then
                RegVal = RegVal Or BSET(BIT3)
            Else
                RegVal = RegVal And BCLR(BIT3)
            End If

            If ChckBx_FuelCounterPulsesFromMPU.Checked Then
                RegVal = RegVal Or BSET(BIT4)
            Else
                RegVal = RegVal And BCLR(BIT4)
            End If

            ' Any unit other than the first list item sets BIT5. The first item, or no selection,
            ' clears it, so this bit encodes only "first unit or not".
            If CmbBx_FuelVolumeUnit.SelectedIndex > 0 Then
                RegVal = RegVal Or BSET(BIT5)
            Else
                RegVal = RegVal And BCLR(BIT5)
            End If

            If ChckBx_Cnfg_SmsOnEngineRunStop.Checked Then
                RegVal = RegVal Or BSET(BIT6)
            Else
                RegVal = RegVal And BCLR(BIT6)
            End If

            If ChckBx_Cnfg_EMailOnEngineRunStop.Checked Then
                RegVal = RegVal Or BSET(BIT7)
            Else
                RegVal = RegVal And BCLR(BIT7)
            End If

            ' As with the volume unit, only "first item versus any other" reaches the register. A
            ' list of more than two types collapses to one bit.
            If CmbBx_FuelCntType.SelectedIndex > 0 Then
                RegVal = RegVal Or BSET(BIT8)
            Else
                RegVal = RegVal And BCLR(BIT8)
            End If

            If ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked Then
                RegVal = RegVal Or BSET(BIT9)
            Else
                RegVal = RegVal And BCLR(BIT9)
            End If

            If ChckBx_Cnfg_CTSec.Checked Then
                RegVal = RegVal Or BSET(BIT10)
            Else
                RegVal = RegVal And BCLR(BIT10)
            End If

            If ChckBx_Cnfg_StpStsScr.Checked Then
                RegVal = RegVal Or BSET(BIT13)
            Else
                RegVal = RegVal And BCLR(BIT13)
            End If

            If ChckBx_Cnfg_GSMLocActive.Checked Then
                RegVal = RegVal Or BSET(BIT14)
            Else
                RegVal = RegVal And BCLR(BIT14)
            End If

            CnfgPrgPrm.BitParam(3) = RegVal

            'Extrenal Calibration

            'Day 1-4
            RegVal = 0

            ' Day index in the high byte, week index in the low byte. For example, Day index 2 and
            ' Week index 1 give (2 << 8) + 1 = 513 = &H0201. With no selection, -1 is masked to
            ' &HFF in its byte, so both empty gives &HFFFF.
            RegVal = ((CmbBx_Cnfg_MdExrDay1.SelectedIndex << 8) And &HFF00)
            RegVal = RegVal + (CmbBx_Cnfg_MdExrWk1.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(30) = RegVal

            'minute 'hour
            dt = DtTmPckr_ExrStrTm1.Value
            ' Start times use the opposite byte order: minute in the high byte, hour in the low
            ' byte. For example, 14:30 gives (30 << 8) + 14 = 7694 = &H1E0E. The picker's date and
            ' seconds are dropped.
            RegVal = ((dt.Minute << 8) And &HFF00)
            RegVal = RegVal + ((dt.Hour) And &HFF)
            CnfgExtrPrm.SRegParam(31) = RegVal

            ' The duration is read from a DateTimePicker and packed in the same minute-high,
            ' hour-low layout. A duration of 1 hour 45 minutes is therefore entered as a time of
            ' 01:45 and stored as &H2D01.
            dt = DtTmPckr_ExrDrtTm1.Value
            RegVal = ((dt.Minute << 8) And &HFF00)
            RegVal = RegVal + ((dt.Hour) And &HFF)
            CnfgExtrPrm.SRegParam(32) = RegVal

            ' Each of the seven schedule entries occupies three consecutive registers: day/week,
            ' start, then duration. Entry 1 uses 30–32, entry 2 uses 33–35, and so on up to entry
            ' 7 at 48–50. Inserting an entry means shifting every later index.
            RegVal = ((CmbBx_Cnfg_MdExrDay2.SelectedIndex << 8) And &HFF00)
            RegVal = RegVal + (CmbBx_Cnfg_MdExrWk2.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(33) = RegVal

            dt = DtTmPckr_ExrStrTm2.Value
            RegVal = ((dt.Minute << 8) And &HFF00)
            RegVal = RegVal + ((dt.Hour) And &HFF)
            CnfgExtrPrm.SRegParam(34) = RegVal

            dt = DtTmPckr_ExrDrtTm2.Value
            RegVal = ((dt.Minute << 8) And &HFF00)
            RegVal = RegVal + ((dt.Hour) And &HFF)
            CnfgExtrPrm.SRegParam(35) = RegVal


            ' Entry 3 follows the same packing at indices 36–38.
            RegVal = ((CmbBx_Cnfg_MdExrDay3.SelectedIndex << 8) And &HFF00)
            RegVal = RegVal + (CmbBx_Cnfg_MdExrWk3.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(36) = RegVal

            dt = DtTmPckr_ExrStrTm3.Value
            RegVal = ((dt.Minute << 8) And &HFF00)
            RegVal = RegVal + ((dt.Hour) And &HFF)
            CnfgExtrPrm.SRegParam(37) = RegVal

            dt = DtTmPckr_ExrDrtTm3.Value
            RegVal = ((dt.Minute << 8) And &HFF00)
            RegVal = RegVal + ((dt.Hour) And &HFF)
            CnfgExtrPrm.SRegParam(38) = RegVal

            ' Entry 4 uses indices 39–41.
            RegVal = ((CmbBx_Cnfg_MdExrDay4.SelectedIndex << 8) And &HFF00)
            RegVal = RegVal + (CmbBx_Cnfg_MdExrWk4.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(39) = RegVal

            dt = DtTmPckr_ExrStrTm4.Value
            RegVal = ((dt.Minute << 8) And &HFF00)
            RegVal = RegVal + ((dt.Hour) And &HFF)
            CnfgExtrPrm.SRegParam(40) = RegVal

            dt = DtTmPckr_ExrDrtTm4.Value
            RegVal = ((dt.Minute << 8) And &HFF00)
            RegVal = RegVal + ((dt.Hour) And &HFF)
            CnfgExtrPrm.SRegParam(41) = RegVal

            'day 5-7
            RegVal = ((CmbBx_Cnfg_MdExrDay5.SelectedIndex << 8) And &HFF00)
            ' Entry 5 starts the second group at index 42, continuing the three-register stride.
            RegVal = RegVal + (CmbBx_Cnfg_MdExrWk5.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(42) = RegVal

            dt = DtTmPckr_ExrStrTm5.Value
            RegVal = ((dt.Minute << 8) And &HFF00)
            RegVal = RegVal + ((dt.Hour) And &HFF)
            CnfgExtrPrm.SRegParam(43) = RegVal

            dt = DtTmPckr_ExrDrtTm5.Value
            RegVal = ((dt.Minute << 8) And &HFF00)
            RegVal = RegVal + ((dt.Hour) And &HFF)
            CnfgExtrPrm.SRegParam(44) = RegVal

            ' Entry 6 uses indices 45–47.
            RegVal = ((CmbBx_Cnfg_MdExrDay6.SelectedIndex << 8) And &HFF00)
            RegVal = RegVal + (CmbBx_Cnfg_MdExrWk6.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(45) = RegVal

            dt = DtTmPckr_ExrStrTm6.Value
            RegVal = ((dt.Minute << 8) And &HFF00)
            RegVal = RegVal + ((dt.Hour) And &HFF)
            CnfgExtrPrm.SRegParam(46) = RegVal

            dt = DtTmPckr_ExrDrtTm6.Value
            RegVal = ((dt.Minute << 8) And &HFF00)
            RegVal = RegVal + ((dt.Hour) And &HFF)
            CnfgExtrPrm.SRegParam(47) = RegVal

            ' Entry 7 is the last and ends at index 50.
            RegVal = ((CmbBx_Cnfg_MdExrDay7.SelectedIndex << 8) And &HFF00)
            RegVal = RegVal + (CmbBx_Cnfg_MdExrWk7.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(48) = RegVal


            dt = DtTmPckr_ExrStrTm7.Value
            RegVal = ((dt.Minute << 8) And &HFF00)
            RegVal = RegVal + ((dt.Hour) And &HFF)
            CnfgExtrPrm.SRegParam(49) = RegVal

            dt = DtTmPckr_ExrDrtTm7.Value
            RegVal = ((dt.Minute << 8) And &HFF00)
            RegVal = RegVal + ((dt.Hour) And &HFF)
            CnfgExtrPrm.SRegParam(50) = RegVal

            'Export External Calibration Weekly Sch - Monday
            RegVal = 0
            ' Each weekly schedule list is split across two registers. Items 0 up to BIT15 map
            ' one-to-one onto the bits of the first register. Because RegVal starts at 0, only
            ' checked items add bits, and the Else branch leaves RegVal unchanged.
            BitCnt = 0
            Do While BitCnt <= BIT15
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(BitCnt) = True Then
                    RegVal = RegVal Or BSET(BitCnt)
                Else
                    RegVal = RegVal And BCLR(BitCnt)
                End If
                BitCnt = BitCnt + 1
            Loop
            CnfgExtrPrm.SRegParam(16) = RegVal

            ' The remaining items, at positions BitCnt + BIT16, go into the low bits of the second
            ' register, bit positions 0 up to BIT7. The list must hold items at all those
            ' positions, otherwise GetItemChecked throws ArgumentOutOfRangeException and the Catch
            ' ends the whole copy.
            RegVal = 0
            BitCnt = 0
            Do While BitCnt <= BIT7
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(BitCnt + BIT16) = True Then
                    RegVal = RegVal Or BSET(BitCnt)
                Else
                    RegVal = RegVal And BCLR(BitCnt)
                End If
                BitCnt = BitCnt + 1
            Loop

            CnfgExtrPrm.SRegParam(17) = RegVal


            'Export External Calibration Weekly Sch - Tuesday
            RegVal = 0
            ' Tuesday repeats Monday's split, with the first register at index 18.
            BitCnt = 0
            Do While BitCnt <= BIT15
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(BitCnt) = True Then
                    RegVal = RegVal Or BSET(BitCnt)
                Else
                    RegVal = RegVal And BCLR(BitCnt)
                End If
                BitCnt = BitCnt + 1
            Loop
            CnfgExtrPrm.SRegParam(18) = RegVal

            RegVal = 0
            BitCnt = 0
            Do While BitCnt <= BIT7
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(BitCnt + BIT16) = True Then
                    RegVal = RegVal Or BSET(BitCnt)
                Else
                    RegVal = RegVal And BCLR(BitCnt)
                End If
                BitCnt = BitCnt + 1
            Loop
            CnfgExtrPrm.SRegParam(HarmChnIxMax) = RegVal

            'Export External Calibration Weekly Sch - Wednesday
            RegVal = 0
            ' Wednesday uses the register pair 20 and 21.
            BitCnt = 0
            Do While BitCnt <= BIT15
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(BitCnt) = True Then
                    RegVal = RegVal Or BSET(BitCnt)
                Else
                    RegVal = RegVal And BCLR(BitCnt)
                End If
                BitCnt = BitCnt + 1
            Loop
            CnfgExtrPrm.SRegParam(20) = RegVal

            RegVal = 0
            BitCnt = 0
            Do While BitCnt <= BIT7
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(BitCnt + BIT16) = True Then
                    RegVal = RegVal Or BSET(BitCnt)
                Else
                    RegVal = RegVal And BCLR(BitCnt)
                End If
                BitCnt = BitCnt + 1
            Loop
            CnfgExtrPrm.SRegParam(21) = RegVal

            'Export External Calibration Weekly Sch - Thursday
            RegVal = 0
            ' Thursday uses the register pair 22 and 23.
            BitCnt = 0
            Do While BitCnt <= BIT15
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(BitCnt) = True Then
                    RegVal = RegVal Or BSET(BitCnt)
                Else
                    RegVal = RegVal And BCLR(BitCnt)
                End If
                BitCnt = BitCnt + 1
            Loop
            CnfgExtrPrm.SRegParam(22) = RegVal

            RegVal = 0
            BitCnt = 0
            Do While BitCnt <= BIT7
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(BitCnt + BIT16) = True Then
                    RegVal = RegVal Or BSET(BitCnt)
                Else
                    RegVal = RegVal And BCLR(BitCnt)
                End If
                BitCnt = BitCnt + 1
            Loop
            CnfgExtrPrm.SRegParam(23) = RegVal

            'Export External Calibration Weekly Sch - Friday
            RegVal = 0
            ' Friday uses the register pair 24 and 25.
            BitCnt = 0
            Do While BitCnt <= BIT15
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(BitCnt) = True Then
                    RegVal = RegVal Or BSET(BitCnt)
                Else
                    RegVal = RegVal And BCLR(BitCnt)
                End If
                BitCnt = BitCnt + 1
            Loop
            CnfgExtrPrm.SRegParam(24) = RegVal

            RegVal = 0
            BitCnt = 0
            Do While BitCnt <= BIT7
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(BitCnt + BIT16) = True Then
                    RegVal = RegVal Or BSET(BitCnt)
                Else
                    RegVal = RegVal And BCLR(BitCnt)
                End If
                BitCnt = BitCnt + 1
            Loop
            CnfgExtrPrm.SRegParam(25) = RegVal

            'Export External Calibration Weekly Sch - Saturday
            RegVal = 0
            ' Saturday uses the register pair 26 and 27.
            BitCnt = 0
            Do While BitCnt <= BIT15
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(BitCnt) = True Then
                    RegVal = RegVal Or BSET(BitCnt)
                Else
                    RegVal = RegVal And BCLR(BitCnt)
                End If
                BitCnt = BitCnt + 1
            Loop
            CnfgExtrPrm.SRegParam(26) = RegVal

            RegVal = 0
            BitCnt = 0
            Do While BitCnt <= BIT7
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(BitCnt + BIT16) = True Then
                    RegVal = RegVal Or BSET(BitCnt)
                Else
                    RegVal = RegVal And BCLR(BitCnt)
                End If
                BitCnt = BitCnt + 1
            Loop
            CnfgExtrPrm.SRegParam(27) = RegVal

            'Export External Calibration Weekly Sch - Sunday
            RegVal = 0
            ' Sunday uses the register pair 28 and 29, the last of the schedule pairs before the
            ' entry registers at 30.
            BitCnt = 0
            Do While BitCnt <= BIT15
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(BitCnt) = True Then
                    RegVal = RegVal Or BSET(BitCnt)
                Else
                    RegVal = RegVal And BCLR(BitCnt)
                End If
                BitCnt = BitCnt + 1
            Loop
            CnfgExtrPrm.SRegParam(28) = RegVal

            ' Sunday's second register takes the items after the first register's span, the same
            ' as the other days.
            RegVal = 0
            BitCnt = 0
            Do While BitCnt <= BIT7
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(BitCnt + BIT16) = True Then
                    RegVal = RegVal Or BSET(BitCnt)
                Else
                    RegVal = RegVal And BCLR(BitCnt)
                End If
                BitCnt = BitCnt + 1
            Loop
            CnfgExtrPrm.SRegParam(29) = RegVal
            'Bit Parameter 4
            RegVal = 0

            ' Unlike BitParam(0) to BitParam(3), this register is rebuilt from 0 rather than read
            ' first. Every bit except the ModbusMasterActiveIx one is cleared each time the page
            ' is read.
            If ChckBx_Cnfg_MdbMstrAct.Checked Then
                RegVal = RegVal Or BSET(ModbusMasterActiveIx)
            Else
                RegVal = RegVal And BCLR(ModbusMasterActiveIx)
            End If

            CnfgPrgPrm.BitParam(4) = RegVal


            ' The text is turned into bytes by StrToChr, and ReDim Preserve forces the array to
            ' the length of the field it replaces. Longer text is cut off and shorter text is
            ' padded with zero bytes. For example, 4 bytes of text into a 32-byte field leaves 28
            ' trailing zeros. If SNTPAddr1 has no array yet, reading its Length throws and the
            ' Catch is taken.
            ChrArr = StrToChr(MskdTxtBx_Cnfg_SNTPAdr1.Text)
            ReDim Preserve ChrArr(CnfgPrgPrm.SNTPAddr1.Length - 1)
            CnfgPrgPrm.SNTPAddr1 = ChrArr

            ' The second address is sized to SNTPAddr2's own length, which may differ from
            ' SNTPAddr1's.
            ChrArr = StrToChr(MskdTxtBx_Cnfg_SNTPAdr2.Text)
            ReDim Preserve ChrArr(CnfgPrgPrm.SNTPAddr2.Length - 1)
            CnfgPrgPrm.SNTPAddr2 = ChrArr


            ' TrackBar.Value is an Integer stored as is, with no rounding or scaling. Note the
            ' pairing: TrackBar4 to index 4, TrackBar5 to index 5, and TrackBar2 to index 6.
            CnfgPrgPrm.WRegParam(4) = TrackBar4.Value
            CnfgPrgPrm.WRegParam(5) = TrackBar5.Value
            CnfgPrgPrm.WRegParam(6) = TrackBar2.Value
        Catch ex As Exception
            ' Any exception ends up here. The message names this method and carries the exception
            ' text, and the method returns normally, so callers cannot tell that the copy stopped
            ' partway.
            ret = True
            If ret = True Then MsgBox("GetPageModuleConfig() : " & "---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

#End Region


End Class


End Namespace
