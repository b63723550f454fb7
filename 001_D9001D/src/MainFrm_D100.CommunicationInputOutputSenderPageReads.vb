' Copies what the user has entered on the configuration pages of the form into the shared
' parameter structures: CnfgPrgPrm, CnfgCommPrm, CnfgIOPrm, CnfgExtrPrm, CnfgElcPrm,
' CnfgInStr1Prm, CnfgInStr4Prm and CnfgSnd01Prm. Each routine covers one page: communication
' settings, standard digital inputs, standard digital outputs, and senders 1 and 2. Combo boxes
' are stored by SelectedIndex rather than by their text, and numeric boxes are scaled to integers.
' Text boxes become byte arrays through StrToChr and are then fitted to the length the target
' field already has. Groups of selections are packed into one word by RevParseInputData or
' RevParseSndData.
Imports System.IO.Ports


Imports System.Net.Mail

Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the communication page. Each value is written straight into the shared structures as
    ''' it is read. Every exception is caught and ignored, so an error partway through leaves the
    ''' earlier fields updated and the later ones untouched.
    ''' </summary>
    Private Sub GetPageCommConfig()

        Dim PgData As UShort

        Dim I As Integer
        Dim ECICMsgStr() As Byte
        Dim CharBuf() As Byte

        Dim dLat As Decimal
        Dim dLong As Decimal

        Dim tempValue As UInt32
        Dim tempValue1 As UInt32

        Try


            ' The modem and baud fields store the combo box SelectedIndex, not the text that is
            ' shown. The other SRegParam entries take the numeric box values as they are.
            CnfgPrgPrm.SRegParam(9) = CmbBx_Cnfg_MdmSlct.SelectedIndex
            CnfgPrgPrm.SRegParam(10) = CmbBx_Cnfg_MdmBaud.SelectedIndex
            CnfgPrgPrm.SRegParam(13) = NumUpDwn_Cnfg_ModBusAdr.Value
            CnfgPrgPrm.SRegParam(45) = NumUpDwn_Cnfg_RbwSrvrPort1.Value
            CnfgPrgPrm.SRegParam(46) = NumUpDwn_Cnfg_RbwSrvrPort2.Value
            CnfgPrgPrm.SRegParam(51) = NumUpDwn_Cnfg_RbwRfrsh.Value

            CnfgPrgPrm.SRegParam(53) = NumUpDwn_Cnfg_ModBusTcpPort.Value
            CnfgPrgPrm.SRegParam(54) = NumUpDwn_Cnfg_SmtpPort.Value

            ' Coordinates are stored as whole numbers of millionths of a degree in DRegParam(0)
            ' and DRegParam(1).
            dLat = NmUpDown_Latitude.Value

            If (dLat < 0) Then
                ' A negative value is scaled, reduced by one, and its Int32 bits are reread as
                ' UInt32. The result is the bitwise complement of the scaled magnitude. For
                ' example, -12.5 gives -12500000, then -12500001, which is stored as 4282467295.
                tempValue = BitConverter.ToUInt32(BitConverter.GetBytes(CInt(dLat * 1000000) - 1), 0)
            Else
                ' A non-negative value is scaled and converted implicitly. For example, 12.345678
                ' is stored as 12345678.
                tempValue = dLat * 1000000
            End If


            CnfgPrgPrm.DRegParam(0) = tempValue

            dLong = NmUpDown_Longitude.Value

            If (dLong < 0) Then
                tempValue1 = BitConverter.ToUInt32(BitConverter.GetBytes(CInt(dLong * 1000000) - 1), 0)
            Else
                ' Same conversion as latitude, with the same handling of negative values.
                tempValue1 = dLong * 1000000
            End If

            CnfgPrgPrm.DRegParam(1) = tempValue1


            'Update GPRS/SMS stratup setting
            PgData = CnfgPrgPrm.BitParam(0)
            ' BitParam(0) is read first so that only bits 6, 5 and 14 change. BSET sets a bit with
            ' Or and BCLR clears it with And, and the word is written back afterwards.
            If (ChckBx_Cnfg_GprsEnb.Checked) Then
                PgData = PgData Or BSET(6)
            Else
                PgData = PgData And BCLR(6)
            End If

            If (ChckBx_Cnfg_SmsEnb.Checked) Then
                PgData = PgData Or BSET(5)
            Else
                PgData = PgData And BCLR(5)
            End If

            If (ChckBx_Cnfg_SmsOnMnChng.Checked) Then
                PgData = PgData Or BSET(14)
            Else
                PgData = PgData And BCLR(14)
            End If


            CnfgPrgPrm.BitParam(0) = PgData


            ' Each text field follows the same pattern: convert the text to bytes, resize it to
            ' the field's current length, then replace the field's array. The field length is read
            ' before the array is replaced, so it never changes.
            CharBuf = StrToChr(MskdTxtBx_Cnfg_EngSrlNum.Text)
            ' ReDim Preserve pads shorter text with zero bytes and cuts off text that is too long.
            ' For example, 5 characters in a 10-byte field leave 5 trailing zero bytes.
            ReDim Preserve CharBuf(CnfgCommPrm.EngineSerialNo.Length - 1)
            CnfgCommPrm.EngineSerialNo = CharBuf

            CharBuf = StrToChr(MskdTxtBx_Cnfg_SiteId.Text)
            ReDim Preserve CharBuf(CnfgCommPrm.EngineSiteID.Length - 1)
            CnfgCommPrm.EngineSiteID = CharBuf

            CharBuf = StrToChr(MskdTxtBx_Cnfg_MsgNum1.Text)
            ReDim Preserve CharBuf(CnfgCommPrm.PhoneNumber1.Length - 1)
            CnfgCommPrm.PhoneNumber1 = CharBuf

            CharBuf = StrToChr(MskdTxtBx_Cnfg_MsgNum2.Text)
            ReDim Preserve CharBuf(CnfgCommPrm.PhoneNumber2.Length - 1)
            CnfgCommPrm.PhoneNumber2 = CharBuf

            CharBuf = StrToChr(MskdTxtBx_Cnfg_MsgNum3.Text)
            ReDim Preserve CharBuf(CnfgCommPrm.PhoneNumber3.Length - 1)
            CnfgCommPrm.PhoneNumber3 = CharBuf

            CharBuf = StrToChr(MskdTxtBx_Cnfg_MsgNum4.Text)
            ReDim Preserve CharBuf(CnfgCommPrm.PhoneNumber4.Length - 1)
            CnfgCommPrm.PhoneNumber4 = CharBuf

            CharBuf = StrToChr(MskdTxtBx_Cnfg_MsgSrvcNum.Text)
            ReDim Preserve CharBuf(CnfgCommPrm.SMSServCenterNo.Length - 1)
            CnfgCommPrm.SMSServCenterNo = CharBuf

            ECICMsgStr = StrToChr(MskdTxtBx_Cnfg_ApnNm.Text)
            ReDim Preserve ECICMsgStr(CnfgCommPrm.APNName.Length + CnfgIOPrm.APNNameExtn.Length - 1)

            'First part of APN name
            ReDim CharBuf(CnfgCommPrm.APNName.Length - 1)
            ' The APN text is split across two fields. Its first APNName.Length bytes go here, and
            ' the next APNNameExtn.Length bytes go to the extension below. The converted bytes are
            ' sized to both fields together before they are indexed, so shorter text is padded
            ' with zero bytes and longer text is cut off.
            For I = 0 To (CnfgCommPrm.APNName.Length - 1)
                CharBuf(I) = ECICMsgStr(I)
            Next

            ReDim Preserve CharBuf(CnfgCommPrm.APNName.Length - 1)

            CnfgCommPrm.APNName = CharBuf


            'Additional part of APN name
            ReDim CharBuf(CnfgIOPrm.APNNameExtn.Length - 1)
            For I = 0 To (CnfgIOPrm.APNNameExtn.Length - 1)
                ' The extension reads from the combined buffer starting just after the first
                ' field. If APNName were 16 bytes long, extension byte 0 would come from combined
                ' byte 16.
                CharBuf(I) = ECICMsgStr(CnfgCommPrm.APNName.Length + I)
            Next

            ReDim Preserve CharBuf(CnfgIOPrm.APNNameExtn.Length - 1)

            CnfgIOPrm.APNNameExtn = CharBuf

            ' The user name and password each go into a single field and are fitted the same way
            ' as the other text fields.
            ECICMsgStr = StrToChr(MskdTxtBx_Cnfg_ApnUsrNm.Text)
            ReDim Preserve ECICMsgStr(CnfgCommPrm.APNUserName.Length - 1)

            CnfgCommPrm.APNUserName = ECICMsgStr

            ECICMsgStr = StrToChr(MskdTxtBx_Cnfg_ApnUsrPsw.Text)
            ReDim Preserve ECICMsgStr(CnfgCommPrm.APNPassword.Length - 1)

            CnfgCommPrm.APNPassword = ECICMsgStr


            ' The page has no DNS box: the address read from the device is kept.
            ECICMsgStr = CnfgInStr4Prm.DNSIpConfAddress
            ReDim Preserve ECICMsgStr(CnfgInStr4Prm.DNSIpConfAddress.Length - 1)
            CnfgInStr4Prm.DNSIpConfAddress = ECICMsgStr

            ' The two server addresses are text and are stored in CnfgPrgPrm. Their port numbers
            ' were taken from the numeric boxes above.
            ECICMsgStr = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr1.Text)
            ReDim Preserve ECICMsgStr(CnfgPrgPrm.RbwSrvrAddr1.Length - 1)

            CnfgPrgPrm.RbwSrvrAddr1 = ECICMsgStr

            ECICMsgStr = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr2.Text)
            ReDim Preserve ECICMsgStr(CnfgPrgPrm.RbwSrvrAddr2.Length - 1)

            CnfgPrgPrm.RbwSrvrAddr2 = ECICMsgStr


            ' The e-mail addresses are spread over CnfgIOPrm (set 1) and CnfgExtrPrm (sets 2 and
            ' 3). Each part has its own fixed-length field and is zero-padded or cut off the same
            ' way.
            ECICMsgStr = StrToChr(MskdTxtBx_Cnfg_EMailAdr1a.Text)
            ReDim Preserve ECICMsgStr(CnfgIOPrm.EMailAddress1a.Length - 1)

            CnfgIOPrm.EMailAddress1a = ECICMsgStr

            ECICMsgStr = StrToChr(MskdTxtBx_Cnfg_EMailAdr1b.Text)
            ReDim Preserve ECICMsgStr(CnfgIOPrm.EMailAddress1b.Length - 1)

            CnfgIOPrm.EMailAddress1b = ECICMsgStr


            ECICMsgStr = StrToChr(MskdTxtBx_Cnfg_EMailAdr2a.Text)
            ReDim Preserve ECICMsgStr(CnfgExtrPrm.EMailAddress2a.Length - 1)

            CnfgExtrPrm.EMailAddress2a = ECICMsgStr


            ECICMsgStr = StrToChr(MskdTxtBx_Cnfg_EMailAdr2b.Text)
            ReDim Preserve ECICMsgStr(CnfgExtrPrm.EMailAddress2b.Length - 1)

            CnfgExtrPrm.EMailAddress2b = ECICMsgStr


            ECICMsgStr = StrToChr(MskdTxtBx_Cnfg_EMailAdr3a.Text)
            ReDim Preserve ECICMsgStr(CnfgExtrPrm.EMailAddress3a.Length - 1)

            CnfgExtrPrm.EMailAddress3a = ECICMsgStr


            ECICMsgStr = StrToChr(MskdTxtBx_Cnfg_EMailAdr3b.Text)
            ReDim Preserve ECICMsgStr(CnfgExtrPrm.EMailAddress3b.Length - 1)

            CnfgExtrPrm.EMailAddress3b = ECICMsgStr


            ' The server names, account and password are kept in CnfgElcPrm, fitted the same way.
            ECICMsgStr = StrToChr(MskdTxtBx_Cnfg_EMailServer1.Text)
            ReDim Preserve ECICMsgStr(CnfgElcPrm.EMailServerName1.Length - 1)

            CnfgElcPrm.EMailServerName1 = ECICMsgStr

            ECICMsgStr = StrToChr(MskdTxtBx_Cnfg_EMailServer2.Text)
            ReDim Preserve ECICMsgStr(CnfgElcPrm.EMailServerName2.Length - 1)

            CnfgElcPrm.EMailServerName2 = ECICMsgStr

            ECICMsgStr = StrToChr(MskdTxtBx_Cnfg_EMailAccnt.Text)
            ReDim Preserve ECICMsgStr(CnfgElcPrm.EMailAccntName.Length - 1)

            CnfgElcPrm.EMailAccntName = ECICMsgStr

            ECICMsgStr = StrToChr(MskdTxtBx_Cnfg_EMailPswrd.Text)
            ReDim Preserve ECICMsgStr(CnfgElcPrm.EMailPswrd.Length - 1)

            CnfgElcPrm.EMailPswrd = ECICMsgStr

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads the four standard digital inputs. For each input, seven combo selections are packed
    ''' into one word in DigINParam. A name string is also stored when function index 0 is selected.
    ''' </summary>
    Private Sub GetPageStdInConfig()

        Dim InpDgCmbBx As MainFrm_D100.INDataPars
        Dim ECICMsgStr() As Byte
        Dim PgData As UShort

        Try

            '***************************Digital Input Page Setting *******************************************
            InpDgCmbBx.InpFunc = CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex
            ' The one INDataPars structure is reused for all four inputs. Each block sets all
            ' seven members, so no value carries over from the previous input.
            InpDgCmbBx.LatchTyp = CmbBx_Cnfg_Ltch_DigIN01.SelectedIndex
            InpDgCmbBx.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN01.SelectedIndex
            InpDgCmbBx.SmplTyp = CmbBx_Cnfg_Smpl_DigIN01.SelectedIndex
            InpDgCmbBx.ContcTyp = CmbBx_Cnfg_Cntc_DigIN01.SelectedIndex
            InpDgCmbBx.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN01.SelectedIndex
            InpDgCmbBx.InpDly = CmbBx_Cnfg_IDly_DigIN01.SelectedIndex

            'Data from digital combo boxes
            PgData = RevParseInputData(InpDgCmbBx)
            ' RevParseInputData packs the seven indices into one UShort. Input n goes to
            ' DigINParam(n - 1).
            CnfgIOPrm.DigINParam(0) = PgData

            ' The name text is stored only when function index 0 is chosen. Any other function
            ' leaves the string read from the device unchanged.
            If (CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex = 0) Then
                ECICMsgStr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN01.Text)
                ' The name is zero-padded or cut to the length of DigIN01Str.
                ReDim Preserve ECICMsgStr(CnfgInStr1Prm.DigIN01Str.Length - 1)
                CnfgInStr1Prm.DigIN01Str = ECICMsgStr
            End If

            ' Input 2 follows the same steps as input 1, writing to DigINParam(1) and DigIN02Str.
            InpDgCmbBx.InpFunc = CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex
            InpDgCmbBx.LatchTyp = CmbBx_Cnfg_Ltch_DigIN02.SelectedIndex
            InpDgCmbBx.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN02.SelectedIndex
            InpDgCmbBx.SmplTyp = CmbBx_Cnfg_Smpl_DigIN02.SelectedIndex
            InpDgCmbBx.ContcTyp = CmbBx_Cnfg_Cntc_DigIN02.SelectedIndex
            InpDgCmbBx.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN02.SelectedIndex
            InpDgCmbBx.InpDly = CmbBx_Cnfg_IDly_DigIN02.SelectedIndex

            'Data from digital combo boxes
            PgData = RevParseInputData(InpDgCmbBx)
            CnfgIOPrm.DigINParam(1) = PgData

            If (CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex = 0) Then
                ECICMsgStr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN02.Text)
                ReDim Preserve ECICMsgStr(CnfgInStr1Prm.DigIN02Str.Length - 1)
                CnfgInStr1Prm.DigIN02Str = ECICMsgStr
            End If

            ' Input 3 writes to DigINParam(2) and DigIN03Str.
            InpDgCmbBx.InpFunc = CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex
            InpDgCmbBx.LatchTyp = CmbBx_Cnfg_Ltch_DigIN03.SelectedIndex
            InpDgCmbBx.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN03.SelectedIndex
            InpDgCmbBx.SmplTyp = CmbBx_Cnfg_Smpl_DigIN03.SelectedIndex
            InpDgCmbBx.ContcTyp = CmbBx_Cnfg_Cntc_DigIN03.SelectedIndex
            InpDgCmbBx.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN03.SelectedIndex
            InpDgCmbBx.InpDly = CmbBx_Cnfg_IDly_DigIN03.SelectedIndex

            'Data from digital combo boxes
            PgData = RevParseInputData(InpDgCmbBx)
            CnfgIOPrm.DigINParam(2) = PgData

            If (CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex = 0) Then
                ECICMsgStr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN03.Text)
                ReDim Preserve ECICMsgStr(CnfgInStr1Prm.DigIN03Str.Length - 1)
                CnfgInStr1Prm.DigIN03Str = ECICMsgStr
            End If

            ' Input 4 writes to DigINParam(3) and DigIN04Str.
            InpDgCmbBx.InpFunc = CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex
            InpDgCmbBx.LatchTyp = CmbBx_Cnfg_Ltch_DigIN04.SelectedIndex
            InpDgCmbBx.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN04.SelectedIndex
            InpDgCmbBx.SmplTyp = CmbBx_Cnfg_Smpl_DigIN04.SelectedIndex
            InpDgCmbBx.ContcTyp = CmbBx_Cnfg_Cntc_DigIN04.SelectedIndex
            InpDgCmbBx.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN04.SelectedIndex
            InpDgCmbBx.InpDly = CmbBx_Cnfg_IDly_DigIN04.SelectedIndex

            'Data from digital combo boxes
            PgData = RevParseInputData(InpDgCmbBx)
            CnfgIOPrm.DigINParam(3) = PgData

            If (CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex = 0) Then
                ECICMsgStr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN04.Text)
                ReDim Preserve ECICMsgStr(CnfgInStr1Prm.DigIN04Str.Length - 1)
                CnfgInStr1Prm.DigIN04Str = ECICMsgStr
            End If


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads the five digital output functions. Each one is stored as the SelectedIndex of its
    ''' combo box, with no packing.
    ''' </summary>
    Private Sub GetPageStdOutConfig()

        Try

            ' Output n goes to DigOUTParam(n - 1).
            CnfgIOPrm.DigOUTParam(0) = CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex
            CnfgIOPrm.DigOUTParam(1) = CmbBx_Cnfg_Fnc_DigOUT02.SelectedIndex
            CnfgIOPrm.DigOUTParam(2) = CmbBx_Cnfg_Fnc_DigOUT03.SelectedIndex
            CnfgIOPrm.DigOUTParam(3) = CmbBx_Cnfg_Fnc_DigOUT04.SelectedIndex
            CnfgIOPrm.DigOUTParam(4) = CmbBx_Cnfg_Fnc_DigOUT05.SelectedIndex

        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Reads sender 1 into the Snd0 fields of CnfgSnd01Prm. It stores the packed type word, four
    ''' alarm limits, the 16-point table and three text strings.
    ''' </summary>
    Private Sub GetPageSnd1Config()


        Dim SndDgCmbBx As MainFrm_D100.SndTypDataPars
        Dim PgData As UShort
        Dim I As Integer
        Dim ECICMsgStr() As Byte


        Try


            SndDgCmbBx.SndTyp = CmbBx_SndTyp_Snd1.SelectedIndex
            ' UnUsed is set to zero so that part of the packed word is always clear.
            SndDgCmbBx.UnUsed = 0

            SndDgCmbBx.AlarmLvl = CmbBx_AlrmTyp_Snd1.SelectedIndex
            SndDgCmbBx.AlarmHnd = CmbBx_AlrmHndl_Snd1.SelectedIndex
            SndDgCmbBx.AlarmOpn = CmbBx_OpnAlrm_Snd1.SelectedIndex

            ' Each limit has an enable flag that goes into the packed word. A disabled limit is
            ' stored as 0, whatever its numeric box shows.
            If (ChckBx_LowAlrmEnb_Snd1.Checked = True) Then
                SndDgCmbBx.LoAlrm = 1
                ' Limits are stored in tenths. For example, 12.3 is stored as 123.
                CnfgSnd01Prm.Snd0LowAlrmLim = NumUpDwn_LowAlrm_Snd1.Value * 10
            Else
                SndDgCmbBx.LoAlrm = 0
                CnfgSnd01Prm.Snd0LowAlrmLim = 0
            End If

            If (ChckBx_LowWarnEnb_Snd1.Checked = True) Then
                SndDgCmbBx.LoWarn = 1
                CnfgSnd01Prm.Snd0LowWarnLim = NumUpDwn_LowWarn_Snd1.Value * 10
            Else
                SndDgCmbBx.LoWarn = 0
                CnfgSnd01Prm.Snd0LowWarnLim = 0
            End If

            If (ChckBx_HighAlrmEnb_Snd1.Checked = True) Then
                SndDgCmbBx.HiAlrm = 1
                CnfgSnd01Prm.Snd0HighAlrmLim = NumUpDwn_HighAlrm_Snd1.Value * 10
            Else
                SndDgCmbBx.HiAlrm = 0
                CnfgSnd01Prm.Snd0HighAlrmLim = 0
            End If

            If (ChckBx_HighWarnEnb_Snd1.Checked = True) Then
                SndDgCmbBx.HiWarn = 1
                CnfgSnd01Prm.Snd0HighWarnLim = NumUpDwn_HighWarn_Snd1.Value * 10
            Else
                SndDgCmbBx.HiWarn = 0
                CnfgSnd01Prm.Snd0HighWarnLim = 0
            End If


            'Data from combo boxes
            PgData = RevParseSndData(SndDgCmbBx)
            ' RevParseSndData packs the type, alarm settings and four enable flags into the single
            ' Snd0TypParam word.
            CnfgSnd01Prm.Snd0TypParam = PgData

            For I = 0 To 15
                CnfgSnd01Prm.Snd0Table(2 * I) = SndTable(0, I, 0)
                CnfgSnd01Prm.Snd0Table(2 * I + 1) = SndTable(0, I, 1)
            Next

            'Flush all alarm strings
            FlushToChr(CnfgSnd01Prm.Snd0NameStr, " "c)
            ' Filling the strings with spaces first means shorter text is padded with spaces, not
            ' the zero bytes used on the communication page.
            FlushToChr(CnfgSnd01Prm.Snd0LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd0HighAlrmStr, " "c)

            ECICMsgStr = StrToChr(MskdTxtBx_SndName_Snd1.Text)

            ' The text bytes overwrite the field from its start. Text longer than the field raises
            ' an index exception, which is caught, so the steps after it are skipped.
            For I = 0 To (ECICMsgStr.Length - 1)

                CnfgSnd01Prm.Snd0NameStr(I) = ECICMsgStr(I)

            Next

            ECICMsgStr = StrToChr(MskdTxtBx_LowAlrm_Snd1.Text)

            For I = 0 To (ECICMsgStr.Length - 1)

                CnfgSnd01Prm.Snd0LowAlrmStr(I) = ECICMsgStr(I)

            Next

            ECICMsgStr = StrToChr(MskdTxtBx_HighAlrm_Snd1.Text)

            For I = 0 To (ECICMsgStr.Length - 1)

                CnfgSnd01Prm.Snd0HighAlrmStr(I) = ECICMsgStr(I)

            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads sender 2 by the same steps as sender 1. It writes to the Snd1 fields of CnfgSnd01Prm
    ''' and uses sender index 1 of SndTable.
    ''' </summary>
    Private Sub GetPageSnd2Config()

        Dim SndDgCmbBx As MainFrm_D100.SndTypDataPars
        Dim PgData As UShort
        Dim I As Integer
        Dim ECICMsgStr() As Byte

        Try

            SndDgCmbBx.SndTyp = CmbBx_SndTyp_Snd2.SelectedIndex
            SndDgCmbBx.UnUsed = 0

            SndDgCmbBx.AlarmLvl = CmbBx_AlrmTyp_Snd2.SelectedIndex
            SndDgCmbBx.AlarmHnd = CmbBx_AlrmHndl_Snd2.SelectedIndex
            SndDgCmbBx.AlarmOpn = CmbBx_OpnAlrm_Snd2.SelectedIndex

            If (ChckBx_LowAlrmEnb_Snd2.Checked = True) Then
                SndDgCmbBx.LoAlrm = 1
                ' The limit is stored in tenths, and stored as 0 when it is disabled, as for
                ' sender 1.
                CnfgSnd01Prm.Snd1LowAlrmLim = NumUpDwn_LowAlrm_Snd2.Value * 10
            Else
                SndDgCmbBx.LoAlrm = 0
                CnfgSnd01Prm.Snd1LowAlrmLim = 0
            End If

            If (ChckBx_LowWarnEnb_Snd2.Checked = True) Then
                SndDgCmbBx.LoWarn = 1
                CnfgSnd01Prm.Snd1LowWarnLim = NumUpDwn_LowWarn_Snd2.Value * 10
            Else
                SndDgCmbBx.LoWarn = 0
                CnfgSnd01Prm.Snd1LowWarnLim = 0
            End If

            If (ChckBx_HighAlrmEnb_Snd2.Checked = True) Then
                SndDgCmbBx.HiAlrm = 1
                CnfgSnd01Prm.Snd1HighAlrmLim = NumUpDwn_HighAlrm_Snd2.Value * 10
            Else
                SndDgCmbBx.HiAlrm = 0
                CnfgSnd01Prm.Snd1HighAlrmLim = 0
            End If

            If (ChckBx_HighWarnEnb_Snd2.Checked = True) Then
                SndDgCmbBx.HiWarn = 1
                CnfgSnd01Prm.Snd1HighWarnLim = NumUpDwn_HighWarn_Snd2.Value * 10
            Else
                SndDgCmbBx.HiWarn = 0
                CnfgSnd01Prm.Snd1HighWarnLim = 0
            End If

            'Data from combo boxes
            PgData = RevParseSndData(SndDgCmbBx)
            ' The packed word for sender 2 goes to Snd1TypParam.
            CnfgSnd01Prm.Snd1TypParam = PgData

            For I = 0 To 15
                CnfgSnd01Prm.Snd1Table(2 * I) = SndTable(1, I, 0)
                CnfgSnd01Prm.Snd1Table(2 * I + 1) = SndTable(1, I, 1)
            Next

            'Flush all alarm strings
            FlushToChr(CnfgSnd01Prm.Snd1NameStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd1LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd1HighAlrmStr, " "c)

            ' The strings were filled with spaces above, and text longer than a field ends the
            ' routine through the caught exception.
            ECICMsgStr = StrToChr(MskdTxtBx_SndName_Snd2.Text)

            For I = 0 To (ECICMsgStr.Length - 1)

                CnfgSnd01Prm.Snd1NameStr(I) = ECICMsgStr(I)

            Next

            ECICMsgStr = StrToChr(MskdTxtBx_LowAlrm_Snd2.Text)

            For I = 0 To (ECICMsgStr.Length - 1)

                CnfgSnd01Prm.Snd1LowAlrmStr(I) = ECICMsgStr(I)

            Next

            ECICMsgStr = StrToChr(MskdTxtBx_HighAlrm_Snd2.Text)

            For I = 0 To (ECICMsgStr.Length - 1)

                CnfgSnd01Prm.Snd1HighAlrmStr(I) = ECICMsgStr(I)

            Next


        Catch ex As Exception

        End Try

    End Sub


End Class
End Namespace
