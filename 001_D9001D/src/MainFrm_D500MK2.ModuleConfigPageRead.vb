Imports System.IO.Ports
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports System.Management
Imports LbrDataTransfer
Imports RS232
Imports AquaGauge
Imports System.Windows.Forms.VisualStyles


Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the Module Configuration page into the CnfgPrgPrm and CnfgExtrPrm register tables.
    ''' Each value goes straight into its register slot, so the slot index is the only link between
    ''' a control and the device register. Nothing is returned. An exception stops the copy where it
    ''' happens: registers already written keep their new values, and every later register keeps its
    ''' old one.
    ''' </summary>
    Private Sub GetPageModuleConfig()

        ' This one Try covers the whole copy. Any conversion or list error lands in the
        ' Catch, which shows it in a message box. A single bad field can therefore leave
        ' the tables half updated, and the user is told so.
        Try
            ' Holds the value of the status bits 
            Dim BitParamValue As UShort
            ' To allow to set bit values
            Dim BitCounter As Integer
            ' Holds the value of the Non-Param 16-Bit registers 
            Dim SRegParamValue As UShort
            ' Holds the value of the displayed date / time.
            Dim DateTimeValue As New DateTime
            'Temporary byte array
            Dim TempArray() As Byte

            ' -------------------------------------
            ' Page Module Configuration Registers.
            ' -------------------------------------

            ' Set LCD Contrast  
            CnfgPrgPrm.SRegParam(0) = CType(NumUpDwn_Cnfg_LcdCntrst.Value, UInt16)

            ' Set Screen Scroll Timer  
            CnfgPrgPrm.SRegParam(1) = CType(NumUpDwn_Cnfg_ScrnScrlTmr.Value, UInt16)

            ' Set Language 
            CnfgPrgPrm.SRegParam(2) = CType(CmbBx_Cnfg_Lng.SelectedIndex, UInt16)

            ' Set Default Display
            CnfgPrgPrm.SRegParam(3) = CType(CmbBx_Cnfg_GDefDsply.SelectedIndex, UInt16)

            ' Set Fault Hold Off Time 
            CnfgPrgPrm.SRegParam(4) = CType(NumUpDwn_Cnfg_FltHldOf.Value, UInt16)

            ' Set Alarm Relay Duration 
            CnfgPrgPrm.SRegParam(5) = CType(NumUpDwn_Cnfg_AlrmRly.Value, UInt16)

            'Set Fuel Volume Per Input Pulses
            CnfgPrgPrm.SRegParam(6) = CType(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value, UInt16)

            ' Set SIM Card Pin
            If CBool(MskdTxtBx_Cnfg_SimCPin.Text = "") Then
                ' An empty PIN box is stored as 0, so an empty box and a PIN of "0" can't be told
                ' apart in the register.
                CnfgPrgPrm.SRegParam(11) = CType(0, UInt16)
            Else
                ' Only digits that fit 0 to 65535 convert. Any other text throws FormatException,
                ' and a larger number throws OverflowException. Either one skips the whole rest of
                ' this method, including all the status bits and schedules below.
                CnfgPrgPrm.SRegParam(11) = Convert.ToUInt16(MskdTxtBx_Cnfg_SimCPin.Text)
            End If

            ' Set Flash Relay On
            CnfgPrgPrm.SRegParam(15) = CType(CType(NumUpDwn_Cnfg_FlshRlyOn.Value, Decimal) / 5, UInt16)
            ' Set Flash Relay Off
            CnfgPrgPrm.SRegParam(43) = CType(CType(NumUpDwn_Cnfg_FlshRlyOff.Value, Decimal) / 5, UInt16)
            ' Unit functionality
            CnfgPrgPrm.SRegParam(44) = CType(CmbBx_Cnfg_UntFnctntly.SelectedIndex, UInt16)

            ' Set Rtc Coeff
            CnfgPrgPrm.SRegParam(16) = CType(NumUpDwn_Cnfg_RtcCoef.Value + 2048, UInt16)

            ' Set Data Log (Recording Interval in Mins.) 
            CnfgPrgPrm.SRegParam(56) = CType(NumUpDwn_Cnfg_DtLogPeriod.Value, UInt16)

            ' Set Back Light Off Timer  
            CnfgPrgPrm.SRegParam(57) = CType(NumUpDwn_Cnfg_BckLghOffTmr.Value, UInt16)

            ' Set Prior To Transfer Timer  
            CnfgPrgPrm.SRegParam(58) = CType(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value, UInt16)

            ' Select Time Zone Id number. 
            CnfgPrgPrm.SRegParam(59) = CType(TrckBr_Cnfg_LclTmZn.Value, UInt16)

            ' Set SNTP Refresh Rate
            CnfgPrgPrm.WRegParam(3) = CType(NumUpDwn_Cnfg_SNTP_RfrshRt.Value, UInt16)
            ' The two SNTP ports go into WRegParam 1 and 2. This is a separate table from the
            ' SRegParam slots above, so the same index number in the two tables means different
            ' registers.
            CnfgPrgPrm.WRegParam(1) = CType(NumUpDwn_Cnfg_SNTPPort1.Value, UInt16)
            ' A port value outside 0 to 65535 throws OverflowException here, and the status bits
            ' and schedules below are then never written.
            CnfgPrgPrm.WRegParam(2) = CType(NumUpDwn_Cnfg_SNTPPort2.Value, UInt16)

            ' AngleMonitoring
            CnfgPrgPrm.WRegParam(7) = CType(NumUpDwn_Cnfg_TiltAngErr.Value, UInt16)

            ' --------------------------
            ' Configuration Status Bits.
            ' --------------------------

            ' ---------------
            ' Status Bits 1.
            ' ---------------

            ' Set the BitParam Variables
            BitParamValue = CnfgPrgPrm.BitParam(1)

            ' Set the status bits
            If CBool(ChckBx_Cnfg_StsPrmptEn.Checked) Then
                ' Status Bits 1 starts from the current BitParam(1) value instead of zero. Bits
                ' this block does not write (0, 1 and 2) keep whatever value was loaded before.
                ' Bit 3 is also kept unchanged when neither control-location radio button is
                ' checked.
                BitParamValue = BitParamValue Or BSET(14)
            Else
                BitParamValue = BitParamValue And BCLR(14)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_RemConEn.Checked) Then
                BitParamValue = BitParamValue Or BSET(12)
            Else
                BitParamValue = BitParamValue And BCLR(12)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_EngCntOnly.Checked) Then
                BitParamValue = BitParamValue Or BSET(13)
            Else
                BitParamValue = BitParamValue And BCLR(13)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_EvntPrdc.Checked) Then
                BitParamValue = BitParamValue Or BSET(5)
            Else
                BitParamValue = BitParamValue And BCLR(5)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_EvntMdChng.Checked) Then
                BitParamValue = BitParamValue Or BSET(6)
            Else
                BitParamValue = BitParamValue And BCLR(6)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_EvntMnFail.Checked) Then
                BitParamValue = BitParamValue Or BSET(7)
            Else
                BitParamValue = BitParamValue And BCLR(7)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_EvntMnRstr.Checked) Then
                BitParamValue = BitParamValue Or BSET(8)
            Else
                BitParamValue = BitParamValue And BCLR(8)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_EvntShtDwn.Checked) Then
                BitParamValue = BitParamValue Or BSET(9)
            Else
                BitParamValue = BitParamValue And BCLR(9)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_EvntLdDmp.Checked) Then
                BitParamValue = BitParamValue Or BSET(10)
            Else
                BitParamValue = BitParamValue And BCLR(10)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_EvntWrn.Checked) Then
                BitParamValue = BitParamValue Or BSET(11)
            Else
                BitParamValue = BitParamValue And BCLR(11)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_EvntPgmEnt.Checked) Then
                BitParamValue = BitParamValue Or BSET(15)
            Else
                BitParamValue = BitParamValue And BCLR(15)
            End If

            ' Set the status bits
            If CBool(CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1) Then
                ' Only index 1 sets bit 4. Every other index, including -1 for no selection,
                ' clears it.
                BitParamValue = BitParamValue Or BSET(4)
            Else
                BitParamValue = BitParamValue And BCLR(4)
            End If

            ' Set the Control location
            If CBool(RdBtn_Cnfg_CTLctn_Load.Checked) Then
                ' When neither Load nor Gens is checked, bit 3 is left as it was, not cleared.
                BitParamValue = BitParamValue Or BSET(3)
            ElseIf CBool(RdBtn_Cnfg_CTLctn_Gens.Checked) Then
                BitParamValue = BitParamValue And BCLR(3)
            End If

            ' Save the bit param variables
            CnfgPrgPrm.BitParam(1) = BitParamValue

            ' ---------------
            ' Status Bits 2.
            ' ---------------

            ' Set the BitParam Variables
            BitParamValue = CnfgPrgPrm.BitParam(0)

            ' Set the status bits
            If CBool(ChckBx_Cnfg_IntAlrmRly.Checked) Then
                ' Status Bits 2 goes in BitParam(0), not BitParam(1). It is read, modified and
                ' written back, so bits 1, 5, 6, 7, 8, 10, 11 and 14 keep their previous values.
                BitParamValue = BitParamValue Or BSET(0)
            Else
                BitParamValue = BitParamValue And BCLR(0)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_WrnBfrStrt.Checked) Then
                BitParamValue = BitParamValue Or BSET(12)
            Else
                BitParamValue = BitParamValue And BCLR(12)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_LtchAllWrn.Checked) Then
                BitParamValue = BitParamValue Or BSET(13)
            Else
                BitParamValue = BitParamValue And BCLR(13)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_EmrBckUp.Checked) Then
                BitParamValue = BitParamValue Or BSET(2)
            Else
                BitParamValue = BitParamValue And BCLR(2)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_DlydSimMain.Checked) Then
                BitParamValue = BitParamValue Or BSET(4)
            Else
                BitParamValue = BitParamValue And BCLR(4)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_OilPrsSwPr.Checked) Then
                BitParamValue = BitParamValue Or BSET(9)
            Else
                BitParamValue = BitParamValue And BCLR(9)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_MdExrOnLd.Checked) Then
                BitParamValue = BitParamValue Or BSET(3)
            Else
                BitParamValue = BitParamValue And BCLR(3)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_MdExrEnb.Checked) Then
                BitParamValue = BitParamValue Or BSET(15)
            Else
                BitParamValue = BitParamValue And BCLR(15)
            End If

            ' Save the bit param variables
            CnfgPrgPrm.BitParam(0) = BitParamValue

            ' ---------------
            ' Status Bits 3.
            ' ---------------

            ' Set the BitParam Variables
            BitParamValue = CnfgPrgPrm.BitParam(2)

            ' Set the status bits
            If CBool(ChckBx_Cnfg_BzrEnb.Checked) Then
                ' Status Bits 3 writes bits 0 to 14 of BitParam(2). Bit 15 is carried over
                ' unchanged from the loaded value.
                BitParamValue = BitParamValue Or BSET(0)
            Else
                BitParamValue = BitParamValue And BCLR(0)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_RvrsCTDir.Checked) Then
                BitParamValue = BitParamValue Or BSET(1)
            Else
                BitParamValue = BitParamValue And BCLR(1)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_SmsOnIPChng.Checked) Then
                BitParamValue = BitParamValue Or BSET(2)
            Else
                BitParamValue = BitParamValue And BCLR(2)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_EMailOnIPChng.Checked) Then
                BitParamValue = BitParamValue Or BSET(3)
            Else
                BitParamValue = BitParamValue And BCLR(3)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_WebCntrl.Checked) Then
                BitParamValue = BitParamValue Or BSET(4)
            Else
                BitParamValue = BitParamValue And BCLR(4)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_WebPrgrm.Checked) Then
                BitParamValue = BitParamValue Or BSET(5)
            Else
                BitParamValue = BitParamValue And BCLR(5)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_EthrntGtwyEnb.Checked) Then
                BitParamValue = BitParamValue Or BSET(6)
            Else
                BitParamValue = BitParamValue And BCLR(6)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_GprsGtWyEnb.Checked) Then
                BitParamValue = BitParamValue Or BSET(7)
            Else
                BitParamValue = BitParamValue And BCLR(7)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_EvntEngStr.Checked) Then
                BitParamValue = BitParamValue Or BSET(8)
            Else
                BitParamValue = BitParamValue And BCLR(8)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_EvntEngStp.Checked) Then
                BitParamValue = BitParamValue Or BSET(9)
            Else
                BitParamValue = BitParamValue And BCLR(9)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_EvntGnsOnLd.Checked) Then
                BitParamValue = BitParamValue Or BSET(10)
            Else
                BitParamValue = BitParamValue And BCLR(10)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_EvntGnsOffLd.Checked) Then
                BitParamValue = BitParamValue Or BSET(11)
            Else
                BitParamValue = BitParamValue And BCLR(11)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_RmtLckEn.Checked) Then
                BitParamValue = BitParamValue Or BSET(12)
            Else
                BitParamValue = BitParamValue And BCLR(12)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_CheckUnitNotTested.Checked) Then
                BitParamValue = BitParamValue Or BSET(13)
            Else
                BitParamValue = BitParamValue And BCLR(13)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_DisStopLoadDump.Checked) Then
                BitParamValue = BitParamValue Or BSET(14)
            Else
                BitParamValue = BitParamValue And BCLR(14)
            End If

            ' Save the bit param variables
            CnfgPrgPrm.BitParam(2) = BitParamValue

            ' ---------------
            ' Status Bits 4.
            ' ---------------

            ' Set the BitParam Variables
            BitParamValue = CnfgPrgPrm.BitParam(3)

            ' Set the status bits
            If CBool(ChckBx_Cnfg_SmsCommandsEnb.Checked) Then
                ' Status Bits 4 writes bits 0 to 10, 13 and 14 of BitParam(3). Bits 11, 12 and 15
                ' keep their previous values.
                BitParamValue = BitParamValue Or BSET(0)
            Else
                BitParamValue = BitParamValue And BCLR(0)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_OpenWithLastMode.Checked) Then
                BitParamValue = BitParamValue Or BSET(1)
            Else
                BitParamValue = BitParamValue And BCLR(1)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_EMailOnMainsChange.Checked) Then
                BitParamValue = BitParamValue Or BSET(2)
            Else
                BitParamValue = BitParamValue And BCLR(2)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_CheckAutoNotReady.Checked) Then
                BitParamValue = BitParamValue Or BSET(3)
            Else
                BitParamValue = BitParamValue And BCLR(3)
            End If

            ' Set the status bits
            If CBool(ChckBx_FuelCounterPulsesFromMPU.Checked) Then
                BitParamValue = BitParamValue Or BSET(4)
            Else
                BitParamValue = BitParamValue And BCLR(4)
            End If

            ' Set the status bits
            If CmbBx_FuelVolumeUnit.SelectedIndex > 0 Then
                ' Any unit other than the first sets bit 5. No selection (-1) clears it, the same
                ' as choosing the first unit.
                BitParamValue = BitParamValue Or BSET(5)
            Else
                BitParamValue = BitParamValue And BCLR(5)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_SmsOnEngineRunStop.Checked) Then
                BitParamValue = BitParamValue Or BSET(6)
            Else
                BitParamValue = BitParamValue And BCLR(6)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_EMailOnEngineRunStop.Checked) Then
                BitParamValue = BitParamValue Or BSET(7)
            Else
                BitParamValue = BitParamValue And BCLR(7)
            End If

            ' Set the status bits
            If CmbBx_FuelCntType.SelectedIndex > 0 Then
                ' As with the volume unit, any count type after the first sets bit 8, and no
                ' selection clears it.
                BitParamValue = BitParamValue Or BSET(8)
            Else
                BitParamValue = BitParamValue And BCLR(8)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked) Then
                BitParamValue = BitParamValue Or BSET(9)
            Else
                BitParamValue = BitParamValue And BCLR(9)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_CTSec.Checked) Then
                BitParamValue = BitParamValue Or BSET(10)
            Else
                BitParamValue = BitParamValue And BCLR(10)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_StpStsScr.Checked) Then
                BitParamValue = BitParamValue Or BSET(13)
            Else
                BitParamValue = BitParamValue And BCLR(13)
            End If

            ' Set the status bits
            If CBool(ChckBx_Cnfg_GSMLocActive.Checked) Then
                ' BSet and BClr are the same routines as BSET and BCLR, because Visual Basic names
                ' are not case sensitive.
                BitParamValue = BitParamValue Or BSet(14)
            Else
                BitParamValue = BitParamValue And BClr(14)
            End If

            ' Save the bit param variables
            CnfgPrgPrm.BitParam(3) = BitParamValue

            ' --------------------------------------------
            ' Write Extr page registers (Exercise periods).
            ' --------------------------------------------

            SRegParamValue = 0

            ' Set the most sgnificant digit in the day / week register
            SRegParamValue = CUShort((CmbBx_Cnfg_MdExrDay1.SelectedIndex << 8) And &HFF00)

            ' Set the least sgnificant digit in the day / week register
            SRegParamValue += CUShort(CmbBx_Cnfg_MdExrWk1.SelectedIndex And &HFF)

            ' This is the first of seven triples in CnfgExtrPrm registers 30 to 50: day/week,
            ' start time, duration. The day index goes in the high byte and the week index in the
            ' low byte, so day 3 and week 2 give &H0302 = 770. If a combo has no selection,
            ' SelectedIndex is -1 and that byte becomes &HFF. With both combos empty the register
            ' is &HFFFF.
            CnfgExtrPrm.SRegParam(30) = SRegParamValue

            ' Set the most sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrStrTm1.Value
            ' The exercise start time packs the minute into the high byte and the hour into the
            ' low byte, the reverse of reading order. For example, 06:30 gives (30 << 8) + 6 =
            ' &H1E06 = 7686. Only the time part of the picker is used; its date is ignored.
            SRegParamValue = CUShort((DateTimeValue.Minute << 8) And &HFF00)

            ' Set the least sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrStrTm1.Value
            ' Adding the hour with += (not Or) works only because the minute sits wholly in the
            ' high byte and the hour wholly in the low byte, so no carry can cross between them.
            SRegParamValue += CUShort((DateTimeValue.Hour) And &HFF)

            ' The start-time triples use registers 31, 34, 37, 40, 43, 46 and 49. The duration
            ' triples use 32, 35, 38, 41, 44, 47 and 50.
            CnfgExtrPrm.SRegParam(31) = SRegParamValue

            ' Set the most sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrDrtTm1.Value
            ' The exercise duration is packed the same way as the start time, minute high and hour
            ' low. A duration of 1:45 gives (45 << 8) + 1 = &H2D01 = 11521.
            SRegParamValue = CUShort((DateTimeValue.Minute << 8) And &HFF00)

            ' Set the least sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrDrtTm1.Value
            SRegParamValue += CUShort((DateTimeValue.Hour) And &HFF)

            CnfgExtrPrm.SRegParam(32) = SRegParamValue

            ' Set the most sgnificant digit in the day / week register
            SRegParamValue = CUShort((CmbBx_Cnfg_MdExrDay2.SelectedIndex << 8) And &HFF00)

            ' Set the least sgnificant digit in the day / week register
            SRegParamValue += CUShort(CmbBx_Cnfg_MdExrWk2.SelectedIndex And &HFF)

            CnfgExtrPrm.SRegParam(33) = SRegParamValue

            ' Set the most sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrStrTm2.Value
            SRegParamValue = CUShort((DateTimeValue.Minute << 8) And &HFF00)

            ' Set the least sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrStrTm2.Value
            SRegParamValue += CUShort((DateTimeValue.Hour) And &HFF)

            CnfgExtrPrm.SRegParam(34) = SRegParamValue

            ' Set the most sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrDrtTm2.Value
            SRegParamValue = CUShort((DateTimeValue.Minute << 8) And &HFF00)

            ' Set the least sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrDrtTm2.Value
            SRegParamValue += CUShort((DateTimeValue.Hour) And &HFF)

            CnfgExtrPrm.SRegParam(35) = SRegParamValue

            ' Set the most sgnificant digit in the day / week register
            SRegParamValue = CUShort((CmbBx_Cnfg_MdExrDay3.SelectedIndex << 8) And &HFF00)

            ' Set the least sgnificant digit in the day / week register
            SRegParamValue += CUShort(CmbBx_Cnfg_MdExrWk3.SelectedIndex And &HFF)

            CnfgExtrPrm.SRegParam(36) = SRegParamValue

            ' Set the most sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrStrTm3.Value
            SRegParamValue = CUShort((DateTimeValue.Minute << 8) And &HFF00)

            ' Set the least sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrStrTm3.Value
            SRegParamValue += CUShort((DateTimeValue.Hour) And &HFF)

            CnfgExtrPrm.SRegParam(37) = SRegParamValue

            ' Set the most sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrDrtTm3.Value
            SRegParamValue = CUShort((DateTimeValue.Minute << 8) And &HFF00)

            ' Set the least sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrDrtTm3.Value
            SRegParamValue += CUShort((DateTimeValue.Hour) And &HFF)

            CnfgExtrPrm.SRegParam(38) = SRegParamValue

            ' Set the most sgnificant digit in the day / week register
            SRegParamValue = CUShort((CmbBx_Cnfg_MdExrDay4.SelectedIndex << 8) And &HFF00)

            ' Set the least sgnificant digit in the day / week register
            SRegParamValue += CUShort(CmbBx_Cnfg_MdExrWk4.SelectedIndex And &HFF)

            CnfgExtrPrm.SRegParam(39) = SRegParamValue

            ' Set the most sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrStrTm4.Value
            SRegParamValue = CUShort((DateTimeValue.Minute << 8) And &HFF00)

            ' Set the least sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrStrTm4.Value
            SRegParamValue += CUShort((DateTimeValue.Hour) And &HFF)

            CnfgExtrPrm.SRegParam(40) = SRegParamValue

            ' Set the most sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrDrtTm4.Value
            SRegParamValue = CUShort((DateTimeValue.Minute << 8) And &HFF00)

            ' Set the least sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrDrtTm4.Value
            SRegParamValue += CUShort((DateTimeValue.Hour) And &HFF)

            CnfgExtrPrm.SRegParam(41) = SRegParamValue

            ' Set the most sgnificant digit in the day / week register
            SRegParamValue = CUShort((CmbBx_Cnfg_MdExrDay5.SelectedIndex << 8) And &HFF00)

            ' Set the least sgnificant digit in the day / week register
            SRegParamValue += CUShort(CmbBx_Cnfg_MdExrWk5.SelectedIndex And &HFF)

            CnfgExtrPrm.SRegParam(42) = SRegParamValue

            ' Set the most sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrStrTm5.Value
            SRegParamValue = CUShort((DateTimeValue.Minute << 8) And &HFF00)

            ' Set the least sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrStrTm5.Value
            SRegParamValue += CUShort((DateTimeValue.Hour) And &HFF)

            CnfgExtrPrm.SRegParam(43) = SRegParamValue

            ' Set the most sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrDrtTm5.Value
            SRegParamValue = CUShort((DateTimeValue.Minute << 8) And &HFF00)

            ' Set the least sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrDrtTm5.Value
            SRegParamValue += CUShort((DateTimeValue.Hour) And &HFF)

            CnfgExtrPrm.SRegParam(44) = SRegParamValue

            ' Set the most sgnificant digit in the day / week register
            SRegParamValue = CUShort((CmbBx_Cnfg_MdExrDay6.SelectedIndex << 8) And &HFF00)

            ' Set the least sgnificant digit in the day / week register
            SRegParamValue += CUShort(CmbBx_Cnfg_MdExrWk6.SelectedIndex And &HFF)

            CnfgExtrPrm.SRegParam(45) = SRegParamValue

            ' Set the most sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrStrTm6.Value
            SRegParamValue = CUShort((DateTimeValue.Minute << 8) And &HFF00)

            ' Set the least sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrStrTm6.Value
            SRegParamValue += CUShort((DateTimeValue.Hour) And &HFF)

            CnfgExtrPrm.SRegParam(46) = SRegParamValue

            ' Set the most sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrDrtTm6.Value
            SRegParamValue = CUShort((DateTimeValue.Minute << 8) And &HFF00)

            ' Set the least sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrDrtTm6.Value
            SRegParamValue += CUShort((DateTimeValue.Hour) And &HFF)

            CnfgExtrPrm.SRegParam(47) = SRegParamValue

            ' Set the most sgnificant digit in the day / week register
            SRegParamValue = CUShort((CmbBx_Cnfg_MdExrDay7.SelectedIndex << 8) And &HFF00)

            ' Set the least sgnificant digit in the day / week register
            SRegParamValue += CUShort(CmbBx_Cnfg_MdExrWk7.SelectedIndex And &HFF)

            CnfgExtrPrm.SRegParam(48) = SRegParamValue

            ' Set the most sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrStrTm7.Value
            SRegParamValue = CUShort((DateTimeValue.Minute << 8) And &HFF00)

            ' Set the least sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrStrTm7.Value
            SRegParamValue += CUShort((DateTimeValue.Hour) And &HFF)

            CnfgExtrPrm.SRegParam(49) = SRegParamValue

            ' Set the most sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrDrtTm7.Value
            SRegParamValue = CUShort((DateTimeValue.Minute << 8) And &HFF00)

            ' Set the least sgnificant digit in the Minutes / Hours register
            DateTimeValue = DtTmPckr_ExrDrtTm7.Value
            SRegParamValue += CUShort((DateTimeValue.Hour) And &HFF)

            CnfgExtrPrm.SRegParam(50) = SRegParamValue

            ' --------------------------
            ' Weekly Schedule.
            ' --------------------------
            BitParamValue = 0

            ' Each weekday takes two registers. List items 0 to 15 map to bits 0 to 15 of the
            ' first register, and items 16 to 23 map to bits 0 to 7 of the next. The list must
            ' hold at least 24 items: a shorter list makes GetItemChecked throw
            ' ArgumentOutOfRangeException, which skips the rest of this method. For example, items
            ' 8 and 17 checked give &H0100 in the first register and &H0002 in the second.
            For BitCounter = 0 To 15
                If CBool(ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(BitCounter)) Then
                    BitParamValue = BitParamValue Or BSET(BitCounter)
                Else
                    BitParamValue = BitParamValue And BCLR(BitCounter)
                End If
            Next
            ' Monday uses registers 16 and 17. The later days follow in order, two registers per
            ' day, up to Sunday in 28 and 29.
            CnfgExtrPrm.SRegParam(16) = BitParamValue

            ' This reset to zero must come before each register is built, so that bits from the
            ' previous register or day do not carry over. Because the second register starts from
            ' zero and only bits 0 to 7 are written, its high byte is always 0.
            BitParamValue = 0

            For BitCounter = 0 To 7
                If CBool(ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(BitCounter + 16)) Then
                    BitParamValue = BitParamValue Or BSET(BitCounter)
                Else
                    BitParamValue = BitParamValue And BCLR(BitCounter)
                End If
            Next
            CnfgExtrPrm.SRegParam(17) = BitParamValue

            BitParamValue = 0

            For BitCounter = 0 To 15
                If CBool(ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(BitCounter)) Then
                    BitParamValue = BitParamValue Or BSET(BitCounter)
                Else
                    BitParamValue = BitParamValue And BCLR(BitCounter)
                End If
            Next
            CnfgExtrPrm.SRegParam(18) = BitParamValue

            BitParamValue = 0

            For BitCounter = 0 To 7
                If CBool(ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(BitCounter + 16)) Then
                    BitParamValue = BitParamValue Or BSET(BitCounter)
                Else
                    BitParamValue = BitParamValue And BCLR(BitCounter)
                End If
            Next
            CnfgExtrPrm.SRegParam(19) = BitParamValue

            BitParamValue = 0

            For BitCounter = 0 To 15
                If CBool(ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(BitCounter)) Then
                    BitParamValue = BitParamValue Or BSET(BitCounter)
                Else
                    BitParamValue = BitParamValue And BCLR(BitCounter)
                End If
            Next
            CnfgExtrPrm.SRegParam(20) = BitParamValue

            BitParamValue = 0

            For BitCounter = 0 To 7
                If CBool(ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(BitCounter + 16)) Then
                    BitParamValue = BitParamValue Or BSET(BitCounter)
                Else
                    BitParamValue = BitParamValue And BCLR(BitCounter)
                End If
            Next
            CnfgExtrPrm.SRegParam(21) = BitParamValue

            BitParamValue = 0

            For BitCounter = 0 To 15
                If CBool(ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(BitCounter)) Then
                    BitParamValue = BitParamValue Or BSET(BitCounter)
                Else
                    BitParamValue = BitParamValue And BCLR(BitCounter)
                End If
            Next
            CnfgExtrPrm.SRegParam(22) = BitParamValue

            BitParamValue = 0

            For BitCounter = 0 To 7
                If CBool(ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(BitCounter + 16)) Then
                    BitParamValue = BitParamValue Or BSET(BitCounter)
                Else
                    BitParamValue = BitParamValue And BCLR(BitCounter)
                End If
            Next
            CnfgExtrPrm.SRegParam(23) = BitParamValue

            BitParamValue = 0

            For BitCounter = 0 To 15
                If CBool(ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(BitCounter)) Then
                    BitParamValue = BitParamValue Or BSET(BitCounter)
                Else
                    BitParamValue = BitParamValue And BCLR(BitCounter)
                End If
            Next
            CnfgExtrPrm.SRegParam(24) = BitParamValue

            BitParamValue = 0

            For BitCounter = 0 To 7
                If CBool(ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(BitCounter + 16)) Then
                    BitParamValue = BitParamValue Or BSET(BitCounter)
                Else
                    BitParamValue = BitParamValue And BCLR(BitCounter)
                End If
            Next
            CnfgExtrPrm.SRegParam(25) = BitParamValue

            BitParamValue = 0

            For BitCounter = 0 To 15
                If CBool(ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(BitCounter)) Then
                    BitParamValue = BitParamValue Or BSET(BitCounter)
                Else
                    BitParamValue = BitParamValue And BCLR(BitCounter)
                End If
            Next
            CnfgExtrPrm.SRegParam(26) = BitParamValue

            BitParamValue = 0

            For BitCounter = 0 To 7
                If CBool(ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(BitCounter + 16)) Then
                    BitParamValue = BitParamValue Or BSET(BitCounter)
                Else
                    BitParamValue = BitParamValue And BCLR(BitCounter)
                End If
            Next
            CnfgExtrPrm.SRegParam(27) = BitParamValue

            BitParamValue = 0

            For BitCounter = 0 To 15
                If CBool(ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(BitCounter)) Then
                    BitParamValue = BitParamValue Or BSET(BitCounter)
                Else
                    BitParamValue = BitParamValue And BCLR(BitCounter)
                End If
            Next
            CnfgExtrPrm.SRegParam(28) = BitParamValue

            BitParamValue = 0

            For BitCounter = 0 To 7
                If CBool(ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(BitCounter + 16)) Then
                    BitParamValue = BitParamValue Or BSET(BitCounter)
                Else
                    BitParamValue = BitParamValue And BCLR(BitCounter)
                End If
            Next
            CnfgExtrPrm.SRegParam(29) = BitParamValue

            ' --------------------------
            ' Modbus
            ' --------------------------

            ' Set the BitParam Variables
            BitParamValue = 0

            ' Set the status bits
            If CBool(ChckBx_Cnfg_MdbMstrAct.Checked) Then
                ' BitParam(4) is rebuilt from zero, not read back from the table, so the
                ' ModbusMasterActiveIx bit is the only one that can end up set. Any other bit the
                ' register held before is cleared on every call.
                BitParamValue = BitParamValue Or BSet(ModbusMasterActiveIx)
            Else
                BitParamValue = BitParamValue And BClr(ModbusMasterActiveIx)
            End If

            ' Save the bit param variables
            CnfgPrgPrm.BitParam(4) = BitParamValue

            ' -------
            ' SNTP.
            ' -------

            ' Set the SNTP Address 
            TempArray = StrToChr(MskdTxtBx_Cnfg_SNTPAdr1.Text)
            ' ReDim Preserve forces the bytes to the length the SNTPAddr1 field already has.
            ' Shorter text is padded with zero bytes at the end, and longer text is cut off. For
            ' example, a 20-byte field holding 13 bytes of text gets 7 trailing zeros, so the
            ' field length never changes here.
            ReDim Preserve TempArray(CnfgPrgPrm.SNTPAddr1.Length - 1)
            ' The resized array replaces the old field. The new bytes are stored only through this
            ' assignment, not by writing into the old array in place.
            CnfgPrgPrm.SNTPAddr1 = TempArray

            ' Set the SNTP Address 
            TempArray = StrToChr(MskdTxtBx_Cnfg_SNTPAdr2.Text)
            ' The second time-server address is fitted to the existing SNTPAddr2 length in the
            ' same way, padded with zeros or cut off.
            ReDim Preserve TempArray(CnfgPrgPrm.SNTPAddr2.Length - 1)
            CnfgPrgPrm.SNTPAddr2 = TempArray

            ' If no source is selected, the source already held (read from the device or file) is
            ' kept.
            If CmbBx_AnOutput1Source.SelectedIndex >= 0 Then CnfgPrgPrm.WRegParam(8) = CType(CmbBx_AnOutput1Source.SelectedIndex, UInt16)
            ' The min and max values are stored exactly as entered. A value outside 0 to 65535, or
            ' with a fraction that rounds out of that range, throws and skips the remaining lines.
            CnfgPrgPrm.SRegParam(47) = CType(NumUpDwn_AnOutput1_min.Value, UInt16)
            CnfgPrgPrm.SRegParam(48) = CType(NumUpDwn_AnOutput1_max.Value, UInt16)


            ' The second analogue output follows the same layout as the first: source in
            ' WRegParam(9), min and max in SRegParam 49 and 50.
            If CmbBx_AnOutput2Source.SelectedIndex >= 0 Then CnfgPrgPrm.WRegParam(9) = CType(CmbBx_AnOutput2Source.SelectedIndex, UInt16)
            CnfgPrgPrm.SRegParam(49) = CType(NumUpDwn_AnOutput2_min.Value, UInt16)
            CnfgPrgPrm.SRegParam(50) = CType(NumUpDwn_AnOutput2_max.Value, UInt16)


            ' Each trackbar Value is stored unscaled. Note that WRegParam(6) takes TrackBar2, not
            ' the next trackbar in sequence. A negative trackbar minimum would make the conversion
            ' throw.
            CnfgPrgPrm.WRegParam(4) = CType(TrackBar4.Value, UInt16)
            CnfgPrgPrm.WRegParam(5) = CType(TrackBar5.Value, UInt16)
            CnfgPrgPrm.WRegParam(6) = CType(TrackBar2.Value, UInt16)

        Catch ex As Exception
            MsgBox("GetPageModuleConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
End Class
End Namespace
