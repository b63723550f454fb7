' Fills the module configuration page from two stored parameter sets, CnfgPrgPrm and CnfgExtrPrm,
' flowing data one way from those arrays into the form's controls. Plain registers go into up-down
' controls and combo boxes, some scaled, offset or clamped on the way, while packed bit fields are
' split into check boxes, radio buttons and two-choice combo boxes. Seven exercise slots and a
' seven-day schedule are unpacked from CnfgExtrPrm registers. One local, FnctlyMsk, is reused to
' hold whichever bit field is being read, so each group of checks depends on the assignment just
' before it.
Imports System.Windows

Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.String
Imports System.Reflection
Imports AquaGauge

Imports DK_MultiControls
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits Form

    ''' <summary>
    ''' Reads only from the parameter arrays and writes only to controls, so it can be called again
    ''' after the arrays are reloaded to refresh the page; all work sits in one Try, so an exception
    ''' stops the copy at that point and later controls keep their previous contents.
    ''' </summary>
    Private Sub SetPageModuleConfig()
        Try
            Dim FnctlyMsk As UShort
            Dim FlshRelTmr As UShort
            Dim TmrOfs As Integer
            ' === Configuration Page - Module ====================================================================================
            SetNumUpDwnValue(NumUpDwn_Cnfg_LcdCntrst, CnfgPrgPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ScrnScrlTmr, CnfgPrgPrm.SRegParam(1))
            SetNumUpDwnValue(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses, CnfgPrgPrm.SRegParam(6))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RtcCoef, CnfgPrgPrm.SRegParam(16))

            SetCmbBxIndex(CmbBx_Cnfg_GDefDsply, CnfgPrgPrm.SRegParam(3))
            SetCmbBxIndex(CmbBx_Cnfg_Lng, CnfgPrgPrm.SRegParam(2))


            ' Picks the highest allowed functionality index for the device: 5 when DeviceType is
            ' 1, otherwise 3, since the last two branches give the same value.
            FnctlyMsk = 0
            If DeviceType = 1 Then
                FnctlyMsk = 5
            ElseIf DeviceType = 2 Then
                FnctlyMsk = 3
            Else
                FnctlyMsk = 3
            End If
            ' Clamps the stored functionality to that ceiling, e.g. a stored 7 on DeviceType 2
            ' selects index 3, while a stored 2 selects index 2 unchanged.
            If CnfgPrgPrm.SRegParam(44) > FnctlyMsk Then
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, FnctlyMsk)
            Else
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, CnfgPrgPrm.SRegParam(44))
            End If
            ' The relay on time is stored in units that are multiplied by 5 for display, e.g.
            ' register value 12 shows 60. The &HFFFF mask keeps only the low 16 bits so CUShort
            ' cannot overflow, e.g. 13108 * 5 = 65540 becomes 4.
            TmrOfs = CnfgPrgPrm.SRegParam(15) * 5
            FlshRelTmr = CUShort(&HFFFF And TmrOfs)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOn, FlshRelTmr)

            ' Same scaling and masking for the relay off time, read from register 43.
            TmrOfs = CnfgPrgPrm.SRegParam(43) * 5
            FlshRelTmr = CUShort(&HFFFF And TmrOfs)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOff, FlshRelTmr)

            SetNumUpDwnValue(NumUpDwn_Cnfg_AlrmRly, CnfgPrgPrm.SRegParam(5))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FltHldOf, CnfgPrgPrm.SRegParam(4))

            ' FnctlyMsk now holds BitParam(1), and bits 3 to 15 of it are read below.
            FnctlyMsk = CnfgPrgPrm.BitParam(1) ' W_CONFIG_WRITE.H.BitParam(1)
            ChckBx_Cnfg_StsPrmptEn.Checked = ChckBitOnValue(FnctlyMsk, 14)
            ChckBx_Cnfg_RemConEn.Checked = ChckBitOnValue(FnctlyMsk, 12)
            ChckBx_Cnfg_EngCntOnly.Checked = ChckBitOnValue(FnctlyMsk, 13)

            ChckBx_Cnfg_EvntPrdc.Checked = ChckBitOnValue(FnctlyMsk, 5)
            ChckBx_Cnfg_EvntMdChng.Checked = ChckBitOnValue(FnctlyMsk, 6)
            ChckBx_Cnfg_EvntMnFail.Checked = ChckBitOnValue(FnctlyMsk, 7)
            ChckBx_Cnfg_EvntMnRstr.Checked = ChckBitOnValue(FnctlyMsk, 8)
            ChckBx_Cnfg_EvntShtDwn.Checked = ChckBitOnValue(FnctlyMsk, 9)
            ChckBx_Cnfg_EvntLdDmp.Checked = ChckBitOnValue(FnctlyMsk, 10)
            ChckBx_Cnfg_EvntWrn.Checked = ChckBitOnValue(FnctlyMsk, 11)
            ChckBx_Cnfg_EvntPgmEnt.Checked = ChckBitOnValue(FnctlyMsk, 15)

            ' W_CONFIG_WRITE.H.BitParam(1)
            If ChckBitOnValue(FnctlyMsk, 3) Then
                RdBtn_Cnfg_CTLctn_Load.Checked = True
            Else
                RdBtn_Cnfg_CTLctn_Gens.Checked = True
            End If
            ' Bit 4 selects entry 1 of the exercise period combo when set and entry 0 when clear,
            ' so that combo needs at least two items.
            If ChckBitOnValue(FnctlyMsk, 4) Then
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1
            Else
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            End If

            ' Switches to BitParam(0); only bits 0, 2, 4, 9, 12 and 13 are read here, while bits 3
            ' and 15 are read further down.
            FnctlyMsk = CnfgPrgPrm.BitParam(0)	' W_CONFIG_WRITE.H.BitParam(0)
            ChckBx_Cnfg_IntAlrmRly.Checked = ChckBitOnValue(FnctlyMsk, 0)
            ChckBx_Cnfg_WrnBfrStrt.Checked = ChckBitOnValue(FnctlyMsk, 12)
            ChckBx_Cnfg_LtchAllWrn.Checked = ChckBitOnValue(FnctlyMsk, 13)
            ChckBx_Cnfg_EmrBckUp.Checked = ChckBitOnValue(FnctlyMsk, 2)
            ChckBx_Cnfg_DlydSimMain.Checked = ChckBitOnValue(FnctlyMsk, 4)
            ChckBx_Cnfg_OilPrsSwPr.Checked = ChckBitOnValue(FnctlyMsk, 9)

            ' BitParam(2) bits 13 and 14 are read here; bits 0 to 12 of the same word are read
            ' later.
            FnctlyMsk = CnfgPrgPrm.BitParam(2)	' W_CONFIG_WRITE.H.BitParam(2)
            ChckBx_Cnfg_CheckUnitNotTested.Checked = ChckBitOnValue(FnctlyMsk, 13)
            ChckBx_Cnfg_DisStopLoadDump.Checked = ChckBitOnValue(FnctlyMsk, 14)

            ' BitParam(3) mixes check boxes with two two-choice combos, bit 5 for fuel volume unit
            ' and bit 8 for fuel counter type.
            FnctlyMsk = CnfgPrgPrm.BitParam(3)	' W_CONFIG_WRITE.H.BitParam(3)
            ChckBx_Cnfg_SmsCommandsEnb.Checked = ChckBitOnValue(FnctlyMsk, 0)
            ChckBx_Cnfg_OpenWithLastMode.Checked = ChckBitOnValue(FnctlyMsk, 1)
            ChckBx_Cnfg_CheckAutoNotReady.Checked = ChckBitOnValue(FnctlyMsk, 3)
            ChckBx_Cnfg_EMailOnMainsChange.Checked = ChckBitOnValue(FnctlyMsk, 2)
            ChckBx_FuelCounterPulsesFromMPU.Checked = ChckBitOnValue(FnctlyMsk, 4)

            If ChckBitOnValue(FnctlyMsk, 5) Then
                CmbBx_FuelVolumeUnit.SelectedIndex = 1
            Else
                CmbBx_FuelVolumeUnit.SelectedIndex = 0
            End If
            ChckBx_Cnfg_SmsOnEngineRunStop.Checked = ChckBitOnValue(FnctlyMsk, 6)
            ChckBx_Cnfg_EMailOnEngineRunStop.Checked = ChckBitOnValue(FnctlyMsk, 7)
            If ChckBitOnValue(FnctlyMsk, 8) Then
                CmbBx_FuelCntType.SelectedIndex = 1
            Else
                CmbBx_FuelCntType.SelectedIndex = 0
            End If

            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = ChckBitOnValue(FnctlyMsk, 9)
            ChckBx_Cnfg_CTSec.Checked = ChckBitOnValue(FnctlyMsk, 10)

            ChckBx_Cnfg_StpStsScr.Checked = ChckBitOnValue(FnctlyMsk, 13)
            ChckBx_Cnfg_GSMLocActive.Checked = ChckBitOnValue(FnctlyMsk, 14)

            ' Refreshes the limit labels for generator voltage and frequency, mains voltage and
            ' frequency, and engine RPM, passing &HFF to each.
            GensVoltLimLblSet(&HFF)
            GensFrqLimLblSet(&HFF)
            MainsVoltLimLblSet(&HFF)
            MainsFrqLimLblSet(&HFF)
            EngRpmLimLblSet(&HFF)
            ' FnctlyMsk was overwritten with BitParam(3), so BitParam(0) has to be read again
            ' before bits 3 and 15.
            FnctlyMsk = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_MdExrOnLd.Checked = ChckBitOnValue(FnctlyMsk, 3)
            ChckBx_Cnfg_MdExrEnb.Checked = ChckBitOnValue(FnctlyMsk, 15)

            ' Runs after the enable box is set so the exercise group boxes follow the value just
            ' loaded.
            ExrcsPageGrpBxEnable(ChckBx_Cnfg_MdExrEnb.Checked)
            ' Each exercise slot packs two indexes in one register, week in the low byte and day
            ' in the high byte, e.g. &H0302 selects week 2 and day 3. The next two registers hold
            ' the start time and duration, so the seven slots use registers 30 to 50 in steps of
            ' three.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk1, CUShort(&HFF And CnfgExtrPrm.SRegParam(30)))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay1, CUShort(CnfgExtrPrm.SRegParam(30) >> 8))
            DtTmPckr_ExrStrTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(31))
            DtTmPckr_ExrDrtTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(32))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk2, CUShort(&HFF And CnfgExtrPrm.SRegParam(33)))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay2, CUShort(CnfgExtrPrm.SRegParam(33) >> 8))
            DtTmPckr_ExrStrTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(34))
            DtTmPckr_ExrDrtTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(35))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk3, CUShort(&HFF And CnfgExtrPrm.SRegParam(36)))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay3, CUShort(CnfgExtrPrm.SRegParam(36) >> 8))
            DtTmPckr_ExrStrTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(37))
            DtTmPckr_ExrDrtTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(38))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk4, CUShort(&HFF And CnfgExtrPrm.SRegParam(39)))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay4, CUShort(CnfgExtrPrm.SRegParam(39) >> 8))
            DtTmPckr_ExrStrTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(40))
            DtTmPckr_ExrDrtTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(41))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk5, CUShort(&HFF And CnfgExtrPrm.SRegParam(42)))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay5, CUShort(CnfgExtrPrm.SRegParam(42) >> 8))
            DtTmPckr_ExrStrTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(43))
            DtTmPckr_ExrDrtTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(44))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk6, CUShort(&HFF And CnfgExtrPrm.SRegParam(45)))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay6, CUShort(CnfgExtrPrm.SRegParam(45) >> 8))
            DtTmPckr_ExrStrTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(46))
            DtTmPckr_ExrDrtTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(47))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk7, CUShort(&HFF And CnfgExtrPrm.SRegParam(48)))
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay7, CUShort(CnfgExtrPrm.SRegParam(48) >> 8))
            DtTmPckr_ExrStrTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(49))
            DtTmPckr_ExrDrtTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(50))

            ' Each schedule day uses two registers: all 16 bits of the first map to list items 0
            ' to 15 and the low 8 bits of the second map to items 16 to 23, giving 24 items per
            ' day. Monday uses registers 16 and 17, and each later day the next pair up to Sunday
            ' at 28 and 29.
            Dim VarNum16BitSRegster As UShort

            VarNum16BitSRegster = CnfgExtrPrm.SRegParam(16)
            For stIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(stIx, ChckBitOnValue(VarNum16BitSRegster, stIx))
            Next

            VarNum16BitSRegster = CnfgExtrPrm.SRegParam(17)
            ' Offsetting by 16 places bit n of the second register on item n + 16, e.g. bit 2 sets
            ' item 18. A list with fewer than 24 items makes SetItemChecked throw
            ' ArgumentOutOfRangeException, which lands in the Catch below.
            For stIx = 0 To 7
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(stIx + 16, ChckBitOnValue(VarNum16BitSRegster, stIx))
            Next

            VarNum16BitSRegster = CnfgExtrPrm.SRegParam(18)
            For stIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(stIx, ChckBitOnValue(VarNum16BitSRegster, stIx))
            Next

            VarNum16BitSRegster = CnfgExtrPrm.SRegParam(19)
            For stIx = 0 To 7
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(stIx + 16, ChckBitOnValue(VarNum16BitSRegster, stIx))
            Next

            VarNum16BitSRegster = CnfgExtrPrm.SRegParam(20)
            For stIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(stIx, ChckBitOnValue(VarNum16BitSRegster, stIx))
            Next

            VarNum16BitSRegster = CnfgExtrPrm.SRegParam(21)
            For stIx = 0 To 7
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(stIx + 16, ChckBitOnValue(VarNum16BitSRegster, stIx))
            Next

            VarNum16BitSRegster = CnfgExtrPrm.SRegParam(22)
            For stIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(stIx, ChckBitOnValue(VarNum16BitSRegster, stIx))
            Next

            VarNum16BitSRegster = CnfgExtrPrm.SRegParam(23)
            For stIx = 0 To 7
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(stIx + 16, ChckBitOnValue(VarNum16BitSRegster, stIx))
            Next

            VarNum16BitSRegster = CnfgExtrPrm.SRegParam(24)
            For stIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(stIx, ChckBitOnValue(VarNum16BitSRegster, stIx))
            Next

            VarNum16BitSRegster = CnfgExtrPrm.SRegParam(25)
            For stIx = 0 To 7
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(stIx + 16, ChckBitOnValue(VarNum16BitSRegster, stIx))
            Next

            VarNum16BitSRegster = CnfgExtrPrm.SRegParam(26)
            For stIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(stIx, ChckBitOnValue(VarNum16BitSRegster, stIx))
            Next

            VarNum16BitSRegster = CnfgExtrPrm.SRegParam(27)
            For stIx = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(stIx + 16, ChckBitOnValue(VarNum16BitSRegster, stIx))
            Next

            VarNum16BitSRegster = CnfgExtrPrm.SRegParam(28)
            For stIx = 0 To 15
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(stIx, ChckBitOnValue(VarNum16BitSRegster, stIx))
            Next

            VarNum16BitSRegster = CnfgExtrPrm.SRegParam(29)
            For stIx = 0 To 7
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(stIx + 16, ChckBitOnValue(VarNum16BitSRegster, stIx))
            Next
            ' Back to BitParam(2) for bits 0 to 12, which cover the buzzer, CT direction,
            ' notifications, web and gateway switches, engine and load events, and remote lock.
            FnctlyMsk = CnfgPrgPrm.BitParam(2)	' W_CONFIG_WRITE.H.BitParam(2)
            ChckBx_Cnfg_BzrEnb.Checked = ChckBitOnValue(FnctlyMsk, 0)
            ChckBx_Cnfg_RvrsCTDir.Checked = ChckBitOnValue(FnctlyMsk, 1)

            ChckBx_Cnfg_SmsOnIPChng.Checked = ChckBitOnValue(FnctlyMsk, 2)	' W_CONFIG_WRITE.H.BitParam(2)
            ChckBx_Cnfg_EMailOnIPChng.Checked = ChckBitOnValue(FnctlyMsk, 3)	' W_CONFIG_WRITE.H.BitParam(2)
            ChckBx_Cnfg_WebCntrl.Checked = ChckBitOnValue(FnctlyMsk, 4)
            ChckBx_Cnfg_WebPrgrm.Checked = ChckBitOnValue(FnctlyMsk, 5)

            ChckBx_Cnfg_EthrntGtwyEnb.Checked = ChckBitOnValue(FnctlyMsk, 6)
            ChckBx_Cnfg_GprsGtWyEnb.Checked = ChckBitOnValue(FnctlyMsk, 7)

            ChckBx_Cnfg_EvntEngStr.Checked = ChckBitOnValue(FnctlyMsk, 8)
            ChckBx_Cnfg_EvntEngStp.Checked = ChckBitOnValue(FnctlyMsk, 9)
            ChckBx_Cnfg_EvntGnsOnLd.Checked = ChckBitOnValue(FnctlyMsk, 10)
            ChckBx_Cnfg_EvntGnsOffLd.Checked = ChckBitOnValue(FnctlyMsk, 11)
            ChckBx_Cnfg_RmtLckEn.Checked = ChckBitOnValue(FnctlyMsk, 12)

            SetNumUpDwnValue(NumUpDwn_Cnfg_DtLogPeriod, CnfgPrgPrm.SRegParam(56))
            SetNumUpDwnValue(NumUpDwn_Cnfg_BckLghOffTmr, CnfgPrgPrm.SRegParam(57))

            SetNumUpDwnValue(NumUpDwn_Cnfg_PriorToTransfer_Tmr, CnfgPrgPrm.SRegParam(58))
            ' The time zone is stored with an offset of 12 so it stays non-negative, e.g. stored
            ' 14 shows +2 and stored 0 shows -12.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LclTmZn, CnfgPrgPrm.SRegParam(59) - 12)

            FnctlyMsk = CnfgPrgPrm.BitParam(4)
            ' The bit position comes from ModbusMasterActiveIx instead of a literal index.
            ChckBx_Cnfg_MdbMstrAct.Checked = ChckBitOnValue(FnctlyMsk, ModbusMasterActiveIx)

            ' WRegParam holds the SNTP refresh rate in index 3 and the two server ports in indexes
            ' 1 and 2.
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTP_RfrshRt, CnfgPrgPrm.WRegParam(3))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort1, CnfgPrgPrm.WRegParam(1))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort2, CnfgPrgPrm.WRegParam(2))

            ' The two SNTP server addresses are stored as character data and converted to text for
            ' the masked boxes.
            MskdTxtBx_Cnfg_SNTPAdr1.Text = ChrToStr(CnfgPrgPrm.SNTPAddr1)
            MskdTxtBx_Cnfg_SNTPAdr2.Text = ChrToStr(CnfgPrgPrm.SNTPAddr2)

        Catch ex As Exception
            ' The error box appears only when PrintErrMsg is above zero; otherwise the exception
            ' is dropped and the page stays partly filled.
            If PrintErrMsg > 0 Then
                MessageBox.Show("SetPageModuleConfig() ---> : " & vbNewLine & ex.ToString, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

End Class
End Namespace
