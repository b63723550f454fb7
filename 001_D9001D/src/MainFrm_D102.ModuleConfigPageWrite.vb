' Fills the module configuration page of the main form from two cached parameter sets: CnfgPrgPrm,
' which supplies register values and bit-flag words, and CnfgExtrPrm, which supplies the exerciser
' and weekly schedule registers. Register values go into numeric and combo controls through
' SetNumUpDwnValue and SetCmbBxIndex, and single bits are tested with ChckBitOnValue to set check
' boxes, radio buttons and two-way combo boxes. Some values are rescaled, clamped, split into
' bytes or offset before display. The parameter sets must already be loaded before the page is
' refreshed, because data flows only from them into the controls.
Imports System.IO.Ports
Imports System.Net.Sockets


Namespace D9001D
Partial Public Class MainFrm_D102

#Region "Methods_BFN"

    ''' <summary>
    ''' Reads the parameters and sets the controls, and never writes back to either parameter set; a
    ''' control bound to an index the arrays do not hold raises an exception that ends the remaining
    ''' updates.
    ''' </summary>
    Private Sub SetPageModuleConfig()

        ' Any exception stops the method at that point, so controls set earlier keep their new
        ' values and the rest keep whatever they showed before.
        Try
            ' Holds the low 16 bits of a scaled register, which is what the flash relay controls
            ' receive.
            Dim RegWitmValue_High As UInt16
            ' Wider work variable, so the product of a register and 5 is formed before it is cut
            ' back to 16 bits.
            Dim RegWitmValue_High_32 As Int32

            ' Reused for each bit-flag word in turn, so each block must reload it before testing
            ' bits.
            Dim BitWitmValue As UInt16

            SetNumUpDwnValue(NumUpDwn_Cnfg_LcdCntrst, CnfgPrgPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ScrnScrlTmr, CnfgPrgPrm.SRegParam(1))
            SetNumUpDwnValue(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses, CnfgPrgPrm.SRegParam(6))

            SetNumUpDwnValue(NumUpDwn_Cnfg_RtcCoef, CnfgPrgPrm.SRegParam(16))

            SetCmbBxIndex(CmbBx_Cnfg_GDefDsply, CnfgPrgPrm.SRegParam(3))
            SetCmbBxIndex(CmbBx_Cnfg_Lng, CnfgPrgPrm.SRegParam(2))

            Dim MaxUnitFunctionality As UInt16
            MaxUnitFunctionality = 0

            ' The highest allowed unit functionality index depends on the device type: 5 for type
            ' 1 and 3 for every other type.
            If (DeviceType = 1) Then
                MaxUnitFunctionality = 5
            ElseIf (DeviceType = 2) Then
                MaxUnitFunctionality = 3
            Else
                MaxUnitFunctionality = 3
            End If

            ' A stored index above the device's limit is shown as the limit, so with DeviceType 2
            ' a stored 7 selects index 3.
            If (CnfgPrgPrm.SRegParam(44) > MaxUnitFunctionality) Then
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, MaxUnitFunctionality)
            Else
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, CnfgPrgPrm.SRegParam(44))
            End If

            '-----------------20130409-----------------------------------------------------------------------------------------------------------

            RegWitmValue_High_32 = CnfgPrgPrm.SRegParam(15) * 5

            ' The And 65535 mask keeps only the low 16 bits, so a stored 20 shows as 100, while
            ' 13108 gives 65540 and shows as 4.
            RegWitmValue_High = (RegWitmValue_High_32 And 65535)

            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOn, RegWitmValue_High)

            ' The off time uses the same times-5 scaling and 16-bit mask as the on time above.
            RegWitmValue_High_32 = CnfgPrgPrm.SRegParam(43) * 5

            RegWitmValue_High = (RegWitmValue_High_32 And 65535)

            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOff, RegWitmValue_High)

            '----------------------------------------------------------------------------------------------------------------------------------------

            SetNumUpDwnValue(NumUpDwn_Cnfg_AlrmRly, CnfgPrgPrm.SRegParam(5))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FltHldOf, CnfgPrgPrm.SRegParam(4))

            ' In BitParam(1), bits 5 to 11 and bit 15 drive the event check boxes, and bits 12 to
            ' 14 drive the three option boxes above them.
            BitWitmValue = CnfgPrgPrm.BitParam(1)

            ChckBx_Cnfg_StsPrmptEn.Checked = ChckBitOnValue(BitWitmValue, 14)
            ChckBx_Cnfg_RemConEn.Checked = ChckBitOnValue(BitWitmValue, 12)
            ChckBx_Cnfg_EngCntOnly.Checked = ChckBitOnValue(BitWitmValue, 13)

            ChckBx_Cnfg_EvntPrdc.Checked = ChckBitOnValue(BitWitmValue, 5)
            ChckBx_Cnfg_EvntMdChng.Checked = ChckBitOnValue(BitWitmValue, 6)
            ChckBx_Cnfg_EvntMnFail.Checked = ChckBitOnValue(BitWitmValue, 7)
            ChckBx_Cnfg_EvntMnRstr.Checked = ChckBitOnValue(BitWitmValue, 8)
            ChckBx_Cnfg_EvntShtDwn.Checked = ChckBitOnValue(BitWitmValue, 9)
            ChckBx_Cnfg_EvntLdDmp.Checked = ChckBitOnValue(BitWitmValue, 10)
            ChckBx_Cnfg_EvntWrn.Checked = ChckBitOnValue(BitWitmValue, 11)          'Alarm
            ChckBx_Cnfg_EvntPgmEnt.Checked = ChckBitOnValue(BitWitmValue, 15)       'ProgrammingEntry

            ' Bit 3 chooses between the two CT location radio buttons: set selects Load, clear
            ' selects Gens.
            If (ChckBitOnValue(BitWitmValue, 3) = True) Then
                RdBtn_Cnfg_CTLctn_Load.Checked = True
            Else
                RdBtn_Cnfg_CTLctn_Gens.Checked = True
            End If

            ' A single bit is mapped onto a two-entry combo box, with 1 for set and 0 for clear;
            ' the same pattern is used later for the fuel unit and fuel counter type.
            If (ChckBitOnValue(BitWitmValue, 4) = True) Then
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1
            Else
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            End If

            ' The work variable is reloaded here, because the BitParam(1) bits above must not be
            ' read as BitParam(0).
            BitWitmValue = CnfgPrgPrm.BitParam(0)   'Bit Parameters

            ChckBx_Cnfg_IntAlrmRly.Checked = ChckBitOnValue(BitWitmValue, 0)

            ChckBx_Cnfg_WrnBfrStrt.Checked = ChckBitOnValue(BitWitmValue, 12)
            ChckBx_Cnfg_LtchAllWrn.Checked = ChckBitOnValue(BitWitmValue, 13)

            ChckBx_Cnfg_EmrBckUp.Checked = ChckBitOnValue(BitWitmValue, 2)
            ChckBx_Cnfg_DlydSimMain.Checked = ChckBitOnValue(BitWitmValue, 4)
            ChckBx_Cnfg_OilPrsSwPr.Checked = ChckBitOnValue(BitWitmValue, 9)


            ' BitParam(2) is read again further down for other bits; only bits 13 and 14 are taken
            ' here.
            BitWitmValue = CnfgPrgPrm.BitParam(2)   'Unit not Test and Stop in Load Dump
            ChckBx_Cnfg_CheckUnitNotTested.Checked = ChckBitOnValue(BitWitmValue, 13)
            ChckBx_Cnfg_DisStopLoadDump.Checked = ChckBitOnValue(BitWitmValue, 14)

            ' BitParam(3) packs messaging options in bits 0 to 3 and 6 to 7, fuel counter settings
            ' in bits 4, 5 and 8, and page options in bits 9, 10, 13 and 14.
            BitWitmValue = CnfgPrgPrm.BitParam(3)
            ChckBx_Cnfg_SmsCommandsEnb.Checked = ChckBitOnValue(BitWitmValue, 0)

            ChckBx_Cnfg_OpenWithLastMode.Checked = ChckBitOnValue(BitWitmValue, 1)
            ChckBx_Cnfg_CheckAutoNotReady.Checked = ChckBitOnValue(BitWitmValue, 3)

            ChckBx_Cnfg_EMailOnMainsChange.Checked = ChckBitOnValue(BitWitmValue, 2)

            ChckBx_FuelCounterPulsesFromMPU.Checked = ChckBitOnValue(BitWitmValue, 4)
            ' Bit 5 selects the fuel volume unit entry: set gives index 1, clear gives index 0.
            If (ChckBitOnValue(BitWitmValue, 5) = True) Then
                CmbBx_FuelVolumeUnit.SelectedIndex = 1
            Else
                CmbBx_FuelVolumeUnit.SelectedIndex = 0
            End If

            ChckBx_Cnfg_SmsOnEngineRunStop.Checked = ChckBitOnValue(BitWitmValue, 6)
            ChckBx_Cnfg_EMailOnEngineRunStop.Checked = ChckBitOnValue(BitWitmValue, 7)

            ' Bit 8 selects the fuel counter type entry the same way.
            If (ChckBitOnValue(BitWitmValue, 8) = True) Then
                CmbBx_FuelCntType.SelectedIndex = 1
            Else
                CmbBx_FuelCntType.SelectedIndex = 0
            End If

            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = ChckBitOnValue(BitWitmValue, 9)

            ChckBx_Cnfg_CTSec.Checked = ChckBitOnValue(BitWitmValue, 10)

            ChckBx_Cnfg_StpStsScr.Checked = ChckBitOnValue(BitWitmValue, 13)

            '------05-12-2013-------------------------------
            ChckBx_Cnfg_GSMLocActive.Checked = ChckBitOnValue(BitWitmValue, 14)
            '------------------------------------------------

            '-----------------20130502-------------------------------------------------
            GensVoltLimLblSet(&HFF)
            ' Each limit-label helper receives the same &HFF argument, so the five helpers are
            ' refreshed together once the bit flags are loaded.
            GensFrqLimLblSet(&HFF)
            MainsVoltLimLblSet(&HFF)
            MainsFrqLimLblSet(&HFF)
            EngRpmLimLblSet(&HFF)
            '------------------------------------------------------------------------


            '----------------------20140219 Module Exerciser--------------------------------
            BitWitmValue = CnfgPrgPrm.BitParam(0)

            ' BitParam(0) has to be reloaded because the work variable last held BitParam(3).
            ChckBx_Cnfg_MdExrOnLd.Checked = ChckBitOnValue(BitWitmValue, 3)
            ChckBx_Cnfg_MdExrEnb.Checked = ChckBitOnValue(BitWitmValue, 15)

            ' This must come after the enable box is set from bit 15, so the exerciser group boxes
            ' are enabled or disabled to match the loaded value.
            ExrcsPageGrpBxEnable(ChckBx_Cnfg_MdExrEnb.Checked)

            ' Each exerciser slot register packs two indexes: the low byte is the week combo index
            ' and the high byte is the day combo index, so 770 (&H0302) selects week 2 and day 3.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk1, CnfgExtrPrm.SRegParam(30) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay1, CnfgExtrPrm.SRegParam(30) >> 8)
            ' The next two registers of each slot hold the start time and the duration, converted
            ' to picker values by CnvrtDtTmIntToStr; the seven slots use registers 30 to 50 in
            ' groups of three.
            DtTmPckr_ExrStrTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(31))
            DtTmPckr_ExrDrtTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(32))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk2, CnfgExtrPrm.SRegParam(33) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay2, CnfgExtrPrm.SRegParam(33) >> 8)
            DtTmPckr_ExrStrTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(34))
            DtTmPckr_ExrDrtTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(35))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk3, CnfgExtrPrm.SRegParam(36) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay3, CnfgExtrPrm.SRegParam(36) >> 8)
            DtTmPckr_ExrStrTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(37))
            DtTmPckr_ExrDrtTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(38))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk4, CnfgExtrPrm.SRegParam(39) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay4, CnfgExtrPrm.SRegParam(39) >> 8)
            DtTmPckr_ExrStrTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(40))
            DtTmPckr_ExrDrtTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(41))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk5, CnfgExtrPrm.SRegParam(42) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay5, CnfgExtrPrm.SRegParam(42) >> 8)
            DtTmPckr_ExrStrTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(43))
            DtTmPckr_ExrDrtTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(44))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk6, CnfgExtrPrm.SRegParam(45) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay6, CnfgExtrPrm.SRegParam(45) >> 8)
            DtTmPckr_ExrStrTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(46))
            DtTmPckr_ExrDrtTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(47))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk7, CnfgExtrPrm.SRegParam(48) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay7, CnfgExtrPrm.SRegParam(48) >> 8)
            DtTmPckr_ExrStrTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(49))
            DtTmPckr_ExrDrtTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(50))


            '--------------------20140219----------------------------------------------------------------
            BitWitmValue = CnfgExtrPrm.SRegParam(16)                    'Monday Schedule
            ' Each day's list has 24 items spread over two registers: bits 0 to 15 of the first
            ' register set items 0 to 15.
            For ModIndex As Integer = 0 To 15
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(ModIndex, ChckBitOnValue(BitWitmValue, ModIndex))
            Next

            ' The second register of the pair holds items 16 to 23 in its bits 0 to 7.
            BitWitmValue = CnfgExtrPrm.SRegParam(17)
            For ModIndex As Integer = 16 To 23
                ' The index minus 16 gives the bit number, so item 18 comes from bit 2 of the
                ' second register; the other six days follow the same layout in registers 18 to
                ' 29.
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(ModIndex, ChckBitOnValue(BitWitmValue, ModIndex - 16))
            Next


            BitWitmValue = CnfgExtrPrm.SRegParam(18)                    'Tuesday Schedule
            For ModIndex As Integer = 0 To 15
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(ModIndex, ChckBitOnValue(BitWitmValue, ModIndex))
            Next

            BitWitmValue = CnfgExtrPrm.SRegParam(19)
            For ModIndex As Integer = 16 To 23
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(ModIndex, ChckBitOnValue(BitWitmValue, ModIndex - 16))
            Next

            BitWitmValue = CnfgExtrPrm.SRegParam(20)                    'Wednesday Schedule
            For ModIndex As Integer = 0 To 15
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(ModIndex, ChckBitOnValue(BitWitmValue, ModIndex))
            Next

            BitWitmValue = CnfgExtrPrm.SRegParam(21)
            For ModIndex As Integer = 16 To 23
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(ModIndex, ChckBitOnValue(BitWitmValue, ModIndex - 16))
            Next

            BitWitmValue = CnfgExtrPrm.SRegParam(22)                    'Thursday Schedule
            For ModIndex As Integer = 0 To 15
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(ModIndex, ChckBitOnValue(BitWitmValue, ModIndex))
            Next

            BitWitmValue = CnfgExtrPrm.SRegParam(23)
            For ModIndex As Integer = 16 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(ModIndex, ChckBitOnValue(BitWitmValue, ModIndex - 16))
            Next


            BitWitmValue = CnfgExtrPrm.SRegParam(24)                    'Friday Schedule
            For ModIndex As Integer = 0 To 15
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(ModIndex, ChckBitOnValue(BitWitmValue, ModIndex))
            Next

            BitWitmValue = CnfgExtrPrm.SRegParam(25)
            For ModIndex As Integer = 16 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(ModIndex, ChckBitOnValue(BitWitmValue, ModIndex - 16))
            Next

            BitWitmValue = CnfgExtrPrm.SRegParam(26)                    'Saturday Schedule
            For ModIndex As Integer = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(ModIndex, ChckBitOnValue(BitWitmValue, ModIndex))
            Next

            BitWitmValue = CnfgExtrPrm.SRegParam(27)
            For ModIndex As Integer = 16 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(ModIndex, ChckBitOnValue(BitWitmValue, ModIndex - 16))
            Next

            BitWitmValue = CnfgExtrPrm.SRegParam(28)                    'Sunday Schedule
            For ModIndex As Integer = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(ModIndex, ChckBitOnValue(BitWitmValue, ModIndex))
            Next

            BitWitmValue = CnfgExtrPrm.SRegParam(29)
            For ModIndex As Integer = 16 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(ModIndex, ChckBitOnValue(BitWitmValue, ModIndex - 16))
            Next

            '--------------------------------------------------------------------------------------
            BitWitmValue = CnfgPrgPrm.BitParam(2)
            ' These flags come from bits 1 to 3 and 6 to 12 of BitParam(2), the same word read
            ' earlier for bits 13 and 14.
            ChckBx_Cnfg_RvrsCTDir.Checked = ChckBitOnValue(BitWitmValue, 1)

            ChckBx_Cnfg_SmsOnIPChng.Checked = ChckBitOnValue(BitWitmValue, 2)
            ChckBx_Cnfg_EMailOnIPChng.Checked = ChckBitOnValue(BitWitmValue, 3)
            ChckBx_Cnfg_EthrntGtwyEnb.Checked = ChckBitOnValue(BitWitmValue, 6)
            ChckBx_Cnfg_GprsGtWyEnb.Checked = ChckBitOnValue(BitWitmValue, 7)
            ChckBx_Cnfg_EvntEngStr.Checked = ChckBitOnValue(BitWitmValue, 8)
            ChckBx_Cnfg_EvntEngStp.Checked = ChckBitOnValue(BitWitmValue, 9)
            ChckBx_Cnfg_EvntGnsOnLd.Checked = ChckBitOnValue(BitWitmValue, 10)
            ChckBx_Cnfg_EvntGnsOffLd.Checked = ChckBitOnValue(BitWitmValue, 11)
            ChckBx_Cnfg_RmtLckEn.Checked = ChckBitOnValue(BitWitmValue, 12)

            ' The data log, backlight and transfer timers are passed through unchanged from
            ' registers 56 to 58.
            SetNumUpDwnValue(NumUpDwn_Cnfg_DtLogPeriod, CnfgPrgPrm.SRegParam(56))
            SetNumUpDwnValue(NumUpDwn_Cnfg_BckLghOffTmr, CnfgPrgPrm.SRegParam(57))
            SetNumUpDwnValue(NumUpDwn_Cnfg_PriorToTransfer_Tmr, CnfgPrgPrm.SRegParam(58))

            ' The time zone is stored with an offset of 12, so the register is never negative; a
            ' stored 14 shows as +2 and a stored 0 shows as -12.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LclTmZn, CnfgPrgPrm.SRegParam(59) - 12)

            ' The Modbus master flag sits at the bit position held in ModbusMasterActiveIx and not
            ' at a literal bit number.
            BitWitmValue = CnfgPrgPrm.BitParam(4)
            ChckBx_Cnfg_MdbMstrAct.Checked = ChckBitOnValue(BitWitmValue, ModbusMasterActiveIx)

        Catch excp As Exception

            ' The error box is shown only when ReadExcpnMsgBoxEnbl is set; otherwise the exception
            ' is dropped and the page stays partly updated.
            If (ReadExcpnMsgBoxEnbl = True) Then

                ' The message names the method and gives the full exception text, including the
                ' stack trace, to help find which control assignment failed.
                MessageBox.Show("SetPageModuleConfig() ---> : " + vbNewLine + excp.ToString, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        End Try

    End Sub

#End Region



End Class
End Namespace
