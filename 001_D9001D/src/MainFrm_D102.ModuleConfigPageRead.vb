' Copies the module configuration page of the form into shared parameter arrays. Numeric boxes and
' list selections become 16-bit registers in CnfgPrgPrm.SRegParam, and check boxes become single
' bits in the words CnfgPrgPrm.BitParam(0) to BitParam(4). The extended-run slots and the weekly
' schedule lists become packed registers in CnfgExtrPrm.SRegParam. BitParam words 0 to 3 are read,
' changed bit by bit and written back, so bits this page does not touch keep their earlier value,
' while word 4 is rebuilt from zero. Everything runs inside one Try block with an empty Catch, so
' an exception ends the packing silently: entries written before it keep their new values and
' later ones keep their old ones.
Imports System.IO.Ports
Imports System.Math
Imports System.Convert
Imports D9001D.Common

Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits Form

    ''' <summary>
    ''' Only reads the page controls and writes the arrays. It returns nothing and sends nothing, so
    ''' the arrays match the page only after this has run to the end.
    ''' </summary>
    Private Sub GetPageModuleConfig()

        ' Scratch word for the packed extended-run registers and the weekly schedule bit masks. It
        ' is reused for each register, so it must be reset or fully overwritten before each use.
        Dim u16_BitsCounter As UInt16
        ' Working copy of one BitParam word while its bits are changed; it is stored back once all
        ' of that word's check boxes are applied.
        Dim u16_WrkVar As UInt16
        Dim IX As Integer

        Try

            '***** (1) Create the config parameters array *****

            '*** (16-Bit) Parameters Array ***

            CnfgPrgPrm.SRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_LcdCntrst.Value)
            ' Convert.ToUInt16 on a Decimal rounds to the nearest whole number, with halves going
            ' to the even neighbour. A value below 0 or above 65535 throws OverflowException,
            ' which stops the rest of the method.
            CnfgPrgPrm.SRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_ScrnScrlTmr.Value)
            ' The combo box index is stored as it is, so the order of the list items is the
            ' encoding the register carries.
            CnfgPrgPrm.SRegParam(2) = CmbBx_Cnfg_Lng.SelectedIndex
            CnfgPrgPrm.SRegParam(3) = CmbBx_Cnfg_GDefDsply.SelectedIndex 'Default Page
            CnfgPrgPrm.SRegParam(4) = Convert.ToUInt16(NumUpDwn_Cnfg_FltHldOf.Value)
            CnfgPrgPrm.SRegParam(5) = Convert.ToUInt16(NumUpDwn_Cnfg_AlrmRly.Value)

            ' Registers 7 to 10 and 12 to 14 are not written by this method and keep whatever they
            ' already held.
            CnfgPrgPrm.SRegParam(6) = Convert.ToUInt16(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)

            ' An empty PIN box is sent as 0. Other text that is not a whole number from 0 to 65535 is
            ' reported, the register keeps its earlier value, and the rest of the page is still packed.
            If MskdTxtBx_Cnfg_SimCPin.Text = "" Then 'check to accept the empty value, transfer it as 0
                CnfgPrgPrm.SRegParam(11) = 0
            Else
                Dim SimPin As UInt16
                If UInt16.TryParse(MskdTxtBx_Cnfg_SimCPin.Text, SimPin) Then
                    CnfgPrgPrm.SRegParam(11) = SimPin
                Else
                    MsgBox(languageDict("GSMSimCardPinNo") & " : " & languageDict("CntrsSetClearMsg3"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            End If

            ' The control value is divided by 5 before conversion, so the register holds the value
            ' in steps of 5. For example, 12 gives 2.4, stored as 2, and 17.5 gives 3.5, stored as
            ' 4 by round-half-to-even.
            CnfgPrgPrm.SRegParam(15) = Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOn.Value / 5)
            ' Same scaling by 5 as the on time above. The off time goes to register 43, not to the
            ' register next to 15.
            CnfgPrgPrm.SRegParam(43) = Convert.ToUInt16(NumUpDwn_Cnfg_FlshRlyOff.Value / 5)
            ' Register 44 takes the unit functionality list index directly, with the same
            ' list-order rule as the other combo boxes.
            CnfgPrgPrm.SRegParam(44) = CmbBx_Cnfg_UntFnctntly.SelectedIndex

            CnfgPrgPrm.SRegParam(16) = Convert.ToUInt16(NumUpDwn_Cnfg_RtcCoef.Value)
            ' Same conversion and overflow behaviour as the other numeric boxes: rounded to a
            ' whole number and limited to 0 to 65535.
            CnfgPrgPrm.SRegParam(56) = Convert.ToUInt16(NumUpDwn_Cnfg_DtLogPeriod.Value)
            CnfgPrgPrm.SRegParam(57) = Convert.ToUInt16(NumUpDwn_Cnfg_BckLghOffTmr.Value)

            CnfgPrgPrm.SRegParam(58) = Convert.ToUInt16(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)

            ' The track bar value is an Integer and is stored without scaling or conversion.
            CnfgPrgPrm.SRegParam(59) = TrckBr_Cnfg_LclTmZn.Value

            '*** (16-Bit) Bits Array ***

            u16_WrkVar = CnfgPrgPrm.BitParam(1)

            ' Each check box ORs in BSET(n) when checked and ANDs with BCLR(n) otherwise. The bit
            ' number is the only thing that ties a box to its meaning in the word.
            If ChckBx_Cnfg_StsPrmptEn.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(14)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(14)
            End If

            If ChckBx_Cnfg_RemConEn.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(12)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(12)
            End If

            If ChckBx_Cnfg_EngCntOnly.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(13)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(13)
            End If

            If ChckBx_Cnfg_EvntPrdc.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(5)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(5)
            End If

            If ChckBx_Cnfg_EvntMdChng.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(6)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(6)
            End If

            If ChckBx_Cnfg_EvntMnFail.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(7)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(7)
            End If

            If ChckBx_Cnfg_EvntMnRstr.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(8)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(8)
            End If

            If ChckBx_Cnfg_EvntShtDwn.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(9)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(9)
            End If

            If ChckBx_Cnfg_EvntLdDmp.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(10)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(10)
            End If

            If ChckBx_Cnfg_EvntWrn.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(11)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(11)
            End If


            If ChckBx_Cnfg_EvntPgmEnt.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(15)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(15)
            End If

            ' Only index 1 sets bit 4. Index 0, any other index, and no selection (-1) all clear
            ' it.
            If CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1 Then  'just True/False option
                u16_WrkVar = u16_WrkVar Or BSET(4)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(4)
            End If

            ' The two radio buttons share bit 3. If neither is checked, neither branch runs and
            ' bit 3 keeps its earlier value.
            If RdBtn_Cnfg_CTLctn_Load.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(3)
            ElseIf RdBtn_Cnfg_CTLctn_Gens.Checked Then
                u16_WrkVar = u16_WrkVar And BCLR(3)
            End If

            CnfgPrgPrm.BitParam(1) = u16_WrkVar

            ' Word 0 is changed only at bits 0, 2, 3, 4, 9, 12, 13 and 15; all its other bits pass
            ' through unchanged.
            u16_WrkVar = CnfgPrgPrm.BitParam(0) 'Get the value of FD_Cnfg_Prm_Bit values
            If ChckBx_Cnfg_IntAlrmRly.Checked Then  '0x8002 pr112
                u16_WrkVar = u16_WrkVar Or BSET(0)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(0)
            End If

            If ChckBx_Cnfg_WrnBfrStrt.Checked Then  '0x8099  pr120
                u16_WrkVar = u16_WrkVar Or BSET(12)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(12)
            End If

            If ChckBx_Cnfg_LtchAllWrn.Checked Then  '0x8099 pr120
                u16_WrkVar = u16_WrkVar Or BSET(13)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(13)
            End If

            If ChckBx_Cnfg_EmrBckUp.Checked Then '0x8099 pr120
                u16_WrkVar = u16_WrkVar Or BSET(2)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(2)
            End If

            If ChckBx_Cnfg_DlydSimMain.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(4)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(4)
            End If

            If ChckBx_Cnfg_OilPrsSwPr.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(9)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(9)
            End If

            If ChckBx_Cnfg_MdExrOnLd.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(3)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(3)
            End If

            If ChckBx_Cnfg_MdExrEnb.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(15)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(15)
            End If

            CnfgPrgPrm.BitParam(0) = u16_WrkVar 'insert the value of prm_FD_Cnfg_Prm_Bits back an array

            ' Word 2 is changed at bits 1 to 3 and 6 to 14; bits 0, 4, 5 and 15 are left as they
            ' were.
            u16_WrkVar = CnfgPrgPrm.BitParam(2) 'Get the value of FD_Cnfg_Prm_Bit2 values
            If ChckBx_Cnfg_RvrsCTDir.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(1)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(1)
            End If

            If ChckBx_Cnfg_SmsOnIPChng.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(2)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(2)
            End If

            If ChckBx_Cnfg_EMailOnIPChng.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(3)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(3)
            End If


            If ChckBx_Cnfg_EthrntGtwyEnb.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(6)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(6)
            End If

            If ChckBx_Cnfg_GprsGtWyEnb.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(7)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(7)
            End If


            If ChckBx_Cnfg_EvntEngStr.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(8)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(8)
            End If

            If ChckBx_Cnfg_EvntEngStp.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(9)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(9)
            End If

            If ChckBx_Cnfg_EvntGnsOnLd.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(10)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(10)
            End If

            If ChckBx_Cnfg_EvntGnsOffLd.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(11)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(11)
            End If

            If ChckBx_Cnfg_RmtLckEn.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(12)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(12)
            End If

            If ChckBx_Cnfg_CheckUnitNotTested.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(13)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(13)
            End If

            If ChckBx_Cnfg_DisStopLoadDump.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(14)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(14)
            End If

            CnfgPrgPrm.BitParam(2) = u16_WrkVar 'insert the value of prm_FD_Cnfg_Prm_Bits2 back an array

            ' Word 3 is changed at bits 0 to 10, 13 and 14; bits 11, 12 and 15 keep their earlier
            ' value.
            u16_WrkVar = CnfgPrgPrm.BitParam(3) 'Get the value of FD_Cnfg_Prm_Bit3 values
            If ChckBx_Cnfg_SmsCommandsEnb.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(0)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(0)
            End If

            If ChckBx_Cnfg_OpenWithLastMode.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(1)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(1)
            End If

            If ChckBx_Cnfg_EMailOnMainsChange.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(2)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(2)
            End If

            If ChckBx_Cnfg_CheckAutoNotReady.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(3)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(3)
            End If

            If ChckBx_FuelCounterPulsesFromMPU.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(4)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(4)
            End If


            ' Any unit index above 0 sets bit 5. The first list entry and no selection (-1) both
            ' clear it.
            If CmbBx_FuelVolumeUnit.SelectedIndex > 0 Then
                u16_WrkVar = u16_WrkVar Or BSET(5)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(5)
            End If


            If ChckBx_Cnfg_SmsOnEngineRunStop.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(6)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(6)
            End If

            If ChckBx_Cnfg_EMailOnEngineRunStop.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(7)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(7)
            End If


            ' Same rule as the volume unit: only an index above 0 sets bit 8.
            If CmbBx_FuelCntType.SelectedIndex > 0 Then
                u16_WrkVar = u16_WrkVar Or BSET(8)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(8)
            End If

            If ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(9)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(9)
            End If

            If ChckBx_Cnfg_CTSec.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(10)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(10)
            End If

            ' Bits 11 and 12 of word 3 are skipped here, so only the bits listed above change.
            If ChckBx_Cnfg_StpStsScr.Checked Then 'V.21
                u16_WrkVar = u16_WrkVar Or BSET(13)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(13)
            End If

            If ChckBx_Cnfg_GSMLocActive.Checked Then
                u16_WrkVar = u16_WrkVar Or BSET(14)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(14)
            End If

            CnfgPrgPrm.BitParam(3) = u16_WrkVar 'insert the value of prm_FD_Cnfg_Prm_Bits3 back an array


            '** (16-bit) EXTENDED Module parameters **

            u16_BitsCounter = 0
            ' The day index goes into the high byte and the week index into the low byte. For
            ' example, day index 3 and week index 2 give 0x0302, which is 770. With no selection
            ' (-1), the masks turn that byte into 0xFF.
            u16_BitsCounter = (CmbBx_Cnfg_MdExrDay1.SelectedIndex << 8) And &HFF00US
            u16_BitsCounter += CmbBx_Cnfg_MdExrWk1.SelectedIndex And &HFFUS
            CnfgExtrPrm.SRegParam(30) = CUShort(u16_BitsCounter)   '30 --> FD_E2_Program_Mode_Week

            ' The start time is packed with the minute in the high byte and the hour in the low
            ' byte. For example, 14:30 gives (30 << 8) + 14 = 7694, which is 0x1E0E. The date part
            ' of the picker is ignored.
            u16_BitsCounter = (DtTmPckr_ExrStrTm1.Value.Minute << 8) And &HFF00US
            u16_BitsCounter += DtTmPckr_ExrStrTm1.Value.Hour And &HFFUS
            CnfgExtrPrm.SRegParam(31) = CUShort(u16_BitsCounter) '31 --> FD_Extend_Start_Time

            ' The run duration is read from the picker's time of day in the same minute-high,
            ' hour-low layout. A duration of 2 h 15 min gives 0x0F02.
            u16_BitsCounter = (DtTmPckr_ExrDrtTm1.Value.Minute << 8) And &HFF00US
            u16_BitsCounter += DtTmPckr_ExrDrtTm1.Value.Hour And &HFFUS
            CnfgExtrPrm.SRegParam(32) = CUShort(u16_BitsCounter) '32 --> FD_Extend_Run_Time


            ' Slots 2 to 7 repeat the slot 1 pattern. Slot n uses registers 27 + 3n for day/week,
            ' 28 + 3n for start and 29 + 3n for run time, so slot 7 ends at register 50.
            u16_BitsCounter = (CmbBx_Cnfg_MdExrDay2.SelectedIndex << 8) And &HFF00US
            u16_BitsCounter += CmbBx_Cnfg_MdExrWk2.SelectedIndex And &HFFUS
            CnfgExtrPrm.SRegParam(33) = CUShort(u16_BitsCounter) '33 --> FD_E2_Program_Mode_Week_2

            u16_BitsCounter = (DtTmPckr_ExrStrTm2.Value.Minute << 8) And &HFF00US
            u16_BitsCounter += DtTmPckr_ExrStrTm2.Value.Hour And &HFFUS
            CnfgExtrPrm.SRegParam(34) = CUShort(u16_BitsCounter) '34 --> FD_Extend_Start_Time_2

            u16_BitsCounter = (DtTmPckr_ExrDrtTm2.Value.Minute << 8) And &HFF00US
            u16_BitsCounter += DtTmPckr_ExrDrtTm2.Value.Hour And &HFFUS
            CnfgExtrPrm.SRegParam(35) = CUShort(u16_BitsCounter) '35 --> FD_Extend_Run_Time_2

            u16_BitsCounter = (CmbBx_Cnfg_MdExrDay3.SelectedIndex << 8) And &HFF00US
            u16_BitsCounter += CmbBx_Cnfg_MdExrWk3.SelectedIndex And &HFFUS
            CnfgExtrPrm.SRegParam(36) = CUShort(u16_BitsCounter) '36 --> FD_E2_Program_Mode_Week_3

            u16_BitsCounter = (DtTmPckr_ExrStrTm3.Value.Minute << 8) And &HFF00US
            u16_BitsCounter += DtTmPckr_ExrStrTm3.Value.Hour And &HFFUS
            CnfgExtrPrm.SRegParam(37) = CUShort(u16_BitsCounter) '37 --> FD_Extend_Start_Time_3

            u16_BitsCounter = (DtTmPckr_ExrDrtTm3.Value.Minute << 8) And &HFF00US
            u16_BitsCounter += DtTmPckr_ExrDrtTm3.Value.Hour And &HFFUS
            CnfgExtrPrm.SRegParam(38) = CUShort(u16_BitsCounter) '38 --> FD_Extend_Run_Time_3


            u16_BitsCounter = (CmbBx_Cnfg_MdExrDay4.SelectedIndex << 8) And &HFF00US
            u16_BitsCounter += CmbBx_Cnfg_MdExrWk4.SelectedIndex And &HFFUS
            CnfgExtrPrm.SRegParam(39) = CUShort(u16_BitsCounter) '39 --> FD_E2_Program_Mode_Week_4

            u16_BitsCounter = (DtTmPckr_ExrStrTm4.Value.Minute << 8) And &HFF00US
            u16_BitsCounter += DtTmPckr_ExrStrTm4.Value.Hour And &HFFUS
            CnfgExtrPrm.SRegParam(40) = CUShort(u16_BitsCounter) '40 --> FD_Extend_Start_Time_4

            u16_BitsCounter = (DtTmPckr_ExrDrtTm4.Value.Minute << 8) And &HFF00US
            u16_BitsCounter += DtTmPckr_ExrDrtTm4.Value.Hour And &HFFUS
            CnfgExtrPrm.SRegParam(41) = CUShort(u16_BitsCounter) '41 --> FD_Extend_Run_Time_4


            u16_BitsCounter = (CmbBx_Cnfg_MdExrDay5.SelectedIndex << 8) And &HFF00US
            u16_BitsCounter += CmbBx_Cnfg_MdExrWk5.SelectedIndex And &HFFUS
            CnfgExtrPrm.SRegParam(42) = CUShort(u16_BitsCounter) '42 --> FD_E2_Program_Mode_Week_5

            u16_BitsCounter = (DtTmPckr_ExrStrTm5.Value.Minute << 8) And &HFF00US
            u16_BitsCounter += DtTmPckr_ExrStrTm5.Value.Hour And &HFFUS
            CnfgExtrPrm.SRegParam(43) = CUShort(u16_BitsCounter) '43 --> FD_Extend_Start_Time_5

            u16_BitsCounter = (DtTmPckr_ExrDrtTm5.Value.Minute << 8) And &HFF00US
            u16_BitsCounter += DtTmPckr_ExrDrtTm5.Value.Hour And &HFFUS
            CnfgExtrPrm.SRegParam(44) = CUShort(u16_BitsCounter) '44 --> FD_Extend_Run_Time_5


            u16_BitsCounter = (CmbBx_Cnfg_MdExrDay6.SelectedIndex << 8) And &HFF00US
            u16_BitsCounter += CmbBx_Cnfg_MdExrWk6.SelectedIndex And &HFFUS
            CnfgExtrPrm.SRegParam(45) = CUShort(u16_BitsCounter) '45 --> FD_E2_Program_Mode_Week_6

            u16_BitsCounter = (DtTmPckr_ExrStrTm6.Value.Minute << 8) And &HFF00US
            u16_BitsCounter += DtTmPckr_ExrStrTm6.Value.Hour And &HFFUS
            CnfgExtrPrm.SRegParam(46) = CUShort(u16_BitsCounter) '46 --> FD_Extend_Start_Time_6

            u16_BitsCounter = (DtTmPckr_ExrDrtTm6.Value.Minute << 8) And &HFF00US
            u16_BitsCounter += DtTmPckr_ExrDrtTm6.Value.Hour And &HFFUS
            CnfgExtrPrm.SRegParam(47) = CUShort(u16_BitsCounter) '47 --> FD_Extend_Run_Time_6


            u16_BitsCounter = (CmbBx_Cnfg_MdExrDay7.SelectedIndex << 8) And &HFF00US
            u16_BitsCounter += CmbBx_Cnfg_MdExrWk7.SelectedIndex And &HFFUS
            CnfgExtrPrm.SRegParam(48) = CUShort(u16_BitsCounter) '48 --> FD_E2_Program_Mode_Week_7

            u16_BitsCounter = (DtTmPckr_ExrStrTm7.Value.Minute << 8) And &HFF00US
            u16_BitsCounter += DtTmPckr_ExrStrTm7.Value.Hour And &HFFUS
            CnfgExtrPrm.SRegParam(49) = CUShort(u16_BitsCounter) '49 --> FD_Extend_Start_Time_7

            u16_BitsCounter = (DtTmPckr_ExrDrtTm7.Value.Minute << 8) And &HFF00US
            u16_BitsCounter += DtTmPckr_ExrDrtTm7.Value.Hour And &HFFUS
            CnfgExtrPrm.SRegParam(50) = CUShort(u16_BitsCounter) '50 --> FD_Extend_Run_Time_7


            '** WEEKLY SCHEDULE VISIBILITY ARRAYS CONVERSION **
            u16_BitsCounter = 0
            ' Each day list must hold at least 24 items. Items 0 to 15 become bits 0 to 15 of one
            ' register, and items 16 to 23 become bits 0 to 7 of the next. With fewer items,
            ' GetItemChecked throws, and the remaining days and the Modbus bit are not packed.
            For IX = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(IX) Then
                    u16_BitsCounter = u16_BitsCounter Or BSET(IX)
                Else
                    u16_BitsCounter = u16_BitsCounter And BCLR(IX)
                End If
            Next
            ' Monday uses registers 16 and 17. Each later day takes the next pair, through Sunday
            ' at 28 and 29.
            CnfgExtrPrm.SRegParam(16) = u16_BitsCounter
            ' This reset is needed because the second loop only touches bits 0 to 7. Without it,
            ' bits 8 to 15 from Monday's first register would carry into register 17.
            u16_BitsCounter = 0
            For IX = 0 To 7
                ' The offset of 16 maps list item 16 to bit 0. For example, if only items 0, 1 and
                ' 17 are checked, register 16 becomes 0x0003 and register 17 becomes 0x0002.
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(IX + 16) Then
                    u16_BitsCounter = u16_BitsCounter Or BSET(IX)
                Else
                    u16_BitsCounter = u16_BitsCounter And BCLR(IX)
                End If
            Next
            CnfgExtrPrm.SRegParam(17) = u16_BitsCounter


            u16_BitsCounter = 0
            For IX = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(IX) Then
                    u16_BitsCounter = u16_BitsCounter Or BSET(IX)
                Else
                    u16_BitsCounter = u16_BitsCounter And BCLR(IX)
                End If
            Next
            CnfgExtrPrm.SRegParam(18) = u16_BitsCounter
            ' Same reset reason as for Monday: bits 8 to 15 from register 18 must not leak into
            ' register 19.
            u16_BitsCounter = 0
            For IX = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(IX + 16) Then
                    u16_BitsCounter = u16_BitsCounter Or BSET(IX)
                Else
                    u16_BitsCounter = u16_BitsCounter And BCLR(IX)
                End If
            Next
            CnfgExtrPrm.SRegParam(19) = u16_BitsCounter


            u16_BitsCounter = 0
            For IX = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(IX) Then
                    u16_BitsCounter = u16_BitsCounter Or BSET(IX)
                Else
                    u16_BitsCounter = u16_BitsCounter And BCLR(IX)
                End If
            Next
            CnfgExtrPrm.SRegParam(20) = u16_BitsCounter
            ' Reset so that register 21 holds only items 16 to 23 of the Wednesday list.
            u16_BitsCounter = 0
            For IX = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(IX + 16) Then
                    u16_BitsCounter = u16_BitsCounter Or BSET(IX)
                Else
                    u16_BitsCounter = u16_BitsCounter And BCLR(IX)
                End If
            Next
            CnfgExtrPrm.SRegParam(21) = u16_BitsCounter


            u16_BitsCounter = 0
            For IX = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(IX) Then
                    u16_BitsCounter = u16_BitsCounter Or BSET(IX)
                Else
                    u16_BitsCounter = u16_BitsCounter And BCLR(IX)
                End If
            Next
            CnfgExtrPrm.SRegParam(22) = u16_BitsCounter
            ' Reset so that register 23 holds only items 16 to 23 of the Thursday list.
            u16_BitsCounter = 0
            For IX = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(IX + 16) Then
                    u16_BitsCounter = u16_BitsCounter Or BSET(IX)
                Else
                    u16_BitsCounter = u16_BitsCounter And BCLR(IX)
                End If
            Next
            CnfgExtrPrm.SRegParam(23) = u16_BitsCounter


            u16_BitsCounter = 0
            For IX = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(IX) Then
                    u16_BitsCounter = u16_BitsCounter Or BSET(IX)
                Else
                    u16_BitsCounter = u16_BitsCounter And BCLR(IX)
                End If
            Next
            CnfgExtrPrm.SRegParam(24) = u16_BitsCounter
            ' Reset so that register 25 holds only items 16 to 23 of the Friday list.
            u16_BitsCounter = 0
            For IX = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(IX + 16) Then
                    u16_BitsCounter = u16_BitsCounter Or BSET(IX)
                Else
                    u16_BitsCounter = u16_BitsCounter And BCLR(IX)
                End If
            Next
            CnfgExtrPrm.SRegParam(25) = u16_BitsCounter


            u16_BitsCounter = 0
            For IX = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(IX) Then
                    u16_BitsCounter = u16_BitsCounter Or BSET(IX)
                Else
                    u16_BitsCounter = u16_BitsCounter And BCLR(IX)
                End If
            Next
            CnfgExtrPrm.SRegParam(26) = u16_BitsCounter
            ' Reset so that register 27 holds only items 16 to 23 of the Saturday list.
            u16_BitsCounter = 0
            For IX = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(IX + 16) Then
                    u16_BitsCounter = u16_BitsCounter Or BSET(IX)
                Else
                    u16_BitsCounter = u16_BitsCounter And BCLR(IX)
                End If
            Next
            CnfgExtrPrm.SRegParam(27) = u16_BitsCounter


            u16_BitsCounter = 0
            For IX = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(IX) Then
                    u16_BitsCounter = u16_BitsCounter Or BSET(IX)
                Else
                    u16_BitsCounter = u16_BitsCounter And BCLR(IX)
                End If
            Next
            CnfgExtrPrm.SRegParam(28) = u16_BitsCounter
            ' Reset so that register 29 holds only items 16 to 23 of the Sunday list.
            u16_BitsCounter = 0
            For IX = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(IX + 16) Then
                    u16_BitsCounter = u16_BitsCounter Or BSET(IX)
                Else
                    u16_BitsCounter = u16_BitsCounter And BCLR(IX)
                End If
            Next
            CnfgExtrPrm.SRegParam(29) = u16_BitsCounter

            ' Unlike words 0 to 3, word 4 starts from zero, so after this call every bit except
            ' the Modbus master bit is 0.
            u16_WrkVar = 0

            If ChckBx_Cnfg_MdbMstrAct.Checked Then
                ' The bit position comes from ModbusMasterActiveIx rather than a literal. Moving
                ' that index moves the flag within word 4.
                u16_WrkVar = u16_WrkVar Or BSET(ModbusMasterActiveIx)
            Else
                u16_WrkVar = u16_WrkVar And BCLR(ModbusMasterActiveIx)
            End If

            ' Word 4 is written last, so an exception anywhere earlier leaves it with its previous
            ' value.
            CnfgPrgPrm.BitParam(4) = u16_WrkVar

        Catch ex As Exception

        End Try

    End Sub

End Class
End Namespace
