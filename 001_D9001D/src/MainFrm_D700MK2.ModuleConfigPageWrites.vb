' Fills the module configuration page of the form from the parameter arrays in CnfgPrgPrm and
' CnfgExtrPrm. SetPageModuleConfig copies scalar registers into numeric and combo controls and
' maps single bits of packed 16-bit words onto check boxes, radio buttons and two-way combo boxes,
' using ChckBitOnValue for every bit test. CnvrtDtTmIntToStr turns the packed time registers of
' the exercise slots into strings for the date-time pickers, and CnvrtIpBytToStr formats a
' four-byte address. Each method catches its own exceptions and returns a fallback or stops
' quietly, because the message boxes sit behind If False and never show. The parameter arrays have
' to hold the module's values before SetPageModuleConfig runs, since it only reads them.
Imports System
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.Management
Imports System.Math


Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the first four bytes as three zero-padded decimal digits each, with no separators, so
    ''' {192,168,1,5} gives "192168001005"; an array with fewer than four entries throws, and the
    ''' caller gets "".
    ''' </summary>
    Private Function CnvrtIpBytToStr(ByVal IpVal() As Byte) As String
        Dim RtrnStr As String
        Dim TmpDt As String

        Try
            RtrnStr = ""

            TmpDt = "{0:000}{1:000}{2:000}{3:000}"
            RtrnStr = String.Format(TmpDt, IpVal(0), IpVal(1), IpVal(2), IpVal(3))

            CnvrtIpBytToStr = RtrnStr

        Catch ex As Exception
            ' The condition is constant False, so no message is shown and the only effect of a
            ' failure is the empty return value.
            If False Then
                MsgBox("CnvrtIpBytToStr() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

            CnvrtIpBytToStr = ""
        End Try

    End Function

    ''' <summary>
    ''' The low byte fills the first field and the high byte the second, so &amp;H1E08 gives
    ''' "01.01.2001 08:30"; the fixed date only carries the time, which the caller assigns to a
    ''' date-time picker's Value.
    ''' </summary>
    Private Function CnvrtDtTmIntToStr(ByVal DtTMVal As UInt16) As String
        Dim RtrnStr As String

        Try
            RtrnStr = ""

            RtrnStr = String.Format("01.01.2001 {0:00}:{1:00}", DtTMVal And &HFF, CUShort(DtTMVal >> 8))

            CnvrtDtTmIntToStr = RtrnStr

        Catch ex As Exception
            If False Then
                MsgBox("CnvrtDtTmIntToStr() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

            ' Fallback of midnight on the same fixed date, so the caller still gets a string in
            ' the same shape.
            CnvrtDtTmIntToStr = "01.01.2001 00:00"
        End Try

    End Function

    ''' <summary>
    ''' Masks Val with BSET(BitIx) and returns True when any masked bit is set; an exception from
    ''' the mask gives False, so a failed test reads as an unchecked box.
    ''' </summary>
    Private Function ChckBitOnValue(ByVal Val As UInt16, ByVal BitIx As Integer) As Boolean

        Try
            If 0 <> (Val And BSET(BitIx)) Then
                ChckBitOnValue = True
            Else
                ChckBitOnValue = False
            End If
        Catch ex As Exception
            If False Then
                MsgBox("ChckBitOnValue() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

            ChckBitOnValue = False
        End Try

    End Function

    ''' <summary>
    ''' Reads the registers in a fixed order and writes one control per value. An exception at any
    ''' step jumps to the Catch, which leaves every later control at its previous state without any
    ''' message.
    ''' </summary>
    Private Sub SetPageModuleConfig()
        Dim Val As UInt16
        Dim ValMax As UInt16
        Dim ValTmp As Integer
        Dim ValSht As UInt16
        Dim ix As Integer

        Try
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_LcdCntrst, CnfgPrgPrm.SRegParam(0))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_ScrnScrlTmr, CnfgPrgPrm.SRegParam(1))
            Call SetNumUpDwnValue(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses, CnfgPrgPrm.SRegParam(6))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_RtcCoef, CnfgPrgPrm.SRegParam(16))
            Call SetCmbBxIndex(CmbBx_Cnfg_GDefDsply, CnfgPrgPrm.SRegParam(3))
            Call SetCmbBxIndex(CmbBx_Cnfg_Lng, CnfgPrgPrm.SRegParam(2))

            ' The highest allowed functionality index depends on DeviceType: 5 for type 1, 3 for
            ' every other type. A stored value of 4 on type 2 is shown as index 3.
            ValMax = 0
            If DeviceType = 1 Then
                ValMax = 5
            ElseIf DeviceType = 2 Then
                ValMax = 3
            Else
                ValMax = 3
            End If
            If CnfgPrgPrm.SRegParam(44) > ValMax Then
                Call SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, ValMax)
            Else
                Call SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, CnfgPrgPrm.SRegParam(44))
            End If

            ' Relay flash times are stored in fifths of the displayed unit and multiplied by 5 in
            ' Integer arithmetic. The And 65535 keeps the result in UInt16 range so CUShort cannot
            ' overflow: 20 shows as 100, while 13200 would give 66000 and show as 464.
            ValTmp = CnfgPrgPrm.SRegParam(15) * 5
            ValSht = CUShort(65535 And ValTmp)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOn, ValSht)
            ValTmp = CnfgPrgPrm.SRegParam(43) * 5
            ValSht = CUShort(65535 And ValTmp)
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOff, ValSht)

            Call SetNumUpDwnValue(NumUpDwn_Cnfg_AlrmRly, CnfgPrgPrm.SRegParam(5))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_FltHldOf, CnfgPrgPrm.SRegParam(4))

            ' BitParam(1) holds event and option flags, with one bit per check box and bit numbers
            ' not in order.
            Val = CnfgPrgPrm.BitParam(1)
            ChckBx_Cnfg_StsPrmptEn.Checked = Me.ChckBitOnValue(Val, 14)
            ChckBx_Cnfg_RemConEn.Checked = Me.ChckBitOnValue(Val, 12)
            ChckBx_Cnfg_EngCntOnly.Checked = Me.ChckBitOnValue(Val, 13)
            ChckBx_Cnfg_EvntPrdc.Checked = Me.ChckBitOnValue(Val, 5)
            ChckBx_Cnfg_EvntMdChng.Checked = Me.ChckBitOnValue(Val, 6)
            ChckBx_Cnfg_EvntMnFail.Checked = Me.ChckBitOnValue(Val, 7)
            ChckBx_Cnfg_EvntMnRstr.Checked = Me.ChckBitOnValue(Val, 8)
            ChckBx_Cnfg_EvntShtDwn.Checked = Me.ChckBitOnValue(Val, 9)
            ChckBx_Cnfg_EvntLdDmp.Checked = Me.ChckBitOnValue(Val, 10)
            ChckBx_Cnfg_EvntWrn.Checked = Me.ChckBitOnValue(Val, 11)
            ChckBx_Cnfg_EvntPgmEnt.Checked = Me.ChckBitOnValue(Val, 15)

            ' Bit 3 chooses which of the two radio buttons is set; clear selects the Gens button.
            If True = Me.ChckBitOnValue(Val, 3) Then
                RdBtn_Cnfg_CTLctn_Load.Checked = True
            Else
                RdBtn_Cnfg_CTLctn_Gens.Checked = True
            End If
            ' Bits 4 here and bits 5 and 8 of BitParam(3) below map to a two-entry combo box,
            ' where a set bit selects index 1 and a clear bit selects index 0.
            If True = Me.ChckBitOnValue(Val, 4) Then
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1
            Else
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            End If

            ' BitParam(0) is read again further down, after the limit labels, for its exercise
            ' bits 3 and 15.
            Val = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_IntAlrmRly.Checked = Me.ChckBitOnValue(Val, 0)
            ChckBx_Cnfg_WrnBfrStrt.Checked = Me.ChckBitOnValue(Val, 12)
            ChckBx_Cnfg_LtchAllWrn.Checked = Me.ChckBitOnValue(Val, 13)

            ChckBx_Cnfg_EmrBckUp.Checked = Me.ChckBitOnValue(Val, 2)
            ChckBx_Cnfg_DlydSimMain.Checked = Me.ChckBitOnValue(Val, 4)
            ChckBx_Cnfg_OilPrsSwPr.Checked = Me.ChckBitOnValue(Val, 9)

            Val = CnfgPrgPrm.BitParam(2)
            ChckBx_Cnfg_CheckUnitNotTested.Checked = Me.ChckBitOnValue(Val, 13)
            ChckBx_Cnfg_DisStopLoadDump.Checked = Me.ChckBitOnValue(Val, 14)

            Val = CnfgPrgPrm.BitParam(3)
            ChckBx_Cnfg_SmsCommandsEnb.Checked = Me.ChckBitOnValue(Val, 0)

            ChckBx_Cnfg_OpenWithLastMode.Checked = Me.ChckBitOnValue(Val, 1)
            ChckBx_Cnfg_CheckAutoNotReady.Checked = Me.ChckBitOnValue(Val, 3)

            ChckBx_Cnfg_EMailOnMainsChange.Checked = Me.ChckBitOnValue(Val, 2)

            ChckBx_FuelCounterPulsesFromMPU.Checked = Me.ChckBitOnValue(Val, 4)
            If True = Me.ChckBitOnValue(Val, 5) Then
                CmbBx_FuelVolumeUnit.SelectedIndex = 1
            Else
                CmbBx_FuelVolumeUnit.SelectedIndex = 0
            End If

            ChckBx_Cnfg_SmsOnEngineRunStop.Checked = Me.ChckBitOnValue(Val, 6)
            ChckBx_Cnfg_EMailOnEngineRunStop.Checked = Me.ChckBitOnValue(Val, 7)
            If True = Me.ChckBitOnValue(Val, 8) Then
                CmbBx_FuelCntType.SelectedIndex = 1
            Else
                CmbBx_FuelCntType.SelectedIndex = 0
            End If

            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = Me.ChckBitOnValue(Val, 9)
            ChckBx_Cnfg_CTSec.Checked = Me.ChckBitOnValue(Val, 10)

            ChckBx_Cnfg_StpStsScr.Checked = Me.ChckBitOnValue(Val, 13)
            ChckBx_Cnfg_GSMLocActive.Checked = Me.ChckBitOnValue(Val, 14)

            Call GensVoltLimLblSet(&HFF)
            Call GensFrqLimLblSet(&HFF)
            Call MainsVoltLimLblSet(&HFF)
            Call MainsFrqLimLblSet(&HFF)
            Call EngRpmLimLblSet(&HFF)

            ' Val must be reloaded because it still holds BitParam(3) at this point.
            Val = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_MdExrOnLd.Checked = Me.ChckBitOnValue(Val, 3)
            ChckBx_Cnfg_MdExrEnb.Checked = Me.ChckBitOnValue(Val, 15)
            ' Runs after the enable box is set, so the exercise group boxes follow the stored
            ' enable bit.
            Call ExrcsPageGrpBxEnable(ChckBx_Cnfg_MdExrEnb.Checked)

            ' Each of the seven exercise slots uses three consecutive registers starting at 30 + 3
            ' × (slot − 1). The first is a packed word with the week index in the low byte and the
            ' day index in the high byte, followed by the start time and the duration. Slot 2
            ' reads 33, 34 and 35, and slot 7 reads 48, 49 and 50.
            Call SetCmbBxIndex(CmbBx_Cnfg_MdExrWk1, CnfgExtrPrm.SRegParam(30) And &HFF)
            Call SetCmbBxIndex(CmbBx_Cnfg_MdExrDay1, CnfgExtrPrm.SRegParam(30) >> 8)

            ' Assigning the returned string to Value converts it to a date, and a time that cannot
            ' be converted throws into the method's Catch.
            DtTmPckr_ExrStrTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(31))
            DtTmPckr_ExrDrtTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(32))

            Call SetCmbBxIndex(CmbBx_Cnfg_MdExrWk2, CnfgExtrPrm.SRegParam(33) And &HFF)
            Call SetCmbBxIndex(CmbBx_Cnfg_MdExrDay2, CnfgExtrPrm.SRegParam(33) >> 8)

            DtTmPckr_ExrStrTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(34))
            DtTmPckr_ExrDrtTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(35))

            Call SetCmbBxIndex(CmbBx_Cnfg_MdExrWk3, CnfgExtrPrm.SRegParam(36) And &HFF)
            Call SetCmbBxIndex(CmbBx_Cnfg_MdExrDay3, CnfgExtrPrm.SRegParam(36) >> 8)

            DtTmPckr_ExrStrTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(37))
            DtTmPckr_ExrDrtTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(38))

            Call SetCmbBxIndex(CmbBx_Cnfg_MdExrWk4, CnfgExtrPrm.SRegParam(39) And &HFF)
            Call SetCmbBxIndex(CmbBx_Cnfg_MdExrDay4, CnfgExtrPrm.SRegParam(39) >> 8)

            DtTmPckr_ExrStrTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(40))
            DtTmPckr_ExrDrtTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(41))

            Call SetCmbBxIndex(CmbBx_Cnfg_MdExrWk5, CnfgExtrPrm.SRegParam(42) And &HFF)
            Call SetCmbBxIndex(CmbBx_Cnfg_MdExrDay5, CnfgExtrPrm.SRegParam(42) >> 8)

            DtTmPckr_ExrStrTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(43))
            DtTmPckr_ExrDrtTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(44))

            Call SetCmbBxIndex(CmbBx_Cnfg_MdExrWk6, CnfgExtrPrm.SRegParam(45) And &HFF)
            Call SetCmbBxIndex(CmbBx_Cnfg_MdExrDay6, CnfgExtrPrm.SRegParam(45) >> 8)

            DtTmPckr_ExrStrTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(46))
            DtTmPckr_ExrDrtTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(47))

            Call SetCmbBxIndex(CmbBx_Cnfg_MdExrWk7, CnfgExtrPrm.SRegParam(48) And &HFF)
            Call SetCmbBxIndex(CmbBx_Cnfg_MdExrDay7, CnfgExtrPrm.SRegParam(48) >> 8)

            DtTmPckr_ExrStrTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(49))
            DtTmPckr_ExrDrtTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(50))

            ' Each weekday has two registers: all 16 bits of the first go to items 0–15 and the
            ' low 8 bits of the second go to items 16–23, so each checked list needs at least 24
            ' items. Monday starts at register 16, and each later day starts two registers further
            ' on, up to Sunday at 28 and 29.
            Val = CnfgExtrPrm.SRegParam(16)
            For ix = 0 To 15
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(ix, Me.ChckBitOnValue(Val, ix))
            Next

            Val = CnfgExtrPrm.SRegParam(17)
            For ix = 0 To 7
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(ix + 16, Me.ChckBitOnValue(Val, ix))
            Next

            Val = CnfgExtrPrm.SRegParam(18)
            For ix = 0 To 15
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(ix, Me.ChckBitOnValue(Val, ix))
            Next

            Val = CnfgExtrPrm.SRegParam(HarmChnIxMax)
            For ix = 0 To 7
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(ix + 16, Me.ChckBitOnValue(Val, ix))
            Next

            Val = CnfgExtrPrm.SRegParam(20)
            For ix = 0 To 15
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(ix, Me.ChckBitOnValue(Val, ix))
            Next

            Val = CnfgExtrPrm.SRegParam(21)
            For ix = 0 To 7
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(ix + 16, Me.ChckBitOnValue(Val, ix))
            Next

            Val = CnfgExtrPrm.SRegParam(22)
            For ix = 0 To 15
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(ix, Me.ChckBitOnValue(Val, ix))
            Next

            Val = CnfgExtrPrm.SRegParam(23)
            For ix = 0 To 7
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(ix + 16, Me.ChckBitOnValue(Val, ix))
            Next

            Val = CnfgExtrPrm.SRegParam(24)
            For ix = 0 To 15
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(ix, Me.ChckBitOnValue(Val, ix))
            Next

            Val = CnfgExtrPrm.SRegParam(25)
            For ix = 0 To 7
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(ix + 16, Me.ChckBitOnValue(Val, ix))
            Next

            Val = CnfgExtrPrm.SRegParam(26)
            For ix = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(ix, Me.ChckBitOnValue(Val, ix))
            Next

            Val = CnfgExtrPrm.SRegParam(27)
            For ix = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(ix + 16, Me.ChckBitOnValue(Val, ix))
            Next

            Val = CnfgExtrPrm.SRegParam(28)
            For ix = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(ix, Me.ChckBitOnValue(Val, ix))
            Next

            Val = CnfgExtrPrm.SRegParam(29)
            For ix = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(ix + 16, Me.ChckBitOnValue(Val, ix))
            Next

            ' Val held a schedule word, so BitParam(2) is loaded again for its bits 0–12. Its bits
            ' 13 and 14 were already applied earlier.
            Val = CnfgPrgPrm.BitParam(2)
            ChckBx_Cnfg_BzrEnb.Checked = Me.ChckBitOnValue(Val, 0)
            ChckBx_Cnfg_RvrsCTDir.Checked = Me.ChckBitOnValue(Val, 1)

            ChckBx_Cnfg_SmsOnIPChng.Checked = Me.ChckBitOnValue(Val, 2)
            ChckBx_Cnfg_EMailOnIPChng.Checked = Me.ChckBitOnValue(Val, 3)

            ChckBx_Cnfg_WebCntrl.Checked = Me.ChckBitOnValue(Val, 4)
            ChckBx_Cnfg_WebPrgrm.Checked = Me.ChckBitOnValue(Val, 5)

            ChckBx_Cnfg_EthrntGtwyEnb.Checked = Me.ChckBitOnValue(Val, 6)
            ChckBx_Cnfg_GprsGtWyEnb.Checked = Me.ChckBitOnValue(Val, 7)

            ChckBx_Cnfg_EvntEngStr.Checked = Me.ChckBitOnValue(Val, 8)
            ChckBx_Cnfg_EvntEngStp.Checked = Me.ChckBitOnValue(Val, 9)

            ChckBx_Cnfg_EvntGnsOnLd.Checked = Me.ChckBitOnValue(Val, 10)
            ChckBx_Cnfg_EvntGnsOffLd.Checked = Me.ChckBitOnValue(Val, 11)

            ChckBx_Cnfg_RmtLckEn.Checked = Me.ChckBitOnValue(Val, 12)

            Call SetNumUpDwnValue(NumUpDwn_Cnfg_DtLogPeriod, CnfgPrgPrm.SRegParam(56))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_BckLghOffTmr, CnfgPrgPrm.SRegParam(57))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_PriorToTransfer_Tmr, CnfgPrgPrm.SRegParam(58))
            ' The time zone is stored offset by 12 so it fits an unsigned register: 14 shows as +2
            ' and 0 shows as −12.
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_LclTmZn, CnfgPrgPrm.SRegParam(59) - 12)

            Val = CnfgPrgPrm.BitParam(4)
            ' The bit position comes from ModbusMasterActiveIx rather than from a literal.
            ChckBx_Cnfg_MdbMstrAct.Checked = Me.ChckBitOnValue(Val, ModbusMasterActiveIx)

            ' WRegParam(3) holds the SNTP refresh rate, and WRegParam(1) and (2) hold the ports of
            ' the two servers.
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_SNTP_RfrshRt, CnfgPrgPrm.WRegParam(3))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort1, CnfgPrgPrm.WRegParam(1))
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort2, CnfgPrgPrm.WRegParam(2))

            ' The SNTP server addresses are kept as character data and converted with ChrToStr
            ' before going into the masked text boxes.
            MskdTxtBx_Cnfg_SNTPAdr1.Text = ChrToStr(CnfgPrgPrm.SNTPAddr1)
            MskdTxtBx_Cnfg_SNTPAdr2.Text = ChrToStr(CnfgPrgPrm.SNTPAddr2)
        Catch ex As Exception
            ' Like the helpers, the failure message is disabled, so a bad register or an
            ' out-of-range list index stops the fill without any notice.
            If False Then
                MessageBox.Show("SetPageModuleConfig() ---> : " & ControlChars.CrLf + ex.ToString,
                                MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub


End Class
End Namespace
