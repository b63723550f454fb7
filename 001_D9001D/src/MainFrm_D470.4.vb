' Fills the module configuration page of this form from two configuration structures by unpacking
' register values and packed bit words into numeric boxes, combo boxes, check boxes, date-time
' pickers and masked text boxes. SetPageModuleConfig does the work with small helpers:
' ChckBitOnValue tests one bit through the BSET mask table, and CnvrtDtTmIntToStr turns a packed
' hour/minute word into a date-time string. Two IP helpers turn packed octets into a twelve-digit
' string. CnfgPrgPrm, CnfgExtrPrm, BSET and ModbusMasterActiveIx must be set before the page is
' filled, and every routine here catches its own exceptions.
Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    Public DeviceType As Int32
    ' a bit value store variable
    Private BSET() As UInt16

    ''' <summary>
    ''' Source of the SRegParam, BitParam, WRegParam and SNTP address values shown on the page; it
    ''' must be loaded before SetPageModuleConfig runs.
    ''' </summary>
    Public CnfgPrgPrm As ConfigStrctr.CnfPrmStrctr
    ''' <summary>
    ''' Source of the seven exercise slots read by SetPageModuleConfig.
    ''' </summary>
    Public CnfgExtrPrm As ConfigStrctr.ExtraPrmStrctr

    ' Modbus Master active bit index
    Private ModbusMasterActiveIx As Int32


    Friend WithEvents ChckBx_Cnfg_RemConEn As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_CTSec As System.Windows.Forms.CheckBox

#Region "Local Functions"

    ' Convert a uinteger2 value (ip_val1 = xxx.xxx, ip_val2 = xxx.xxx) to ip addres text
    Private Function CnvrtIpIntToStr(ByVal IpVal1 As UInt16, ByVal IpVal2 As UInt16) As String
        Try
            Dim RtnVal As String = ""
            ' Each word holds two octets, low byte first, and each octet is zero-padded to three
            ' digits with no separators, so IpVal1 = &HA8C0 and IpVal2 = &H0100 give
            ' "192168000001".
            RtnVal = String.Format("{0:000}{1:000}{2:000}{3:000}", _
                                   (IpVal1 And &HFF), (IpVal1 >> 8) And &HFF, _
                                   (IpVal2 And &HFF), (IpVal2 >> 8) And &HFF)
            Return RtnVal
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ' Convert a ip value (ipval = xxx.xxx.xxx.xxx) to ip addres text
    Private Function CnvrtIpBytToStr(ByVal IpVal() As Byte) As String
        Try
            Dim RtnVal As String = ""
            ' Fewer than four bytes or a Nothing array raises an exception, and the Catch below
            ' turns it into an empty string.
            RtnVal = String.Format("{0:000}{1:000}{2:000}{3:000}", _
                                   IpVal(0), IpVal(1), IpVal(2), IpVal(3))
            Return RtnVal
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ' Convert a integer value (hh.mm) to dateTimeText
    Private Function CnvrtDtTmIntToStr(ByVal DtTMVal As UInt16) As String
        Try
            Dim RtnVal As String = ""
            ' The low byte is the hour and the high byte the minute; any out-of-range value maps
            ' to midnight so the result always parses as a date.
            If (DtTMVal And &HFF) > 23 OrElse (DtTMVal >> 8) > 59 Then
                Return "01.01.2001 00:00"
            End If
            ' The date part is a fixed placeholder and only the time matters, so &H1E08 (hour 8,
            ' minute 30) gives "01.01.2001 08:30".
            RtnVal = String.Format("01.01.2001 {0:00}:{1:00}", _
                                  DtTMVal And &HFF, DtTMVal >> 8)
            Return RtnVal
        Catch ex As Exception
            Return "01.01.2001 00:00"
        End Try
    End Function


    ' chck if bit on value
    Private Function ChckBitOnValue(ByVal Val As UInt16, _
                                ByVal BitIx As Int32) As Boolean
        Try
            ' A BitIx outside BSET, or BSET not yet created, throws, and the Catch reports the bit
            ' as off.
            Dim TmpBitOn As Boolean = (Val And BSET(BitIx)) <> 0
            If TmpBitOn = True Then Return True
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

#Region "Set local Page Values"

    ' SetPageModuleConfig - it set the pages values
    Private Sub SetPageModuleConfig()
        ' A single Try covers the whole fill, so the first exception stops it quietly and every
        ' control after that point keeps its previous value.
        Try
            Dim TmpBitPrm As UInt16
            SetNumUpDwnValue(NumUpDwn_Cnfg_LcdCntrst, CnfgPrgPrm.SRegParam(0))
            ChckBx_Cnfg_Eng_FuelVolumePerInputPulses.Checked = (CnfgPrgPrm.SRegParam(6) <> 0)
            SetNumUpDwnValue(NumUpDwn_Cnfg_RtcCoef, CnfgPrgPrm.SRegParam(16))
            SetCmbBxIndex(CmbBx_Cnfg_GDefDsply, CnfgPrgPrm.SRegParam(3))
            SetCmbBxIndex(CmbBx_Cnfg_Lng, CnfgPrgPrm.SRegParam(2))

            Dim MulVl As Int32
            Dim SetMulVl As UInt16
            ' The register holds the flash relay time divided by 5, so it is multiplied back; the
            ' Int32 product is masked to 16 bits, so 40 gives 200 but 14000 gives 70000 And 65535
            ' = 4464.
            MulVl = CnfgPrgPrm.SRegParam(15) * 5
            SetMulVl = CUShort(MulVl And 65535)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOn, SetMulVl)
            MulVl = CnfgPrgPrm.SRegParam(43) * 5
            SetMulVl = CUShort(MulVl And 65535)
            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOff, SetMulVl)
            SetNumUpDwnValue(NumUpDwn_Cnfg_AlrmRly, CnfgPrgPrm.SRegParam(5))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FltHldOf, CnfgPrgPrm.SRegParam(4))

            TmpBitPrm = CnfgPrgPrm.BitParam(1)
            ChckBx_Cnfg_RemConEn.Checked = ChckBitOnValue(TmpBitPrm, 12)
            ChckBx_Cnfg_EvntPrdc.Checked = ChckBitOnValue(TmpBitPrm, 5)
            ChckBx_Cnfg_EvntShtDwn.Checked = ChckBitOnValue(TmpBitPrm, 9)
            ChckBx_Cnfg_EvntWrn.Checked = ChckBitOnValue(TmpBitPrm, 11)
            ChckBx_Cnfg_EvntPgmEnt.Checked = ChckBitOnValue(TmpBitPrm, 15)
            ' Bit 4 of BitParam(1) selects between the two entries of the exercise-period combo
            ' box.
            If ChckBitOnValue(TmpBitPrm, 4) = True Then
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1
            Else
                CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            End If

            TmpBitPrm = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_IntAlrmRly.Checked = ChckBitOnValue(TmpBitPrm, 0)
            ChckBx_Cnfg_WrnBfrStrt.Checked = ChckBitOnValue(TmpBitPrm, 12)
            ChckBx_Cnfg_LtchAllWrn.Checked = ChckBitOnValue(TmpBitPrm, 13)
            ChckBx_Cnfg_DlydSimMain.Checked = ChckBitOnValue(TmpBitPrm, 4)
            ChckBx_Cnfg_OilPrsSwPr.Checked = ChckBitOnValue(TmpBitPrm, 9)

            TmpBitPrm = CnfgPrgPrm.BitParam(2)
            ChckBx_Cnfg_CheckUnitNotTested.Checked = ChckBitOnValue(TmpBitPrm, 13)
            ChckBx_Cnfg_DisStopLoadDump.Checked = ChckBitOnValue(TmpBitPrm, 14)

            TmpBitPrm = CnfgPrgPrm.BitParam(3)
            ChckBx_Cnfg_SmsCommandsEnb.Checked = ChckBitOnValue(TmpBitPrm, 0)
            ChckBx_Cnfg_OpenWithLastMode.Checked = ChckBitOnValue(TmpBitPrm, 1)
            ChckBx_Cnfg_CheckAutoNotReady.Checked = ChckBitOnValue(TmpBitPrm, 3)
            ChckBx_Cnfg_EMailOnMainsChange.Checked = ChckBitOnValue(TmpBitPrm, 2)
            ChckBx_FuelCounterPulsesFromMPU.Checked = ChckBitOnValue(TmpBitPrm, 4)
            ' Bit 5 of BitParam(3) chooses the fuel volume unit entry, and bit 8 below chooses the
            ' fuel counter type the same way.
            If ChckBitOnValue(TmpBitPrm, 5) = True Then
                CmbBx_FuelVolumeUnit.SelectedIndex = 1
            Else
                CmbBx_FuelVolumeUnit.SelectedIndex = 0
            End If
            ChckBx_Cnfg_SmsOnEngineRunStop.Checked = ChckBitOnValue(TmpBitPrm, 6)
            ChckBx_Cnfg_EMailOnEngineRunStop.Checked = ChckBitOnValue(TmpBitPrm, 7)
            If ChckBitOnValue(TmpBitPrm, 8) = True Then
                CmbBx_FuelCntType.SelectedIndex = 1
            Else
                CmbBx_FuelCntType.SelectedIndex = 0
            End If
            ChckBx_Cnfg_CTSec.Checked = ChckBitOnValue(TmpBitPrm, 10)
            ChckBx_Cnfg_GSMLocActive.Checked = ChckBitOnValue(TmpBitPrm, 14)

            ' TmpBitPrm still holds BitParam(3) at this point, so BitParam(0) is reloaded before
            ' reading bit 15.
            TmpBitPrm = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_MdExrEnb.Checked = ChckBitOnValue(TmpBitPrm, 15)

            ' Called after the checkbox is set so the exercise group boxes are enabled or disabled
            ' to match the loaded value.
            ExrcsPageGrpBxEnable(ChckBx_Cnfg_MdExrEnb.Checked)

            ' Each exercise slot packs the week index in the low byte and the day index in the
            ' high byte of one register, so &H0302 selects week entry 2 and day entry 3.
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk1, CnfgExtrPrm.SRegParam(30) And &HFF)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay1, CnfgExtrPrm.SRegParam(30) >> 8)
            ' An hour byte above 23 or a minute byte above 59 comes back from CnvrtDtTmIntToStr as
            ' 00:00, so the string-to-Date conversion on this assignment does not throw and the
            ' remaining fields on the page are still filled.
            DtTmPckr_ExrStrTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(31))
            ' Slot 1's duration index comes from GnrlSer2TimeCntrRst rather than a literal, while
            ' slots 2 to 7 each use three consecutive registers from 33 to 50.
            DtTmPckr_ExrDrtTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(GnrlSer2TimeCntrRst))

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

            ' BitParam(2) is read a second time here for the IP-change, web and gateway options.
            TmpBitPrm = CnfgPrgPrm.BitParam(2)
            ChckBx_Cnfg_SmsOnIPChng.Checked = ChckBitOnValue(TmpBitPrm, 2)
            ChckBx_Cnfg_EMailOnIPChng.Checked = ChckBitOnValue(TmpBitPrm, 3)
            ChckBx_Cnfg_WebCntrl.Checked = ChckBitOnValue(TmpBitPrm, 4)
            ChckBx_Cnfg_WebPrgrm.Checked = ChckBitOnValue(TmpBitPrm, 5)
            ChckBx_Cnfg_EthrntGtwyEnb.Checked = ChckBitOnValue(TmpBitPrm, 6)
            ChckBx_Cnfg_GprsGtWyEnb.Checked = ChckBitOnValue(TmpBitPrm, 7)

            SetNumUpDwnValue(NumUpDwn_Cnfg_DtLogPeriod, CnfgPrgPrm.SRegParam(56))
            SetNumUpDwnValue(NumUpDwn_Cnfg_BckLghOffTmr, CnfgPrgPrm.SRegParam(57))
            ' The register stores the time zone offset by 12, so a stored 15 shows as +3 and a
            ' stored 0 as -12.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LclTmZn, CnfgPrgPrm.SRegParam(59) - 12)
            TmpBitPrm = CnfgPrgPrm.BitParam(4)
            ' The bit position is not fixed here; it comes from ModbusMasterActiveIx, which must
            ' hold a valid BSET index or the box is left unchecked.
            ChckBx_Cnfg_MdbMstrAct.Checked = ChckBitOnValue(TmpBitPrm, Me.ModbusMasterActiveIx)
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTP_RfrshRt, CnfgPrgPrm.WRegParam(3))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort1, CnfgPrgPrm.WRegParam(1))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SNTPPort2, CnfgPrgPrm.WRegParam(2))
            ' The SNTP server addresses are stored as character data and converted to text by
            ' ChrToStr.
            MskdTxtBx_Cnfg_SNTPAdr1.Text = ChrToStr(CnfgPrgPrm.SNTPAddr1)
            MskdTxtBx_Cnfg_SNTPAdr2.Text = ChrToStr(CnfgPrgPrm.SNTPAddr2)

        Catch ex As Exception
        End Try
    End Sub

#End Region
End Class
End Namespace
