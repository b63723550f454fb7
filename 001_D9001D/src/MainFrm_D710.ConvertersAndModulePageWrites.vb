' Fills the module configuration page of the form from stored register and bit arrays, using three
' small conversion helpers. SetPageModuleConfig reads values from CnfgPrgPrm and CnfgExtrPrm and
' writes them into numeric up-downs, combo boxes, check boxes, radio buttons, date-time pickers
' and checked list boxes. Packed registers are split apart along the way: single flags go through
' ChckBitOnValue, byte pairs through masks and shifts, and hour/minute words through
' CnvrtDtTmIntToStr followed by CDate. Each method catches its own exceptions, shows a message
' only when dbg_ALL_LngBitValue is nonzero, and otherwise falls back quietly.
Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits Form

#Region "MODULE FUNCTIONS"
    ''' <summary>CnvrtIpBytToStr()</summary>
    Private Function CnvrtIpBytToStr(ByVal IpVal() As Byte) As String
        Try
            Dim RetVal As String = ""
            ' Each of the first four bytes is padded to three digits, with no separators. For
            ' example {192,168,1,5} becomes "192168001005". An array with fewer than four elements
            ' throws here, and the Catch then returns "".
            RetVal = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal(0), IpVal(1), IpVal(2), IpVal(3))
            Return RetVal
        Catch ex As Exception
            If dbg_ALL_LngBitValue <> 0 Then MsgBox("CnvrtIpBytToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' On any failure the result is an empty string, not a partial address.
            Return ""
        End Try
    End Function

    ''' <summary>CnvrtDtTmIntToStr()</summary>
    Private Function CnvrtDtTmIntToStr(ByVal DtTMVal As UInt16) As String
        Try
            Dim RetVal As String = ""
            ' The low byte goes in the first (hour) field and the high byte in the minute field.
            ' For example &H1E08 gives low 8 and high 30, so the result is "01.01.2001 08:30". The
            ' date part is fixed so that callers can pass the text to CDate and use only its time.
            ' Byte values out of range, such as 25 hours, are still formatted here, and the
            ' failure only shows up at the caller's CDate.
            RetVal = String.Format("01.01.2001 {0:00}:{1:00}", DtTMVal And &HFF, CType(DtTMVal >> 8, UInt16))
            Return RetVal
        Catch ex As Exception
            If dbg_ALL_LngBitValue <> 0 Then MsgBox("CnvrtDtTmIntToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' The fallback is midnight on the same fixed date, so it still parses as a date in
            ' callers.
            Return "01.01.2001 00:00"
        End Try
    End Function

    ''' <summary>ChckBitOnValue()</summary>
    Private Function ChckBitOnValue(ByVal Val As UInt16, ByVal BitIx As Integer) As Boolean
        Try
            ' The value is masked with BSET(BitIx). Any nonzero result counts as set.
            If (Val And BSET(BitIx)) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            If dbg_ALL_LngBitValue <> 0 Then MsgBox("ChckBitOnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' Any exception makes the bit read as clear.
            Return False
        End Try
    End Function

    ''' <summary>SetPageModuleConfig() - Set page for display / manipulate from gui user</summary>
    Private Sub SetPageModuleConfig()
        ' The whole page load sits in one Try. An exception at any step skips every later control,
        ' so those controls keep whatever they showed before.
        Try
            Dim TmpVal As UInt16
            Dim Tmp As Int32

            'MDL Cnfg
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_LcdCntrst, CnfgPrgPrm.SRegParam(0))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_ScrnScrlTmr, CnfgPrgPrm.SRegParam(1))
            SetNumUpDwnValue(Me.nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses, CnfgPrgPrm.SRegParam(6))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_RtcCoef, CnfgPrgPrm.SRegParam(16))
            SetCmbBxIndex(Me.CmbBx_Cnfg_GDefDsply, CnfgPrgPrm.SRegParam(3))
            SetCmbBxIndex(Me.CmbBx_Cnfg_Lng, CnfgPrgPrm.SRegParam(2))

            ' The highest allowed unit functionality index depends on DeviceType: 5 for type 1,
            ' and 3 for every other type.
            Dim UnitFnctntloTopLvl As UInt16 = 0
            If (DeviceType = 1) Then
                UnitFnctntloTopLvl = 5
            ElseIf (DeviceType = 2) Then
                UnitFnctntloTopLvl = 3
            Else
                UnitFnctntloTopLvl = 3
            End If

            ' A stored value above the cap is shown as the cap. For example, with DeviceType 2 and
            ' a stored 4, the combo box shows index 3.
            If (CnfgPrgPrm.SRegParam(44) > UnitFnctntloTopLvl) Then
                SetCmbBxIndex(Me.CmbBx_Cnfg_UntFnctntly, UnitFnctntloTopLvl)
            Else
                SetCmbBxIndex(Me.CmbBx_Cnfg_UntFnctntly, CnfgPrgPrm.SRegParam(44))
            End If

            ' The register is kept in steps of 5, so a stored 12 is shown as 60. The product is
            ' masked to 16 bits before the UInt16 conversion, so it cannot overflow. A product
            ' above 65535 wraps instead: 13200 * 5 = 66000 becomes 464.
            Tmp = CnfgPrgPrm.SRegParam(15) * 5
            TmpVal = CType(&HFFFF And Tmp, UInt16)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_FlshRlyOn, TmpVal)
            ' The off time uses the same steps-of-5 scaling and 16-bit mask as the on time.
            Tmp = CnfgPrgPrm.SRegParam(43) * 5
            TmpVal = CType(&HFFFF And Tmp, UInt16)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_FlshRlyOff, TmpVal)

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_AlrmRly, CnfgPrgPrm.SRegParam(5))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_FltHldOf, CnfgPrgPrm.SRegParam(4))

            Dim BitVal As UInt16 = 0
            'Bits Params
            BitVal = CnfgPrgPrm.BitParam(1)
            ' Flags from BitParam(1) are shown by bit position. The check boxes do not follow bit
            ' order, so each index must stay matched to its control.
            ChckBx_Cnfg_StsPrmptEn.Checked = ChckBitOnValue(BitVal, 14)
            ChckBx_Cnfg_RemConEn.Checked = ChckBitOnValue(BitVal, 12)
            ChckBx_Cnfg_EngCntOnly.Checked = ChckBitOnValue(BitVal, 13)
            ChckBx_Cnfg_EvntPrdc.Checked = ChckBitOnValue(BitVal, 5)
            ChckBx_Cnfg_EvntMdChng.Checked = ChckBitOnValue(BitVal, 6)
            ChckBx_Cnfg_EvntMnFail.Checked = ChckBitOnValue(BitVal, 7)
            ChckBx_Cnfg_EvntMnRstr.Checked = ChckBitOnValue(BitVal, 8)
            ChckBx_Cnfg_EvntShtDwn.Checked = ChckBitOnValue(BitVal, 9)
            ChckBx_Cnfg_EvntLdDmp.Checked = ChckBitOnValue(BitVal, 10)
            ChckBx_Cnfg_EvntWrn.Checked = ChckBitOnValue(BitVal, 11)
            ChckBx_Cnfg_EvntPgmEnt.Checked = ChckBitOnValue(BitVal, 15)

            ' Bit 3 chooses between the two radio buttons: set selects Load, clear selects Gens.
            If (ChckBitOnValue(BitVal, 3)) Then
                RdBtn_Cnfg_CTLctn_Load.Checked = True
            Else
                RdBtn_Cnfg_CTLctn_Gens.Checked = True
            End If

            ' Bit 4 selects combo box index 1 when set and 0 when clear, so the list needs at
            ' least two items.
            If (ChckBitOnValue(BitVal, 4)) Then
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1
            Else
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            End If

            'Bits Params
            BitVal = CnfgPrgPrm.BitParam(0)
            ' Only bits 0, 2, 4, 9, 12 and 13 of BitParam(0) are read here. Bits 3 and 15 of the
            ' same word are read further down for the exercise settings.
            ChckBx_Cnfg_IntAlrmRly.Checked = ChckBitOnValue(BitVal, 0)
            ChckBx_Cnfg_WrnBfrStrt.Checked = ChckBitOnValue(BitVal, 12)
            ChckBx_Cnfg_LtchAllWrn.Checked = ChckBitOnValue(BitVal, 13)
            ChckBx_Cnfg_EmrBckUp.Checked = ChckBitOnValue(BitVal, 2)
            ChckBx_Cnfg_DlydSimMain.Checked = ChckBitOnValue(BitVal, 4)
            ChckBx_Cnfg_OilPrsSwPr.Checked = ChckBitOnValue(BitVal, 9)

            BitVal = CnfgPrgPrm.BitParam(2)
            ' Only bits 13 and 14 of BitParam(2) are read here. Bits 0–12 are read near the end of
            ' the method.
            ChckBx_Cnfg_CheckUnitNotTested.Checked = ChckBitOnValue(BitVal, 13)
            ChckBx_Cnfg_DisStopLoadDump.Checked = ChckBitOnValue(BitVal, 14)

            BitVal = CnfgPrgPrm.BitParam(3)
            ' BitParam(3) holds messaging, fuel counter and display flags in bits 0–10, 13 and 14.
            ChckBx_Cnfg_SmsCommandsEnb.Checked = ChckBitOnValue(BitVal, 0)
            ChckBx_Cnfg_OpenWithLastMode.Checked = ChckBitOnValue(BitVal, 1)

            ChckBx_Cnfg_CheckAutoNotReady.Checked = ChckBitOnValue(BitVal, 3)

            ChckBx_Cnfg_EMailOnMainsChange.Checked = ChckBitOnValue(BitVal, 2)

            ChckBx_FuelCounterPulsesFromMPU.Checked = ChckBitOnValue(BitVal, 4)

            ' Bit 5 picks the fuel volume unit: index 1 when set, index 0 when clear.
            If (ChckBitOnValue(BitVal, 5)) Then
                Me.CmbBx_FuelVolumeUnit.SelectedIndex = 1
            Else
                Me.CmbBx_FuelVolumeUnit.SelectedIndex = 0
            End If

            ChckBx_Cnfg_SmsOnEngineRunStop.Checked = ChckBitOnValue(BitVal, 6)
            ChckBx_Cnfg_EMailOnEngineRunStop.Checked = ChckBitOnValue(BitVal, 7)

            ' Bit 8 picks the fuel counter type in the same way, index 1 or 0.
            If (ChckBitOnValue(BitVal, 8)) Then
                CmbBx_FuelCntType.SelectedIndex = 1
            Else
                CmbBx_FuelCntType.SelectedIndex = 0
            End If

            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = ChckBitOnValue(BitVal, 9)
            ChckBx_Cnfg_CTSec.Checked = ChckBitOnValue(BitVal, 10)
            ChckBx_Cnfg_StpStsScr.Checked = ChckBitOnValue(BitVal, 13)
            ChckBx_Cnfg_GSMLocActive.Checked = ChckBitOnValue(BitVal, 14)

            GensVoltLimLblSet(255)
            GensFrqLimLblSet(255)
            MainsVoltLimLblSet(255)
            MainsFrqLimLblSet(255)
            EngRpmLimLblSet(255)

            'Cnfg Exer Judge 
            BitVal = CnfgPrgPrm.BitParam(0)
            ' BitParam(0) is loaded again because BitVal was overwritten by the earlier words.
            ChckBx_Cnfg_MdExrOnLd.Checked = ChckBitOnValue(BitVal, 3)
            ChckBx_Cnfg_MdExrEnb.Checked = ChckBitOnValue(BitVal, 15)

            ' This call has to come after the enable box is set, because it takes its state from
            ' that box's Checked value.
            ExrcsPageGrpBxEnable(ChckBx_Cnfg_MdExrEnb.Checked)

            ' Exercise slot n uses three CnfgExtrPrm registers starting at 30 + 3*(n-1). The first
            ' packs the week index in its low byte and the day index in its high byte. The next
            ' two are the start time and the duration as hour/minute words. For example, slot 3
            ' uses registers 36, 37 and 38, and a first register of &H0302 gives week index 2 and
            ' day index 3.
            SetCmbBxIndex(Me.CmbBx_Cnfg_MdExrWk1, CType(CnfgExtrPrm.SRegParam(30) And &HFF, UInt16))
            SetCmbBxIndex(Me.CmbBx_Cnfg_MdExrDay1, CType(CnfgExtrPrm.SRegParam(30) >> 8, UInt16))
            ' CnvrtDtTmIntToStr puts the decoded time on a fixed date, and CDate turns it into the
            ' picker's DateTime.
            Me.DtTmPckr_ExrStrTm1.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(31)))
            Me.DtTmPckr_ExrDrtTm1.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(32)))

            SetCmbBxIndex(Me.CmbBx_Cnfg_MdExrWk2, CType(CnfgExtrPrm.SRegParam(33) And &HFF, UInt16))
            SetCmbBxIndex(Me.CmbBx_Cnfg_MdExrDay2, CType(CnfgExtrPrm.SRegParam(33) >> 8, UInt16))
            Me.DtTmPckr_ExrStrTm2.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(34)))
            Me.DtTmPckr_ExrDrtTm2.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(35)))

            SetCmbBxIndex(Me.CmbBx_Cnfg_MdExrWk3, CType(CnfgExtrPrm.SRegParam(36) And &HFF, UInt16))
            SetCmbBxIndex(Me.CmbBx_Cnfg_MdExrDay3, CType(CnfgExtrPrm.SRegParam(36) >> 8, UInt16))
            Me.DtTmPckr_ExrStrTm3.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(37)))
            Me.DtTmPckr_ExrDrtTm3.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(38)))

            SetCmbBxIndex(Me.CmbBx_Cnfg_MdExrWk4, CType(CnfgExtrPrm.SRegParam(39) And &HFF, UInt16))
            SetCmbBxIndex(Me.CmbBx_Cnfg_MdExrDay4, CType(CnfgExtrPrm.SRegParam(39) >> 8, UInt16))
            Me.DtTmPckr_ExrStrTm4.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(40)))
            Me.DtTmPckr_ExrDrtTm4.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(41)))

            SetCmbBxIndex(Me.CmbBx_Cnfg_MdExrWk5, CType(CnfgExtrPrm.SRegParam(42) And &HFF, UInt16))
            SetCmbBxIndex(Me.CmbBx_Cnfg_MdExrDay5, CType(CnfgExtrPrm.SRegParam(42) >> 8, UInt16))
            Me.DtTmPckr_ExrStrTm5.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(43)))
            Me.DtTmPckr_ExrDrtTm5.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(44)))

            SetCmbBxIndex(Me.CmbBx_Cnfg_MdExrWk6, CType(CnfgExtrPrm.SRegParam(45) And &HFF, UInt16))
            SetCmbBxIndex(Me.CmbBx_Cnfg_MdExrDay6, CType(CnfgExtrPrm.SRegParam(45) >> 8, UInt16))
            Me.DtTmPckr_ExrStrTm6.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(46)))
            Me.DtTmPckr_ExrDrtTm6.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(47)))

            SetCmbBxIndex(Me.CmbBx_Cnfg_MdExrWk7, CType(CnfgExtrPrm.SRegParam(48) And &HFF, UInt16))
            SetCmbBxIndex(Me.CmbBx_Cnfg_MdExrDay7, CType(CnfgExtrPrm.SRegParam(48) >> 8, UInt16))
            Me.DtTmPckr_ExrStrTm7.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(49)))
            Me.DtTmPckr_ExrDrtTm7.Value = CDate(CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(50)))

            '//////////////////////////////////////////////////////////////////////////////////
            BitVal = CnfgExtrPrm.SRegParam(16)
            ' Each day of the weekly schedule uses two registers. Bits 0–15 of the first fill
            ' items 0–15, and bits 0–7 of the second fill items 16–23, so each list needs at least
            ' 24 items. Monday uses registers 16/17, and each following day moves up by two,
            ' ending with Sunday at 28/29. For example, Wednesday item 18 comes from bit 2 of
            ' register 21.
            For Tmp = 0 To 15
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(Tmp, ChckBitOnValue(BitVal, Tmp))
            Next
            BitVal = CnfgExtrPrm.SRegParam(17)
            ' The second register adds 16 to the item index, so bit 0 lands on item 16.
            For Tmp = 0 To CType(7, Int32)
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(Tmp + 16, ChckBitOnValue(BitVal, Tmp))
            Next
            '//////////////////////////////////////////////////////////////////////////////////
            BitVal = CnfgExtrPrm.SRegParam(18)
            For Tmp = 0 To 15
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(Tmp, ChckBitOnValue(BitVal, Tmp))
            Next
            BitVal = CnfgExtrPrm.SRegParam(19)
            For Tmp = 0 To CType(7, Int32)
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(Tmp + 16, ChckBitOnValue(BitVal, Tmp))
            Next
            '//////////////////////////////////////////////////////////////////////////////////
            BitVal = CnfgExtrPrm.SRegParam(20)
            For Tmp = 0 To 15
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(Tmp, ChckBitOnValue(BitVal, Tmp))
            Next
            BitVal = CnfgExtrPrm.SRegParam(21)
            For Tmp = 0 To CType(7, Int32)
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(Tmp + 16, ChckBitOnValue(BitVal, Tmp))
            Next
            '//////////////////////////////////////////////////////////////////////////////////
            BitVal = CnfgExtrPrm.SRegParam(22)
            For Tmp = 0 To 15
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(Tmp, ChckBitOnValue(BitVal, Tmp))
            Next
            BitVal = CnfgExtrPrm.SRegParam(23)
            For Tmp = 0 To CType(7, Int32)
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(Tmp + 16, ChckBitOnValue(BitVal, Tmp))
            Next
            '//////////////////////////////////////////////////////////////////////////////////
            BitVal = CnfgExtrPrm.SRegParam(24)
            For Tmp = 0 To 15
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(Tmp, ChckBitOnValue(BitVal, Tmp))
            Next
            BitVal = CnfgExtrPrm.SRegParam(25)
            For Tmp = 0 To CType(7, Int32)
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(Tmp + 16, ChckBitOnValue(BitVal, Tmp))
            Next
            '//////////////////////////////////////////////////////////////////////////////////
            BitVal = CnfgExtrPrm.SRegParam(26)
            For Tmp = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(Tmp, ChckBitOnValue(BitVal, Tmp))
            Next
            BitVal = CnfgExtrPrm.SRegParam(27)
            For Tmp = 0 To CType(7, Int32)
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(Tmp + 16, ChckBitOnValue(BitVal, Tmp))
            Next
            '//////////////////////////////////////////////////////////////////////////////////
            BitVal = CnfgExtrPrm.SRegParam(28)
            For Tmp = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(Tmp, ChckBitOnValue(BitVal, Tmp))
            Next
            BitVal = CnfgExtrPrm.SRegParam(29)
            For Tmp = 0 To CType(7, Int32)
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(Tmp + 16, ChckBitOnValue(BitVal, Tmp))
            Next
            '//////////////////////////////////////////////////////////////////////////////////

            'Bits Params
            BitVal = CnfgPrgPrm.BitParam(2)
            ' The second pass over BitParam(2) covers bits 0–12.
            ChckBx_Cnfg_BzrEnb.Checked = ChckBitOnValue(BitVal, 0)
            ChckBx_Cnfg_RvrsCTDir.Checked = ChckBitOnValue(BitVal, 1)
            ChckBx_Cnfg_SmsOnIPChng.Checked = ChckBitOnValue(BitVal, 2)
            ChckBx_Cnfg_EMailOnIPChng.Checked = ChckBitOnValue(BitVal, 3)
            ChckBx_Cnfg_WebCntrl.Checked = ChckBitOnValue(BitVal, 4)
            ChckBx_Cnfg_WebPrgrm.Checked = ChckBitOnValue(BitVal, 5)
            ChckBx_Cnfg_EthrntGtwyEnb.Checked = ChckBitOnValue(BitVal, 6)
            ChckBx_Cnfg_GprsGtWyEnb.Checked = ChckBitOnValue(BitVal, 7)
            ChckBx_Cnfg_EvntEngStr.Checked = ChckBitOnValue(BitVal, 8)
            ChckBx_Cnfg_EvntEngStp.Checked = ChckBitOnValue(BitVal, 9)
            ChckBx_Cnfg_EvntGnsOnLd.Checked = ChckBitOnValue(BitVal, 10)
            ChckBx_Cnfg_EvntGnsOffLd.Checked = ChckBitOnValue(BitVal, 11)
            ChckBx_Cnfg_RmtLckEn.Checked = ChckBitOnValue(BitVal, 12)

            'Module Cnfg
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_DtLogPeriod, CnfgPrgPrm.SRegParam(56))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_BckLghOffTmr, CnfgPrgPrm.SRegParam(57))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_PriorToTransfer_Tmr, CnfgPrgPrm.SRegParam(58))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_TrndSmplInt, CnfgPrgPrm.WRegParam(0))
            ' The time zone is stored with an offset of 12. A stored 0 shows -12, 12 shows 0, and
            ' 15 shows +3.
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_LclTmZn, CnfgPrgPrm.SRegParam(59) - 12)
            BitVal = CnfgPrgPrm.BitParam(4)
            ' The bit position for this flag comes from ModbusMasterActiveIx rather than a
            ' literal.
            ChckBx_Cnfg_MdbMstrAct.Checked = ChckBitOnValue(BitVal, ModbusMasterActiveIx)
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_SNTP_RfrshRt, CnfgPrgPrm.WRegParam(3))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_SNTPPort1, CnfgPrgPrm.WRegParam(1))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_SNTPPort2, CnfgPrgPrm.WRegParam(2))
            ' Both SNTP server addresses are converted from their stored character buffers to text
            ' by ChrToStr.
            Me.MskdTxtBx_Cnfg_SNTPAdr1.Text = ChrToStr(CnfgPrgPrm.SNTPAddr1)
            Me.MskdTxtBx_Cnfg_SNTPAdr2.Text = ChrToStr(CnfgPrgPrm.SNTPAddr2)

        Catch ex As Exception
            ' Unlike the helpers, this handler shows ex.ToString, which includes the stack trace,
            ' in an error box. With the debug value at zero, the failure passes silently.
            If dbg_ALL_LngBitValue <> 0 Then MessageBox.Show("SetPageModuleConfig() ---> : " & vbNewLine & ex.ToString, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

End Class
End Namespace
