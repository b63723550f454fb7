' Copies the settings on the module configuration page, including the exercise and weekly schedule
' controls, into the register arrays of the two parameter structures CnfgPrgPrm and CnfgExtrPrm.
' Numeric boxes are converted to 16-bit values and combo boxes contribute their selected index.
' Check boxes and radio buttons are folded into the words of BitParam, and most of those words are
' read first so that bits with no control keep their earlier state. The seven exercise slots are
' packed two bytes per register, and each day's schedule list is spread over two bit registers.
' All steps run in order inside one Try block, so a failing conversion stops the copy partway and
' the exception is passed up to the caller.
Imports System.IO.Ports
Imports DKMulticontrols
Imports DKMulticontrols.TypeDeclaration
Imports DKMulticontrols.DK_GlobalFunctions
Imports System.DateTime
Imports System.Math
Imports MBVariable = D9001D.Codes_D200MK2.ModbusVariables
Imports SecEvnt1Params = D9001D.Codes_D200MK2.SecondaryEventsOne_Enum
Imports SecEvnt2Params = D9001D.Codes_D200MK2.SecondaryEventsTwo_Enum
Imports PrgrmrParams = D9001D.Codes_D200MK2.ProgrammerParameters
Imports ExtrModeParams = D9001D.Codes_D200MK2.ExtraModeParameters
Imports ConfigParams = D9001D.Codes_D200MK2.ConfigParameters
Imports D9001D.Codes_D200MK2.CommCyclePrepareStatus
Imports D9001D.Codes_D200MK2.CodeStructures
Imports D9001D.UserPermissionsDefine

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form


#Region " Class Procedures "


    ''' <summary>
    ''' GetPageModuleConfig
    ''' </summary>
    ''' <remarks>
    ''' To get the values from the screen : ModuleConfig
    ''' </remarks>
    Private Sub GetPageModuleConfig()

        '</getSCRVAL------------------------------------------------------------------------------------------------>

        Try

            '-----------------------------------------------------------------------------------------

            '--------------------------------Screen : Config ---------------------------

            '-----------------------------------------------------------------------------------------

            '---------CnfgPrgPrm.SRegParam---------'

            CnfgPrgPrm.SRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_LcdCntrst.Value)

            ' Convert.ToUInt16 on the Decimal value of a NumericUpDown rounds to the nearest whole
            ' number, with ties going to the even one, and throws OverflowException below 0 or
            ' above 65535; that jumps to the Catch and leaves every later register with its old
            ' value.
            CnfgPrgPrm.SRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_ScrnScrlTmr.Value)

            ' The zero-based SelectedIndex is stored as is with no conversion; it is -1 when the
            ' combo box has no selection.
            CnfgPrgPrm.SRegParam(2) = CmbBx_Cnfg_Lng.SelectedIndex

            CnfgPrgPrm.SRegParam(3) = CmbBx_Cnfg_GDefDsply.SelectedIndex
            '------------------------- Flt Hld TRP Tmr (sec)
            CnfgPrgPrm.SRegParam(4) = Convert.ToUInt16(NumUpDwn_Cnfg_FltHldOf.Value)
            CnfgPrgPrm.SRegParam(5) = Convert.ToUInt16(NumUpDwn_Cnfg_AlrmRly.Value)

            ' Fuel volume per input pulse goes to register 6; registers 7 to 10 and 12 to 14 are
            ' not written anywhere in this method and keep whatever they held.
            CnfgPrgPrm.SRegParam(6) = Convert.ToUInt16(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)

            ' An empty field is stored as 0. Text that is not a number, or a value above 65535, is
            ' reported, the register keeps its earlier value, and the settings that follow are still read.
            If (MskdTxtBx_Cnfg_SimCPin.Text = "") Then
                CnfgPrgPrm.SRegParam(11) = 0
            Else
                Dim SimPin As UShort
                If UShort.TryParse(MskdTxtBx_Cnfg_SimCPin.Text, SimPin) Then
                    CnfgPrgPrm.SRegParam(11) = SimPin
                Else
                    MsgBox(languageDict("GSMSimCardPinNo") & " : " & languageDict("CntrsSetClearMsg3"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If
            End If

            ' The flash relay on and off times are divided by 5 before conversion, so the register
            ' counts steps of 5 of the on-screen unit: 250 on screen is stored as 50, and 12 gives
            ' 2.4, which rounds down to 2.
            CnfgPrgPrm.SRegParam(15) = Convert.ToUInt16((NumUpDwn_Cnfg_FlshRlyOn.Value / 5))
            ' The off time uses the same scaling but lands in register 43, apart from the on time
            ' in register 15.
            CnfgPrgPrm.SRegParam(43) = Convert.ToUInt16((NumUpDwn_Cnfg_FlshRlyOff.Value / 5))
            '------------------------- Units functionality
            CnfgPrgPrm.SRegParam(44) = CmbBx_Cnfg_UntFnctntly.SelectedIndex
            '------------------------- RTC coefficient
            CnfgPrgPrm.SRegParam(16) = Convert.ToUInt16(NumUpDwn_Cnfg_RtcCoef.Value)
            ' The data log period, backlight off timer and timer before transfer go to registers
            ' 56 to 58 unscaled, each through the same rounding and 0 to 65535 range check as
            ' above.
            CnfgPrgPrm.SRegParam(56) = Convert.ToUInt16(NumUpDwn_Cnfg_DtLogPeriod.Value)
            CnfgPrgPrm.SRegParam(57) = Convert.ToUInt16(NumUpDwn_Cnfg_BckLghOffTmr.Value)
            CnfgPrgPrm.SRegParam(58) = Convert.ToUInt16(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)

            ' The local time zone track bar value is stored directly, with no rounding or range
            ' check in this method.
            CnfgPrgPrm.SRegParam(59) = TrckBr_Cnfg_LclTmZn.Value
            '---------CnfgPrgPrm.WRegParam--------'
            '------------------------- SNTP
            CnfgPrgPrm.WRegParam(3) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTP_RfrshRt.Value)
            ' The two SNTP ports fill word registers 1 and 2, while the refresh rate above took
            ' register 3; WRegParam(0) is not written here.
            CnfgPrgPrm.WRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTPPort1.Value)
            CnfgPrgPrm.WRegParam(2) = Convert.ToUInt16(NumUpDwn_Cnfg_SNTPPort2.Value)

            '---------CnfgPrgPrm.BitParam---------'

            '--------------'
            '--- _Bit1  ---'
            '--------------'

            Dim Var_Bit1 As UShort

            ' Starting from the current word instead of zero keeps every bit of BitParam(1) that
            ' has no control below (bits 0, 1 and 2) exactly as it was.
            Var_Bit1 = CnfgPrgPrm.BitParam(1)

            '----------------------------------------------- StsPrmptEn
            If (ChckBx_Cnfg_StsPrmptEn.Checked = True) Then
                ' Each control ORs in the BSET mask when checked and ANDs with the BCLR mask when
                ' not, so the bit follows the control whatever its prior state.
                Var_Bit1 = (Var_Bit1 Or BSET(14))
            Else
                Var_Bit1 = (Var_Bit1 And BCLR(14))
            End If
            '----------------------------------------------- Remote enable
            If (ChckBx_Cnfg_RemConEn.Checked = True) Then
                Var_Bit1 = (Var_Bit1 Or BSET(12)) 'RmtEnable
            Else
                Var_Bit1 = (Var_Bit1 And BCLR(12))
            End If
            '----------------------------------------------- EngCntOnly
            If (ChckBx_Cnfg_EngCntOnly.Checked = True) Then
                Var_Bit1 = (Var_Bit1 Or BSET(13)) 'EngCntOnly
            Else
                Var_Bit1 = (Var_Bit1 And BCLR(13))
            End If
            '----------------------------------------------- EventPrdc
            If (ChckBx_Cnfg_EvntPrdc.Checked = True) Then
                Var_Bit1 = (Var_Bit1 Or BSET(5))
            Else
                Var_Bit1 = (Var_Bit1 And BCLR(5))
            End If
            '----------------------------------------------- EventMdCh
            If (ChckBx_Cnfg_EvntMdChng.Checked = True) Then
                Var_Bit1 = (Var_Bit1 Or BSET(6))
            Else
                Var_Bit1 = (Var_Bit1 And BCLR(6))
            End If
            '----------------------------------------------- EventMnFai
            If (ChckBx_Cnfg_EvntMnFail.Checked = True) Then
                Var_Bit1 = (Var_Bit1 Or BSET(7))
            Else
                Var_Bit1 = (Var_Bit1 And BCLR(7))
            End If
            '----------------------------------------------- EventMnRstr
            If (ChckBx_Cnfg_EvntMnRstr.Checked = True) Then
                Var_Bit1 = (Var_Bit1 Or BSET(8))
            Else
                Var_Bit1 = (Var_Bit1 And BCLR(8))
            End If
            '----------------------------------------------- EventShtDwn
            If (ChckBx_Cnfg_EvntShtDwn.Checked = True) Then
                Var_Bit1 = (Var_Bit1 Or BSET(9))
            Else
                Var_Bit1 = (Var_Bit1 And BCLR(9))
            End If
            '----------------------------------------------- EventLoadDump
            If (ChckBx_Cnfg_EvntLdDmp.Checked = True) Then
                Var_Bit1 = (Var_Bit1 Or BSET(10))
            Else
                Var_Bit1 = (Var_Bit1 And BCLR(10))
            End If
            '----------------------------------------------- EventWrn
            If (ChckBx_Cnfg_EvntWrn.Checked = True) Then
                Var_Bit1 = (Var_Bit1 Or BSET(11))
            Else
                Var_Bit1 = (Var_Bit1 And BCLR(11))
            End If
            '----------------------------------------------- EventPgmEnter
            If (ChckBx_Cnfg_EvntPgmEnt.Checked = True) Then
                Var_Bit1 = (Var_Bit1 Or BSET(15))
            Else
                Var_Bit1 = (Var_Bit1 And BCLR(15))
            End If

            '----------------------------------------------- MExrPrd
            If (CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1) Then
                ' Only index 1 selects bit 4; index 0, any index above 1, or no selection (-1)
                ' takes the BCLR branch.
                Var_Bit1 = Var_Bit1 Or BSET(4)
            Else
                Var_Bit1 = Var_Bit1 And BCLR(4)
            End If
            '----------------------------------------------- CTLctn
            If (RdBtn_Cnfg_CTLctn_Load.Checked = True) Then
                ' If neither radio button is checked, neither branch runs and bit 3 keeps the
                ' value read from BitParam(1).
                Var_Bit1 = Var_Bit1 Or BSET(3)
            ElseIf (RdBtn_Cnfg_CTLctn_Gens.Checked = True) Then
                Var_Bit1 = Var_Bit1 And BCLR(3)
            End If
            ' The word is written back only once, after all thirteen controlled bits (3 to 15) are
            ' decided.
            CnfgPrgPrm.BitParam(1) = Var_Bit1
            '--------------'
            '--- _Bit0  ---'
            '--------------'

            Dim Var_Bit0 As UShort

            ' BitParam(0) is also read-modify-write; bits 1, 5 to 8, 10, 11 and 14 have no control
            ' in this block and are carried over unchanged.
            Var_Bit0 = CnfgPrgPrm.BitParam(0)

            ' Bit 0 follows the internal alarm relay box, with the same OR with BSET / AND with
            ' BCLR pattern as BitParam(1).
            If (ChckBx_Cnfg_IntAlrmRly.Checked = True) Then
                Var_Bit0 = (Var_Bit0 Or BSET(0))
            Else
                Var_Bit0 = (Var_Bit0 And BCLR(0))
            End If

            If (ChckBx_Cnfg_WrnBfrStrt.Checked = True) Then
                Var_Bit0 = (Var_Bit0 Or BSET(12)) 'Warning alarms before start.
            Else
                Var_Bit0 = (Var_Bit0 And BCLR(12))
            End If

            If (ChckBx_Cnfg_LtchAllWrn.Checked = True) Then
                Var_Bit0 = (Var_Bit0 Or BSET(13))
            Else
                Var_Bit0 = (Var_Bit0 And BCLR(13))
            End If

            '----- Emergency backup
            If (ChckBx_Cnfg_EmrBckUp.Checked = True) Then
                Var_Bit0 = (Var_Bit0 Or BSET(2))
            Else
                Var_Bit0 = (Var_Bit0 And BCLR(2))
            End If

            '----- To set the bit according to 'DelayedMainsSimulating'
            If (ChckBx_Cnfg_DlydSimMain.Checked = True) Then
                Var_Bit0 = Var_Bit0 Or BSET(4)
            Else
                Var_Bit0 = Var_Bit0 And BCLR(4)
            End If

            '----- To set the bit according to 'OilPreasureSwitchPriority'
            If (ChckBx_Cnfg_OilPrsSwPr.Checked = True) Then
                Var_Bit0 = Var_Bit0 Or BSET(9)
            Else
                Var_Bit0 = Var_Bit0 And BCLR(9)
            End If

            '----- To Set the bit according to 'AutoExerciseActiveOnLoad'
            If (ChckBx_Cnfg_MdExrOnLd.Checked = True) Then
                Var_Bit0 = Var_Bit0 Or BSET(3)
            Else
                Var_Bit0 = Var_Bit0 And BCLR(3)
            End If

            '----- To Set the bit according to 'AutoExerciseEnable'
            If (ChckBx_Cnfg_MdExrEnb.Checked = True) Then
                Var_Bit0 = Var_Bit0 Or BSET(15)
            Else
                Var_Bit0 = Var_Bit0 And BCLR(15)
            End If

            ' Written back after its eight controlled bits (0, 2, 3, 4, 9, 12, 13, 15) are
            ' decided.
            CnfgPrgPrm.BitParam(0) = Var_Bit0
            '--------------'
            '--- _Bit2  ---'
            '--------------'

            Dim Var_Bit2 As UShort

            '----- Get current bit data into 'Var_Bit2' variable
            Var_Bit2 = CnfgPrgPrm.BitParam(2)

            '----- Set/Reset 'ReverseCTDirection' bit(1) 
            If ChckBx_Cnfg_RvrsCTDir.Checked = True Then
                ' Bits 0, 4, 5 and 15 of BitParam(2) have no control in this block and keep the
                ' values read just above.
                Var_Bit2 = Var_Bit2 Or BSET(1)
            Else
                Var_Bit2 = Var_Bit2 And BCLR(1)
            End If
            '----- Set/Reset 'EnableSms_On_IP_Change' bit(2) 
            If ChckBx_Cnfg_SmsOnIPChng.Checked = True Then
                Var_Bit2 = Var_Bit2 Or BSET(2)
            Else
                Var_Bit2 = Var_Bit2 And BCLR(2)
            End If
            '----- Set/Reset 'EnableEmail_On_IP_Change' bit(3) 
            If ChckBx_Cnfg_EMailOnIPChng.Checked = True Then
                Var_Bit2 = Var_Bit2 Or BSET(3)
            Else
                Var_Bit2 = Var_Bit2 And BCLR(3)
            End If
            '----- Set/Reset 'EthrntGtwyEnb' bit(6) 
            If ChckBx_Cnfg_EthrntGtwyEnb.Checked = True Then
                Var_Bit2 = Var_Bit2 Or BSET(6)
            Else
                Var_Bit2 = Var_Bit2 And BCLR(6)
            End If
            '----- Set/Reset 'GprsGtWyEnb' bit(7) 
            If ChckBx_Cnfg_GprsGtWyEnb.Checked = True Then
                Var_Bit2 = Var_Bit2 Or BSET(7)
            Else
                Var_Bit2 = Var_Bit2 And BCLR(7)
            End If
            '----- Set/Reset 'EvntEngStr' bit(8) 
            If ChckBx_Cnfg_EvntEngStr.Checked = True Then
                Var_Bit2 = Var_Bit2 Or BSET(8)
            Else
                Var_Bit2 = Var_Bit2 And BCLR(8)
            End If
            '----- Set/Reset 'EvntEngStp' bit(9) 
            If ChckBx_Cnfg_EvntEngStp.Checked = True Then
                Var_Bit2 = Var_Bit2 Or BSET(9)
            Else
                Var_Bit2 = Var_Bit2 And BCLR(9)
            End If
            '----- Set/Reset 'EvntGnsOnLd' bit(10) 
            If ChckBx_Cnfg_EvntGnsOnLd.Checked = True Then
                Var_Bit2 = Var_Bit2 Or BSET(10)
            Else
                Var_Bit2 = Var_Bit2 And BCLR(10)
            End If
            '----- Set/Reset 'EvntGnsOffLd' bit(11) 
            If ChckBx_Cnfg_EvntGnsOffLd.Checked = True Then
                Var_Bit2 = Var_Bit2 Or BSET(11)
            Else
                Var_Bit2 = Var_Bit2 And BCLR(11)
            End If
            '----- Set/Reset 'RmtLckEn' bit(12) 
            If ChckBx_Cnfg_RmtLckEn.Checked = True Then
                Var_Bit2 = Var_Bit2 Or BSET(12)
            Else
                Var_Bit2 = Var_Bit2 And BCLR(12)
            End If
            '----- Set/Reset 'CheckUnitNotTestedBitIx' bit(13) 
            If ChckBx_Cnfg_CheckUnitNotTested.Checked = True Then
                Var_Bit2 = Var_Bit2 Or BSET(13)
            Else
                Var_Bit2 = Var_Bit2 And BCLR(13)
            End If
            '----- Set/Reset 'DisableSimultaneousStopLoadDumpStartIx' bit(14) 
            If ChckBx_Cnfg_DisStopLoadDump.Checked = True Then
                Var_Bit2 = Var_Bit2 Or BSET(14)
            Else
                Var_Bit2 = Var_Bit2 And BCLR(14)
            End If

            ' Stored once all twelve controlled bits, 1 to 3 and 6 to 14, are decided.
            CnfgPrgPrm.BitParam(2) = Var_Bit2

            '--------------'
            '--- eBit3  ---'
            '--------------'

            Dim Var_Bit3 As UShort

            '----- Get current bit data into 'Var_Bit3' variable
            Var_Bit3 = CnfgPrgPrm.BitParam(3)

            '----- Set/Reset 'SmsCommandsEnb' bit(0) 
            If ChckBx_Cnfg_SmsCommandsEnb.Checked = True Then
                ' BitParam(3) follows the same read-modify-write pattern; bits 11, 12 and 15 have
                ' no control here and are carried over.
                Var_Bit3 = Var_Bit3 Or BSET(0)
            Else
                Var_Bit3 = Var_Bit3 And BCLR(0)
            End If
            '----- Set/Reset 'OpenWithLastMode_3' bit(1) 
            If ChckBx_Cnfg_OpenWithLastMode.Checked = True Then
                Var_Bit3 = Var_Bit3 Or BSET(1)
            Else
                Var_Bit3 = Var_Bit3 And BCLR(1)
            End If
            '----- Set/Reset 'EMailOnMainsChange' bit(2) 
            If ChckBx_Cnfg_EMailOnMainsChange.Checked = True Then
                Var_Bit3 = Var_Bit3 Or BSET(2)
            Else
                Var_Bit3 = Var_Bit3 And BCLR(2)
            End If
            If ChckBx_Cnfg_CheckAutoNotReady.Checked = True Then
                Var_Bit3 = Var_Bit3 Or BSET(3)
            Else
                Var_Bit3 = Var_Bit3 And BCLR(3)
            End If
            If ChckBx_FuelCounterPulsesFromMPU.Checked = True Then
                Var_Bit3 = Var_Bit3 Or BSET(4)
            Else
                Var_Bit3 = Var_Bit3 And BCLR(4)
            End If
            ' Any index above 0 sets bit 5; index 0 or no selection (-1) clears it.
            If CmbBx_FuelVolumeUnit.SelectedIndex > 0 Then ' 0=lt ; 1=gal
                Var_Bit3 = Var_Bit3 Or BSET(5)
            Else
                Var_Bit3 = Var_Bit3 And BCLR(5)
            End If
            If ChckBx_Cnfg_SmsOnEngineRunStop.Checked = True Then
                Var_Bit3 = Var_Bit3 Or BSET(6)
            Else
                Var_Bit3 = Var_Bit3 And BCLR(6)
            End If
            If ChckBx_Cnfg_EMailOnEngineRunStop.Checked = True Then
                Var_Bit3 = Var_Bit3 Or BSET(7)
            Else
                Var_Bit3 = Var_Bit3 And BCLR(7)
            End If
            ' As with the volume unit, any counter type index above 0 sets bit 8, while the first
            ' entry or no selection clears it.
            If (CmbBx_FuelCntType.SelectedIndex > 0) Then
                Var_Bit3 = Var_Bit3 Or BSET(8)
            Else
                Var_Bit3 = Var_Bit3 And BCLR(8)
            End If
            If ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = True Then
                Var_Bit3 = Var_Bit3 Or BSET(9)
            Else
                Var_Bit3 = Var_Bit3 And BCLR(9)
            End If
            If ChckBx_Cnfg_CTSec.Checked = True Then
                Var_Bit3 = Var_Bit3 Or BSET(10)
            Else
                Var_Bit3 = Var_Bit3 And BCLR(10)
            End If
            If ChckBx_Cnfg_StpStsScr.Checked = True Then
                Var_Bit3 = Var_Bit3 Or BSET(13)
            Else
                Var_Bit3 = Var_Bit3 And BCLR(13)
            End If

            ' Bit 14 is the last controlled bit of this word before it is stored back into
            ' BitParam(3).
            If ChckBx_Cnfg_GSMLocActive.Checked = True Then
                Var_Bit3 = Var_Bit3 Or BSET(14)
            Else
                Var_Bit3 = Var_Bit3 And BCLR(14)
            End If
            '----------------------------------------------- 
            CnfgPrgPrm.BitParam(3) = Var_Bit3

            '--------------------------------------------------------------------------------------

            '--------------------------------Screen : ExtrModePG ---------------------------

            '--------------------------------------------------------------------------------------
            Dim HiBytVar As UShort
            HiBytVar = 0
            ' Each of the seven exercise slots uses three consecutive CnfgExtrPrm registers
            ' starting at 30: day and week, start time, duration. The first value is shifted into
            ' the high byte and masked with 65280, and the second is masked into the low byte. For
            ' example, day index 2 with week index 3 gives (2 << 8) + 3 = 515. With no selection,
            ' -1 shifted and masked gives 255 in the high byte, and -1 And 255 gives 255 in the
            ' low byte.
            HiBytVar = (CmbBx_Cnfg_MdExrDay1.SelectedIndex << 8) And 65280
            HiBytVar = HiBytVar + (CmbBx_Cnfg_MdExrWk1.SelectedIndex And 255)
            CnfgExtrPrm.SRegParam(30) = HiBytVar

            ' Times put minutes in the high byte and hours in the low byte, so a start of 14:30
            ' becomes (30 << 8) + 14 = 7694. The seconds and date part of the picker are ignored.
            HiBytVar = (DtTmPckr_ExrStrTm1.Value.Minute << 8) And 65280
            HiBytVar = HiBytVar + (DtTmPckr_ExrStrTm1.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(31) = HiBytVar

            ' The duration uses the same layout, read from the hour and minute of a second picker,
            ' so it can only range up to 23 h 59 min.
            HiBytVar = (DtTmPckr_ExrDrtTm1.Value.Minute << 8) And 65280
            HiBytVar = HiBytVar + (DtTmPckr_ExrDrtTm1.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(32) = HiBytVar

            ' Slot 2 repeats the same three-register layout at 33 to 35, and slots 3 to 7 continue
            ' it through register 50.
            HiBytVar = (CmbBx_Cnfg_MdExrDay2.SelectedIndex << 8) And 65280
            HiBytVar = HiBytVar + (CmbBx_Cnfg_MdExrWk2.SelectedIndex And 255)
            CnfgExtrPrm.SRegParam(33) = HiBytVar

            HiBytVar = (DtTmPckr_ExrStrTm2.Value.Minute << 8) And 65280
            HiBytVar = HiBytVar + (DtTmPckr_ExrStrTm2.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(34) = HiBytVar

            HiBytVar = (DtTmPckr_ExrDrtTm2.Value.Minute << 8) And 65280
            HiBytVar = HiBytVar + (DtTmPckr_ExrDrtTm2.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(35) = HiBytVar

            ' Slot 3 takes registers 36 to 38.
            HiBytVar = (CmbBx_Cnfg_MdExrDay3.SelectedIndex << 8) And 65280
            HiBytVar = HiBytVar + (CmbBx_Cnfg_MdExrWk3.SelectedIndex And 255)
            CnfgExtrPrm.SRegParam(36) = HiBytVar

            HiBytVar = (DtTmPckr_ExrStrTm3.Value.Minute << 8) And 65280
            HiBytVar = HiBytVar + (DtTmPckr_ExrStrTm3.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(37) = HiBytVar

            HiBytVar = (DtTmPckr_ExrDrtTm3.Value.Minute << 8) And 65280
            HiBytVar = HiBytVar + (DtTmPckr_ExrDrtTm3.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(38) = HiBytVar

            HiBytVar = (CmbBx_Cnfg_MdExrDay4.SelectedIndex << 8) And 65280
            HiBytVar = HiBytVar + (CmbBx_Cnfg_MdExrWk4.SelectedIndex And 255)
            CnfgExtrPrm.SRegParam(39) = HiBytVar

            HiBytVar = (DtTmPckr_ExrStrTm4.Value.Minute << 8) And 65280
            HiBytVar = HiBytVar + (DtTmPckr_ExrStrTm4.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(40) = HiBytVar

            HiBytVar = (DtTmPckr_ExrDrtTm4.Value.Minute << 8) And 65280
            HiBytVar = HiBytVar + (DtTmPckr_ExrDrtTm4.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(41) = HiBytVar

            ' Slot 5 takes registers 42 to 44 with the same day/week, start and duration order.
            HiBytVar = (CmbBx_Cnfg_MdExrDay5.SelectedIndex << 8) And 65280
            HiBytVar = HiBytVar + (CmbBx_Cnfg_MdExrWk5.SelectedIndex And 255)
            CnfgExtrPrm.SRegParam(42) = HiBytVar

            HiBytVar = (DtTmPckr_ExrStrTm5.Value.Minute << 8) And 65280
            HiBytVar = HiBytVar + (DtTmPckr_ExrStrTm5.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(43) = HiBytVar

            HiBytVar = (DtTmPckr_ExrDrtTm5.Value.Minute << 8) And 65280
            HiBytVar = HiBytVar + (DtTmPckr_ExrDrtTm5.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(44) = HiBytVar

            HiBytVar = (CmbBx_Cnfg_MdExrDay6.SelectedIndex << 8) And 65280
            HiBytVar = HiBytVar + (CmbBx_Cnfg_MdExrWk6.SelectedIndex And 255)
            CnfgExtrPrm.SRegParam(45) = HiBytVar

            HiBytVar = (DtTmPckr_ExrStrTm6.Value.Minute << 8) And 65280
            HiBytVar = HiBytVar + (DtTmPckr_ExrStrTm6.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(46) = HiBytVar

            HiBytVar = (DtTmPckr_ExrDrtTm6.Value.Minute << 8) And 65280
            HiBytVar = HiBytVar + (DtTmPckr_ExrDrtTm6.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(47) = HiBytVar

            HiBytVar = (CmbBx_Cnfg_MdExrDay7.SelectedIndex << 8) And 65280
            HiBytVar = HiBytVar + (CmbBx_Cnfg_MdExrWk7.SelectedIndex And 255)
            CnfgExtrPrm.SRegParam(48) = HiBytVar

            HiBytVar = (DtTmPckr_ExrStrTm7.Value.Minute << 8) And 65280
            HiBytVar = HiBytVar + (DtTmPckr_ExrStrTm7.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(49) = HiBytVar

            ' Slot 7's duration fills register 50, the last of the 21 exercise registers from 30
            ' to 50.
            HiBytVar = (DtTmPckr_ExrDrtTm7.Value.Minute << 8) And 65280
            HiBytVar = HiBytVar + (DtTmPckr_ExrDrtTm7.Value.Hour And 255)
            CnfgExtrPrm.SRegParam(50) = HiBytVar
            '--------------'
            '--- Weekly schedule ---'
            '-------------- 
            Dim Bit_CkdLB As UShort
            Dim i As Integer

            ' Each day's checked list box is read as 24 items. Items 0 to 15 become bits 0 to 15
            ' of one register, and items 16 to 23 become bits 0 to 7 of the next register, whose
            ' upper 8 bits stay zero. A list with fewer than 24 items makes GetItemChecked throw
            ' ArgumentOutOfRangeException, which ends the copy in the Catch.
            Bit_CkdLB = 0
            ' Because Bit_CkdLB is reset to 0 before each loop, the register is rebuilt from the
            ' list alone and none of its earlier bits survive.
            For i = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(i) = True Then
                    Bit_CkdLB = Bit_CkdLB Or BSET(i)
                Else
                    Bit_CkdLB = Bit_CkdLB And BCLR(i)
                End If
            Next
            CnfgExtrPrm.SRegParam(16) = Bit_CkdLB

            Bit_CkdLB = 0
            ' Item i + 16 maps to bit i, so checking item 18 sets bit 2 of register 17.
            For i = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Mon.GetItemChecked(i + 16) = True Then
                    Bit_CkdLB = Bit_CkdLB Or BSET(i)
                Else
                    Bit_CkdLB = Bit_CkdLB And BCLR(i)
                End If
            Next
            CnfgExtrPrm.SRegParam(17) = Bit_CkdLB

            Bit_CkdLB = 0
            For i = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(i) = True Then
                    Bit_CkdLB = Bit_CkdLB Or BSET(i)
                Else
                    Bit_CkdLB = Bit_CkdLB And BCLR(i)
                End If
            Next
            CnfgExtrPrm.SRegParam(18) = Bit_CkdLB

            Bit_CkdLB = 0
            For i = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Tue.GetItemChecked(i + 16) = True Then
                    Bit_CkdLB = Bit_CkdLB Or BSET(i)
                Else
                    Bit_CkdLB = Bit_CkdLB And BCLR(i)
                End If
            Next
            ' Tuesday's second register is addressed through the constant HarmChnIxMax, while
            ' every other day writes to literal indices. Wednesday to Sunday then use the pairs
            ' 20/21 up to 28/29.
            CnfgExtrPrm.SRegParam(HarmChnIxMax) = Bit_CkdLB

            Bit_CkdLB = 0
            For i = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(i) = True Then
                    Bit_CkdLB = Bit_CkdLB Or BSET(i)
                Else
                    Bit_CkdLB = Bit_CkdLB And BCLR(i)
                End If
            Next
            CnfgExtrPrm.SRegParam(20) = Bit_CkdLB

            Bit_CkdLB = 0
            For i = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Wed.GetItemChecked(i + 16) = True Then
                    Bit_CkdLB = Bit_CkdLB Or BSET(i)
                Else
                    Bit_CkdLB = Bit_CkdLB And BCLR(i)
                End If
            Next
            CnfgExtrPrm.SRegParam(21) = Bit_CkdLB

            ' Thursday follows the same two-loop split into registers 22 and 23.
            Bit_CkdLB = 0
            For i = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(i) = True Then
                    Bit_CkdLB = Bit_CkdLB Or BSET(i)
                Else
                    Bit_CkdLB = Bit_CkdLB And BCLR(i)
                End If
            Next
            CnfgExtrPrm.SRegParam(22) = Bit_CkdLB

            Bit_CkdLB = 0
            For i = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Thu.GetItemChecked(i + 16) = True Then
                    Bit_CkdLB = Bit_CkdLB Or BSET(i)
                Else
                    Bit_CkdLB = Bit_CkdLB And BCLR(i)
                End If
            Next
            CnfgExtrPrm.SRegParam(23) = Bit_CkdLB

            Bit_CkdLB = 0
            For i = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(i) = True Then
                    Bit_CkdLB = Bit_CkdLB Or BSET(i)
                Else
                    Bit_CkdLB = Bit_CkdLB And BCLR(i)
                End If
            Next
            CnfgExtrPrm.SRegParam(24) = Bit_CkdLB

            Bit_CkdLB = 0
            For i = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Fri.GetItemChecked(i + 16) = True Then
                    Bit_CkdLB = Bit_CkdLB Or BSET(i)
                Else
                    Bit_CkdLB = Bit_CkdLB And BCLR(i)
                End If
            Next
            CnfgExtrPrm.SRegParam(25) = Bit_CkdLB

            ' Saturday fills registers 26 and 27 the same way.
            Bit_CkdLB = 0
            For i = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(i) = True Then
                    Bit_CkdLB = Bit_CkdLB Or BSET(i)
                Else
                    Bit_CkdLB = Bit_CkdLB And BCLR(i)
                End If
            Next
            CnfgExtrPrm.SRegParam(26) = Bit_CkdLB

            Bit_CkdLB = 0
            For i = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Sat.GetItemChecked(i + 16) = True Then
                    Bit_CkdLB = Bit_CkdLB Or BSET(i)
                Else
                    Bit_CkdLB = Bit_CkdLB And BCLR(i)
                End If
            Next
            CnfgExtrPrm.SRegParam(27) = Bit_CkdLB

            Bit_CkdLB = 0
            For i = 0 To 15
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(i) = True Then
                    Bit_CkdLB = Bit_CkdLB Or BSET(i)
                Else
                    Bit_CkdLB = Bit_CkdLB And BCLR(i)
                End If
            Next
            CnfgExtrPrm.SRegParam(28) = Bit_CkdLB

            Bit_CkdLB = 0
            For i = 0 To 7
                If ChckdLBx_Cnfg_WklySch_Sun.GetItemChecked(i + 16) = True Then
                    Bit_CkdLB = Bit_CkdLB Or BSET(i)
                Else
                    Bit_CkdLB = Bit_CkdLB And BCLR(i)
                End If
            Next
            ' Sunday's second register, 29, ends the weekly schedule block.
            CnfgExtrPrm.SRegParam(29) = Bit_CkdLB

            Dim Var_Bit4 As UShort

            ' Unlike BitParam(0) to (3), BitParam(4) is built from zero, so every bit other than
            ' the Modbus master bit is cleared each time this runs.
            Var_Bit4 = 0 'clear

            ' The bit position comes from the constant ModbusMasterActiveIx rather than a literal
            ' number.
            If ChckBx_Cnfg_MdbMstrAct.Checked = True Then 'Modbus Master
                Var_Bit4 = Var_Bit4 Or BSET(ModbusMasterActiveIx)
            Else
                Var_Bit4 = Var_Bit4 And BCLR(ModbusMasterActiveIx)
            End If
            CnfgPrgPrm.BitParam(4) = Var_Bit4


            '------------------------- SNTP
            Dim BytAryVar As Byte()
            ' StrToChr turns the server text into bytes. ReDim Preserve then resizes the result to
            ' the length of the array already held in SNTPAddr1, so longer text is cut off and
            ' shorter text is padded with zero bytes, keeping the field at its fixed size.
            ' SNTPAddr1 must already be allocated because its Length is read here.
            BytAryVar = StrToChr(MskdTxtBx_Cnfg_SNTPAdr1.Text)
            ReDim Preserve BytAryVar(CnfgPrgPrm.SNTPAddr1.Length - 1)
            CnfgPrgPrm.SNTPAddr1 = BytAryVar

            ' The second server gets the same fixed-length handling, sized from SNTPAddr2.
            BytAryVar = StrToChr(MskdTxtBx_Cnfg_SNTPAdr2.Text)
            ReDim Preserve BytAryVar(CnfgPrgPrm.SNTPAddr2.Length - 1)
            CnfgPrgPrm.SNTPAddr2 = BytAryVar

            ' Word registers 4 to 6 take the raw values of three track bars, in the order
            ' TrackBar4, TrackBar5, TrackBar2.
            CnfgPrgPrm.WRegParam(4) = TrackBar4.Value
            CnfgPrgPrm.WRegParam(5) = TrackBar5.Value
            CnfgPrgPrm.WRegParam(6) = TrackBar2.Value

        Catch ex As Exception
            ' Any exception thrown above lands here, and every register after the failing step
            ' keeps its old value while earlier ones are already overwritten. The message appears
            ' only when OptnDeBug is set; the exception is then passed on to the caller.
            If MBVariable.OptnDeBug Then Call MsgBox("GetPageModuleConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' Throw with no argument rethrows the same exception with its original stack trace, so
            ' the caller sees which conversion or lookup failed.
            Throw
        End Try


        '</getSCRVALend------------------------------------------------------------------------------------------------>

    End Sub

#End Region

End Class
End Namespace
