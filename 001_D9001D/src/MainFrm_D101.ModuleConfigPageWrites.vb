' Copies the module's stored configuration into the Windows Forms controls of the module
' configuration page, reading word registers and bit words from CnfgPrgPrm and CnfgExtrPrm.
' SetPageModuleConfig walks those registers in a fixed order. It turns plain registers into
' numeric and combo box values, single bits into check boxes and radio or two-state combo choices,
' and packed registers into exercise slots and weekly schedules. Values are scaled, offset or
' clamped on the way in. Both parameter objects must already be filled before the page is shown,
' because the method only reads them.
Imports System.DBNull
Imports System.IO.Ports
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.Net.Mail
Imports System.Xml.XPath
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    Private Sub SetPageModuleConfig()
        ' All steps share one Try block, so the first exception ends the fill there. Controls set
        ' before the failing step keep their new values, and those after it keep whatever they
        ' showed before.
        Try
            Dim BitData As UInt16
            Dim LongData As Integer
            Dim UIntData As UInt16
            Dim UnitMaxValue As UInt16 = 0

            SetNumUpDwnValue(NumUpDwn_Cnfg_LcdCntrst, CnfgPrgPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ScrnScrlTmr, CnfgPrgPrm.SRegParam(1))
            SetNumUpDwnValue(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses, CnfgPrgPrm.SRegParam(6))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RtcCoef, CnfgPrgPrm.SRegParam(16))
            SetCmbBxIndex(CmbBx_Cnfg_GDefDsply, CnfgPrgPrm.SRegParam(3))
            SetCmbBxIndex(CmbBx_Cnfg_Lng, CnfgPrgPrm.SRegParam(2))
            ' DeviceType 1 allows unit functionality indexes up to 5; type 2 and every other type
            ' allow up to 3.
            If DeviceType = 1 Then
                UnitMaxValue = 5
            ElseIf DeviceType = 2 Then
                UnitMaxValue = 3
            Else
                UnitMaxValue = 3
            End If

            ' A stored index above the device's limit is clamped rather than rejected; for
            ' example, register 44 holding 4 on DeviceType 2 selects index 3.
            If (CnfgPrgPrm.SRegParam(44) > UnitMaxValue) Then
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, UnitMaxValue)
            Else
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, CnfgPrgPrm.SRegParam(44))
            End If
            ' Registers 15 and 43 are stored in steps of 5, so a stored 20 shows as 100.
            LongData = CnfgPrgPrm.SRegParam(15) * 5
            ' The product is an Integer; masking with 65535 keeps only the low 16 bits so CUShort
            ' cannot overflow. For example, 13108 * 5 = 65540 shows as 4.
            UIntData = CUShort(LongData And 65535)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOn, UIntData)

            LongData = CnfgPrgPrm.SRegParam(43) * 5
            UIntData = CUShort(LongData And 65535)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOff, UIntData)

            SetNumUpDwnValue(NumUpDwn_Cnfg_AlrmRly, CnfgPrgPrm.SRegParam(5))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FltHldOf, CnfgPrgPrm.SRegParam(4))

            ' BitParam(1) holds the event-logging flags and several page options, one bit per
            ' check box.
            BitData = CnfgPrgPrm.BitParam(1)
            ChckBx_Cnfg_StsPrmptEn.Checked = ChckBitOnValue(BitData, 14)
            ChckBx_Cnfg_RemConEn.Checked = ChckBitOnValue(BitData, 12)
            ChckBx_Cnfg_EngCntOnly.Checked = ChckBitOnValue(BitData, 13)
            ChckBx_Cnfg_EvntPrdc.Checked = ChckBitOnValue(BitData, 5)
            ChckBx_Cnfg_EvntMdChng.Checked = ChckBitOnValue(BitData, 6)
            ChckBx_Cnfg_EvntMnFail.Checked = ChckBitOnValue(BitData, 7)
            ChckBx_Cnfg_EvntMnRstr.Checked = ChckBitOnValue(BitData, 8)
            ChckBx_Cnfg_EvntShtDwn.Checked = ChckBitOnValue(BitData, 9)
            ChckBx_Cnfg_EvntLdDmp.Checked = ChckBitOnValue(BitData, 10)
            ChckBx_Cnfg_EvntWrn.Checked = ChckBitOnValue(BitData, 11)
            ChckBx_Cnfg_EvntPgmEnt.Checked = ChckBitOnValue(BitData, 15)
            ' This reads BitParam(2) directly and leaves BitData unchanged, so the radio and combo
            ' choices below still decode BitParam(1).
            ChckBx_Cnfg_EthrntGtwyEnb.Checked = ChckBitOnValue(CnfgPrgPrm.BitParam(2), 6)

            ' Bit 3 picks which of the two current transformer location radio buttons is set; the
            ' code sets only one of them to True.
            If ChckBitOnValue(BitData, 3) Then
                RdBtn_Cnfg_CTLctn_Load.Checked = True
            Else
                RdBtn_Cnfg_CTLctn_Gens.Checked = True
            End If

            ' A single bit selects between the first two exercise period entries, so only indexes
            ' 0 and 1 can come from here.
            If ChckBitOnValue(BitData, 4) Then
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1
            Else
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            End If

            ' BitParam(0) is decoded again further down for the exercise flags, because BitData is
            ' reused in between.
            BitData = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_IntAlrmRly.Checked = ChckBitOnValue(BitData, 0)
            ChckBx_Cnfg_WrnBfrStrt.Checked = ChckBitOnValue(BitData, 12)
            ChckBx_Cnfg_LtchAllWrn.Checked = ChckBitOnValue(BitData, 13)
            ChckBx_Cnfg_EmrBckUp.Checked = ChckBitOnValue(BitData, 2)
            ChckBx_Cnfg_DlydSimMain.Checked = ChckBitOnValue(BitData, 4)
            ChckBx_Cnfg_OilPrsSwPr.Checked = ChckBitOnValue(BitData, 9)

            BitData = CnfgPrgPrm.BitParam(2)
            ChckBx_Cnfg_CheckUnitNotTested.Checked = ChckBitOnValue(BitData, 13)
            ChckBx_Cnfg_DisStopLoadDump.Checked = ChckBitOnValue(BitData, 14)

            ' BitParam(3) mixes check boxes with two-state combos: bit 5 picks the fuel volume
            ' unit and bit 8 the fuel counter type.
            BitData = CnfgPrgPrm.BitParam(3)
            ChckBx_Cnfg_SmsCommandsEnb.Checked = ChckBitOnValue(BitData, 0)
            ChckBx_Cnfg_OpenWithLastMode.Checked = ChckBitOnValue(BitData, 1)
            ChckBx_Cnfg_CheckAutoNotReady.Checked = ChckBitOnValue(BitData, 3)
            ChckBx_Cnfg_EMailOnMainsChange.Checked = ChckBitOnValue(BitData, 2)
            ChckBx_FuelCounterPulsesFromMPU.Checked = ChckBitOnValue(BitData, 4)
            If ChckBitOnValue(BitData, 5) Then
                CmbBx_FuelVolumeUnit.SelectedIndex = 1
            Else
                CmbBx_FuelVolumeUnit.SelectedIndex = 0
            End If
            ChckBx_Cnfg_SmsOnEngineRunStop.Checked = ChckBitOnValue(BitData, 6)
            ChckBx_Cnfg_EMailOnEngineRunStop.Checked = ChckBitOnValue(BitData, 7)
            If ChckBitOnValue(BitData, 8) Then
                CmbBx_FuelCntType.SelectedIndex = 1
            Else
                CmbBx_FuelCntType.SelectedIndex = 0
            End If

            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = ChckBitOnValue(BitData, 9)
            ChckBx_Cnfg_CTSec.Checked = ChckBitOnValue(BitData, 10)
            ChckBx_Cnfg_StpStsScr.Checked = ChckBitOnValue(BitData, 13)
            ChckBx_Cnfg_GSMLocActive.Checked = ChckBitOnValue(BitData, 14)

            ''Limits
            GensVoltLimLblSet(255)
            GensFrqLimLblSet(255)
            MainsVoltLimLblSet(255)
            MainsFrqLimLblSet(255)
            EngRpmLimLblSet(255)

            ''Exerecise
            BitData = CnfgPrgPrm.BitParam(0)
            ' BitData still holds BitParam(3) at this point, so BitParam(0) is read again to get
            ' the exercise bits 3 and 15.
            ChckBx_Cnfg_MdExrOnLd.Checked = ChckBitOnValue(BitData, 3)
            ChckBx_Cnfg_MdExrEnb.Checked = ChckBitOnValue(BitData, 15)

            ' This runs after the enable box is set, so the exercise group boxes follow the stored
            ' enable bit.
            ExrcsPageGrpBxEnable(ChckBx_Cnfg_MdExrEnb.Checked)

            ' Each exercise slot uses three consecutive CnfgExtrPrm registers: a packed selector,
            ' a start time and a duration. The selector's low byte is the week index and its high
            ' byte the day index, so 0x0302 gives week 2 and day 3. Seven slots cover registers 30
            ' through 50.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk1, CnfgExtrPrm.SRegParam(30) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay1, CnfgExtrPrm.SRegParam(30) >> 8)
            ' The stored time value goes through CnvrtDtTmIntToStr and then CDate. If the text
            ' cannot be parsed as a date, CDate throws and the rest of the page is left unfilled.
            DtTmPckr_ExrStrTm1.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(31)))
            DtTmPckr_ExrDrtTm1.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(32)))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk2, CnfgExtrPrm.SRegParam(33) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay2, CnfgExtrPrm.SRegParam(33) >> 8)
            DtTmPckr_ExrStrTm2.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(34)))
            DtTmPckr_ExrDrtTm2.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(35)))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk3, CnfgExtrPrm.SRegParam(36) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay3, CnfgExtrPrm.SRegParam(36) >> 8)
            DtTmPckr_ExrStrTm3.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(37)))
            DtTmPckr_ExrDrtTm3.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(38)))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk4, CnfgExtrPrm.SRegParam(39) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay4, CnfgExtrPrm.SRegParam(39) >> 8)
            DtTmPckr_ExrStrTm4.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(40)))
            DtTmPckr_ExrDrtTm4.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(41)))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk5, CnfgExtrPrm.SRegParam(42) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay5, CnfgExtrPrm.SRegParam(42) >> 8)
            DtTmPckr_ExrStrTm5.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(43)))
            DtTmPckr_ExrDrtTm5.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(44)))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk6, CnfgExtrPrm.SRegParam(45) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay6, CnfgExtrPrm.SRegParam(45) >> 8)
            DtTmPckr_ExrStrTm6.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(46)))
            DtTmPckr_ExrDrtTm6.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(47)))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk7, CnfgExtrPrm.SRegParam(48) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay7, CnfgExtrPrm.SRegParam(48) >> 8)
            DtTmPckr_ExrStrTm7.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(49)))
            DtTmPckr_ExrDrtTm7.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(50)))

            ' Each weekday schedule spans two registers, Monday 16 and 17 through Sunday 28 and
            ' 29. All 16 bits of the first map to items 0 to 15. Only bits 0 to 7 of the second
            ' map to items 16 to 23, so bit 0 of register 17 checks Monday item 16.
            BitData = CnfgExtrPrm.SRegParam(16)
            For i = 0 To 15
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(i, ChckBitOnValue(BitData, i))
            Next
            BitData = CnfgExtrPrm.SRegParam(17)
            For i = 0 To 7
                ' Each weekday list must hold at least 24 items, or SetItemChecked throws for the
                ' higher indexes.
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(i + 16, ChckBitOnValue(BitData, i))
            Next

            BitData = CnfgExtrPrm.SRegParam(18)
            For i = 0 To 15
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(i, ChckBitOnValue(BitData, i))
            Next
            BitData = CnfgExtrPrm.SRegParam(19)
            For i = 0 To 7
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(i + 16, ChckBitOnValue(BitData, i))
            Next

            BitData = CnfgExtrPrm.SRegParam(20)
            For i = 0 To 15
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(i, ChckBitOnValue(BitData, i))
            Next
            BitData = CnfgExtrPrm.SRegParam(21)
            For i = 0 To 7
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(i + 16, ChckBitOnValue(BitData, i))
            Next

            BitData = CnfgExtrPrm.SRegParam(22)
            For i = 0 To 15
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(i, ChckBitOnValue(BitData, i))
            Next
            BitData = CnfgExtrPrm.SRegParam(23)
            For i = 0 To 7
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(i + 16, ChckBitOnValue(BitData, i))
            Next

            BitData = CnfgExtrPrm.SRegParam(24)
            For i = 0 To 15
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(i, ChckBitOnValue(BitData, i))
            Next
            BitData = CnfgExtrPrm.SRegParam(25)
            For i = 0 To 7
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(i + 16, ChckBitOnValue(BitData, i))
            Next

            BitData = CnfgExtrPrm.SRegParam(26)
            For i = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i, ChckBitOnValue(BitData, i))
            Next
            BitData = CnfgExtrPrm.SRegParam(27)
            For i = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i + 16, ChckBitOnValue(BitData, i))
            Next

            BitData = CnfgExtrPrm.SRegParam(28)
            For i = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i, ChckBitOnValue(BitData, i))
            Next
            BitData = CnfgExtrPrm.SRegParam(29)
            For i = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i + 16, ChckBitOnValue(BitData, i))
            Next
            '''''''''''''''Additional settings''''''''''''''
            BitData = CnfgPrgPrm.BitParam(2)

            ' BitParam(2) is decoded once more here for the CT direction, gateway, engine and
            ' generator event, and remote lock flags. Its bits 6, 13 and 14 were already applied
            ' above.
            ChckBx_Cnfg_RvrsCTDir.Checked = ChckBitOnValue(BitData, 1)
            ChckBx_Cnfg_SmsOnIPChng.Checked = ChckBitOnValue(BitData, 2)
            ChckBx_Cnfg_GprsGtWyEnb.Checked = ChckBitOnValue(BitData, 7)
            ChckBx_Cnfg_EvntEngStr.Checked = ChckBitOnValue(BitData, 8)
            ChckBx_Cnfg_EvntEngStp.Checked = ChckBitOnValue(BitData, 9)
            ChckBx_Cnfg_EvntGnsOnLd.Checked = ChckBitOnValue(BitData, 10)
            ChckBx_Cnfg_EvntGnsOffLd.Checked = ChckBitOnValue(BitData, 11)
            ChckBx_Cnfg_RmtLckEn.Checked = ChckBitOnValue(BitData, 12)

            SetNumUpDwnValue(NumUpDwn_Cnfg_BckLghOffTmr, CnfgPrgPrm.SRegParam(57))
            SetNumUpDwnValue(NumUpDwn_Cnfg_PriorToTransfer_Tmr, CnfgPrgPrm.SRegParam(58))
            ' Register 59 stores the time zone offset by 12, so a stored 14 shows as +2 and a
            ' stored 0 as -12.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LclTmZn, CnfgPrgPrm.SRegParam(59) - 12)

            BitData = CnfgPrgPrm.BitParam(4)
            ' The Modbus master bit position comes from ModbusMasterActiveIx rather than a fixed
            ' literal.
            ChckBx_Cnfg_MdbMstrAct.Checked = ChckBitOnValue(BitData, ModbusMasterActiveIx)
            ' The SNTP refresh rate and the two server ports come from WRegParam entries 3, 1 and
            ' 2, not from the SRegParam words used above.
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTP_RfrshRt, CnfgPrgPrm.WRegParam(3))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort1, CnfgPrgPrm.WRegParam(1))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort2, CnfgPrgPrm.WRegParam(2))
            ' ChrToStr turns the stored SNTP server addresses into text for the masked text boxes.
            MskdTxtBx_Cnfg_SNTPAdr1.Text = ChrToStr(CnfgPrgPrm.SNTPAddr1)
            MskdTxtBx_Cnfg_SNTPAdr2.Text = ChrToStr(CnfgPrgPrm.SNTPAddr2)
        Catch ex As Exception
            If False Then
                MessageBox.Show("SetPageModuleConfig() ---> : " & vbCrLf & ex.ToString, MsgBxPrgTitleStr,
                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

End Class
End Namespace
