' Converts raw device register values into display form and fills the module configuration page of
' the main form from them. SetPageModuleConfig reads word and bit registers from CnfgPrgPrm and
' CnfgExtrPrm and pushes each value into a control. ChckBitOnValue splits bit registers into check
' boxes, radio buttons and two-state combo boxes, and CnvrtDtTmIntToStr turns packed time words
' into values for the exercise time pickers. The helpers catch their own errors and return
' fallback values, while an error in the page loader stops loading at that point and reports it.
Imports DT_Logo
Imports System.Net.Sockets

Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

#Region "CnvrtIpBytToStr"

    ''' <summary>
    ''' Joins four bytes as zero-padded three-digit groups with no separators, so {192,168,1,5}
    ''' gives "192168001005"; an array with fewer than four elements or Nothing throws inside the
    ''' Try and returns an empty string.
    ''' </summary>
    Private Function CnvrtIpBytToStr(ByVal IpVal As Byte()) As String
        Try
            CnvrtIpBytToStr = ""

            CnvrtIpBytToStr = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal(0), IpVal(1), IpVal(2), IpVal(3))
        Catch ex As Exception
            ' The message box sits behind a constant False, so failures are silent and only the
            ' fallback value reaches the caller.
            If False Then
                MsgBox("CnvrtIpBytToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            CnvrtIpBytToStr = ""
        End Try

    End Function

#End Region

#Region "CnvrtDtTmIntToStr"

    ''' <summary>
    ''' Unpacks a time word whose low byte is placed in the hour slot and high byte in the minute
    ''' slot: 7688 (0x1E08) gives hour 8 and minute 30, so "01.01.2001 08:30"; the fixed date lets
    ''' the string be assigned to a picker's Value, and only the time part carries data.
    ''' </summary>
    Private Function CnvrtDtTmIntToStr(ByVal DtTMVal As UShort) As String
        Try
            Dim DtTMString As String = ""
            ' No range check is made, so a low byte above 23 or a high byte above 59 passes into
            ' the string unchanged.
            DtTMString = String.Format("01.01.2001 {0:00}:{1:00}", DtTMVal And 255, CUShort(DtTMVal >> 8))

            CnvrtDtTmIntToStr = DtTMString
        Catch ex As Exception
            If False Then
                MsgBox("CnvrtDtTmIntToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' Fallback is midnight on the same fixed date, keeping the result convertible for the
            ' caller.
            CnvrtDtTmIntToStr = "01.01.2001 00:00"
        End Try
    End Function

#End Region

#Region "ChckBitOnValue"
    ''' <summary>
    ''' Returns True when Val and BSET(BitIx) have any set bit in common, and False otherwise; any
    ''' exception while evaluating also yields False rather than propagating.
    ''' </summary>
    Private Function ChckBitOnValue(ByVal Val As UShort, ByVal BitIx As Integer) As Boolean
        Try
            If (Val And BSET(BitIx)) <> 0 Then
                ChckBitOnValue = True
            Else
                ChckBitOnValue = False
            End If
        Catch ex As Exception
            ChckBitOnValue = False
            If False Then
                MsgBox("ChckBitOnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Function
#End Region

#Region "SetPageModuleConfig"
    ''' <summary>
    ''' Loads every module setting from the cached parameter blocks into the page's controls; it
    ''' only reads the registers and does not write anything back to them.
    ''' </summary>
    Private Sub SetPageModuleConfig()
        Try
            Dim BtVl As UShort
            Dim TmpInt As Integer
            Dim FuelFnctnmaxltd As UShort
            SetNumUpDwnValue(NumUpDwn_Cnfg_LcdCntrst, CnfgPrgPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ScrnScrlTmr, CnfgPrgPrm.SRegParam(1))
            SetNumUpDwnValue(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses, CnfgPrgPrm.SRegParam(6))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RtcCoef, CnfgPrgPrm.SRegParam(16))
            SetCmbBxIndex(CmbBx_Cnfg_GDefDsply, CnfgPrgPrm.SRegParam(3))
            SetCmbBxIndex(CmbBx_Cnfg_Lng, CnfgPrgPrm.SRegParam(2))
            'limit control unit functioning
            FuelFnctnmaxltd = 0
            ' Caps the unit functionality index by device type: type 1 allows up to 5, every other
            ' type up to 3.
            If DeviceType = 1 Then
                FuelFnctnmaxltd = 5
            ElseIf DeviceType = 2 Then
                FuelFnctnmaxltd = 3
            Else
                FuelFnctnmaxltd = 3
            End If
            ' A stored value above the cap is shown as the cap itself, e.g. a stored 4 on a type 2
            ' device selects index 3.
            If CnfgPrgPrm.SRegParam(44) > FuelFnctnmaxltd Then
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, FuelFnctnmaxltd)
            Else
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, CnfgPrgPrm.SRegParam(44))
            End If
            ' Flashing relay functioning
            TmpInt = CnfgPrgPrm.SRegParam(15) * 5
            ' The register is scaled by 5 for display, and the mask keeps only the low 16 bits so
            ' the result fits the UShort: 12 shows as 60, while 66000 would wrap to 464.
            BtVl = TmpInt And 65535
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOn, BtVl)

            TmpInt = CnfgPrgPrm.SRegParam(43) * 5
            BtVl = TmpInt And 65535
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOff, BtVl)

            SetNumUpDwnValue(NumUpDwn_Cnfg_AlrmRly, CnfgPrgPrm.SRegParam(5))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FltHldOf, CnfgPrgPrm.SRegParam(4))
            ' BitParam(1) holds the status prompt, remote control and event logging flags, each
            ' taken from its own bit position.
            BtVl = CnfgPrgPrm.BitParam(1)
            ChckBx_Cnfg_StsPrmptEn.Checked = ChckBitOnValue(BtVl, 14)
            ChckBx_Cnfg_RemConEn.Checked = ChckBitOnValue(BtVl, 12)
            ChckBx_Cnfg_EngCntOnly.Checked = ChckBitOnValue(BtVl, 13)
            ChckBx_Cnfg_EvntPrdc.Checked = ChckBitOnValue(BtVl, 5)
            ChckBx_Cnfg_EvntMdChng.Checked = ChckBitOnValue(BtVl, 6)
            ChckBx_Cnfg_EvntMnFail.Checked = ChckBitOnValue(BtVl, 7)
            ChckBx_Cnfg_EvntMnRstr.Checked = ChckBitOnValue(BtVl, 8)
            ChckBx_Cnfg_EvntShtDwn.Checked = ChckBitOnValue(BtVl, 9)
            ChckBx_Cnfg_EvntLdDmp.Checked = ChckBitOnValue(BtVl, 10)
            ChckBx_Cnfg_EvntWrn.Checked = ChckBitOnValue(BtVl, 11)
            ChckBx_Cnfg_EvntPgmEnt.Checked = ChckBitOnValue(BtVl, 15)

            ' Bit 3 chooses between the two mutually exclusive radio buttons, so exactly one of
            ' them ends up checked.
            If ChckBitOnValue(BtVl, 3) = True Then
                RdBtn_Cnfg_CTLctn_Load.Checked = True
            Else
                RdBtn_Cnfg_CTLctn_Gens.Checked = True
            End If
            ' A single bit selects between the only two combo entries, index 1 when set and 0 when
            ' clear.
            If ChckBitOnValue(BtVl, 4) = True Then
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1
            Else
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            End If
            BtVl = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_IntAlrmRly.Checked = ChckBitOnValue(BtVl, 0)
            ChckBx_Cnfg_WrnBfrStrt.Checked = ChckBitOnValue(BtVl, 12)
            ChckBx_Cnfg_LtchAllWrn.Checked = ChckBitOnValue(BtVl, 13)
            ChckBx_Cnfg_EmrBckUp.Checked = ChckBitOnValue(BtVl, 2)
            ChckBx_Cnfg_DlydSimMain.Checked = ChckBitOnValue(BtVl, 4)
            ChckBx_Cnfg_OilPrsSwPr.Checked = ChckBitOnValue(BtVl, 9)

            BtVl = CnfgPrgPrm.BitParam(2)
            ChckBx_Cnfg_CheckUnitNotTested.Checked = ChckBitOnValue(BtVl, 13)
            ChckBx_Cnfg_DisStopLoadDump.Checked = ChckBitOnValue(BtVl, 14)

            BtVl = CnfgPrgPrm.BitParam(3)
            ChckBx_Cnfg_SmsCommandsEnb.Checked = ChckBitOnValue(BtVl, 0)
            ChckBx_Cnfg_OpenWithLastMode.Checked = ChckBitOnValue(BtVl, 1)
            ChckBx_Cnfg_CheckAutoNotReady.Checked = ChckBitOnValue(BtVl, 3)
            ChckBx_Cnfg_EMailOnMainsChange.Checked = ChckBitOnValue(BtVl, 2)

            ' Bits 4, 5 and 8 of BitParam(3) configure fuel counting, with bits 5 and 8 each
            ' mapped to a two-entry combo box.
            ChckBx_FuelCounterPulsesFromMPU.Checked = ChckBitOnValue(BtVl, 4)
            If ChckBitOnValue(BtVl, 5) = True Then
                CmbBx_FuelVolumeUnit.SelectedIndex = 1
            Else
                CmbBx_FuelVolumeUnit.SelectedIndex = 0
            End If
            ChckBx_Cnfg_SmsOnEngineRunStop.Checked = ChckBitOnValue(BtVl, 6)
            ChckBx_Cnfg_EMailOnEngineRunStop.Checked = ChckBitOnValue(BtVl, 7)
            If ChckBitOnValue(BtVl, 8) = True Then
                CmbBx_FuelCntType.SelectedIndex = 1
            Else
                CmbBx_FuelCntType.SelectedIndex = 0
            End If
            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = ChckBitOnValue(BtVl, 9)
            ChckBx_Cnfg_CTSec.Checked = ChckBitOnValue(BtVl, 10)
            ChckBx_Cnfg_StpStsScr.Checked = ChckBitOnValue(BtVl, 13)
            ChckBx_Cnfg_GSMLocActive.Checked = ChckBitOnValue(BtVl, 14)
            '================= gens voltage frequency ====================================
            GensVoltLimLblSet(255)
            GensFrqLimLblSet(255)
            '================= mains voltage frequency ====================================
            MainsVoltLimLblSet(255)
            MainsFrqLimLblSet(255)
            EngRpmLimLblSet(255)
            '-----exercises------------------------------
            BtVl = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_MdExrOnLd.Checked = ChckBitOnValue(BtVl, 3)
            ChckBx_Cnfg_MdExrEnb.Checked = ChckBitOnValue(BtVl, 15)
            ' Called after the enable box is set so the exercise group boxes are enabled or
            ' disabled to match the loaded flag.
            ExrcsPageGrpBxEnable(ChckBx_Cnfg_MdExrEnb.Checked)
            ' Each of the seven exercise slots uses three consecutive registers starting at 30:
            ' the low byte of the first selects the week combo and its high byte the day combo,
            ' e.g. 0x0302 gives week index 2 and day index 3; the next two registers are the start
            ' and duration times.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk1, CUShort(CnfgExtrPrm.SRegParam(30) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay1, CUShort(CnfgExtrPrm.SRegParam(30) >> 8))
            ' The returned string is converted on assignment to the picker's Value; a string that
            ' cannot be converted throws and ends loading in the outer Catch.
            DtTmPckr_ExrStrTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(31))
            DtTmPckr_ExrDrtTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(32))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk2, CUShort(CnfgExtrPrm.SRegParam(33) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay2, CUShort(CnfgExtrPrm.SRegParam(33) >> 8))
            DtTmPckr_ExrStrTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(34))
            DtTmPckr_ExrDrtTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(35))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk3, CUShort(CnfgExtrPrm.SRegParam(36) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay3, CUShort(CnfgExtrPrm.SRegParam(36) >> 8))
            DtTmPckr_ExrStrTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(37))
            DtTmPckr_ExrDrtTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(38))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk4, CUShort(CnfgExtrPrm.SRegParam(39) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay4, CUShort(CnfgExtrPrm.SRegParam(39) >> 8))
            DtTmPckr_ExrStrTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(40))
            DtTmPckr_ExrDrtTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(41))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk5, CUShort(CnfgExtrPrm.SRegParam(42) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay5, CUShort(CnfgExtrPrm.SRegParam(42) >> 8))
            DtTmPckr_ExrStrTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(43))
            DtTmPckr_ExrDrtTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(44))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk6, CUShort(CnfgExtrPrm.SRegParam(45) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay6, CUShort(CnfgExtrPrm.SRegParam(45) >> 8))
            DtTmPckr_ExrStrTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(46))
            DtTmPckr_ExrDrtTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(47))

            ' The seventh slot uses registers 48 to 50, the last of the exercise block.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk7, CUShort(CnfgExtrPrm.SRegParam(48) And 255))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay7, CUShort(CnfgExtrPrm.SRegParam(48) >> 8))
            DtTmPckr_ExrStrTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(49))
            DtTmPckr_ExrDrtTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(50))

            'setting of weekly schedules
            BtVl = CnfgExtrPrm.SRegParam(16)
            For TmpInt = 0 To 15 Step 1
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(TmpInt, ChckBitOnValue(BtVl, TmpInt))
            Next
            BtVl = CnfgExtrPrm.SRegParam(17)
            For TmpInt = 0 To 7 Step 1
                ' The high 8 bits of the second register are not read.
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(TmpInt + 16, ChckBitOnValue(BtVl, TmpInt))
            Next


            BtVl = CnfgExtrPrm.SRegParam(18)
            For TmpInt = 0 To 15 Step 1
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(TmpInt, ChckBitOnValue(BtVl, TmpInt))
            Next
            BtVl = CnfgExtrPrm.SRegParam(19)
            For TmpInt = 0 To 7 Step 1
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(TmpInt + 16, ChckBitOnValue(BtVl, TmpInt))
            Next

            BtVl = CnfgExtrPrm.SRegParam(20)
            For TmpInt = 0 To 15 Step 1
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(TmpInt, ChckBitOnValue(BtVl, TmpInt))
            Next
            BtVl = CnfgExtrPrm.SRegParam(21)
            For TmpInt = 0 To 7 Step 1
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(TmpInt + 16, ChckBitOnValue(BtVl, TmpInt))
            Next
            BtVl = CnfgExtrPrm.SRegParam(22)
            For TmpInt = 0 To 15 Step 1
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(TmpInt, ChckBitOnValue(BtVl, TmpInt))
            Next
            BtVl = CnfgExtrPrm.SRegParam(23)
            For TmpInt = 0 To 7 Step 1
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(TmpInt + 16, ChckBitOnValue(BtVl, TmpInt))
            Next
            BtVl = CnfgExtrPrm.SRegParam(24)
            For TmpInt = 0 To 15 Step 1
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(TmpInt, ChckBitOnValue(BtVl, TmpInt))
            Next
            BtVl = CnfgExtrPrm.SRegParam(25)
            For TmpInt = 0 To 7 Step 1
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(TmpInt + 16, ChckBitOnValue(BtVl, TmpInt))
            Next
            BtVl = CnfgExtrPrm.SRegParam(26)
            For TmpInt = 0 To 15 Step 1
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(TmpInt, ChckBitOnValue(BtVl, TmpInt))
            Next
            BtVl = CnfgExtrPrm.SRegParam(27)
            For TmpInt = 0 To 7 Step 1
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(TmpInt + 16, ChckBitOnValue(BtVl, TmpInt))
            Next
            BtVl = CnfgExtrPrm.SRegParam(28)
            For TmpInt = 0 To 15 Step 1
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(TmpInt, ChckBitOnValue(BtVl, TmpInt))
            Next
            BtVl = CnfgExtrPrm.SRegParam(29)
            For TmpInt = 0 To 7 Step 1
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(TmpInt + 16, ChckBitOnValue(BtVl, TmpInt))
            Next
            ' BitParam(2) is read again because BtVl was last set from the Sunday schedule
            ' register.
            BtVl = CnfgPrgPrm.BitParam(2)
            ChckBx_Cnfg_BzrEnb.Checked = ChckBitOnValue(BtVl, 0)
            ChckBx_Cnfg_RvrsCTDir.Checked = ChckBitOnValue(BtVl, 1)
            ChckBx_Cnfg_SmsOnIPChng.Checked = ChckBitOnValue(BtVl, 2)
            ChckBx_Cnfg_EMailOnIPChng.Checked = ChckBitOnValue(BtVl, 3)
            ChckBx_Cnfg_WebCntrl.Checked = ChckBitOnValue(BtVl, 4)
            ChckBx_Cnfg_WebPrgrm.Checked = ChckBitOnValue(BtVl, 5)
            ChckBx_Cnfg_EthrntGtwyEnb.Checked = ChckBitOnValue(BtVl, 6)
            ChckBx_Cnfg_GprsGtWyEnb.Checked = ChckBitOnValue(BtVl, 7)
            ChckBx_Cnfg_EvntEngStr.Checked = ChckBitOnValue(BtVl, 8)
            ChckBx_Cnfg_EvntEngStp.Checked = ChckBitOnValue(BtVl, 9)
            ChckBx_Cnfg_EvntGnsOnLd.Checked = ChckBitOnValue(BtVl, 10)
            ChckBx_Cnfg_EvntGnsOffLd.Checked = ChckBitOnValue(BtVl, 11)
            ChckBx_Cnfg_RmtLckEn.Checked = ChckBitOnValue(BtVl, 12)
            '=================================================================
            SetNumUpDwnValue(NumUpDwn_Cnfg_DtLogPeriod, CnfgPrgPrm.SRegParam(56))
            SetNumUpDwnValue(NumUpDwn_Cnfg_BckLghOffTmr, CnfgPrgPrm.SRegParam(57))
            SetNumUpDwnValue(NumUpDwn_Cnfg_PriorToTransfer_Tmr, CnfgPrgPrm.SRegParam(58))
            ' The time zone is stored with an offset of 12, so a stored 9 displays as -3, 12 as 0
            ' and 0 as -12.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LclTmZn, CnfgPrgPrm.SRegParam(59) - 12)
            BtVl = CnfgPrgPrm.BitParam(4)
            ' The Modbus master flag's bit position comes from ModbusMasterActiveIx rather than a
            ' literal.
            ChckBx_Cnfg_MdbMstrAct.Checked = ChckBitOnValue(BtVl, ModbusMasterActiveIx)
            ' The SNTP refresh rate and both ports come from word registers 3, 1 and 2, in that
            ' order.
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTP_RfrshRt, CnfgPrgPrm.WRegParam(3))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort1, CnfgPrgPrm.WRegParam(1))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort2, CnfgPrgPrm.WRegParam(2))
            ' The SNTP server addresses are character data converted to text by ChrToStr before
            ' they reach the masked boxes.
            MskdTxtBx_Cnfg_SNTPAdr1.Text = ChrToStr(CnfgPrgPrm.SNTPAddr1)
            MskdTxtBx_Cnfg_SNTPAdr2.Text = ChrToStr(CnfgPrgPrm.SNTPAddr2)
        Catch ex As Exception
            ' Any exception stops loading at the failing step, leaves controls already set with
            ' their new values and shows the full exception text in an error box.
            MessageBox.Show("SetPageModuleConfig() ---> : " & vbNewLine & ex.ToString, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
End Namespace
