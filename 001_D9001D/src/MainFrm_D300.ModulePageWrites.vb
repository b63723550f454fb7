Option Strict Off
Option Explicit On
Imports System.IO.Ports
Imports System.Threading
Imports Modbus
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Management
Imports System.Text.RegularExpressions

Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits Form

    '******************************************************************************
    '******************************************************************************
    Private Sub SetPageModuleConfig()
        ' Aux is reused for one register word after another. Each block of bit checks must come
        ' after its own assignment, or it reads the previous group's bits.
        Dim Aux As UInt16
        ' Integer holds the times-5 product without overflow. A 16-bit register value of at most
        ' 65535 gives at most 327675.
        Dim IntW1 As Integer
        ' IntW2 holds the low 16 bits of IntW1 for the up-down control.
        Dim IntW2 As UInt16

        ' Any exception ends the fill at that point. Controls set before it show the new values,
        ' and the rest keep what they showed before, with no message.
        Try
            '*** General Page ***
            '*** LCD Contrast ***
            SetNumUpDwnValue(NumUpDwn_Cnfg_LcdCntrst, CnfgPrgPrm.SRegParam(0))

            '*** Screen Scroll Timer ***
            SetNumUpDwnValue(NumUpDwn_Cnfg_ScrnScrlTmr, CnfgPrgPrm.SRegParam(1))

            '*** Calibration (Fuel Volume per Input Pulses) ***
            SetNumUpDwnValue(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses, CnfgPrgPrm.SRegParam(6))

            '*** RTC Adjust ***
            SetNumUpDwnValue(NumUpDwn_Cnfg_RtcCoef, CnfgPrgPrm.SRegParam(16))

            '*** Default Display ***
            SetCmbBxIndex(CmbBx_Cnfg_GDefDsply, CnfgPrgPrm.SRegParam(3))

            '*** Language ***
            SetCmbBxIndex(CmbBx_Cnfg_Lng, CnfgPrgPrm.SRegParam(2))

            '*** Engine Units ***
            Aux = 0
            ' Aux first holds the highest unit index allowed for the device. It is 5 for type 1
            ' and 3 for every other type.
            If DeviceType = 1 Then
                Aux = 5
            ElseIf DeviceType = 2 Then
                Aux = 3
            Else
                Aux = 3
            End If
            ' Register values above the device limit are clamped to the limit, and values at or
            ' below it are used as they are. For example, DeviceType 2 with a register value of 7
            ' selects index 3.
            If CnfgPrgPrm.SRegParam(44) > Aux Then
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, Aux)
            Else
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, CnfgPrgPrm.SRegParam(44))
            End If

            '*** Flash Relay On ***
            IntW1 = CnfgPrgPrm.SRegParam(15) * 5
            ' The register counts in steps of 5 of the displayed value, and only the low 16 bits
            ' are kept. For example, 20 shows 100, while 13200 gives 66000, which wraps to 464.
            IntW2 = &HFFFF And IntW1
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOn, IntW2)

            '*** Flash Relay Off ***
            IntW1 = CnfgPrgPrm.SRegParam(43) * 5
            ' Same scaling and 16-bit masking as Flash Relay On: the register value times 5,
            ' keeping the low 16 bits.
            IntW2 = &HFFFF And IntW1
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOff, IntW2)

            '*** Alarm Relay ***
            SetNumUpDwnValue(NumUpDwn_Cnfg_AlrmRly, CnfgPrgPrm.SRegParam(5))

            '*** Failed to Stop Timer ***
            SetNumUpDwnValue(NumUpDwn_Cnfg_FltHldOf, CnfgPrgPrm.SRegParam(4))

            '
            'Read second group of bit parameters 
            Aux = CnfgPrgPrm.BitParam(1)
            'Bit 14; STATUS PROMPT ENABLED
            ChckBx_Cnfg_StsPrmptEn.Checked = ChckBitOnValue(Aux, 14)
            ' Bit 12; REMOTE CONTROL ENABLED
            ChckBx_Cnfg_RemConEn.Checked = ChckBitOnValue(Aux, 12)
            ' Bit 13; ENGINE RUNNING INPUT
            ChckBx_Cnfg_EngCntOnly.Checked = ChckBitOnValue(Aux, 13)
            ' Bit 5; PERIODIC(12h) EVENTS   
            ChckBx_Cnfg_EvntPrdc.Checked = ChckBitOnValue(Aux, 5)
            ' Bit 6; EVENT ON MODE CHANGE   
            ChckBx_Cnfg_EvntMdChng.Checked = ChckBitOnValue(Aux, 6)
            ' Bit 7; MAINS FAIL
            ChckBx_Cnfg_EvntMnFail.Checked = ChckBitOnValue(Aux, 7)
            'Bit 8; MODULE RESTARTED
            ChckBx_Cnfg_EvntMnRstr.Checked = ChckBitOnValue(Aux, 8)
            'Bit 9; SHUTDOWN (electric problems)
            ChckBx_Cnfg_EvntShtDwn.Checked = ChckBitOnValue(Aux, 9)
            'Bit 10; LOAD DUMP
            ChckBx_Cnfg_EvntLdDmp.Checked = ChckBitOnValue(Aux, 10)
            ' Bit 11; WARNING WHEN AUTO                
            ChckBx_Cnfg_EvntWrn.Checked = ChckBitOnValue(Aux, 11)
            ' Bit 15; WRITE LOG Events in Programmer mode     
            ChckBx_Cnfg_EvntPgmEnt.Checked = ChckBitOnValue(Aux, 15)

            'Bit 3; Load Control Location
            If ChckBitOnValue(Aux, 3) Then
                ' Bit 3 set selects Load and clear selects Gens. Only one button is set here, so
                ' the other is cleared only if both share a container.
                RdBtn_Cnfg_CTLctn_Load.Checked = True
            Else
                RdBtn_Cnfg_CTLctn_Gens.Checked = True
            End If

            ' Bit 4; Mode Exercise PERIOD (Hourly, daily) 
            If ChckBitOnValue(Aux, 4) Then
                ' Bit 4 set selects index 1, and clear selects index 0. The combo must already
                ' hold at least two items, or the assignment throws and ends the fill.
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1
            Else
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            End If

            'Read first group of bit parameters 
            Aux = CnfgPrgPrm.BitParam(0)
            ' Bit 0;
            ChckBx_Cnfg_IntAlrmRly.Checked = ChckBitOnValue(Aux, 0)
            ' Bit 12;
            ChckBx_Cnfg_WrnBfrStrt.Checked = ChckBitOnValue(Aux, 12)
            ' Bit 13;
            ChckBx_Cnfg_LtchAllWrn.Checked = ChckBitOnValue(Aux, 13)
            ' Bit 2;
            ChckBx_Cnfg_EmrBckUp.Checked = ChckBitOnValue(Aux, 2)
            ' Bit 4;
            ChckBx_Cnfg_DlydSimMain.Checked = ChckBitOnValue(Aux, 4)
            ' Bit 9;
            ChckBx_Cnfg_OilPrsSwPr.Checked = ChckBitOnValue(Aux, 9)

            'Read third group of bit parameters 
            Aux = CnfgPrgPrm.BitParam(2)
            'Bit 13; Check Not Tested Unit        
            ChckBx_Cnfg_CheckUnitNotTested.Checked = ChckBitOnValue(Aux, 13)
            'Bit 14; Disable Stop when loading Dump        
            ChckBx_Cnfg_DisStopLoadDump.Checked = ChckBitOnValue(Aux, 14)

            'Read 4-th group of bit parameters 
            Aux = CnfgPrgPrm.BitParam(3)
            'Bit 0; Enable SMS Commands           
            ChckBx_Cnfg_SmsCommandsEnb.Checked = ChckBitOnValue(Aux, 0)
            'Bit 1; Open Submenu with Last Setting
            ChckBx_Cnfg_OpenWithLastMode.Checked = ChckBitOnValue(Aux, 1)
            'Bit 3; Prevent Auto Not Ready
            ChckBx_Cnfg_CheckAutoNotReady.Checked = ChckBitOnValue(Aux, 3)
            'Bit 2; Send eMail On Mains Change           
            ChckBx_Cnfg_EMailOnMainsChange.Checked = ChckBitOnValue(Aux, 2)

            'Bit 4; Fuel Counter Pulses From MPU
            ChckBx_FuelCounterPulsesFromMPU.Checked = ChckBitOnValue(Aux, 4)

            'Bit 5; Fuel Volume Units
            If ChckBitOnValue(Aux, 5) Then
                ' Bit 5 picks the volume unit: set selects index 1, clear selects index 0.
                CmbBx_FuelVolumeUnit.SelectedIndex = 1
            Else
                CmbBx_FuelVolumeUnit.SelectedIndex = 0
            End If

            'Bit 6; SMS on Engine Run/Stop Event
            ChckBx_Cnfg_SmsOnEngineRunStop.Checked = ChckBitOnValue(Aux, 6)
            'Bit 7; eMail on Engine Run/Stop Event
            ChckBx_Cnfg_EMailOnEngineRunStop.Checked = ChckBitOnValue(Aux, 7)

            'Bit 8; Fuel Counter Type (fixed/cumulative)
            If ChckBitOnValue(Aux, 8) Then
                ' Bit 8 picks the counter type: set selects index 1, clear selects index 0.
                CmbBx_FuelCntType.SelectedIndex = 1
            Else
                CmbBx_FuelCntType.SelectedIndex = 0
            End If

            'Bit 9; Enable Dual Tiemrs and Activate Harmonics Aging
            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = ChckBitOnValue(Aux, 9)
            'Bit 10; Enable CT Secondary Current 1A or 5A
            ChckBx_Cnfg_CTSec.Checked = ChckBitOnValue(Aux, 10)
            'Bit 13; Stop Start Scheme
            ChckBx_Cnfg_StpStsScr.Checked = ChckBitOnValue(Aux, 13)
            'Bit 14; Enable GSM Location
            ChckBx_Cnfg_GSMLocActive.Checked = ChckBitOnValue(Aux, 14)


            '*** General Page : Limits ***
            GensVoltLimLblSet(&HFF)
            ' All five limit labels are refreshed after the unit and bit settings above have been
            ' applied.
            GensFrqLimLblSet(&HFF)
            MainsVoltLimLblSet(&HFF)
            MainsFrqLimLblSet(&HFF)
            EngRpmLimLblSet(&HFF)


            '******************************************************************************************************************************
            '*** Settings Page : Genset Settings : Exercise Mode Group Box ***
            '******************************************************************************************************************************

            'Read 1-th group of bit parameters 
            Aux = CnfgPrgPrm.BitParam(0)

            'Bit 3; Change to Cooldown On Load
            ChckBx_Cnfg_MdExrOnLd.Checked = ChckBitOnValue(Aux, 3)
            'Bit 15; Exercise Mode Enb 
            ChckBx_Cnfg_MdExrEnb.Checked = ChckBitOnValue(Aux, 15)
            ' This runs after the checkbox has been set, so the group boxes follow the value just
            ' read. The period fields below are filled whether the boxes are enabled or not.
            ExrcsPageGrpBxEnable(ChckBx_Cnfg_MdExrEnb.Checked)


            '*** Settings Page : Mode Exercise Condigurations : Period 1 ***

            'Week No. 1
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk1, CnfgExtrPrm.SRegParam(30) And &HFF)
            'Day No. 1
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay1, CnfgExtrPrm.SRegParam(30) >> 8)
            'Start Time
            DtTmPckr_ExrStrTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(31))
            'Duration
            DtTmPckr_ExrDrtTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(32))


            '*** Settings Page : Mode Exercise Condigurations : Period 2 ***

            'Week No. 2
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk2, CnfgExtrPrm.SRegParam(33) And &HFF)
            'Day No. 2
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay2, CnfgExtrPrm.SRegParam(33) >> 8)
            'Start Time
            DtTmPckr_ExrStrTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(34))
            'Duration
            DtTmPckr_ExrDrtTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(35))


            '*** Settings Page : Mode Exercise Condigurations : Period 3 ***

            'Week No. 3
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk3, CnfgExtrPrm.SRegParam(36) And &HFF)
            'Day No. 3
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay3, CnfgExtrPrm.SRegParam(36) >> 8)
            'Start Time
            DtTmPckr_ExrStrTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(37))
            'Duration
            DtTmPckr_ExrDrtTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(38))


            '*** Settings Page : Mode Exercise Condigurations : Period 4 ***

            'Week No. 4
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk4, CnfgExtrPrm.SRegParam(39) And &HFF)
            'Day No. 4
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay4, CnfgExtrPrm.SRegParam(39) >> 8)
            'Start Time
            DtTmPckr_ExrStrTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(40))
            'Duration
            DtTmPckr_ExrDrtTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(41))


            '*** Settings Page : Mode Exercise Condigurations : Period 5 ***

            'Week No. 5
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk5, CnfgExtrPrm.SRegParam(42) And &HFF)
            'Day No. 5
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay5, CnfgExtrPrm.SRegParam(42) >> 8)
            'Start Time
            DtTmPckr_ExrStrTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(43))
            'Duration
            DtTmPckr_ExrDrtTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(44))


            '*** Settings Page : Mode Exercise Condigurations : Period 6 ***

            'Week No. 6
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk6, CnfgExtrPrm.SRegParam(45) And &HFF)
            'Day No. 6
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay6, CnfgExtrPrm.SRegParam(45) >> 8)
            'Start Time
            DtTmPckr_ExrStrTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(46))
            'Duration
            DtTmPckr_ExrDrtTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(47))


            '*** Settings Page : Mode Exercise Condigurations : Period 7 ***

            'Week No. 7
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk7, CnfgExtrPrm.SRegParam(48) And &HFF)
            'Day No. 7
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay7, CnfgExtrPrm.SRegParam(48) >> 8)
            'Start Time
            DtTmPckr_ExrStrTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(49))
            'Duration
            DtTmPckr_ExrDrtTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(50))


            '******************************************************************************************************************************
            'Setting Weekly Schedule : Monday 
            Aux = CnfgExtrPrm.SRegParam(16)
            ' Each weekday uses two registers. Bits 0-15 of the first register map to list items
            ' 0-15, and bits 0-7 of the second map to items 16-23. For example, bit 2 of register
            ' 17 checks Monday item 18. The list must hold 24 items, and the top 8 bits of the
            ' second register are never read.
            For index As Integer = 0 To 15
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(index, ChckBitOnValue(Aux, index))
            Next

            Aux = CnfgExtrPrm.SRegParam(17)
            ' Only the low byte of the second register is used, and items are offset by 16.
            For index As Integer = 0 To 7
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(index + 16, ChckBitOnValue(Aux, index))
            Next

            'Setting Weekly Schedule : Tuesday 
            Aux = CnfgExtrPrm.SRegParam(18)
            For index As Integer = 0 To 15
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(index, ChckBitOnValue(Aux, index))
            Next

            Aux = CnfgExtrPrm.SRegParam(19)
            For index As Integer = 0 To 7
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(index + 16, ChckBitOnValue(Aux, index))
            Next

            'Setting Weekly Schedule : Wednesday 
            Aux = CnfgExtrPrm.SRegParam(20)
            For index As Integer = 0 To 15
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(index, ChckBitOnValue(Aux, index))
            Next

            Aux = CnfgExtrPrm.SRegParam(21)
            For index As Integer = 0 To 7
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(index + 16, ChckBitOnValue(Aux, index))
            Next

            'Setting Weekly Schedule : Thursday 
            Aux = CnfgExtrPrm.SRegParam(22)
            For index As Integer = 0 To 15
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(index, ChckBitOnValue(Aux, index))
            Next

            Aux = CnfgExtrPrm.SRegParam(23)
            For index As Integer = 0 To 7
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(index + 16, ChckBitOnValue(Aux, index))
            Next

            'Setting Weekly Schedule : Friday 
            Aux = CnfgExtrPrm.SRegParam(24)
            For index As Integer = 0 To 15
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(index, ChckBitOnValue(Aux, index))
            Next

            Aux = CnfgExtrPrm.SRegParam(25)
            For index As Integer = 0 To 7
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(index + 16, ChckBitOnValue(Aux, index))
            Next

            'Setting Weekly Schedule : Saturday 
            Aux = CnfgExtrPrm.SRegParam(26)
            For index As Integer = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(index, ChckBitOnValue(Aux, index))
            Next

            Aux = CnfgExtrPrm.SRegParam(27)
            For index As Integer = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(index + 16, ChckBitOnValue(Aux, index))
            Next

            'Setting Weekly Schedule : Sunday 
            Aux = CnfgExtrPrm.SRegParam(28)
            For index As Integer = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(index, ChckBitOnValue(Aux, index))
            Next

            Aux = CnfgExtrPrm.SRegParam(29)
            For index As Integer = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(index + 16, ChckBitOnValue(Aux, index))
            Next


            '******************************************************************************************************************************

            'Read third group of bit parameters 
            Aux = CnfgPrgPrm.BitParam(2)

            'Bit 1; Reverse Current Transformer Direction
            ChckBx_Cnfg_RvrsCTDir.Checked = ChckBitOnValue(Aux, 1)
            'Bit 2; Send SMSs On IP Change, 0 Disable
            ChckBx_Cnfg_SmsOnIPChng.Checked = ChckBitOnValue(Aux, 2)
            'Bit 3; Send eMail On IP Change, 0 Disable
            ChckBx_Cnfg_EMailOnIPChng.Checked = ChckBitOnValue(Aux, 3)
            'Bit 7; Enable GPRS Gateway
            ChckBx_Cnfg_GprsGtWyEnb.Checked = ChckBitOnValue(Aux, 7)
            'Bit 8; Enable Engine Start Event
            ChckBx_Cnfg_EvntEngStr.Checked = ChckBitOnValue(Aux, 8)
            'Bit 9; Enable Engine Stop Event
            ChckBx_Cnfg_EvntEngStp.Checked = ChckBitOnValue(Aux, 9)
            'Bit 10; Enable Genset On Load Event
            ChckBx_Cnfg_EvntGnsOnLd.Checked = ChckBitOnValue(Aux, 10)
            'Bit 11; Enable Genset Off Load Event
            ChckBx_Cnfg_EvntGnsOffLd.Checked = ChckBitOnValue(Aux, 11)
            'Bit 12; Remote Lock Enable
            ChckBx_Cnfg_RmtLckEn.Checked = ChckBitOnValue(Aux, 12)

            'USB Memory Settings
            SetNumUpDwnValue(NumUpDwn_Cnfg_DtLogPeriod, CnfgPrgPrm.SRegParam(56))
            SetNumUpDwnValue(NumUpDwn_Cnfg_BckLghOffTmr, CnfgPrgPrm.SRegParam(57))

            'Shedule before Transfer
            SetNumUpDwnValue(NumUpDwn_Cnfg_PriorToTransfer_Tmr, CnfgPrgPrm.SRegParam(58))

            'Local TimeZone
            SetNumUpDwnValue(NumUpDwn_Cnfg_LclTmZn, CnfgPrgPrm.SRegParam(59) - 12)

            'VOLT L1 
            SetNumUpDwnValue(NumericUpDown4, CnfgPrgPrm.WRegParam(4) / 10D)

            'VOLT L2 
            SetNumUpDwnValue(NumericUpDown5, CnfgPrgPrm.WRegParam(5) / 2D)

            'VOLT L3 
            SetNumUpDwnValue(NumericUpDown2, CnfgPrgPrm.WRegParam(6) / 10D)

        Catch ex As Exception
        End Try
    End Sub


End Class
End Namespace
