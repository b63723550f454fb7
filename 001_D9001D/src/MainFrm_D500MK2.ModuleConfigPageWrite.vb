' SetPageModuleConfig copies the configuration held in CnfgPrgPrm and CnfgExtrPrm into the
' controls of the module configuration page, and it only reads those registers. Scalar registers
' go to numeric up-downs and combo boxes through SetNumUpDwnValue and SetCmbBxIndex, some after an
' offset or scaling step. Bit registers are read into bValue and unpacked one bit at a time with
' ChckBitOnValue into check boxes, radio buttons and two-item combo boxes. Seven exercise slots
' are unpacked from packed words, and the weekly schedule takes two registers per day.
Imports System.Math
Imports System.IO           ' Functions for Directory, FileInfo
Imports System.Text         ' Functions for String manipulations
Imports System.Threading
Imports D9001D.ApplicationSpace


Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Some values are transformed before display. The RTC coefficient is stored offset by 2048, so
    ''' 2048 shows as 0 and 2000 as -48. Frequency limit word 4 and the ignition time are divided by
    ''' 10, and word 5 by 2. CDec makes these decimal, so 505 shows as 50.5. The exercise enable
    ''' state must be loaded before ExrcsPageGrpBxEnable is called, and the label helpers run only
    ''' after the bit registers are read.
    ''' </summary>
    Private Sub SetPageModuleConfig()
        ' One Try covers the whole body. An exception at any step stops every assignment after it,
        ' so controls further down keep whatever they showed before.
        Try
            Dim i As Integer
            ' bValue holds whichever bit register is being unpacked and is reloaded before each
            ' group. Because the same register is read again later, each reload has to come before
            ' that register's bits are used.
            Dim bValue As UInt16
            ' Value is reused: first as the cap on the units combo index, then for the relay on
            ' and off times.
            Dim Value As UInt16
            ' lvalue is an Integer so the relay time multiplied by 5 can exceed 65535 before it is
            ' masked.
            Dim lvalue As Integer
#Region "SlaveRegisters    "

            ' Display Backlight
            SetNumUpDwnValue(NumUpDwn_Cnfg_LcdCntrst, CnfgPrgPrm.SRegParam(0))

            ' Info rotation timer
            SetNumUpDwnValue(NumUpDwn_Cnfg_ScrnScrlTmr, CnfgPrgPrm.SRegParam(1))

            ' Min per 100 pulses
            SetNumUpDwnValue(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses, CnfgPrgPrm.SRegParam(6))

            ' RTC_COEF
            SetNumUpDwnValue(NumUpDwn_Cnfg_RtcCoef, (CnfgPrgPrm.SRegParam(16) - 2048))

            ' Default display
            SetCmbBxIndex(CmbBx_Cnfg_GDefDsply, CnfgPrgPrm.SRegParam(3))

            ' Language
            SetCmbBxIndex(CmbBx_Cnfg_Lng, CnfgPrgPrm.SRegParam(2))

            ' Units functionality
            Value = 0
            ' The units combo index is capped at 5 when DeviceType is 1 or 2, and at 3 for any
            ' other device type.
            If (DeviceType = 1) Then
                Value = 5
            ElseIf (DeviceType = 2) Then
                Value = 5
            Else
                Value = 3
            End If

            ' Clamp step. With DeviceType 1 and a register value of 7, the combo gets index 5. A
            ' register value of 4 on another device type gives index 3.
            If CnfgPrgPrm.SRegParam(44) > Value Then
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, Value)
            Else
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, CnfgPrgPrm.SRegParam(44))
            End If

            ' FLSH_RLY_ON
            lvalue = CnfgPrgPrm.SRegParam(15) * 5
            ' The And 65535 mask keeps only the low 16 bits, so the conversion to UInt16 cannot
            ' overflow. A register value of 20 shows as 100, while 13108 multiplied by 5 gives
            ' 65540, which masks to 4.
            Value = CType((65535 And lvalue), UInt16)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOn, Value)

            ' FLSH_RLY_OFF
            lvalue = CnfgPrgPrm.SRegParam(43) * 5
            ' The off time uses register 43 with the same times-5 and mask steps as the on time.
            Value = CType((65535 And lvalue), UInt16)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOff, Value)

            ' ALRM_RLY
            SetNumUpDwnValue(NumUpDwn_Cnfg_AlrmRly, CnfgPrgPrm.SRegParam(5))

            ' FLT_HLD_OFF
            SetNumUpDwnValue(NumUpDwn_Cnfg_FltHldOf, CnfgPrgPrm.SRegParam(4))
#End Region

#Region "Bitregisters  "

            ' BitParam(1) holds the event and status flags. Its bits 3 and 4 also choose a radio
            ' button and a combo index.
            bValue = CnfgPrgPrm.BitParam(1)

            ' Status notifications
            ChckBx_Cnfg_StsPrmptEn.Checked = ChckBitOnValue(bValue, 14)

            ' Remote Controll mode
            ChckBx_Cnfg_RemConEn.Checked = ChckBitOnValue(bValue, 12)

            ' Engine Controll Only
            ChckBx_Cnfg_EngCntOnly.Checked = ChckBitOnValue(bValue, 13)

            ' Periodic events
            ChckBx_Cnfg_EvntPrdc.Checked = ChckBitOnValue(bValue, 5)

            ' Modes changes events
            ChckBx_Cnfg_EvntMdChng.Checked = ChckBitOnValue(bValue, 6)

            ' Main failure events
            ChckBx_Cnfg_EvntMnFail.Checked = ChckBitOnValue(bValue, 7)

            ' Main restored events
            ChckBx_Cnfg_EvntMnRstr.Checked = ChckBitOnValue(bValue, 8)

            ' Shutdown events
            ChckBx_Cnfg_EvntShtDwn.Checked = ChckBitOnValue(bValue, 9)

            ' Load Dump events
            ChckBx_Cnfg_EvntLdDmp.Checked = ChckBitOnValue(bValue, 10)

            ' Warning events
            ChckBx_Cnfg_EvntWrn.Checked = ChckBitOnValue(bValue, 11)

            '  Programing events
            ChckBx_Cnfg_EvntPgmEnt.Checked = ChckBitOnValue(bValue, 15)

            ' Modbus Actual Power 41023 register
            If ChckBitOnValue(bValue, 3) Then

                ' Bit 3 set checks the Load button, and bit 3 clear checks the Gens button. The
                ' other button is not assigned here.
                RdBtn_Cnfg_CTLctn_Load.Checked = True

            Else
                RdBtn_Cnfg_CTLctn_Gens.Checked = True

            End If

            ' Bit 4 maps straight onto combo index 1 (set) or 0 (clear).
            If ChckBitOnValue(bValue, 4) Then

                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1

            Else
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0

            End If

            '++++++++++++++++++++++++++++++++++++++++++++    Configuration         +++++++++++++++++++++++++++++++++++++++++++++++


            bValue = CnfgPrgPrm.BitParam(0)

            ' Internal alarm relay
            ChckBx_Cnfg_IntAlrmRly.Checked = ChckBitOnValue(bValue, 0)

            ' Warn before start
            ChckBx_Cnfg_WrnBfrStrt.Checked = ChckBitOnValue(bValue, 12)

            ' Latch all warnings
            ChckBx_Cnfg_LtchAllWrn.Checked = ChckBitOnValue(bValue, 13)

            ' Emergancy BackUp
            ChckBx_Cnfg_EmrBckUp.Checked = ChckBitOnValue(bValue, 2)

            ' Simulate mains failure
            ChckBx_Cnfg_DlydSimMain.Checked = ChckBitOnValue(bValue, 4)

            ' Oil pressure over Switch provide
            ChckBx_Cnfg_OilPrsSwPr.Checked = ChckBitOnValue(bValue, 9)

            '+++++++++++++++++++++++++++++++++++++++ CONFG PAGE 2 +++++++++++++++++++++++++++++++++++++++++++++++++++++++
            bValue = CnfgPrgPrm.BitParam(2)

            ' Check Unit Not Tested
            ChckBx_Cnfg_CheckUnitNotTested.Checked = ChckBitOnValue(bValue, 13)

            ' Disable Stop on Load Dump 
            ChckBx_Cnfg_DisStopLoadDump.Checked = ChckBitOnValue(bValue, 14)


            '+++++++++++++++++++++++++++++++++++++++++ CONFG PAGE 3 +++++++++++++++++++++++++++++++++++++++++++++++++++++++
            bValue = CnfgPrgPrm.BitParam(3)

            ' SMS Enable Module
            ChckBx_Cnfg_SmsCommandsEnb.Checked = ChckBitOnValue(bValue, 0)

            ' Open With Last Mode
            ChckBx_Cnfg_OpenWithLastMode.Checked = ChckBitOnValue(bValue, 1)

            'Check Auto Not Ready
            ChckBx_Cnfg_CheckAutoNotReady.Checked = ChckBitOnValue(bValue, 3)

            'Send EMail On Mains Change
            ChckBx_Cnfg_EMailOnMainsChange.Checked = ChckBitOnValue(bValue, 2)

            'Fuel Counter Pulses From MPU
            ChckBx_FuelCounterPulsesFromMPU.Checked = ChckBitOnValue(bValue, 4)

            ' Bit 5 of BitParam(3) picks combo index 1 when set and 0 when clear.
            If ChckBitOnValue(bValue, 5) Then
                CmbBx_FuelVolumeUnit.SelectedIndex = 1
            Else
                CmbBx_FuelVolumeUnit.SelectedIndex = 0
            End If

            'Send SMS On Engine Run/Stop
            ChckBx_Cnfg_SmsOnEngineRunStop.Checked = ChckBitOnValue(bValue, 6)

            'Send EMail On Engine Run/Stop
            ChckBx_Cnfg_EMailOnEngineRunStop.Checked = ChckBitOnValue(bValue, 7)

            'Counter
            If ChckBitOnValue(bValue, 8) Then
                ' Bit 8 of BitParam(3) selects the counter type combo index the same way.
                CmbBx_FuelCntType.SelectedIndex = 1
            Else
                CmbBx_FuelCntType.SelectedIndex = 0
            End If

            'Service time and calibration
            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = ChckBitOnValue(bValue, 9)

            'CT Sec
            ChckBx_Cnfg_CTSec.Checked = ChckBitOnValue(bValue, 10)

            'Stop Statuts Screen
            ChckBx_Cnfg_StpStsScr.Checked = ChckBitOnValue(bValue, 13)

            'GSM Location Active 
            ChckBx_Cnfg_GSMLocActive.Checked = ChckBitOnValue(bValue, 14)
            '++++++++++++++++++++++++++++++++++++++ CONFG PAGE 4 ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

            GensVoltLimLblSet(255) ' gens voltage limit labels set
            ' Each limit-label helper is called with the same argument, 255, after all the
            ' configuration bit registers have been read.
            GensFrqLimLblSet(255) ' gens frequancy limit labels set
            MainsVoltLimLblSet(255) ' MainsVolt
            MainsFrqLimLblSet(255)
            EngRpmLimLblSet(255)
            '++++++++++++++++++++++++++++++++++++++++++++    Exercise Bits         +++++++++++++++++++++++++++++++++++++++++++++++

            ' Exercize on load
            bValue = CnfgPrgPrm.BitParam(0)

            ' BitParam(0) is read again here because bValue was overwritten by BitParam(2) and
            ' BitParam(3) in between. Bit 3 and bit 15 are read here.
            ChckBx_Cnfg_MdExrOnLd.Checked = ChckBitOnValue(bValue, 3)

            ' 7 days of a week exrcise
            ChckBx_Cnfg_MdExrEnb.Checked = ChckBitOnValue(bValue, 15)

            ' This call must follow the line above so that the group enable state matches the
            ' enable bit just loaded.
            ExrcsPageGrpBxEnable(ChckBx_Cnfg_MdExrEnb.Checked)

            ' Each exercise slot n uses three CnfgExtrPrm registers starting at 30 + 3(n-1). The
            ' first register is packed: its low byte is the week combo index and its high byte is
            ' the day combo index. For example, 0x0302 gives week index 2 and day index 3.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk1, (CnfgExtrPrm.SRegParam(30) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay1, (CnfgExtrPrm.SRegParam(30) >> 8))

            ' The second and third registers of a slot are the start time and the duration, each
            ' converted by CnvrtDtTmIntToStr for its picker.
            DtTmPckr_ExrStrTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(31))
            DtTmPckr_ExrDrtTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(32))

            ' Slot 2 uses registers 33 to 35 with the same layout.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk2, (CnfgExtrPrm.SRegParam(33) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay2, (CnfgExtrPrm.SRegParam(33) >> 8))

            DtTmPckr_ExrStrTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(34))
            DtTmPckr_ExrDrtTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(35))

            ' Slot 3 uses registers 36 to 38.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk3, (CnfgExtrPrm.SRegParam(36) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay3, (CnfgExtrPrm.SRegParam(36) >> 8))

            DtTmPckr_ExrStrTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(37))
            DtTmPckr_ExrDrtTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(38))

            ' Slot 4 uses registers 39 to 41.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk4, (CnfgExtrPrm.SRegParam(39) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay4, (CnfgExtrPrm.SRegParam(39) >> 8))

            DtTmPckr_ExrStrTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(40))
            DtTmPckr_ExrDrtTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(41))

            ' Slot 5 uses registers 42 to 44.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk5, (CnfgExtrPrm.SRegParam(42) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay5, (CnfgExtrPrm.SRegParam(42) >> 8))

            DtTmPckr_ExrStrTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(43))
            DtTmPckr_ExrDrtTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(44))

            ' Slot 6 uses registers 45 to 47.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk6, (CnfgExtrPrm.SRegParam(45) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay6, (CnfgExtrPrm.SRegParam(45) >> 8))

            DtTmPckr_ExrStrTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(46))
            DtTmPckr_ExrDrtTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(47))

            ' Slot 7 uses registers 48 to 50, the last exercise registers read.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk7, (CnfgExtrPrm.SRegParam(48) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay7, (CnfgExtrPrm.SRegParam(48) >> 8))

            DtTmPckr_ExrStrTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(49))
            DtTmPckr_ExrDrtTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(50))

            '+++++++++++++++++++++++++++++++++++++++++++    W E E K L Y    S C H E D U L E          +++++++++++++++++++++++++++++++++++++++++++++++
            bValue = CnfgExtrPrm.SRegParam(16)
            ' Each day's checked list is filled from a register pair, Monday from 16 and 17
            ' through Sunday from 28 and 29. Bits 0 to 15 of the first register set items 0 to 15.
            ' Bits 0 to 7 of the second register set items 16 to 23, and its upper 8 bits are not
            ' read.
            i = 0

            ' Loop Until tests after the body runs, so i takes the values 0 to 15 and the body
            ' runs 16 times.
            Do

                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(i, ChckBitOnValue(bValue, i))

                i = i + 1

            Loop Until i > 15


            ' Second register of the Monday pair.
            bValue = CnfgExtrPrm.SRegParam(17)
            i = 0

            Do

                ' The item index is offset by 16. For example, bit 3 of register 17 sets item 19.
                ' The loop stops after i = 7, so items 16 to 23 are covered.
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked((i + 16), ChckBitOnValue(bValue, i))

                i = i + 1

            Loop Until i > 7
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++ TUESDAY ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            bValue = CnfgExtrPrm.SRegParam(18)
            ' Tuesday uses registers 18 and 19 in the same two-loop pattern.
            i = 0

            Do

                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(i, ChckBitOnValue(bValue, i))

                i = i + 1

            Loop Until i > 15


            bValue = CnfgExtrPrm.SRegParam(19)
            i = 0

            Do

                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked((i + 16), ChckBitOnValue(bValue, i))

                i = i + 1

            Loop Until i > 7

            ' ++++++++++++++++++++++++++++++++++++++++++++++++++++++  WEDNESDAY ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

            bValue = CnfgExtrPrm.SRegParam(20)
            ' Wednesday uses registers 20 and 21.
            i = 0

            Do

                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(i, ChckBitOnValue(bValue, i))

                i = i + 1

            Loop Until i > 15


            bValue = CnfgExtrPrm.SRegParam(21)
            i = 0

            Do

                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked((i + 16), ChckBitOnValue(bValue, i))

                i = i + 1

            Loop Until i > 7

            ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++THURSDAY +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            bValue = CnfgExtrPrm.SRegParam(22)
            ' Thursday uses registers 22 and 23.
            i = 0

            Do

                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(i, ChckBitOnValue(bValue, i))

                i = i + 1

            Loop Until i > 15


            bValue = CnfgExtrPrm.SRegParam(23)
            i = 0

            Do

                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked((i + 16), ChckBitOnValue(bValue, i))

                i = i + 1

            Loop Until i > 7

            ' +++++++++++++++++++++++++++++++++++++++++++++++  FRIDAY ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            bValue = CnfgExtrPrm.SRegParam(24)
            ' Friday uses registers 24 and 25.
            i = 0

            Do

                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(i, ChckBitOnValue(bValue, i))

                i = i + 1

            Loop Until i > 15

            bValue = CnfgExtrPrm.SRegParam(25)
            i = 0

            Do

                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked((i + 16), ChckBitOnValue(bValue, i))

                i = i + 1

            Loop Until i > 7


            ' +++++++++++++++++++++++++++++++++++++++++++++++++  SATURDAY +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            bValue = CnfgExtrPrm.SRegParam(26)
            ' Saturday uses registers 26 and 27.
            i = 0

            Do

                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i, ChckBitOnValue(bValue, i))

                i = i + 1

            Loop Until i > 15


            bValue = CnfgExtrPrm.SRegParam(27)
            i = 0

            Do

                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked((i + 16), ChckBitOnValue(bValue, i))

                i = i + 1

            Loop Until i > 7

            ' +++++++++++++++++++++++++++++++++++++++++++++++++++  SUNDAY +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

            bValue = CnfgExtrPrm.SRegParam(28)
            ' Sunday uses registers 28 and 29, the last pair.
            i = 0

            Do

                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i, ChckBitOnValue(bValue, i))

                i = i + 1

            Loop Until i > 15


            bValue = CnfgExtrPrm.SRegParam(29)
            i = 0

            Do

                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked((i + 16), ChckBitOnValue(bValue, i))

                i = i + 1

            Loop Until i > 7

            ' BitParam(2) is read again because bValue last held a schedule register. Bits 0 to 12
            ' are read here, and bits 13 and 14 were already shown earlier.
            bValue = CnfgPrgPrm.BitParam(2)
            ' Buzzer Enable
            ChckBx_Cnfg_BzrEnb.Checked = ChckBitOnValue(bValue, 0)

            ' Reverse CT Direction
            ChckBx_Cnfg_RvrsCTDir.Checked = ChckBitOnValue(bValue, 1)

            ' SMS On IP Address Change
            ChckBx_Cnfg_SmsOnIPChng.Checked = ChckBitOnValue(bValue, 2)

            ' EMail On IP Address Change 
            ChckBx_Cnfg_EMailOnIPChng.Checked = ChckBitOnValue(bValue, 3)


            ' Web Control Enable 
            ChckBx_Cnfg_WebCntrl.Checked = ChckBitOnValue(bValue, 4)

            ' Web Program Enable
            ChckBx_Cnfg_WebPrgrm.Checked = ChckBitOnValue(bValue, 5)

            ' Enable Ethernet Gateway 
            ChckBx_Cnfg_EthrntGtwyEnb.Checked = ChckBitOnValue(bValue, 6)

            ' Enable GPRS Gateway
            ChckBx_Cnfg_GprsGtWyEnb.Checked = ChckBitOnValue(bValue, 7)

            ' Send SMS on Engine Run event 
            ChckBx_Cnfg_EvntEngStr.Checked = ChckBitOnValue(bValue, 8)

            'Send SMS on Engine Stop event 
            ChckBx_Cnfg_EvntEngStp.Checked = ChckBitOnValue(bValue, 9)

            ' Send SMS on Generators ON LOAD 
            ChckBx_Cnfg_EvntGnsOnLd.Checked = ChckBitOnValue(bValue, 10)

            'Send EMail on Generators OFF LOAD 
            ChckBx_Cnfg_EvntGnsOffLd.Checked = ChckBitOnValue(bValue, 11)

            ' Enable Remote LOCK 
            ChckBx_Cnfg_RmtLckEn.Checked = ChckBitOnValue(bValue, 12)

            '*******************************Eth settings*****************************

            SetNumUpDwnValue(NumUpDwn_Cnfg_DtLogPeriod, CnfgPrgPrm.SRegParam(56))

            ' Scalar registers 56 to 59 go straight to their up-downs, except the time zone.
            SetNumUpDwnValue(NumUpDwn_Cnfg_BckLghOffTmr, CnfgPrgPrm.SRegParam(57))

            SetNumUpDwnValue(NumUpDwn_Cnfg_PriorToTransfer_Tmr, CnfgPrgPrm.SRegParam(58))
            ' The time zone is stored offset by 12. A stored 15 shows as +3, and a stored 0 shows
            ' as -12.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LclTmZn, CnfgPrgPrm.SRegParam(59) - 12)
            '*******************************END Eth settings*****************************'
            bValue = CnfgPrgPrm.BitParam(4)
            ' The bit position for Modbus master activity comes from ModbusMasterActiveIx rather
            ' than a literal.
            ChckBx_Cnfg_MdbMstrAct.Checked = ChckBitOnValue(bValue, ModbusMasterActiveIx)

            ' Word register 3 holds the refresh rate, and word registers 1 and 2 hold the two port
            ' numbers.
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTP_RfrshRt, CnfgPrgPrm.WRegParam(3))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort1, CnfgPrgPrm.WRegParam(1))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort2, CnfgPrgPrm.WRegParam(2))

            ' ChrToStr turns the stored address characters into text for the masked boxes.
            MskdTxtBx_Cnfg_SNTPAdr1.Text = ChrToStr(CnfgPrgPrm.SNTPAddr1)
            MskdTxtBx_Cnfg_SNTPAdr2.Text = ChrToStr(CnfgPrgPrm.SNTPAddr2)

            ' Tilt angle error
            SetNumUpDwnValue(NumUpDwn_Cnfg_TiltAngErr, CnfgPrgPrm.WRegParam(7))

            ' The analog output controls are filled only when PrmTypInfo(0) equals one of these
            ' two type codes. For any other code they keep their previous values. Word registers 8
            ' and 9 supply the source indexes.
            If MBVariable.PrmTypInfo(0) = &HD502 Or MBVariable.PrmTypInfo(0) = &HD512 Then
                ' AnOutput1Source
                SetCmbBxIndex(CmbBx_AnOutput1Source, CnfgPrgPrm.WRegParam(8))

                ' Output 1 limits come from SRegParam 47 (minimum) and 48 (maximum).
                SetNumUpDwnValue(NumUpDwn_AnOutput1_min, CnfgPrgPrm.SRegParam(47))
                SetNumUpDwnValue(NumUpDwn_AnOutput1_max, CnfgPrgPrm.SRegParam(48))

                ' AnOutput2Source
                SetCmbBxIndex(CmbBx_AnOutput2Source, CnfgPrgPrm.WRegParam(9))

                ' Output 2 limits come from SRegParam 49 (minimum) and 50 (maximum).
                SetNumUpDwnValue(NumUpDwn_AnOutput2_min, CnfgPrgPrm.SRegParam(49))
                SetNumUpDwnValue(NumUpDwn_AnOutput2_max, CnfgPrgPrm.SRegParam(50))

            End If

            ' 3% Frequancy lower limit
            SetNumUpDwnValue(NumericUpDown4, CDec(CnfgPrgPrm.WRegParam(4)) / 10)

            ' 3% Frequancy higher limit
            SetNumUpDwnValue(NumericUpDown5, CDec(CnfgPrgPrm.WRegParam(5)) / 2)

            ' Igniton On Off Time
            SetNumUpDwnValue(NumericUpDown2, CDec(CnfgPrgPrm.WRegParam(6)) / 10)
#End Region
  

        Catch ex As Exception

            ' Outside debug mode the exception is swallowed without any message, and the page
            ' stays partly filled.
            If IsInDebugMode Then
                ' Chr(13) and ChrW(10) form a CR LF that separates the method name from the
                ' exception text.
                MessageBox.Show("SetPageModuleConfig() ---> : " & Chr(13) & ChrW(10) & ex.ToString, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try
    End Sub

End Class
End Namespace
