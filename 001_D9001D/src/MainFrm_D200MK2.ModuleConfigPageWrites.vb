' Copies the configuration values held in CnfgPrgPrm and CnfgExtrPrm onto the module configuration
' page of the form. Whole-register values go to numeric up-downs, combo boxes and time pickers,
' some scaled, offset or capped first. Packed flag registers are split bit by bit through
' ChckBitOnValue into check boxes, radio buttons, two-choice combo boxes and checked list items.
' The page shows whatever the two parameter sets hold when SetPageModuleConfig runs, so they must
' be filled before it is called.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Drawing.Color
Imports Microsoft.VisualBasic
Imports System.IO.Ports
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tests one bit of a register word by masking Val with BSET(BitIx); with Option Strict Off,
    ''' any nonzero result of the And counts as True. If the test throws, the bit reads as False and
    ''' a message box appears only when ShowExceptionMessage is set, so a bad index never stops the
    ''' caller's loop.
    ''' </summary>
    Private Function ChckBitOnValue(Val As UInt16, BitIx As Integer) As Boolean
        Try

            If (Val And BSET(BitIx)) Then
                ChckBitOnValue = True
            Else
                ChckBitOnValue = False
            End If

        Catch ex As Exception

            If ShowExceptionMessage Then MsgBox("ChckBitOnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ChckBitOnValue = False

        End Try

    End Function

    ''' <summary>
    ''' Fills every control on the page in one pass, reading CnfgPrgPrm and CnfgExtrPrm and never
    ''' writing them. All steps share one Try block, so an exception part way through leaves every
    ''' later control still holding its earlier value.
    ''' </summary>
    Private Sub SetPageModuleConfig()

        ' Reused as scratch for each packed word in turn (BitParam entries and schedule registers)
        ' before its bits are spread onto controls.
        Dim RelaysReg As UInt16           'Relays function register value

        Try 'Update new parameter's status

            SetNumUpDwnValue(NumUpDwn_Cnfg_LcdCntrst, CnfgPrgPrm.SRegParam(0))

            SetNumUpDwnValue(NumUpDwn_Cnfg_ScrnScrlTmr, CnfgPrgPrm.SRegParam(1))

            SetNumUpDwnValue(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses, CnfgPrgPrm.SRegParam(6))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RtcCoef, CnfgPrgPrm.SRegParam(16))

            SetCmbBxIndex(CmbBx_Cnfg_GDefDsply, CnfgPrgPrm.SRegParam(3))
            SetCmbBxIndex(CmbBx_Cnfg_Lng, CnfgPrgPrm.SRegParam(2)) 'Language

            ' Caps the unit-functionality combo index by device type: DeviceType 1 allows up to 5,
            ' and every other type allows up to 3.
            Dim MATemp As UInt16 = 0
            If Me.DeviceType = 1 Then
                MATemp = 5
            ElseIf Me.DeviceType = 2 Then
                MATemp = 3
            Else
                MATemp = 3
            End If

            ' A stored value above the cap is shown as the cap itself, e.g. SRegParam(44) = 7 on
            ' DeviceType 2 selects index 3, while 2 is shown unchanged.
            If CnfgPrgPrm.SRegParam(44) > MATemp Then
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, MATemp)
            Else
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, CnfgPrgPrm.SRegParam(44))
            End If

            ' The flash relay on-time register is shown times 5, e.g. a stored 40 displays as 200.
            ' The product is kept in an Integer, and only its low 16 bits are passed on.
            Dim IVTemp As Integer = CnfgPrgPrm.SRegParam(15) * 5
            Dim FRVal As UInt16 = (CUShort(&HFFFF And IVTemp))

            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOn, FRVal)

            ' The flash relay off-time uses the same times-5 scaling, taken from SRegParam(43).
            IVTemp = CnfgPrgPrm.SRegParam(43) * 5
            FRVal = (CUShort(&HFFFF And IVTemp))

            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOff, FRVal)
            SetNumUpDwnValue(NumUpDwn_Cnfg_AlrmRly, CnfgPrgPrm.SRegParam(5))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FltHldOf, CnfgPrgPrm.SRegParam(4))

            'AuthPrfMgm- BitParam(1)
            RelaysReg = CnfgPrgPrm.BitParam(1)

            ' These flags come from BitParam(1): bits 12 to 14 set the prompt, remote and
            ' engine-count options, and bits 5 to 11 and 15 enable individual event types.
            ChckBx_Cnfg_StsPrmptEn.Checked = ChckBitOnValue(RelaysReg, 14)
            ChckBx_Cnfg_RemConEn.Checked = ChckBitOnValue(RelaysReg, 12)
            ChckBx_Cnfg_EngCntOnly.Checked = ChckBitOnValue(RelaysReg, 13)
            ChckBx_Cnfg_EvntPrdc.Checked = ChckBitOnValue(RelaysReg, 5)
            ChckBx_Cnfg_EvntMdChng.Checked = ChckBitOnValue(RelaysReg, 6)
            ChckBx_Cnfg_EvntMnFail.Checked = ChckBitOnValue(RelaysReg, 7)
            ChckBx_Cnfg_EvntMnRstr.Checked = ChckBitOnValue(RelaysReg, 8)
            ChckBx_Cnfg_EvntShtDwn.Checked = ChckBitOnValue(RelaysReg, 9)
            ChckBx_Cnfg_EvntLdDmp.Checked = ChckBitOnValue(RelaysReg, 10)
            ChckBx_Cnfg_EvntWrn.Checked = ChckBitOnValue(RelaysReg, 11)
            ChckBx_Cnfg_EvntPgmEnt.Checked = ChckBitOnValue(RelaysReg, 15)

            ' Bit 3 chooses between the two CT location radio buttons, so exactly one of them is
            ' set from the register each time the page is filled.
            If ChckBitOnValue(RelaysReg, 3) Then
                RdBtn_Cnfg_CTLctn_Load.Checked = True
            Else
                RdBtn_Cnfg_CTLctn_Gens.Checked = True
            End If

            ' Bit 4 becomes the exercise period combo index directly: clear selects item 0, set
            ' selects item 1.
            If ChckBitOnValue(RelaysReg, 4) Then
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1
            Else
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            End If

            ' BitParam(0) holds the relay and start options; it is read again further down for the
            ' exercise bits 3 and 15.
            RelaysReg = CnfgPrgPrm.BitParam(0)

            ChckBx_Cnfg_IntAlrmRly.Checked = ChckBitOnValue(RelaysReg, 0)
            ChckBx_Cnfg_WrnBfrStrt.Checked = ChckBitOnValue(RelaysReg, 12)
            ChckBx_Cnfg_LtchAllWrn.Checked = ChckBitOnValue(RelaysReg, 13)
            ChckBx_Cnfg_EmrBckUp.Checked = ChckBitOnValue(RelaysReg, 2)
            ChckBx_Cnfg_DlydSimMain.Checked = ChckBitOnValue(RelaysReg, 4)
            ChckBx_Cnfg_OilPrsSwPr.Checked = ChckBitOnValue(RelaysReg, 9)

            ' Only bits 13 and 14 of BitParam(2) are used here; its other bits are mapped after
            ' the weekly schedule.
            RelaysReg = CnfgPrgPrm.BitParam(2) 'mailconfig (old name)
            ChckBx_Cnfg_CheckUnitNotTested.Checked = ChckBitOnValue(RelaysReg, 13)
            ChckBx_Cnfg_DisStopLoadDump.Checked = ChckBitOnValue(RelaysReg, 14)

            '******
            RelaysReg = CnfgPrgPrm.BitParam(3)

            ' BitParam(3) bits 0 to 14 map onto messaging, start-up and fuel counter options. Bits
            ' 5 and 8 are two-way choices that select combo item 1 when set and item 0 when clear.
            ChckBx_Cnfg_SmsCommandsEnb.Checked = ChckBitOnValue(RelaysReg, 0)
            ChckBx_Cnfg_OpenWithLastMode.Checked = ChckBitOnValue(RelaysReg, 1)
            ChckBx_Cnfg_CheckAutoNotReady.Checked = ChckBitOnValue(RelaysReg, 3)

            ChckBx_Cnfg_EMailOnMainsChange.Checked = ChckBitOnValue(RelaysReg, 2)
            ChckBx_FuelCounterPulsesFromMPU.Checked = ChckBitOnValue(RelaysReg, 4)

            If ChckBitOnValue(RelaysReg, 5) Then
                CmbBx_FuelVolumeUnit.SelectedIndex = 1
            Else
                CmbBx_FuelVolumeUnit.SelectedIndex = 0
            End If

            ChckBx_Cnfg_SmsOnEngineRunStop.Checked = ChckBitOnValue(RelaysReg, 6)
            ChckBx_Cnfg_EMailOnEngineRunStop.Checked = ChckBitOnValue(RelaysReg, 7)

            If ChckBitOnValue(RelaysReg, 8) Then
                CmbBx_FuelCntType.SelectedIndex = 1
            Else
                CmbBx_FuelCntType.SelectedIndex = 0
            End If

            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = ChckBitOnValue(RelaysReg, 9) 'dual equal event aging
            ChckBx_Cnfg_CTSec.Checked = ChckBitOnValue(RelaysReg, 10)
            ChckBx_Cnfg_StpStsScr.Checked = ChckBitOnValue(RelaysReg, 13)
            ChckBx_Cnfg_GSMLocActive.Checked = ChckBitOnValue(RelaysReg, 14)

            ' Each limit label helper is passed the same &HFF argument, after the register values
            ' above have been applied.
            GensVoltLimLblSet(&HFF) 'Gen, Min and Max Volt Config
            GensFrqLimLblSet(&HFF)
            MainsVoltLimLblSet(&HFF)
            MainsFrqLimLblSet(&HFF)
            EngRpmLimLblSet(&HFF)


            '********************************************************************************************
            'Exercise Mode Load Option
            RelaysReg = CnfgPrgPrm.BitParam(0)
            ' RelaysReg is set back to BitParam(0) just before this line, because it last held
            ' BitParam(3).
            ChckBx_Cnfg_MdExrOnLd.Checked = ChckBitOnValue(RelaysReg, 3)


            '***************************************  D200MK1.3  ***************************************
            ChckBx_Cnfg_MdExrEnb.Checked = ChckBitOnValue(RelaysReg, 15)

            ' The exercise-enable box must be set first, since its Checked value decides whether
            ' the exercise group boxes are enabled.
            ExrcsPageGrpBxEnable(ChckBx_Cnfg_MdExrEnb.Checked)

            'Exercis week and day
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk1, CnfgExtrPrm.SRegParam(30) And &HFF)
            ' Each of the seven exercise slots uses three CnfgExtrPrm registers starting at 30.
            ' The first packs the week index in its low byte and the day index in its high byte,
            ' e.g. &H0302 gives week 2 and day 3. The next two hold the start time and the
            ' duration, converted by CnvrtDtTmIntToStr.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay1, (CnfgExtrPrm.SRegParam(30) >> 8))
            DtTmPckr_ExrStrTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(31))
            DtTmPckr_ExrDrtTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(32))

            ' Slot 2 uses registers 33 to 35, and each later slot moves on by 3, up to slot 7 at
            ' 48 to 50.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk2, CnfgExtrPrm.SRegParam(33) And &HFF)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay2, (CnfgExtrPrm.SRegParam(33) >> 8))
            DtTmPckr_ExrStrTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(34))
            DtTmPckr_ExrDrtTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(35))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk3, CnfgExtrPrm.SRegParam(36) And &HFF)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay3, (CnfgExtrPrm.SRegParam(36) >> 8))
            DtTmPckr_ExrStrTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(37))
            DtTmPckr_ExrDrtTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(38))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk4, CnfgExtrPrm.SRegParam(39) And &HFF)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay4, (CnfgExtrPrm.SRegParam(39) >> 8))
            DtTmPckr_ExrStrTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(40))
            DtTmPckr_ExrDrtTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(41))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk5, CnfgExtrPrm.SRegParam(42) And &HFF)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay5, (CnfgExtrPrm.SRegParam(42) >> 8))
            DtTmPckr_ExrStrTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(43))
            DtTmPckr_ExrDrtTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(44))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk6, CnfgExtrPrm.SRegParam(45) And &HFF)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay6, (CnfgExtrPrm.SRegParam(45) >> 8))
            DtTmPckr_ExrStrTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(46))
            DtTmPckr_ExrDrtTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(47))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk7, CnfgExtrPrm.SRegParam(48) And &HFF)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay7, (CnfgExtrPrm.SRegParam(48) >> 8))
            DtTmPckr_ExrStrTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(49))
            DtTmPckr_ExrDrtTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(50))


            ' Each weekday's schedule list has 24 items split over two registers: all 16 bits of
            ' the first set items 0 to 15, and the low 8 bits of the second set items 16 to 23.
            ' Monday to Sunday use register pairs 16/17 through 28/29.
            RelaysReg = CnfgExtrPrm.SRegParam(16)
            For j = 0 To 15
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(j, ChckBitOnValue(RelaysReg, j))
            Next

            RelaysReg = CnfgExtrPrm.SRegParam(17)
            ' Only bits 0 to 7 of the second register are read, so its upper byte never affects
            ' the list.
            For j = 0 To 7
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(j + 16, ChckBitOnValue(RelaysReg, j))
            Next

            RelaysReg = CnfgExtrPrm.SRegParam(18)
            For j = 0 To 15
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(j, ChckBitOnValue(RelaysReg, j))
            Next

            ' Tuesday's second register index is taken from HarmChnIxMax rather than a literal
            ' number.
            RelaysReg = CnfgExtrPrm.SRegParam(HarmChnIxMax)
            For j = 0 To 7
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(j + 16, ChckBitOnValue(RelaysReg, j))
            Next

            RelaysReg = CnfgExtrPrm.SRegParam(20)
            For j = 0 To 15
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(j, ChckBitOnValue(RelaysReg, j))
            Next

            RelaysReg = CnfgExtrPrm.SRegParam(21)
            For j = 0 To 7
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(j + 16, ChckBitOnValue(RelaysReg, j))
            Next

            RelaysReg = CnfgExtrPrm.SRegParam(22)
            For j = 0 To 15
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(j, ChckBitOnValue(RelaysReg, j))
            Next

            RelaysReg = CnfgExtrPrm.SRegParam(23)
            For j = 0 To 7
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(j + 16, ChckBitOnValue(RelaysReg, j))
            Next

            RelaysReg = CnfgExtrPrm.SRegParam(24)
            For j = 0 To 15
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(j, ChckBitOnValue(RelaysReg, j))
            Next

            RelaysReg = CnfgExtrPrm.SRegParam(25)
            For j = 0 To 7
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(j + 16, ChckBitOnValue(RelaysReg, j))
            Next

            RelaysReg = CnfgExtrPrm.SRegParam(26)
            For j = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(j, ChckBitOnValue(RelaysReg, j))
            Next

            RelaysReg = CnfgExtrPrm.SRegParam(27)
            For j = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(j + 16, ChckBitOnValue(RelaysReg, j))
            Next

            RelaysReg = CnfgExtrPrm.SRegParam(28)
            For j = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(j, ChckBitOnValue(RelaysReg, j))
            Next

            RelaysReg = CnfgExtrPrm.SRegParam(29)
            For j = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(j + 16, ChckBitOnValue(RelaysReg, j))
            Next
            '***************************************  D200MK1.3 END ************************************************************
            '********************************************************************************************************************

            RelaysReg = CnfgPrgPrm.BitParam(2)
            ' The BitParam(2) bits used here cover CT direction, IP-change alerts, the Ethernet
            ' and GPRS gateways, engine and load events, and the remote lock.
            ChckBx_Cnfg_RvrsCTDir.Checked = ChckBitOnValue(RelaysReg, 1)
            ChckBx_Cnfg_SmsOnIPChng.Checked = ChckBitOnValue(RelaysReg, 2)
            ChckBx_Cnfg_EMailOnIPChng.Checked = ChckBitOnValue(RelaysReg, 3)

            ChckBx_Cnfg_EthrntGtwyEnb.Checked = ChckBitOnValue(RelaysReg, 6)
            ChckBx_Cnfg_GprsGtWyEnb.Checked = ChckBitOnValue(RelaysReg, 7)

            ChckBx_Cnfg_EvntEngStr.Checked = ChckBitOnValue(RelaysReg, 8)
            ChckBx_Cnfg_EvntEngStp.Checked = ChckBitOnValue(RelaysReg, 9)
            ChckBx_Cnfg_EvntGnsOnLd.Checked = ChckBitOnValue(RelaysReg, 10)
            ChckBx_Cnfg_EvntGnsOffLd.Checked = ChckBitOnValue(RelaysReg, 11)

            ChckBx_Cnfg_RmtLckEn.Checked = ChckBitOnValue(RelaysReg, 12) 'remote lock 


            SetNumUpDwnValue(NumUpDwn_Cnfg_DtLogPeriod, CnfgPrgPrm.SRegParam(56))
            SetNumUpDwnValue(NumUpDwn_Cnfg_BckLghOffTmr, CnfgPrgPrm.SRegParam(57))
            SetNumUpDwnValue(NumUpDwn_Cnfg_PriorToTransfer_Tmr, CnfgPrgPrm.SRegParam(58))
            ' The local time zone is stored with an offset of 12, so a register value of 14 shows
            ' as +2 and 0 shows as -12.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LclTmZn, CnfgPrgPrm.SRegParam(59) - 12)

            RelaysReg = CnfgPrgPrm.BitParam(4)
            ' The Modbus master flag is located by the ModbusMasterActiveIx bit index instead of a
            ' literal bit number.
            ChckBx_Cnfg_MdbMstrAct.Checked = ChckBitOnValue(RelaysReg, ModbusMasterActiveIx)

            ' The SNTP refresh rate and the two port numbers are read from the WRegParam word
            ' registers.
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTP_RfrshRt, CnfgPrgPrm.WRegParam(3))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort1, CnfgPrgPrm.WRegParam(1))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort2, CnfgPrgPrm.WRegParam(2))

            ' Both SNTP server addresses are held as character data and turned into text by
            ' ChrToStr before being shown in the masked boxes.
            MskdTxtBx_Cnfg_SNTPAdr1.Text = ChrToStr(CnfgPrgPrm.SNTPAddr1)
            MskdTxtBx_Cnfg_SNTPAdr2.Text = ChrToStr(CnfgPrgPrm.SNTPAddr2)

            ' Decimal division keeps fractional steps, e.g. WRegParam(4) = 35 shows as 3.5.
            SetNumUpDwnValue(NumericUpDown4, CnfgPrgPrm.WRegParam(4) / 10D) 'Engine Running Time Before Warm Up Time
            ' This register is halved instead of divided by 10, so a stored 7 shows as 3.5.
            SetNumUpDwnValue(NumericUpDown5, CnfgPrgPrm.WRegParam(5) / 2D) 'Engine Running Time Before Cool Down Time
            SetNumUpDwnValue(NumericUpDown2, CnfgPrgPrm.WRegParam(6) / 10D)
            '****************************************************************************************************************************


        Catch ex As Exception
            ' The message includes ex.ToString with its stack trace, unlike the shorter ex.Message
            ' used in ChckBitOnValue.
            If ShowExceptionMessage Then MessageBox.Show("SetPageModuleConfig() ---> : " & vbNewLine & ex.ToString, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
