' Converts packed device register values into display strings and fills the module configuration
' page from the register sets CnfgPrgPrm and CnfgExtrPrm. The three converters and ChckBitOnValue
' are small helpers that SetPageModuleConfig calls as it walks through the registers. That routine
' copies whole registers into up-down and combo controls, splits bit words into check boxes, and
' unpacks bytes into exercise-slot and weekly schedule controls. Every helper catches its own
' exceptions and returns a fallback value. SetPageModuleConfig has a single outer handler, so a
' failure stops it partway and later controls keep whatever values they already held.
Option Explicit On
Imports System.IO.Ports
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging
Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a 12-digit string from two 16-bit words, taking the low byte of each word before its
    ''' high byte and padding every byte to three digits with no separators. For example, IpVal1 =
    ''' &amp;HA8C0 and IpVal2 = &amp;H0A01 give 192, 168, 1 and 10, which produce "192168001010".
    ''' </summary>
    Private Function CnvrtIpIntToStr(ByVal IpVal1 As UInt16, ByVal IpVal2 As UInt16) As String
        Try
            CnvrtIpIntToStr = ""
            CnvrtIpIntToStr = String.Format("{0:000}{1:000}{2:000}{3:000}", _
                                            IpVal1 And &HFF, (IpVal1 >> 8) And &HFF, _
                                            IpVal2 And &HFF, (IpVal2 >> 8) And &HFF)
            Return CnvrtIpIntToStr
        Catch ex As Exception
            If DebugSwitch Then
                MsgBox("CnvrtIpIntToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Formats the first four bytes of the array the same way, each byte padded to three digits.
    ''' For example, {10, 0, 0, 5} gives "010000000005". Extra elements are ignored.
    ''' </summary>
    Private Function CnvrtIpBytToStr(ByVal IpVal As Byte()) As String
        Try
            CnvrtIpBytToStr = ""
            CnvrtIpBytToStr = String.Format("{0:000}{1:000}{2:000}{3:000}", _
                                            IpVal(0), IpVal(1), _
                                            IpVal(2), IpVal(3))
            Return CnvrtIpBytToStr
        Catch ex As Exception
            If DebugSwitch Then
                MsgBox("CnvrtIpBytToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Takes the hours from the low byte and the minutes from the high byte, then attaches them to
    ''' a fixed date so the text can be assigned to a DateTimePicker.Value through VB's implicit
    ''' string-to-Date conversion. For example, &amp;H1E08 gives "01.01.2001 08:30".
    ''' </summary>
    Private Function CnvrtDtTmIntToStr(ByVal DtTMVal As UInt16) As String
        Try
            CnvrtDtTmIntToStr = ""
            CnvrtDtTmIntToStr = String.Format("01.01.2001 {0:00}:{1:00}", DtTMVal And &HFF, DtTMVal >> 8)
            Return CnvrtDtTmIntToStr
        Catch ex As Exception
            If DebugSwitch Then
                MsgBox("CnvrtDtTmIntToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' The fallback is midnight on the same fixed date, so the picker still receives a
            ' parsable value.
            Return "01.01.2001 00:00"
        End Try
    End Function

    ''' <summary>
    ''' Returns True when Val ANDed with BSET(BitIx) is nonzero. An exception from BSET gives False,
    ''' so the related check box ends up cleared.
    ''' </summary>
    Private Function ChckBitOnValue(ByVal Val As UInt16, ByVal BitIx As Integer) As Boolean
        Try
            Return ((Val And BSET(BitIx)) <> 0)
        Catch ex As Exception
            If DebugSwitch Then
                MsgBox("ChckBitOnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return False
        End Try
    End Function

    Private Sub SetPageModuleConfig()

        Dim BitVal As UInt16
        Dim RegVal As Integer
        Dim RegVal16 As UInt16
        Dim Ix As Integer

        Try
            ' The order below matters: the exercise group boxes are enabled before their slot
            ' fields are filled, and the schedule lists must already contain their items before
            ' SetItemChecked runs.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LcdCntrst, CnfgPrgPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ScrnScrlTmr, CnfgPrgPrm.SRegParam(1))

            SetNumUpDwnValue(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses, CnfgPrgPrm.SRegParam(6))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RtcCoef, CnfgPrgPrm.SRegParam(16))

            SetCmbBxIndex(CmbBx_Cnfg_GDefDsply, CnfgPrgPrm.SRegParam(3))
            SetCmbBxIndex(CmbBx_Cnfg_Lng, CnfgPrgPrm.SRegParam(2))

            'Sets the correct input for the Cnfg_UntFnctntly combobox.
            Dim maxIndex As UInt16 = 0
            ' The upper limit depends on DeviceType: 1 allows indexes 0 to 5, and every other type
            ' allows 0 to 3. For example, register 44 = 7 on type 1 selects index 5.
            If DeviceType = 1 Then 'If D500
                maxIndex = 5
            ElseIf DeviceType = 2 Then  'If Imdg_D
                maxIndex = 3
            Else 'Generic
                maxIndex = 3
            End If

            If (CnfgPrgPrm.SRegParam(44) > (maxIndex)) Then 'If unit from PLC is invalid, set it to the last valid value.
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, maxIndex)
            Else
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, CnfgPrgPrm.SRegParam(44))
            End If

            ' The register is scaled by 5 in an Integer and masked to 16 bits before CUShort, so
            ' the conversion cannot overflow. For example, 13 gives 65, and 20000 gives 100000,
            ' which wraps to 34464.
            RegVal = CnfgPrgPrm.SRegParam(15) * 5
            RegVal16 = CUShort(RegVal And &HFFFF)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOn, RegVal16)

            RegVal = CnfgPrgPrm.SRegParam(43) * 5
            RegVal16 = CUShort(RegVal And &HFFFF)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOff, RegVal16)

            SetNumUpDwnValue(NumUpDwn_Cnfg_AlrmRly, CnfgPrgPrm.SRegParam(5))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FltHldOf, CnfgPrgPrm.SRegParam(4))

            ' BitParam(1) drives the program-prompt, remote-control, engine-count and event check
            ' boxes by bit position.
            BitVal = CnfgPrgPrm.BitParam(1)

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
            ' Bit 3 chooses which of the two CT location radio buttons is set to True, and bit 4
            ' chooses index 1 or 0 of the exercise period combo.
            If (ChckBitOnValue(BitVal, 3)) Then
                RdBtn_Cnfg_CTLctn_Load.Checked = True
            Else
                RdBtn_Cnfg_CTLctn_Gens.Checked = True
            End If
            If (ChckBitOnValue(BitVal, 4)) Then
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1
            Else
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            End If

            ' BitParam(0) is read again further down for the exercise flags, after the limit
            ' labels are refreshed.
            BitVal = CnfgPrgPrm.BitParam(0)

            ChckBx_Cnfg_IntAlrmRly.Checked = ChckBitOnValue(BitVal, 0)
            ChckBx_Cnfg_WrnBfrStrt.Checked = ChckBitOnValue(BitVal, 12)
            ChckBx_Cnfg_LtchAllWrn.Checked = ChckBitOnValue(BitVal, 13)

            ChckBx_Cnfg_EmrBckUp.Checked = ChckBitOnValue(BitVal, 2)
            ChckBx_Cnfg_DlydSimMain.Checked = ChckBitOnValue(BitVal, 4)
            ChckBx_Cnfg_OilPrsSwPr.Checked = ChckBitOnValue(BitVal, 9)

            'CheckUnitNotTestedBit and DisStopLoadDump
            BitVal = CnfgPrgPrm.BitParam(2)
            ChckBx_Cnfg_CheckUnitNotTested.Checked = ChckBitOnValue(BitVal, 13)
            ChckBx_Cnfg_DisStopLoadDump.Checked = ChckBitOnValue(BitVal, 14)

            'SmsCommandsEnabledBit
            BitVal = CnfgPrgPrm.BitParam(3)
            ChckBx_Cnfg_SmsCommandsEnb.Checked = ChckBitOnValue(BitVal, 0)
            ChckBx_Cnfg_OpenWithLastMode.Checked = ChckBitOnValue(BitVal, 1)
            ChckBx_Cnfg_CheckAutoNotReady.Checked = ChckBitOnValue(BitVal, 3)
            ChckBx_Cnfg_EMailOnMainsChange.Checked = ChckBitOnValue(BitVal, 2)

            ChckBx_FuelCounterPulsesFromMPU.Checked = ChckBitOnValue(BitVal, 4)
            If (ChckBitOnValue(BitVal, 5)) Then
                CmbBx_FuelVolumeUnit.SelectedIndex = 1
            Else
                CmbBx_FuelVolumeUnit.SelectedIndex = 0
            End If

            ChckBx_Cnfg_SmsOnEngineRunStop.Checked = ChckBitOnValue(BitVal, 6)
            ChckBx_Cnfg_EMailOnEngineRunStop.Checked = ChckBitOnValue(BitVal, 7)

            If (ChckBitOnValue(BitVal, 8)) Then
                CmbBx_FuelCntType.SelectedIndex = 1
            Else
                CmbBx_FuelCntType.SelectedIndex = 0
            End If
            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = ChckBitOnValue(BitVal, 9)
            ChckBx_Cnfg_CTSec.Checked = ChckBitOnValue(BitVal, 10)
            ChckBx_Cnfg_StpStsScr.Checked = ChckBitOnValue(BitVal, 13)
            ChckBx_Cnfg_GSMLocActive.Checked = ChckBitOnValue(BitVal, 14)

            ' Each of the five limit label setters receives the same argument, 255.
            GensVoltLimLblSet(255)
            GensFrqLimLblSet(255)
            MainsVoltLimLblSet(255)
            MainsFrqLimLblSet(255)
            EngRpmLimLblSet(255)

            BitVal = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_MdExrOnLd.Checked = ChckBitOnValue(BitVal, 3)
            ChckBx_Cnfg_MdExrEnb.Checked = ChckBitOnValue(BitVal, 15)
            ' Enabling or disabling the exercise group boxes follows the check box value just
            ' loaded from bit 15, before the slot controls are filled.
            ExrcsPageGrpBxEnable(ChckBx_Cnfg_MdExrEnb.Checked)

            ' Each of the seven exercise slots uses three consecutive CnfgExtrPrm registers
            ' starting at 30: a packed word whose low byte is the week combo index and whose high
            ' byte is the day combo index, then the start time, then the duration. For example,
            ' &H0302 gives week index 2 and day index 3. Slot 7 uses registers 48 to 50.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk1, CnfgExtrPrm.SRegParam(30) And &HFF)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay1, CnfgExtrPrm.SRegParam(30) >> 8)
            DtTmPckr_ExrStrTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(31))
            DtTmPckr_ExrDrtTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(32))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk2, CnfgExtrPrm.SRegParam(33) And &HFF)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay2, CnfgExtrPrm.SRegParam(33) >> 8)
            DtTmPckr_ExrStrTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(34))
            DtTmPckr_ExrDrtTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(35))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk3, CnfgExtrPrm.SRegParam(36) And &HFF)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay3, CnfgExtrPrm.SRegParam(36) >> 8)
            DtTmPckr_ExrStrTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(37))
            DtTmPckr_ExrDrtTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(38))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk4, CnfgExtrPrm.SRegParam(39) And &HFF)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay4, CnfgExtrPrm.SRegParam(39) >> 8)
            DtTmPckr_ExrStrTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(40))
            DtTmPckr_ExrDrtTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(41))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk5, CnfgExtrPrm.SRegParam(42) And &HFF)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay5, CnfgExtrPrm.SRegParam(42) >> 8)
            DtTmPckr_ExrStrTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(43))
            DtTmPckr_ExrDrtTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(44))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk6, CnfgExtrPrm.SRegParam(45) And &HFF)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay6, CnfgExtrPrm.SRegParam(45) >> 8)
            DtTmPckr_ExrStrTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(46))
            DtTmPckr_ExrDrtTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(47))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk7, CnfgExtrPrm.SRegParam(48) And &HFF)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay7, CnfgExtrPrm.SRegParam(48) >> 8)
            DtTmPckr_ExrStrTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(49))
            DtTmPckr_ExrDrtTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(50))

            ' Each weekday uses a pair of registers starting at 16, from Monday (16, 17) to Sunday
            ' (28, 29). The first register's bits 0 to 15 check items 0 to 15, and bits 0 to 7 of
            ' the second check items 16 to 23, leaving its upper byte unused. For example, &H0005
            ' in register 16 checks Monday items 0 and 2. A list with fewer than 24 items makes
            ' SetItemChecked throw, which ends the routine.
            BitVal = CnfgExtrPrm.SRegParam(16)
            For Ix = 0 To 15
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(Ix, ChckBitOnValue(BitVal, Ix))
            Next
            BitVal = CnfgExtrPrm.SRegParam(17)
            For Ix = 0 To 7
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(Ix + 16, ChckBitOnValue(BitVal, Ix))
            Next
            BitVal = CnfgExtrPrm.SRegParam(18)
            For Ix = 0 To 15
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(Ix, ChckBitOnValue(BitVal, Ix))
            Next
            ' This reads the same way as the other days, taking items 16 to 23 of the Tuesday list
            ' from register 19.
            BitVal = CnfgExtrPrm.SRegParam(19)
            For Ix = 0 To 7
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(Ix + 16, ChckBitOnValue(BitVal, Ix))
            Next
            BitVal = CnfgExtrPrm.SRegParam(20)
            For Ix = 0 To 15
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(Ix, ChckBitOnValue(BitVal, Ix))
            Next
            BitVal = CnfgExtrPrm.SRegParam(21)
            For Ix = 0 To 7
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(Ix + 16, ChckBitOnValue(BitVal, Ix))
            Next
            BitVal = CnfgExtrPrm.SRegParam(22)
            For Ix = 0 To 15
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(Ix, ChckBitOnValue(BitVal, Ix))
            Next
            BitVal = CnfgExtrPrm.SRegParam(23)
            For Ix = 0 To 7
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(Ix + 16, ChckBitOnValue(BitVal, Ix))
            Next
            BitVal = CnfgExtrPrm.SRegParam(24)
            For Ix = 0 To 15
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(Ix, ChckBitOnValue(BitVal, Ix))
            Next
            BitVal = CnfgExtrPrm.SRegParam(25)
            For Ix = 0 To 7
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(Ix + 16, ChckBitOnValue(BitVal, Ix))
            Next
            BitVal = CnfgExtrPrm.SRegParam(26)
            For Ix = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(Ix, ChckBitOnValue(BitVal, Ix))
            Next
            BitVal = CnfgExtrPrm.SRegParam(27)
            For Ix = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(Ix + 16, ChckBitOnValue(BitVal, Ix))
            Next
            BitVal = CnfgExtrPrm.SRegParam(28)
            For Ix = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(Ix, ChckBitOnValue(BitVal, Ix))
            Next
            BitVal = CnfgExtrPrm.SRegParam(29)
            For Ix = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(Ix + 16, ChckBitOnValue(BitVal, Ix))
            Next


            ' BitParam(2) is read a second time for its remaining bits (1 to 3 and 6 to 12), after
            ' bits 13 and 14 were handled earlier.
            BitVal = CnfgPrgPrm.BitParam(2)

            ChckBx_Cnfg_RvrsCTDir.Checked = ChckBitOnValue(BitVal, 1)
            ChckBx_Cnfg_SmsOnIPChng.Checked = ChckBitOnValue(BitVal, 2)
            ChckBx_Cnfg_EMailOnIPChng.Checked = ChckBitOnValue(BitVal, 3)
            ChckBx_Cnfg_EthrntGtwyEnb.Checked = ChckBitOnValue(BitVal, 6)
            ChckBx_Cnfg_GprsGtWyEnb.Checked = ChckBitOnValue(BitVal, 7)
            ChckBx_Cnfg_EvntEngStr.Checked = ChckBitOnValue(BitVal, 8)
            ChckBx_Cnfg_EvntEngStp.Checked = ChckBitOnValue(BitVal, 9)
            ChckBx_Cnfg_EvntGnsOnLd.Checked = ChckBitOnValue(BitVal, 10)
            ChckBx_Cnfg_EvntGnsOffLd.Checked = ChckBitOnValue(BitVal, 11)
            ChckBx_Cnfg_RmtLckEn.Checked = ChckBitOnValue(BitVal, 12)

            SetNumUpDwnValue(NumUpDwn_Cnfg_DtLogPeriod, CnfgPrgPrm.SRegParam(56))
            SetNumUpDwnValue(NumUpDwn_Cnfg_BckLghOffTmr, CnfgPrgPrm.SRegParam(57))
            SetNumUpDwnValue(NumUpDwn_Cnfg_PriorToTransfer_Tmr, CnfgPrgPrm.SRegParam(58))
            ' The stored value is offset by 12. For example, register 15 shows +3 and register 0
            ' shows -12.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LclTmZn, CnfgPrgPrm.SRegParam(59) - 12)

            BitVal = CnfgPrgPrm.BitParam(4)
            ' The bit index for the Modbus master check box comes from the ModbusMasterActiveIx
            ' member rather than a literal.
            ChckBx_Cnfg_MdbMstrAct.Checked = ChckBitOnValue(BitVal, ModbusMasterActiveIx)
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTP_RfrshRt, CnfgPrgPrm.WRegParam(3))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort1, CnfgPrgPrm.WRegParam(1))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort2, CnfgPrgPrm.WRegParam(2))
            MskdTxtBx_Cnfg_SNTPAdr1.Text = ChrToStr(CnfgPrgPrm.SNTPAddr1)
            MskdTxtBx_Cnfg_SNTPAdr2.Text = ChrToStr(CnfgPrgPrm.SNTPAddr2)
            ' Each word register is converted through Integer to Decimal, so the division is
            ' exact. For example, 235 / 10 shows 23.5 and 7 / 2 shows 3.5.
            SetNumUpDwnValue(NumericUpDown4, CDec(CInt(CnfgPrgPrm.WRegParam(4))) / 10D)
            SetNumUpDwnValue(NumericUpDown5, CDec(CInt(CnfgPrgPrm.WRegParam(5))) / 2D)
            SetNumUpDwnValue(NumericUpDown2, CDec(CInt(CnfgPrgPrm.WRegParam(6))) / 10D)

        Catch ex As Exception
            ' Any exception ends the population at the line that failed, and the details are shown
            ' only when DebugSwitch is set.
            If DebugSwitch Then
                MessageBox.Show("SetPageModuleConfig() ---> : " & vbCrLf & ex.ToString, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

End Class
End Namespace
