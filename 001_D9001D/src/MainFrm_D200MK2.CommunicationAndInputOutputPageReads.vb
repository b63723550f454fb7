' Copies the values shown on several configuration pages of the form into the in-memory parameter
' structures CnfgPrgPrm, CnfgElcPrm, CnfgCommPrm, CnfgIOPrm, CnfgExtrPrm, CnfgInStr1Prm and
' CnfgSnd01Prm. Each method reads one page: combo boxes are stored as their selected index,
' numeric boxes are cast to the field type, checkboxes set or clear flag bits, and texts become
' fixed-length byte arrays through StrToChr. Input and send settings are packed into single 16-bit
' words by RevParseInputData and RevParseSndData. Each method runs in one Try, so the first
' failing step ends it with earlier fields already written and later ones untouched.
Namespace D9001D

    Partial Public Class MainFrm_D200MK2
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Writes modem, RS485, port, geolocation, flag bit, text and IP octet settings in that
        ''' order, so an exception part way leaves only the earlier groups updated.
        ''' </summary>
        Private Sub GetPageCommConfig() 'Get the page "Comm Config" from the screen
            Dim TmpUsh As UInt16
            Dim i As Integer
            Dim TmpByt() As Byte
            Dim TmpChr() As Byte
            ' FloatValue holds latitude and then longitude; LongAngle holds the scaled angle as an
            ' unsigned 32-bit word.
            Dim FloatValue As Decimal
            Dim LongAngle As UInt32

            Try

                'Config Modem
                CnfgPrgPrm.SRegParam(9) = CmbBx_Cnfg_MdmSlct.SelectedIndex
                ' The connection type goes to CnfgElcPrm.DRegParam, not to the
                ' CnfgPrgPrm.SRegParam array used by its neighbours.
                CnfgElcPrm.DRegParam(11) = CmbBx_Cnfg_MdmConnectionType.SelectedIndex
                ' The combo position rather than its text is stored, so reordering the items in
                ' any of these lists changes the value written.
                CnfgPrgPrm.SRegParam(10) = CmbBx_Cnfg_MdmBaud.SelectedIndex

                'Config RS485
                CnfgPrgPrm.SRegParam(13) = CType(NumUpDwn_Cnfg_ModBusAdr.Value, UInt16) 'Modbus Address
                CnfgPrgPrm.SRegParam(14) = CmbBx_Cnfg_Rs485_Baud.SelectedIndex             'RS485 Com Rate

                'Config Thrd Prty SCADA
                CnfgPrgPrm.SRegParam(45) = CType(NumUpDwn_Cnfg_RbwSrvrPort1.Value, UInt16)
                ' Ports are cast from Decimal with CType; a value below 0 or above 65535 raises
                ' OverflowException and ends the method here.
                CnfgPrgPrm.SRegParam(46) = CType(NumUpDwn_Cnfg_RbwSrvrPort2.Value, UInt16)
                CnfgPrgPrm.SRegParam(51) = CType(NumUpDwn_Cnfg_RbwRfrsh.Value, UInt16)

                'Config MdBus Geoloc
                CnfgPrgPrm.SRegParam(53) = CType(NumUpDwn_Cnfg_ModBusTcpPort.Value, UInt16)
                CnfgPrgPrm.SRegParam(54) = CType(NumUpDwn_Cnfg_SmtpPort.Value, UInt16)

                'Load Latitude
                FloatValue = NmUpDown_Latitude.Value
                ' Angles are stored in millionths of a degree: 45.123456 becomes 45123456. A
                ' negative angle is stored as the bitwise complement of its magnitude: -12.5 gives
                ' -12500000, minus 1 is -12500001, whose four bytes read back as UInt32
                ' 4282467295, which is NOT 12500000.
                If FloatValue < 0 Then
                    ' GetBytes and ToUInt32 reinterpret the signed bits with no range check, where
                    ' a direct CType of a negative number to UInt32 would throw OverflowException.
                    LongAngle = BitConverter.ToUInt32(BitConverter.GetBytes(-1 + CType((FloatValue * 1000000), Integer)), 0)
                Else
                    ' CType from Decimal rounds to the nearest integer instead of truncating, so a
                    ' seventh decimal place can move the stored value by one.
                    LongAngle = CType((FloatValue * 1000000), UInt32)
                End If
                CnfgPrgPrm.DRegParam(0) = CType(LongAngle, UInt32)

                'Load Longitude
                FloatValue = NmUpDown_Longitude.Value
                ' Longitude uses the same scaling and negative encoding as latitude.
                If FloatValue < 0 Then
                    LongAngle = BitConverter.ToUInt32(BitConverter.GetBytes(-1 + CType((FloatValue * 1000000), Integer)), 0)
                Else
                    LongAngle = CType((FloatValue * 1000000), UInt32)
                End If
                CnfgPrgPrm.DRegParam(1) = CType(LongAngle, UInt32)

                'Config Bits Parameters
                TmpUsh = CnfgPrgPrm.BitParam(0) 'Get GPRS SMS Enbl Params
                If ChckBx_Cnfg_GprsEnb.Checked = True Then
                    TmpUsh = TmpUsh Or BSET(6)
                Else
                    TmpUsh = TmpUsh And BCLR(6)
                End If
                If ChckBx_Cnfg_SmsEnb.Checked = True Then
                    TmpUsh = TmpUsh Or BSET(5)
                Else
                    TmpUsh = TmpUsh And BCLR(5)
                End If

                If ChckBx_Cnfg_EthrntEnb.Checked = True Then
                    TmpUsh = TmpUsh Or BSET(8)
                Else
                    TmpUsh = TmpUsh And BCLR(8)
                End If

                If ChckBx_Cnfg_SmsOnMnChng.Checked = True Then
                    TmpUsh = TmpUsh Or BSET(14)
                Else
                    TmpUsh = TmpUsh And BCLR(14)
                End If
                If ChckBx_Cnfg_AnctrMd.Checked = True Then
                    TmpUsh = TmpUsh Or BSET(1)
                Else
                    TmpUsh = TmpUsh And BCLR(1)
                End If
                If ChckBx_Cnfg_Rs485Enb.Checked = True Then
                    TmpUsh = TmpUsh Or BSET(7)
                Else
                    TmpUsh = TmpUsh And BCLR(7)
                End If
                ' The combined word is written back once, after all six flags are applied.
                CnfgPrgPrm.BitParam(0) = TmpUsh

                'Engine SN
                TmpByt = StrToChr(MskdTxtBx_Cnfg_EngSrlNum.Text)
                ' ReDim Preserve fits the text to the field: longer text is cut to the field
                ' length and shorter text is padded with zero bytes, e.g. a 5-byte result for a
                ' 10-byte field leaves bytes 5 to 9 at 0. The length is read from the field's
                ' current array, so that array must already exist, and its size stays the same
                ' across calls.
                ReDim Preserve TmpByt(CnfgCommPrm.EngineSerialNo.Length - 1)
                CnfgCommPrm.EngineSerialNo = TmpByt

                'Site ID
                TmpByt = StrToChr(MskdTxtBx_Cnfg_SiteId.Text)
                ReDim Preserve TmpByt(CnfgCommPrm.EngineSiteID.Length - 1)
                CnfgCommPrm.EngineSiteID = TmpByt

                'Message Sending Destination No.1
                TmpByt = StrToChr(MskdTxtBx_Cnfg_MsgNum1.Text)
                ReDim Preserve TmpByt(CnfgCommPrm.PhoneNumber1.Length - 1)
                CnfgCommPrm.PhoneNumber1 = TmpByt

                'Message Sending Destination No.2
                TmpByt = StrToChr(MskdTxtBx_Cnfg_MsgNum2.Text)
                ReDim Preserve TmpByt(CnfgCommPrm.PhoneNumber2.Length - 1)
                CnfgCommPrm.PhoneNumber2 = TmpByt

                'Message Sending Destination No.3
                TmpByt = StrToChr(MskdTxtBx_Cnfg_MsgNum3.Text)
                ReDim Preserve TmpByt(CnfgCommPrm.PhoneNumber3.Length - 1)
                CnfgCommPrm.PhoneNumber3 = TmpByt

                'Message Sending Destination No.4
                TmpByt = StrToChr(MskdTxtBx_Cnfg_MsgNum4.Text)
                ReDim Preserve TmpByt(CnfgCommPrm.PhoneNumber4.Length - 1)
                CnfgCommPrm.PhoneNumber4 = TmpByt

                'SMS Center Message
                TmpByt = StrToChr(MskdTxtBx_Cnfg_MsgSrvcNum.Text)
                ReDim Preserve TmpByt(CnfgCommPrm.SMSServCenterNo.Length - 1)
                CnfgCommPrm.SMSServCenterNo = TmpByt

                'Access Point Name
                TmpByt = StrToChr(MskdTxtBx_Cnfg_ApnNm.Text)
                ' The APN text is sized to the two fields together and then split: bytes 0 to
                ' APNName.Length-1 go to APNName and the rest to APNNameExtn in CnfgIOPrm. With
                ' lengths of 4 and 3, "internet" puts "inte" in APNName and "rne" in the
                ' extension, and "t" is dropped.
                ReDim Preserve TmpByt(CnfgCommPrm.APNName.Length + CnfgIOPrm.APNNameExtn.Length - 1)
                ' ReDim without Preserve gives a fresh zeroed array, so APNName gets its own array
                ' rather than sharing TmpByt.
                ReDim TmpChr(CnfgCommPrm.APNName.Length - 1)
                For i = 0 To CnfgCommPrm.APNName.Length - 1
                    TmpChr(i) = TmpByt(i)
                Next
                ReDim Preserve TmpChr(CnfgCommPrm.APNName.Length - 1) ' We have extended the APN name in our case
                CnfgCommPrm.APNName = TmpChr

                'Load Content of Extension Variables with APN name >25

                ReDim TmpChr(CnfgIOPrm.APNNameExtn.Length - 1)
                ' Index APNName.Length + i continues where the first loop stopped; both loops stay
                ' inside TmpByt because it was resized to the sum of both lengths.
                For i = 0 To CnfgIOPrm.APNNameExtn.Length - 1
                    TmpChr(i) = TmpByt(CnfgCommPrm.APNName.Length + i)
                Next
                ReDim Preserve TmpChr(CnfgIOPrm.APNNameExtn.Length - 1) ' We have extended the APN name in our case
                CnfgIOPrm.APNNameExtn = TmpChr


                'User Name
                TmpByt = StrToChr(MskdTxtBx_Cnfg_ApnUsrNm.Text)
                ReDim Preserve TmpByt(CnfgCommPrm.APNUserName.Length - 1)
                CnfgCommPrm.APNUserName = TmpByt

                'Access Point Passeword
                TmpByt = StrToChr(MskdTxtBx_Cnfg_ApnUsrPsw.Text)
                ReDim Preserve TmpByt(CnfgCommPrm.APNPassword.Length - 1)
                CnfgCommPrm.APNPassword = TmpByt

                'Redwood Server Address
                TmpByt = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr1.Text)
                ' The two server address texts go to CnfgPrgPrm, while the APN user name and
                ' password above go to CnfgCommPrm, all under the same cut-or-pad rule.
                ReDim Preserve TmpByt(CnfgPrgPrm.RbwSrvrAddr1.Length - 1)
                CnfgPrgPrm.RbwSrvrAddr1 = TmpByt

                'Port2 configured through StRegArr
                TmpByt = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr2.Text)
                ReDim Preserve TmpByt(CnfgPrgPrm.RbwSrvrAddr2.Length - 1)
                CnfgPrgPrm.RbwSrvrAddr2 = TmpByt


                'Iridium Addr1 Destination
                TmpByt = StrToChr(MskdTxtBx_Cnfg_EMailAdr1a.Text)
                ' The address pairs are spread across structures: pair 1 goes to CnfgIOPrm and
                ' pairs 2 and 3 go to CnfgExtrPrm, each half sized by its own field.
                ReDim Preserve TmpByt(CnfgIOPrm.EMailAddress1a.Length - 1)
                CnfgIOPrm.EMailAddress1a = TmpByt

                TmpByt = StrToChr(MskdTxtBx_Cnfg_EMailAdr1b.Text)
                ReDim Preserve TmpByt(CnfgIOPrm.EMailAddress1b.Length - 1)
                CnfgIOPrm.EMailAddress1b = TmpByt

                TmpByt = StrToChr(MskdTxtBx_Cnfg_EMailAdr2a.Text)
                ReDim Preserve TmpByt(CnfgExtrPrm.EMailAddress2a.Length - 1)
                CnfgExtrPrm.EMailAddress2a = TmpByt

                TmpByt = StrToChr(MskdTxtBx_Cnfg_EMailAdr2b.Text)
                ReDim Preserve TmpByt(CnfgExtrPrm.EMailAddress2b.Length - 1)
                CnfgExtrPrm.EMailAddress2b = TmpByt

                TmpByt = StrToChr(MskdTxtBx_Cnfg_EMailAdr3a.Text)
                ReDim Preserve TmpByt(CnfgExtrPrm.EMailAddress3a.Length - 1)
                CnfgExtrPrm.EMailAddress3a = TmpByt

                TmpByt = StrToChr(MskdTxtBx_Cnfg_EMailAdr3b.Text)
                ReDim Preserve TmpByt(CnfgExtrPrm.EMailAddress3b.Length - 1)
                CnfgExtrPrm.EMailAddress3b = TmpByt

                'Iridium Server Name1
                TmpByt = StrToChr(MskdTxtBx_Cnfg_EMailServer1.Text)
                ' Server names, account and password go to CnfgElcPrm, each trimmed or zero-padded
                ' to its current field length.
                ReDim Preserve TmpByt(CnfgElcPrm.EMailServerName1.Length - 1)
                CnfgElcPrm.EMailServerName1 = TmpByt

                'Iridium Server Name2
                TmpByt = StrToChr(MskdTxtBx_Cnfg_EMailServer2.Text)
                ReDim Preserve TmpByt(CnfgElcPrm.EMailServerName2.Length - 1)
                CnfgElcPrm.EMailServerName2 = TmpByt

                'Iridium  Account Name
                TmpByt = StrToChr(MskdTxtBx_Cnfg_EMailAccnt.Text)
                ReDim Preserve TmpByt(CnfgElcPrm.EMailAccntName.Length - 1)
                CnfgElcPrm.EMailAccntName = TmpByt

                'Iridium  Password
                TmpByt = StrToChr(MskdTxtBx_Cnfg_EMailPswrd.Text)
                ReDim Preserve TmpByt(CnfgElcPrm.EMailPswrd.Length - 1)
                CnfgElcPrm.EMailPswrd = TmpByt

                'WIFI SSID - Extra Parameters
                TmpByt = StrToChr(MskdTxtBx_Cnfg_SSID.Text)
                ' SSID and password go to CnfgExtrPrm, again sized by the existing field arrays.
                ReDim Preserve TmpByt(CnfgExtrPrm.WifiSSID.Length - 1)
                CnfgExtrPrm.WifiSSID = TmpByt


                'WIFI Password - Extra Parameters
                TmpByt = StrToChr(MskdTxtBx_Cnfg_WifiPass.Text)
                ReDim Preserve TmpByt(CnfgExtrPrm.WifiPassword.Length - 1)
                CnfgExtrPrm.WifiPassword = TmpByt

                'Ethernet IP Address  - New
                CnfgCommPrm.NetworkIP(0) = CType(NumUpDwn_Cnfg_NtwIpOct1.Value, Byte)
                CnfgCommPrm.NetworkIP(1) = CType(NumUpDwn_Cnfg_NtwIpOct2.Value, Byte)
                CnfgCommPrm.NetworkIP(2) = CType(NumUpDwn_Cnfg_NtwIpOct3.Value, Byte)
                CnfgCommPrm.NetworkIP(3) = CType(NumUpDwn_Cnfg_NtwIpOct4.Value, Byte)

                'Get Access Point Gateway IP Address
                CnfgCommPrm.GatewayIP(0) = CType(NumUpDwn_Cnfg_GwyIpOct1.Value, Byte)
                CnfgCommPrm.GatewayIP(1) = CType(NumUpDwn_Cnfg_GwyIpOct2.Value, Byte)
                CnfgCommPrm.GatewayIP(2) = CType(NumUpDwn_Cnfg_GwyIpOct3.Value, Byte)
                CnfgCommPrm.GatewayIP(3) = CType(NumUpDwn_Cnfg_GwyIpOct4.Value, Byte)

                'Subnet MAsk
                CnfgCommPrm.SubnetMask(0) = CType(NumUpDwn_Cnfg_SubMskOct1.Value, Byte)
                CnfgCommPrm.SubnetMask(1) = CType(NumUpDwn_Cnfg_SubMskOct2.Value, Byte)
                CnfgCommPrm.SubnetMask(2) = CType(NumUpDwn_Cnfg_SubMskOct3.Value, Byte)
                CnfgCommPrm.SubnetMask(3) = CType(NumUpDwn_Cnfg_SubMskOct4.Value, Byte)

            Catch ex As Exception
                ' The message appears only while DebugEnable is False; otherwise the exception is
                ' dropped and the caller cannot tell that the page was only partly read.
                If (DebugEnable = False) Then
                    MsgBox("GetPageCommConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                End If
            End Try

        End Sub

        ''' <summary>
        ''' Packs each of the six standard digital inputs into one word in CnfgIOPrm.DigINParam(0)
        ''' to (5) and stores an input's text only when its function index is 0.
        ''' </summary>
        Private Sub GetPageStdInConfig() 'Get the page "Standard Input Config" from the screen
            ' PrmLclStr is reused for all six inputs; the seven fields set below are overwritten
            ' for each input, so their values do not carry from one input to the next.
            Dim PrmLclStr As INDataPars
            Dim TmpChr() As Byte
            Dim TmpUsh As UInt16

            Try
                'Get The Input 1 Data
                PrmLclStr.InpFunc = CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex
                PrmLclStr.LatchTyp = CmbBx_Cnfg_Ltch_DigIN01.SelectedIndex
                PrmLclStr.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN01.SelectedIndex
                PrmLclStr.SmplTyp = CmbBx_Cnfg_Smpl_DigIN01.SelectedIndex
                PrmLclStr.ContcTyp = CmbBx_Cnfg_Cntc_DigIN01.SelectedIndex
                PrmLclStr.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN01.SelectedIndex
                PrmLclStr.InpDly = CmbBx_Cnfg_IDly_DigIN01.SelectedIndex
                ' RevParseInputData packs the seven selections into the single UInt16 stored for
                ' the input.
                TmpUsh = RevParseInputData(PrmLclStr)
                CnfgIOPrm.DigINParam(0) = TmpUsh
                ' For any function index other than 0 the text field is not touched, so an older
                ' text stays in CnfgInStr1Prm.
                If CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex = 0 Then
                    TmpChr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN01.Text)
                    ' The text is trimmed or zero-padded to the existing DigIN01Str length, as on
                    ' the comm page.
                    ReDim Preserve TmpChr(CnfgInStr1Prm.DigIN01Str.Length - 1)
                    CnfgInStr1Prm.DigIN01Str = TmpChr
                End If

                'Get The Input 2 Data
                PrmLclStr.InpFunc = CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex
                PrmLclStr.LatchTyp = CmbBx_Cnfg_Ltch_DigIN02.SelectedIndex
                PrmLclStr.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN02.SelectedIndex
                PrmLclStr.SmplTyp = CmbBx_Cnfg_Smpl_DigIN02.SelectedIndex
                PrmLclStr.ContcTyp = CmbBx_Cnfg_Cntc_DigIN02.SelectedIndex
                PrmLclStr.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN02.SelectedIndex
                PrmLclStr.InpDly = CmbBx_Cnfg_IDly_DigIN02.SelectedIndex
                TmpUsh = RevParseInputData(PrmLclStr)
                CnfgIOPrm.DigINParam(1) = TmpUsh
                ' Inputs 2 to 6 repeat the steps of input 1 with their own controls, array slot
                ' and text field.
                If CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex = 0 Then
                    TmpChr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN02.Text)
                    ReDim Preserve TmpChr(CnfgInStr1Prm.DigIN02Str.Length - 1)
                    CnfgInStr1Prm.DigIN02Str = TmpChr
                End If

                'Get The Input 3 Data
                PrmLclStr.InpFunc = CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex
                PrmLclStr.LatchTyp = CmbBx_Cnfg_Ltch_DigIN03.SelectedIndex
                PrmLclStr.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN03.SelectedIndex
                PrmLclStr.SmplTyp = CmbBx_Cnfg_Smpl_DigIN03.SelectedIndex
                PrmLclStr.ContcTyp = CmbBx_Cnfg_Cntc_DigIN03.SelectedIndex
                PrmLclStr.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN03.SelectedIndex
                PrmLclStr.InpDly = CmbBx_Cnfg_IDly_DigIN03.SelectedIndex
                TmpUsh = RevParseInputData(PrmLclStr)
                CnfgIOPrm.DigINParam(2) = TmpUsh
                If CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex = 0 Then
                    TmpChr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN03.Text)
                    ReDim Preserve TmpChr(CnfgInStr1Prm.DigIN03Str.Length - 1)
                    CnfgInStr1Prm.DigIN03Str = TmpChr
                End If

                'Get The Input 4 Data
                PrmLclStr.InpFunc = CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex
                PrmLclStr.LatchTyp = CmbBx_Cnfg_Ltch_DigIN04.SelectedIndex
                PrmLclStr.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN04.SelectedIndex
                PrmLclStr.SmplTyp = CmbBx_Cnfg_Smpl_DigIN04.SelectedIndex
                PrmLclStr.ContcTyp = CmbBx_Cnfg_Cntc_DigIN04.SelectedIndex
                PrmLclStr.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN04.SelectedIndex
                PrmLclStr.InpDly = CmbBx_Cnfg_IDly_DigIN04.SelectedIndex
                TmpUsh = RevParseInputData(PrmLclStr)
                CnfgIOPrm.DigINParam(3) = TmpUsh
                If CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex = 0 Then
                    TmpChr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN04.Text)
                    ReDim Preserve TmpChr(CnfgInStr1Prm.DigIN04Str.Length - 1)
                    CnfgInStr1Prm.DigIN04Str = TmpChr
                End If

                'Get The Input 5 Data
                PrmLclStr.InpFunc = CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex
                PrmLclStr.LatchTyp = CmbBx_Cnfg_Ltch_DigIN05.SelectedIndex
                PrmLclStr.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN05.SelectedIndex
                PrmLclStr.SmplTyp = CmbBx_Cnfg_Smpl_DigIN05.SelectedIndex
                PrmLclStr.ContcTyp = CmbBx_Cnfg_Cntc_DigIN05.SelectedIndex
                PrmLclStr.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN05.SelectedIndex
                PrmLclStr.InpDly = CmbBx_Cnfg_IDly_DigIN05.SelectedIndex
                TmpUsh = RevParseInputData(PrmLclStr)
                CnfgIOPrm.DigINParam(4) = TmpUsh
                If CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex = 0 Then
                    TmpChr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN05.Text)
                    ReDim Preserve TmpChr(CnfgInStr1Prm.DigIN05Str.Length - 1)
                    CnfgInStr1Prm.DigIN05Str = TmpChr
                End If

                'Get The Input 6 Data
                PrmLclStr.InpFunc = CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex
                PrmLclStr.LatchTyp = CmbBx_Cnfg_Ltch_DigIN06.SelectedIndex
                PrmLclStr.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN06.SelectedIndex
                PrmLclStr.SmplTyp = CmbBx_Cnfg_Smpl_DigIN06.SelectedIndex
                PrmLclStr.ContcTyp = CmbBx_Cnfg_Cntc_DigIN06.SelectedIndex
                PrmLclStr.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN06.SelectedIndex
                PrmLclStr.InpDly = CmbBx_Cnfg_IDly_DigIN06.SelectedIndex
                TmpUsh = RevParseInputData(PrmLclStr)
                CnfgIOPrm.DigINParam(5) = TmpUsh
                If CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex = 0 Then
                    TmpChr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN06.Text)
                    ReDim Preserve TmpChr(CnfgInStr1Prm.DigIN06Str.Length - 1)
                    CnfgInStr1Prm.DigIN06Str = TmpChr
                End If

            Catch ex As Exception
                If (DebugEnable = False) Then
                    MsgBox("GetPageStdInConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Stores each of the three output function indexes directly, with no packing.
        ''' </summary>
        Private Sub GetPageStdOutConfig() 'Get the page "Standard Output Config" from the screen
            Try
                '  Standard Digital Output 1
                CnfgIOPrm.DigOUTParam(0) = CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex
                ' Standard Digital Output 2
                CnfgIOPrm.DigOUTParam(1) = CmbBx_Cnfg_Fnc_DigOUT02.SelectedIndex
                ' Standard Digital Output 3
                CnfgIOPrm.DigOUTParam(2) = CmbBx_Cnfg_Fnc_DigOUT03.SelectedIndex

            Catch ex As Exception
                If (DebugEnable = False) Then
                    MsgBox("GetPageStdOutConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                End If
            End Try
        End Sub

        Private Sub GetPageExtOutConfig() 'Get the page "Extended Output Config" from the screen
            Try

            Catch ex As Exception
                If (DebugEnable = False) Then
                    MsgBox("GetPageExtOutConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Packs the send-1 type and limit flags into Snd0TypParam, copies its 16-row table and
        ''' writes its three texts.
        ''' </summary>
        Private Sub GetPageSnd1Config() 'Get the page "Send 1 Config" section from the screen
            Dim i As Integer
            Dim TmpUsh As UInt16
            Dim PrmLclStr As SndTypDataPars
            Dim TmpChr() As Byte


            Try
                'Send1 Param
                '1. Type of Send
                PrmLclStr.SndTyp = CmbBx_SndTyp_Snd1.SelectedIndex
                PrmLclStr.UnUsed = 0 'UNUSED FOR NOW
                PrmLclStr.AlarmLvl = CmbBx_AlrmTyp_Snd1.SelectedIndex
                PrmLclStr.AlarmHnd = CmbBx_AlrmHndl_Snd1.SelectedIndex
                PrmLclStr.AlarmOpn = CmbBx_OpnAlrm_Snd1.SelectedIndex

                ' Each limit follows its checkbox. When ticked, the flag is 1 and the limit is
                ' stored in tenths: 12.34 becomes CShort(123.4) = 123. When not ticked, both the
                ' flag and the limit are 0. CShort rounds and throws OverflowException outside the
                ' Int16 range, roughly above 3276.7 or below -3276.8.
                If ChckBx_LowAlrmEnb_Snd1.Checked = True Then
                    PrmLclStr.LoAlrm = 1
                    CnfgSnd01Prm.Snd0LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd1.Value * 10)
                Else
                    PrmLclStr.LoAlrm = 0
                    CnfgSnd01Prm.Snd0LowAlrmLim = 0
                End If
                If ChckBx_LowWarnEnb_Snd1.Checked = True Then
                    PrmLclStr.LoWarn = 1
                    CnfgSnd01Prm.Snd0LowWarnLim = CShort(NumUpDwn_LowWarn_Snd1.Value * 10)
                Else
                    PrmLclStr.LoWarn = 0
                    CnfgSnd01Prm.Snd0LowWarnLim = 0
                End If
                If ChckBx_HighAlrmEnb_Snd1.Checked = True Then
                    PrmLclStr.HiAlrm = 1
                    CnfgSnd01Prm.Snd0HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd1.Value * 10)
                Else
                    PrmLclStr.HiAlrm = 0
                    CnfgSnd01Prm.Snd0HighAlrmLim = 0
                End If
                If ChckBx_HighWarnEnb_Snd1.Checked = True Then
                    PrmLclStr.HiWarn = 1
                    CnfgSnd01Prm.Snd0HighWarnLim = CShort(NumUpDwn_HighWarn_Snd1.Value * 10)
                Else
                    PrmLclStr.HiWarn = 0
                    CnfgSnd01Prm.Snd0HighWarnLim = 0
                End If
                ' All flags must be set before this call, since RevParseSndData packs the whole
                ' structure into the one word stored.
                TmpUsh = RevParseSndData(PrmLclStr)
                CnfgSnd01Prm.Snd0TypParam = TmpUsh

                'Send 1 Alarms
                For i = 0 To 15
                    CnfgSnd01Prm.Snd0Table(2 * i) = SndTable(0, i, 0)
                    CnfgSnd01Prm.Snd0Table((2 * i) + 1) = SndTable(0, i, 1)
                Next

                'Send 1 Name
                FlushToChr(CnfgSnd01Prm.Snd0NameStr, " "c)
                FlushToChr(CnfgSnd01Prm.Snd0LowAlrmStr, " "c)
                FlushToChr(CnfgSnd01Prm.Snd0HighAlrmStr, " "c)

                ' Unlike the fields on the communication page, these texts are copied with no
                ' ReDim. Text longer than the field is cut to its length. The rest of the field
                ' stays filled with spaces rather than zeros.
                TmpChr = StrToChr(MskdTxtBx_SndName_Snd1.Text)
                ' Math.Min keeps both arrays in range; for an empty result the upper bound is -1,
                ' the loop does not run, and the field stays all spaces.
                For i = 0 To Math.Min(TmpChr.Length, CnfgSnd01Prm.Snd0NameStr.Length) - 1
                    CnfgSnd01Prm.Snd0NameStr(i) = TmpChr(i)
                Next

                TmpChr = StrToChr(MskdTxtBx_LowAlrm_Snd1.Text)
                For i = 0 To Math.Min(TmpChr.Length, CnfgSnd01Prm.Snd0LowAlrmStr.Length) - 1
                    CnfgSnd01Prm.Snd0LowAlrmStr(i) = TmpChr(i)
                Next

                TmpChr = StrToChr(MskdTxtBx_HighAlrm_Snd1.Text)
                For i = 0 To Math.Min(TmpChr.Length, CnfgSnd01Prm.Snd0HighAlrmStr.Length) - 1
                    CnfgSnd01Prm.Snd0HighAlrmStr(i) = TmpChr(i)
                Next

            Catch ex As Exception
                ' As on the other pages, the message appears only while DebugEnable is False, and
                ' the texts after a failing step keep their previous contents.
                If (DebugEnable = False) Then
                    MsgBox("GetPageSnd1Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                End If
            End Try
        End Sub

    End Class

End Namespace
