' Copies a device configuration held in CnfgPrgPrm and CnfgExtrPrm into the controls of the module
' configuration page. SetPageModuleConfig reads scalar registers into numeric up-downs and combo
' boxes through SetNumUpDwnValue and SetCmbBxIndex. It scales some values and unpacks byte pairs
' and bit masks. Every checkbox, radio choice and two-state combo box is driven by ChckBitOnValue,
' which tests one bit of a 16-bit word. Both parameter objects must already hold device data
' before the page is filled. One Try wraps the whole fill, so an exception stops it midway and
' leaves later controls at their previous values.
Imports System.IO.IsolatedStorage
Imports System.Net.Mail
Imports System.Math
Imports System.Management
Imports VB = Microsoft.VisualBasic
Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Masks Val with BSET(BitIx) and relies on VB's numeric-to-Boolean conversion, so any nonzero
    ''' result means the bit is set. If indexing BSET throws, the Catch returns False, and the
    ''' caller sees the bit as clear rather than failing.
    ''' </summary>
    Private Function ChckBitOnValue(ByVal Val As UInt16, ByVal BitIx As Int32) As Boolean

        Try
            If (Val And BSET(BitIx)) Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' The error is shown only in debug mode. Either way the caller gets False and carries
            ' on with the next control.
            If MenuDebugChck = True Then MsgBox("ChckBitOnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The order matters in places: LngVal is reused for different words, and the exercise group
    ''' enable depends on a checkbox set earlier in this method.
    ''' </summary>
    Private Sub SetPageModuleConfig()

        Try

            Dim LngVal As UInt16
            Dim MxVal As UInt16

            SetNumUpDwnValue(NumUpDwn_Cnfg_LcdCntrst, CnfgPrgPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ScrnScrlTmr, CnfgPrgPrm.SRegParam(1))
            SetNumUpDwnValue(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses, CnfgPrgPrm.SRegParam(6)) ' Fuel Volume Per Input Pulses (>10 Before)
            SetNumUpDwnValue(NumUpDwn_Cnfg_RtcCoef, CnfgPrgPrm.SRegParam(16))

            SetCmbBxIndex(CmbBx_Cnfg_GDefDsply, CnfgPrgPrm.SRegParam(3))
            SetCmbBxIndex(CmbBx_Cnfg_Lng, CnfgPrgPrm.SRegParam(2))
            '----------- Set Unit Functinality according to GC Type --------------------------
            MxVal = 0
            ' The upper bound for the unit functionality index depends on DeviceType. It is 5 for
            ' type 1; type 2 and any other type both get 3.
            If DeviceType = 1 Then MxVal = 5 Else If DeviceType = 2 Then MxVal = 3 Else MxVal = 3
            ' Stored values above the bound are clamped rather than rejected. For example, a
            ' register value of 7 on a type 2 device selects index 3.
            If CnfgPrgPrm.SRegParam(44) > MxVal Then
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, MxVal)
            Else
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, CnfgPrgPrm.SRegParam(44))
            End If
            '----------------------------------------------------------------------------------
            Dim DlyRelTmr As Int32
            Dim DlyRelTmrUInt16 As UInt16
            ' The register holds the relay time in steps of five. The product is formed in Int32
            ' and masked to its low 16 bits before it reaches the control. For example, 20 shows
            ' as 100, while 13200 gives 66000 And 65535 = 464.
            DlyRelTmr = CnfgPrgPrm.SRegParam(15) * 5 '<---Relay On,Off timer
            DlyRelTmrUInt16 = DlyRelTmr And 65535
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOn, DlyRelTmrUInt16)


            ' The off time from register 43 uses the same scale-by-five and 16-bit mask as the on
            ' time.
            DlyRelTmr = CnfgPrgPrm.SRegParam(43) * 5
            DlyRelTmrUInt16 = DlyRelTmr And 65535
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOff, DlyRelTmrUInt16)
            '----------------
            SetNumUpDwnValue(NumUpDwn_Cnfg_AlrmRly, CnfgPrgPrm.SRegParam(5))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FltHldOf, CnfgPrgPrm.SRegParam(4))

            ' BitParam(1) holds one flag per bit. Bits 3 and 4 are not checkboxes but choose
            ' between two options.
            LngVal = CnfgPrgPrm.BitParam(1)

            ChckBx_Cnfg_StsPrmptEn.Checked = ChckBitOnValue(LngVal, 14)
            ChckBx_Cnfg_RemConEn.Checked = ChckBitOnValue(LngVal, 12)
            ChckBx_Cnfg_EngCntOnly.Checked = ChckBitOnValue(LngVal, 13)

            ChckBx_Cnfg_EvntPrdc.Checked = ChckBitOnValue(LngVal, 5)
            ChckBx_Cnfg_EvntMdChng.Checked = ChckBitOnValue(LngVal, 6)
            ChckBx_Cnfg_EvntMnFail.Checked = ChckBitOnValue(LngVal, 7)
            ChckBx_Cnfg_EvntMnRstr.Checked = ChckBitOnValue(LngVal, 8)
            ChckBx_Cnfg_EvntShtDwn.Checked = ChckBitOnValue(LngVal, 9)
            ChckBx_Cnfg_EvntLdDmp.Checked = ChckBitOnValue(LngVal, 10)
            ChckBx_Cnfg_EvntWrn.Checked = ChckBitOnValue(LngVal, 11)
            ChckBx_Cnfg_EvntPgmEnt.Checked = ChckBitOnValue(LngVal, 15)

            ' A set bit 3 selects the Load radio button; a clear bit selects Gens. Exactly one of
            ' the pair is explicitly checked.
            If ChckBitOnValue(LngVal, 3) Then RdBtn_Cnfg_CTLctn_Load.Checked = True Else RdBtn_Cnfg_CTLctn_Gens.Checked = True

            ' Bit 4 maps directly to the combo index, clear giving 0 and set giving 1.
            If ChckBitOnValue(LngVal, 4) Then Me.CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1 Else Me.CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0

            ' Only some bits of BitParam(0) are read here. Bits 3 and 15 are read again further
            ' down for the exercise settings.
            LngVal = CnfgPrgPrm.BitParam(0)

            ChckBx_Cnfg_IntAlrmRly.Checked = ChckBitOnValue(LngVal, 0)
            ChckBx_Cnfg_WrnBfrStrt.Checked = ChckBitOnValue(LngVal, 12)
            ChckBx_Cnfg_LtchAllWrn.Checked = ChckBitOnValue(LngVal, 13)
            ChckBx_Cnfg_EmrBckUp.Checked = ChckBitOnValue(LngVal, 2)
            ChckBx_Cnfg_DlydSimMain.Checked = ChckBitOnValue(LngVal, 4)
            ChckBx_Cnfg_OilPrsSwPr.Checked = ChckBitOnValue(LngVal, 9)


            LngVal = CnfgPrgPrm.BitParam(2)

            ChckBx_Cnfg_CheckUnitNotTested.Checked = ChckBitOnValue(LngVal, 13)
            ChckBx_Cnfg_DisStopLoadDump.Checked = ChckBitOnValue(LngVal, 14)

            ' In BitParam(3), bits 5 and 8 each select index 1 of their combo box when set and
            ' index 0 when clear. The other bits read here map to checkboxes.
            LngVal = CnfgPrgPrm.BitParam(3)
            ChckBx_Cnfg_SmsCommandsEnb.Checked = ChckBitOnValue(LngVal, 0)
            ChckBx_Cnfg_OpenWithLastMode.Checked = ChckBitOnValue(LngVal, 1)
            ChckBx_Cnfg_CheckAutoNotReady.Checked = ChckBitOnValue(LngVal, 3)

            ChckBx_Cnfg_EMailOnMainsChange.Checked = ChckBitOnValue(LngVal, 2)

            ChckBx_FuelCounterPulsesFromMPU.Checked = ChckBitOnValue(LngVal, 4)
            If ChckBitOnValue(LngVal, 5) Then CmbBx_FuelVolumeUnit.SelectedIndex = 1 Else CmbBx_FuelVolumeUnit.SelectedIndex = 0

            ChckBx_Cnfg_SmsOnEngineRunStop.Checked = ChckBitOnValue(LngVal, 6)
            ChckBx_Cnfg_EMailOnEngineRunStop.Checked = ChckBitOnValue(LngVal, 7)

            If ChckBitOnValue(LngVal, 8) Then
                CmbBx_FuelCntType.SelectedIndex = 1
            Else
                CmbBx_FuelCntType.SelectedIndex = 0
            End If

            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = ChckBitOnValue(LngVal, 9)

            ChckBx_Cnfg_CTSec.Checked = ChckBitOnValue(LngVal, 10)

            ChckBx_Cnfg_StpStsScr.Checked = ChckBitOnValue(LngVal, 13)
            ChckBx_Cnfg_GSMLocActive.Checked = ChckBitOnValue(LngVal, 14)
            '---- show Extended limits ---
            GensVoltLimLblSet(255)
            GensFrqLimLblSet(255)
            MainsVoltLimLblSet(255)
            MainsFrqLimLblSet(255)
            EngRpmLimLblSet(255)

            '-Bit(3)-ExrcModeOnLoad------
            LngVal = CnfgPrgPrm.BitParam(0)
            ' Exercise setting
            ChckBx_Cnfg_MdExrOnLd.Checked = ChckBitOnValue(LngVal, 3)

            ChckBx_Cnfg_MdExrEnb.Checked = ChckBitOnValue(LngVal, 15)
            ' This must come after the enable checkbox is set, so that the exercise group's
            ' enabled state follows the stored bit.
            ExrcsPageGrpBxEnable(ChckBx_Cnfg_MdExrEnb.Checked)

            ' Each of the seven exercise slots uses three consecutive registers. The first is a
            ' packed word with the week index in its low byte and the day index in its high byte,
            ' followed by the start time and the duration. For example, 0x0302 gives week index 2
            ' and day index 3. Slot n starts at 30 + 3(n - 1), so slot 7 uses 48 to 50.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk1, CnfgExtrPrm.SRegParam(30) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay1, CnfgExtrPrm.SRegParam(30) >> 8)
            Me.DtTmPckr_ExrStrTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(31))
            Me.DtTmPckr_ExrDrtTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(32))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk2, CnfgExtrPrm.SRegParam(33) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay2, CnfgExtrPrm.SRegParam(33) >> 8)
            Me.DtTmPckr_ExrStrTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(34))
            Me.DtTmPckr_ExrDrtTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(35))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk3, CnfgExtrPrm.SRegParam(36) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay3, CnfgExtrPrm.SRegParam(36) >> 8)
            Me.DtTmPckr_ExrStrTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(37))
            Me.DtTmPckr_ExrDrtTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(38))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk4, CnfgExtrPrm.SRegParam(39) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay4, CnfgExtrPrm.SRegParam(39) >> 8)
            Me.DtTmPckr_ExrStrTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(40))
            Me.DtTmPckr_ExrDrtTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(41))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk5, CnfgExtrPrm.SRegParam(42) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay5, CnfgExtrPrm.SRegParam(42) >> 8)
            Me.DtTmPckr_ExrStrTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(43))
            Me.DtTmPckr_ExrDrtTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(44))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk6, CnfgExtrPrm.SRegParam(45) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay6, CnfgExtrPrm.SRegParam(45) >> 8)
            Me.DtTmPckr_ExrStrTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(46))
            Me.DtTmPckr_ExrDrtTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(47))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk7, CnfgExtrPrm.SRegParam(48) And 255)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay7, CnfgExtrPrm.SRegParam(48) >> 8)
            Me.DtTmPckr_ExrStrTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(49))
            Me.DtTmPckr_ExrDrtTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(50))
            '----------------------
            LngVal = CnfgExtrPrm.SRegParam(16)
            ' Each day list needs at least 24 items. A missing index makes SetItemChecked throw,
            ' which skips everything after it in this method.
            For BtIx As Int32 = 0 To 15
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(BtIx, ChckBitOnValue(LngVal, BtIx))
            Next

            LngVal = CnfgExtrPrm.SRegParam(17)
            For BtIx As Int32 = 0 To 7
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(BtIx + 16, ChckBitOnValue(LngVal, BtIx))
            Next
            LngVal = CnfgExtrPrm.SRegParam(18)
            For BtIx As Int32 = 0 To 15
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(BtIx, ChckBitOnValue(LngVal, BtIx))
            Next

            ' Tuesday's second word is read from the index given by HarmChnIxMax.
            LngVal = CnfgExtrPrm.SRegParam(HarmChnIxMax)
            For BtIx As Int32 = 0 To 7
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(BtIx + 16, ChckBitOnValue(LngVal, BtIx))
            Next
            LngVal = CnfgExtrPrm.SRegParam(20)
            For BtIx As Int32 = 0 To 15
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(BtIx, ChckBitOnValue(LngVal, BtIx))
            Next

            LngVal = CnfgExtrPrm.SRegParam(21)
            For BtIx As Int32 = 0 To 7
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(BtIx + 16, ChckBitOnValue(LngVal, BtIx))
            Next
            LngVal = CnfgExtrPrm.SRegParam(22)
            For BtIx As Int32 = 0 To 15
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(BtIx, ChckBitOnValue(LngVal, BtIx))
            Next

            LngVal = CnfgExtrPrm.SRegParam(23)
            For BtIx As Int32 = 0 To 7
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(BtIx + 16, ChckBitOnValue(LngVal, BtIx))
            Next
            LngVal = CnfgExtrPrm.SRegParam(24)
            For BtIx As Int32 = 0 To 15
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(BtIx, ChckBitOnValue(LngVal, BtIx))
            Next

            LngVal = CnfgExtrPrm.SRegParam(25)
            For BtIx As Int32 = 0 To 7
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(BtIx + 16, ChckBitOnValue(LngVal, BtIx))
            Next
            LngVal = CnfgExtrPrm.SRegParam(26)
            For BtIx As Int32 = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(BtIx, ChckBitOnValue(LngVal, BtIx))
            Next

            LngVal = CnfgExtrPrm.SRegParam(27)
            For BtIx As Int32 = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(BtIx + 16, ChckBitOnValue(LngVal, BtIx))
            Next
            LngVal = CnfgExtrPrm.SRegParam(28)
            For BtIx As Int32 = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(BtIx, ChckBitOnValue(LngVal, BtIx))
            Next

            LngVal = CnfgExtrPrm.SRegParam(29)
            For BtIx As Int32 = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(BtIx + 16, ChckBitOnValue(LngVal, BtIx))
            Next
            '-----------------------------------
            ' BitParam(2) : Contains MonitoringSMS/Email Enable, and GSM/ GPRS Enable bits:
            LngVal = CnfgPrgPrm.BitParam(2)
            ChckBx_Cnfg_RvrsCTDir.Checked = ChckBitOnValue(LngVal, 1) ' BitParam(2) - Bit(1): 0=Neg, 1=Rev
            ChckBx_Cnfg_SmsOnIPChng.Checked = ChckBitOnValue(LngVal, 2) ' BitParam(2) - Bit(2)
            ChckBx_Cnfg_EMailOnIPChng.Checked = ChckBitOnValue(LngVal, 3) ' BitParam(2) - Bit(3)
            ChckBx_Cnfg_EthrntGtwyEnb.Checked = ChckBitOnValue(LngVal, 6) 'BitParam(2) - Bit(6)
            ChckBx_Cnfg_GprsGtWyEnb.Checked = ChckBitOnValue(LngVal, 7) 'BitParam(2) - Bit(7)
            'smsEmailEvntEnb 
            ChckBx_Cnfg_EvntEngStr.Checked = ChckBitOnValue(LngVal, 8) 'BitParam(2) - Bit(8)
            ChckBx_Cnfg_EvntEngStp.Checked = ChckBitOnValue(LngVal, 9) 'BitParam(2) - Bit(9)
            ChckBx_Cnfg_EvntGnsOnLd.Checked = ChckBitOnValue(LngVal, 10) 'BitParam(2) - Bit(10)
            ChckBx_Cnfg_EvntGnsOffLd.Checked = ChckBitOnValue(LngVal, 11) 'BitParam(2) - Bit(11)
            ChckBx_Cnfg_RmtLckEn.Checked = ChckBitOnValue(LngVal, 12) ' BitParam(2) - Bit(12)

            SetNumUpDwnValue(NumUpDwn_Cnfg_DtLogPeriod, CnfgPrgPrm.SRegParam(56))
            SetNumUpDwnValue(NumUpDwn_Cnfg_BckLghOffTmr, CnfgPrgPrm.SRegParam(57))
            SetNumUpDwnValue(NumUpDwn_Cnfg_PriorToTransfer_Tmr, CnfgPrgPrm.SRegParam(58))
            ' The stored time zone is offset by 12 so it fits an unsigned register. For example,
            ' 15 shows as +3 and 0 shows as -12.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LclTmZn, CnfgPrgPrm.SRegParam(59) - 12)


            LngVal = CnfgPrgPrm.BitParam(4)
            ' The bit position within BitParam(4) comes from ModbusMasterActiveIx rather than a
            ' literal.
            ChckBx_Cnfg_MdbMstrAct.Checked = ChckBitOnValue(LngVal, ModbusMasterActiveIx) ' CnfgPrgPrm.BitParam(4)

            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTP_RfrshRt, CnfgPrgPrm.WRegParam(3))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort1, CnfgPrgPrm.WRegParam(1))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort2, CnfgPrgPrm.WRegParam(2))

            ' The SNTP server addresses are held as character data and turned into text by
            ' ChrToStr before they reach the masked boxes.
            MskdTxtBx_Cnfg_SNTPAdr1.Text = ChrToStr(CnfgPrgPrm.SNTPAddr1)
            MskdTxtBx_Cnfg_SNTPAdr2.Text = ChrToStr(CnfgPrgPrm.SNTPAddr2)

            ' The register values are divided by decimal literals, so fractions survive.
            ' WRegParam(4) and WRegParam(6) are in tenths, so 125 shows as 12.5. WRegParam(5) is
            ' in halves, so 7 shows as 3.5.
            SetNumUpDwnValue(NumericUpDown4, CnfgPrgPrm.WRegParam(4) / 10D)
            SetNumUpDwnValue(NumericUpDown5, CnfgPrgPrm.WRegParam(5) / 2D)
            SetNumUpDwnValue(NumericUpDown2, CnfgPrgPrm.WRegParam(6) / 10D)

        Catch ex As Exception
            ' Outside debug mode the failure is silent, and the page keeps whatever was filled
            ' before the exception.
            If MenuDebugChck = True Then MessageBox.Show("SetPageModuleConfig() ---> : " & VB.vbNewLine & ex.ToString, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

End Class
End Namespace
