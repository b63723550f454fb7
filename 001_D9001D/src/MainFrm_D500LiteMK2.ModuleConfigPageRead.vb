' Collects the module configuration entered on the form's tabs and writes it into the in-memory
' parameter sets CnfgPrgPrm and CnfgExtrPrm, one register or flag position at a time. Numeric
' controls, track bars and combo-box indexes are copied into word registers. Groups of check boxes
' are folded into 16-bit flag words, and schedule entries are packed two bytes per register. Most
' flag words are read, updated and written back, so positions that no control handles keep the
' value they already had. Nothing is sent anywhere here; the method only fills the two parameter
' sets.
Imports System.Math
Imports ToolsModuleD300
Imports MainModuleD300
Imports My.Resources
Imports System.IO.Ports


Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form


#Region " Module Configuration "


    ''' <summary>
    ''' Copies the configuration controls into the register arrays in a fixed order: the Cnfg tab,
    ''' GSM, fault handling, RTC, logging, SNTP ports, four flag words, then the seven schedule
    ''' slots, the weekly lists, the Modbus flag, the SNTP addresses and three track bars. All of
    ''' the work sits in one Try whose Catch is empty. An exception from any control or register
    ''' access therefore ends the method silently: assignments made before it stay, and every later
    ''' register keeps its previous value.
    ''' </summary>
    Private Sub GetPageModuleConfig()

        Try

            '-------------------------------------------------------------------------------
            ' Configuration
            '-------------------------------------------------------------------------------
            'Read tab " Cnfg "
            CnfgPrgPrm.SRegParam(0) = NumUpDwn_Cnfg_LcdCntrst.Value
            ' Each NumericUpDown Value is a Decimal and is converted implicitly to the register
            ' element type when it is stored.
            CnfgPrgPrm.SRegParam(1) = NumUpDwn_Cnfg_ScrnScrlTmr.Value
            CnfgPrgPrm.SRegParam(2) = CmbBx_Cnfg_Lng.SelectedIndex     'System language

            CnfgPrgPrm.SRegParam(3) = CmbBx_Cnfg_GDefDsply.SelectedIndex     'Start-up screen selection
            CnfgPrgPrm.SRegParam(4) = NumUpDwn_Cnfg_FltHldOf.Value
            CnfgPrgPrm.SRegParam(5) = NumUpDwn_Cnfg_AlrmRly.Value
            CnfgPrgPrm.SRegParam(6) = nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value             ' fuel volume per input pulses

            'Read tab " GSM "
            If MskdTxtBx_Cnfg_SimCPin.Text = "" Then
                ' An empty PIN field stores 0, and typing 0 stores the same value, so the register
                ' alone cannot tell the two cases apart.
                CnfgPrgPrm.SRegParam(11) = 0
            Else
                ' Text that is not a plain number or is above 65535 is reported, the register keeps
                ' its earlier value, and the settings that follow are still read.
                Dim SimPin As UShort
                ' Leading zeros do not survive in the register: a PIN typed as 0012 parses to 12.
                If UShort.TryParse(MskdTxtBx_Cnfg_SimCPin.Text, SimPin) Then
                    CnfgPrgPrm.SRegParam(11) = SimPin
                Else
                    MsgBox(languageDict("GSMSimCardPinNo") & " : " & languageDict("CntrsSetClearMsg3"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            End If

            'Read tab "Fault Handling "
            CnfgPrgPrm.SRegParam(15) = (NumUpDwn_Cnfg_FlshRlyOn.Value / 5)
            ' As with the on time above, the off time is divided by 5 before storing, so the
            ' register holds units of five of the on-screen value; 15 on screen becomes 3.
            CnfgPrgPrm.SRegParam(43) = (NumUpDwn_Cnfg_FlshRlyOff.Value / 5)
            CnfgPrgPrm.SRegParam(44) = CmbBx_Cnfg_UntFnctntly.SelectedIndex
            'Read tab "RTC"
            CnfgPrgPrm.SRegParam(16) = NumUpDwn_Cnfg_RtcCoef.Value

            'Read tab "Logging"
            CnfgPrgPrm.SRegParam(56) = NumUpDwn_Cnfg_DtLogPeriod.Value
            CnfgPrgPrm.SRegParam(57) = NumUpDwn_Cnfg_BckLghOffTmr.Value
            CnfgPrgPrm.SRegParam(58) = NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value
            CnfgPrgPrm.SRegParam(59) = TrckBr_Cnfg_LclTmZn.Value

            'Read tab "SNTP"
            CnfgPrgPrm.WRegParam(3) = NumUpDwn_Cnfg_SNTP_RfrshRt.Value
            ' The refresh rate goes to word register 3 and the two ports go to registers 1 and 2.
            ' Word register 0 is not written by this method.
            CnfgPrgPrm.WRegParam(1) = NumUpDwn_Cnfg_SNTPPort1.Value
            CnfgPrgPrm.WRegParam(2) = NumUpDwn_Cnfg_SNTPPort2.Value

            ' Flag word 1 is copied first and only the positions handled below are changed, so
            ' bits 0 to 2 keep whatever value the word already held.
            Dim BitPar1 As UShort = CnfgPrgPrm.BitParam(1)
            ' Every check box drives one position: the word is ORed with BSET(k) when the box is
            ' checked and ANDed with BCLR(k) otherwise, then narrowed back to UShort with CUShort.
            If ChckBx_Cnfg_StsPrmptEn.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(14))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(14))
            End If
            If ChckBx_Cnfg_RemConEn.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(12))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(12))
            End If
            If ChckBx_Cnfg_EngCntOnly.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(13))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(13))
            End If
            If ChckBx_Cnfg_EvntPrdc.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(5))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(5))
            End If
            If ChckBx_Cnfg_EvntMdChng.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(6))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(6))
            End If
            If ChckBx_Cnfg_EvntMnFail.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(7))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(7))
            End If
            If ChckBx_Cnfg_EvntMnRstr.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(8))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(8))
            End If
            If ChckBx_Cnfg_EvntShtDwn.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(9))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(9))
            End If
            If ChckBx_Cnfg_EvntLdDmp.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(10))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(10))
            End If
            If ChckBx_Cnfg_EvntWrn.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(11))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(11))
            End If
            If ChckBx_Cnfg_EvntPgmEnt.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(15))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(15))
            End If

            ' Only the second entry (index 1) sets bit 4. Index 0, any higher index and no
            ' selection (-1) all clear it.
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1 Then
                BitPar1 = CUShort(BitPar1 Or BSET(4))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(4))
            End If

            ' If neither radio button is checked, no branch runs and bit 3 keeps its earlier
            ' value.
            If RdBtn_Cnfg_CTLctn_Load.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(3))
            ElseIf RdBtn_Cnfg_CTLctn_Gens.Checked Then
                BitPar1 = CUShort(BitPar1 And BCLR(3))
            End If
            CnfgPrgPrm.BitParam(1) = BitPar1

            'Read tab "Alarms"
            BitPar1 = CnfgPrgPrm.BitParam(0)
            ' Flag word 0 is updated in the same read-modify-write way. Bits 1, 5 to 8, 10, 11 and
            ' 14 are not handled and pass through unchanged.
            If ChckBx_Cnfg_IntAlrmRly.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(0))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(0))
            End If

            If ChckBx_Cnfg_WrnBfrStrt.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(12))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(12))
            End If
            If ChckBx_Cnfg_LtchAllWrn.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(13))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(13))
            End If
            If ChckBx_Cnfg_EmrBckUp.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(2))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(2))
            End If

            If ChckBx_Cnfg_DlydSimMain.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(4))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(4))
            End If

            If ChckBx_Cnfg_OilPrsSwPr.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(9))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(9))
            End If

            If ChckBx_Cnfg_MdExrOnLd.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(3))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(3))
            End If
            If ChckBx_Cnfg_MdExrEnb.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(15))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(15))
            End If
            CnfgPrgPrm.BitParam(0) = BitPar1

            'Write Reglers parameters
            BitPar1 = CnfgPrgPrm.BitParam(2)
            ' In flag word 2 only bits 1 to 3 and 6 to 14 are driven by controls; bits 0, 4, 5 and
            ' 15 keep their stored values.
            If ChckBx_Cnfg_RvrsCTDir.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(1))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(1))
            End If


            If ChckBx_Cnfg_SmsOnIPChng.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(2))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(2))
            End If

            If ChckBx_Cnfg_EMailOnIPChng.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(3))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(3))
            End If

            If ChckBx_Cnfg_EthrntGtwyEnb.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(6))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(6))
            End If

            If ChckBx_Cnfg_GprsGtWyEnb.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(7))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(7))
            End If

            If ChckBx_Cnfg_EvntEngStr.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(8))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(8))
            End If

            If ChckBx_Cnfg_EvntEngStp.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(9))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(9))
            End If

            If ChckBx_Cnfg_EvntGnsOnLd.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(10))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(10))
            End If

            If ChckBx_Cnfg_EvntGnsOffLd.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(11))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(11))
            End If

            If ChckBx_Cnfg_RmtLckEn.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(12))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(12))
            End If
            If ChckBx_Cnfg_CheckUnitNotTested.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(13))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(13))
            End If

            If ChckBx_Cnfg_DisStopLoadDump.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(14))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(14))
            End If

            CnfgPrgPrm.BitParam(2) = BitPar1

            ' Flag word 3 handles bits 0 to 10, 13 and 14, so bits 11, 12 and 15 pass through
            ' unchanged.
            BitPar1 = CnfgPrgPrm.BitParam(3)
            If ChckBx_Cnfg_SmsCommandsEnb.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(0))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(0))
            End If
            If ChckBx_Cnfg_OpenWithLastMode.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(1))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(1))
            End If
            If ChckBx_Cnfg_EMailOnMainsChange.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(2))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(2))
            End If
            If ChckBx_Cnfg_CheckAutoNotReady.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(3))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(3))
            End If
            If ChckBx_FuelCounterPulsesFromMPU.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(4))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(4))
            End If
            ' Index 0 and an empty selection (-1) clear bit 5. Index 1 or any later entry sets it.
            If CmbBx_FuelVolumeUnit.SelectedIndex > 0 Then '1 Gallons
                BitPar1 = CUShort(BitPar1 Or BSET(5))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(5))
            End If
            If ChckBx_Cnfg_SmsOnEngineRunStop.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(6))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(6))
            End If
            If ChckBx_Cnfg_EMailOnEngineRunStop.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(7))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(7))
            End If
            ' The same rule applies here: any index above 0 sets bit 8, and index 0 or no
            ' selection clears it.
            If CmbBx_FuelCntType.SelectedIndex > 0 Then
                BitPar1 = CUShort(BitPar1 Or BSET(8))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(8))
            End If
            If ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(9))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(9))
            End If
            If ChckBx_Cnfg_CTSec.Checked Then
                BitPar1 = CUShort(BitPar1 Or BSET(10))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(10))
            End If
            If ChckBx_Cnfg_StpStsScr.Checked Then   'Stop When Status Page is Displayed
                BitPar1 = CUShort(BitPar1 Or BSET(13))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(13))
            End If

            If ChckBx_Cnfg_GSMLocActive.Checked Then   'GSMLocActive
                BitPar1 = CUShort(BitPar1 Or BSET(14))
            Else
                BitPar1 = CUShort(BitPar1 And BCLR(14))
            End If

            CnfgPrgPrm.BitParam(3) = BitPar1

            '-------------------------------------------------------------------------------
            ' Extra Configuration
            '-------------------------------------------------------------------------------
            'Reading tab " Ex.Cnfg "
            Dim DataFrm1 As UShort = 0US
            Dim DataFrm2 As UShort = 0US


            ' The day index goes to the high byte and the week index to the low byte. Day 3 and
            ' week 2 give 768 + 2 = 770 (0x0302). With no selection, -1 shifted left gives -256,
            ' and masking it with 65280 leaves 65280, so the high byte reads 255; likewise -1 And
            ' 255 puts 255 in the low byte.
            DataFrm1 = (CmbBx_Cnfg_MdExrDay1.SelectedIndex << 8) And 65280
            DataFrm2 = CmbBx_Cnfg_MdExrWk1.SelectedIndex And 255
            ' Adding has the same effect as ORing here, because the masks keep the high and low
            ' bytes apart and the sum never exceeds 65535.
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            ' Each schedule slot fills three consecutive registers: day and week here, then the
            ' start time, then the duration. Slot 1 starts at register 30 and slot 7 ends at 50.
            CnfgExtrPrm.SRegParam(30) = DataFrm1
            ' Times are packed with the minute in the high byte and the hour in the low byte. A
            ' start of 14:30 gives (30 << 8) + 14 = 7694. Only the picker's time of day is used;
            ' its date part is ignored.
            DataFrm1 = (DtTmPckr_ExrStrTm1.Value.Minute << 8) And 65280      'ExtraConfig
            DataFrm2 = DtTmPckr_ExrStrTm1.Value.Hour And 255
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            CnfgExtrPrm.SRegParam(31) = DataFrm1
            ' The duration picker is packed the same way, so 1 hour 45 minutes stores (45 << 8) +
            ' 1 = 11521.
            DataFrm1 = (DtTmPckr_ExrDrtTm1.Value.Minute << 8) And 65280      'ExtraConfig
            DataFrm2 = DtTmPckr_ExrDrtTm1.Value.Hour And 255
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            CnfgExtrPrm.SRegParam(32) = DataFrm1

            ' Slots 2 to 7 repeat the same three steps, each one moving three registers further
            ' on.
            DataFrm1 = (CmbBx_Cnfg_MdExrDay2.SelectedIndex << 8) And 65280
            DataFrm2 = CmbBx_Cnfg_MdExrWk2.SelectedIndex And 255
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            CnfgExtrPrm.SRegParam(33) = DataFrm1
            DataFrm1 = (DtTmPckr_ExrStrTm2.Value.Minute << 8) And 65280      'ExtraConfig
            DataFrm2 = DtTmPckr_ExrStrTm2.Value.Hour And 255
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            CnfgExtrPrm.SRegParam(34) = DataFrm1
            DataFrm1 = (DtTmPckr_ExrDrtTm2.Value.Minute << 8) And 65280      'ExtraConfig
            DataFrm2 = DtTmPckr_ExrDrtTm2.Value.Hour And 255
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            CnfgExtrPrm.SRegParam(35) = DataFrm1

            DataFrm1 = (CmbBx_Cnfg_MdExrDay3.SelectedIndex << 8) And 65280
            DataFrm2 = CmbBx_Cnfg_MdExrWk3.SelectedIndex And 255
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            CnfgExtrPrm.SRegParam(36) = DataFrm1
            DataFrm1 = (DtTmPckr_ExrStrTm3.Value.Minute << 8) And 65280      'ExtraConfig
            DataFrm2 = DtTmPckr_ExrStrTm3.Value.Hour And 255
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            CnfgExtrPrm.SRegParam(37) = DataFrm1
            DataFrm1 = (DtTmPckr_ExrDrtTm3.Value.Minute << 8) And 65280      'ExtraConfig
            DataFrm2 = DtTmPckr_ExrDrtTm3.Value.Hour And 255
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            CnfgExtrPrm.SRegParam(38) = DataFrm1

            DataFrm1 = (CmbBx_Cnfg_MdExrDay4.SelectedIndex << 8) And 65280
            DataFrm2 = CmbBx_Cnfg_MdExrWk4.SelectedIndex And 255
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            CnfgExtrPrm.SRegParam(39) = DataFrm1
            DataFrm1 = (DtTmPckr_ExrStrTm4.Value.Minute << 8) And 65280      'ExtraConfig
            DataFrm2 = DtTmPckr_ExrStrTm4.Value.Hour And 255
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            CnfgExtrPrm.SRegParam(40) = DataFrm1
            DataFrm1 = (DtTmPckr_ExrDrtTm4.Value.Minute << 8) And 65280      'ExtraConfig
            DataFrm2 = DtTmPckr_ExrDrtTm4.Value.Hour And 255
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            CnfgExtrPrm.SRegParam(41) = DataFrm1


            DataFrm1 = (CmbBx_Cnfg_MdExrDay5.SelectedIndex << 8) And 65280
            DataFrm2 = CmbBx_Cnfg_MdExrWk5.SelectedIndex And 255
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            CnfgExtrPrm.SRegParam(42) = DataFrm1
            DataFrm1 = (DtTmPckr_ExrStrTm5.Value.Minute << 8) And 65280      'ExtraConfig
            DataFrm2 = DtTmPckr_ExrStrTm5.Value.Hour And 255
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            CnfgExtrPrm.SRegParam(43) = DataFrm1
            DataFrm1 = (DtTmPckr_ExrDrtTm5.Value.Minute << 8) And 65280      'ExtraConfig
            DataFrm2 = DtTmPckr_ExrDrtTm5.Value.Hour And 255
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            CnfgExtrPrm.SRegParam(44) = DataFrm1

            DataFrm1 = (CmbBx_Cnfg_MdExrDay6.SelectedIndex << 8) And 65280
            DataFrm2 = CmbBx_Cnfg_MdExrWk6.SelectedIndex And 255
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            CnfgExtrPrm.SRegParam(45) = DataFrm1
            DataFrm1 = (DtTmPckr_ExrStrTm6.Value.Minute << 8) And 65280      'ExtraConfig
            DataFrm2 = DtTmPckr_ExrStrTm6.Value.Hour And 255
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            CnfgExtrPrm.SRegParam(46) = DataFrm1
            DataFrm1 = (DtTmPckr_ExrDrtTm6.Value.Minute << 8) And 65280      'ExtraConfig
            DataFrm2 = DtTmPckr_ExrDrtTm6.Value.Hour And 255
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            CnfgExtrPrm.SRegParam(47) = DataFrm1


            ' Slot 7 closes the block: its day and week go to 48, its start time to 49 and its
            ' duration to 50.
            DataFrm1 = (CmbBx_Cnfg_MdExrDay7.SelectedIndex << 8) And 65280
            DataFrm2 = CmbBx_Cnfg_MdExrWk7.SelectedIndex And 255
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            CnfgExtrPrm.SRegParam(48) = DataFrm1
            DataFrm1 = (DtTmPckr_ExrStrTm7.Value.Minute << 8) And 65280      'ExtraConfig
            DataFrm2 = DtTmPckr_ExrStrTm7.Value.Hour And 255
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            CnfgExtrPrm.SRegParam(49) = DataFrm1
            DataFrm1 = (DtTmPckr_ExrDrtTm7.Value.Minute << 8) And 65280      'ExtraConfig
            DataFrm2 = DtTmPckr_ExrDrtTm7.Value.Hour And 255
            DataFrm1 = CUShort(DataFrm1 + DataFrm2)
            CnfgExtrPrm.SRegParam(50) = DataFrm1

            ' Each day's checked list is split into two words. Items 0 to 15 map to bits 0 to 15
            ' of the first word, and items 16 to 23 map to bits 0 to 7 of the second, whose upper
            ' byte stays 0. For example, checking item 17 sets bit 1 of the second word. The list
            ' must hold at least 24 items; a shorter one makes GetItemChecked throw, the empty
            ' Catch swallows it, and this and all later registers stay unchanged.
            Dim Bvar3704 As UShort = 0
            For x As Integer = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(x) Then
                    Bvar3704 = CUShort(Bvar3704 Or BSET(x))
                Else
                    Bvar3704 = CUShort(Bvar3704 And BCLR(x))
                End If
            Next
            CnfgExtrPrm.SRegParam(16) = Bvar3704

            ' Bvar3704 is reset to 0 before each word, so no bit from the previous word carries
            ' into the next.
            Bvar3704 = 0
            For x As Integer = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(x + 16) Then
                    Bvar3704 = CUShort(Bvar3704 Or BSET(x))
                Else
                    Bvar3704 = CUShort(Bvar3704 And BCLR(x))
                End If
            Next
            CnfgExtrPrm.SRegParam(17) = Bvar3704

            Bvar3704 = 0
            For x As Integer = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(x) Then
                    Bvar3704 = CUShort(Bvar3704 Or BSET(x))
                Else
                    Bvar3704 = CUShort(Bvar3704 And BCLR(x))
                End If
            Next
            ' Tuesday's first word goes to register 18.
            CnfgExtrPrm.SRegParam(18) = Bvar3704

            Bvar3704 = 0
            For x As Integer = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(x + 16) Then
                    Bvar3704 = CUShort(Bvar3704 Or BSET(x))
                Else
                    Bvar3704 = CUShort(Bvar3704 And BCLR(x))
                End If
            Next
            CnfgExtrPrm.SRegParam(HarmChnIxMax) = Bvar3704

            Bvar3704 = 0
            For x As Integer = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(x) Then
                    Bvar3704 = CUShort(Bvar3704 Or BSET(x))
                Else
                    Bvar3704 = CUShort(Bvar3704 And BCLR(x))
                End If
            Next
            ' Wednesday uses registers 20 and 21, and the following days continue in pairs.
            CnfgExtrPrm.SRegParam(20) = Bvar3704

            Bvar3704 = 0
            For x As Integer = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(x + 16) Then
                    Bvar3704 = CUShort(Bvar3704 Or BSET(x))
                Else
                    Bvar3704 = CUShort(Bvar3704 And BCLR(x))
                End If
            Next
            CnfgExtrPrm.SRegParam(21) = Bvar3704

            Bvar3704 = 0
            For x As Integer = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(x) Then
                    Bvar3704 = CUShort(Bvar3704 Or BSET(x))
                Else
                    Bvar3704 = CUShort(Bvar3704 And BCLR(x))
                End If
            Next
            CnfgExtrPrm.SRegParam(22) = Bvar3704

            Bvar3704 = 0
            For x As Integer = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(x + 16) Then
                    Bvar3704 = CUShort(Bvar3704 Or BSET(x))
                Else
                    Bvar3704 = CUShort(Bvar3704 And BCLR(x))
                End If
            Next
            CnfgExtrPrm.SRegParam(23) = Bvar3704

            Bvar3704 = 0
            For x As Integer = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(x) Then
                    Bvar3704 = CUShort(Bvar3704 Or BSET(x))
                Else
                    Bvar3704 = CUShort(Bvar3704 And BCLR(x))
                End If
            Next
            CnfgExtrPrm.SRegParam(24) = Bvar3704

            Bvar3704 = 0
            For x As Integer = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(x + 16) Then
                    Bvar3704 = CUShort(Bvar3704 Or BSET(x))
                Else
                    Bvar3704 = CUShort(Bvar3704 And BCLR(x))
                End If
            Next
            CnfgExtrPrm.SRegParam(25) = Bvar3704

            Bvar3704 = 0
            For x As Integer = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(x) Then
                    Bvar3704 = CUShort(Bvar3704 Or BSET(x))
                Else
                    Bvar3704 = CUShort(Bvar3704 And BCLR(x))
                End If
            Next
            CnfgExtrPrm.SRegParam(26) = Bvar3704

            Bvar3704 = 0
            For x As Integer = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(x + 16) Then
                    Bvar3704 = CUShort(Bvar3704 Or BSET(x))
                Else
                    Bvar3704 = CUShort(Bvar3704 And BCLR(x))
                End If
            Next
            CnfgExtrPrm.SRegParam(27) = Bvar3704

            ' Sunday ends with registers 28 and 29, directly below the first schedule slot at 30.
            Bvar3704 = 0
            For x As Integer = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(x) Then
                    Bvar3704 = CUShort(Bvar3704 Or BSET(x))
                Else
                    Bvar3704 = CUShort(Bvar3704 And BCLR(x))
                End If
            Next
            CnfgExtrPrm.SRegParam(28) = Bvar3704

            Bvar3704 = 0
            For x As Integer = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(x + 16) Then
                    Bvar3704 = CUShort(Bvar3704 Or BSET(x))
                Else
                    Bvar3704 = CUShort(Bvar3704 And BCLR(x))
                End If
            Next
            CnfgExtrPrm.SRegParam(29) = Bvar3704


            ' Flag word 4 is rebuilt from 0 instead of being read first. After this call only the
            ' ModbusMasterActiveIx position can be set, and every other bit of the word is
            ' cleared.
            Bvar3704 = 0
            If ChckBx_Cnfg_MdbMstrAct.Checked Then
                Bvar3704 = CUShort(Bvar3704 Or BSET(ModbusMasterActiveIx))
            Else
                Bvar3704 = CUShort(Bvar3704 And BCLR(ModbusMasterActiveIx))
            End If
            CnfgPrgPrm.BitParam(4) = Bvar3704

            ' The text is converted to bytes and then resized with ReDim Preserve to the length of
            ' the array already held, so the stored address keeps that length. Longer input is cut
            ' off and shorter input is padded with zero bytes. For a 16-byte field, a 20-byte
            ' result loses its last 4 bytes and a 9-byte result gains 7 zeros. The held array must
            ' not be Nothing, or reading its Length throws and the rest is skipped.
            Dim MbSntpAdr1 As Byte() = StrToChr(MskdTxtBx_Cnfg_SNTPAdr1.Text)
            ReDim Preserve MbSntpAdr1(CnfgPrgPrm.SNTPAddr1.Length - 1)
            ' The resized array replaces the held one, so its length is the same on the next call.
            CnfgPrgPrm.SNTPAddr1 = MbSntpAdr1

            ' The second address follows the same rule, measured against its own stored length.
            Dim MbSntpAdr2 As Byte() = StrToChr(MskdTxtBx_Cnfg_SNTPAdr2.Text)
            ReDim Preserve MbSntpAdr2(CnfgPrgPrm.SNTPAddr2.Length - 1)
            CnfgPrgPrm.SNTPAddr2 = MbSntpAdr2

            ' The last three track bars go to word registers 4, 5 and 6 in the order TrackBar4,
            ' TrackBar5, TrackBar2, so the register number does not follow the control's number.
            CnfgPrgPrm.WRegParam(4) = TrackBar4.Value
            CnfgPrgPrm.WRegParam(5) = TrackBar5.Value
            CnfgPrgPrm.WRegParam(6) = TrackBar2.Value

        Catch ex As Exception

        End Try

    End Sub

#End Region
End Class
End Namespace
