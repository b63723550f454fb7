' Copies the values shown on the configuration form's communication, digital input, digital output
' and first sending-unit pages into the shared parameter blocks (CnfgPrgPrm, CnfgCommPrm,
' CnfgIOPrm, CnfgExtrPrm, CnfgElcPrm, CnfgInStr1Prm, CnfgSnd01Prm). Text boxes are turned into
' byte arrays with StrToChr and fitted to the fixed length of their destination field. Check boxes
' and combo boxes are packed into bit words, and bits that have no control on the page are kept
' from the stored word. The four methods do not depend on one another and can run in any order.
' Each wraps its body in a Try with an empty Catch, so an exception ends that method quietly:
' fields written before the failure keep their new values and the rest keep their old ones.
Namespace D9001D
Partial Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the program, communication, IO, extra and electrical blocks from the communication
    ''' page. Every assignment runs in order inside one Try, so a conversion failure partway through
    ''' leaves the fields after that point unchanged.
    ''' </summary>
    Private Sub GetPageCommConfig()

        Try

            '-- Communication setup parameters
            CnfgPrgPrm.SRegParam(9) = CUShort(CmbBx_Cnfg_MdmSlct.SelectedIndex)
            CnfgPrgPrm.SRegParam(10) = CUShort(CmbBx_Cnfg_MdmBaud.SelectedIndex)
            ' Convert.ToUInt16 on a Decimal rounds to the nearest whole number (ties go to even)
            ' and throws OverflowException outside 0 to 65535, which jumps to the empty Catch.
            CnfgPrgPrm.SRegParam(13) = Convert.ToUInt16(NumUpDwn_Cnfg_ModBusAdr.Value)
            CnfgPrgPrm.SRegParam(14) = CUShort(CmbBx_Cnfg_Rs485_Baud.SelectedIndex)

            CnfgPrgPrm.SRegParam(45) = Convert.ToUInt16(NumUpDwn_Cnfg_RbwSrvrPort1.Value)
            CnfgPrgPrm.SRegParam(46) = Convert.ToUInt16(NumUpDwn_Cnfg_RbwSrvrPort2.Value)
            CnfgPrgPrm.SRegParam(51) = Convert.ToUInt16(NumUpDwn_Cnfg_RbwRfrsh.Value)
            CnfgPrgPrm.SRegParam(53) = Convert.ToUInt16(NumUpDwn_Cnfg_ModBusTcpPort.Value)
            CnfgPrgPrm.SRegParam(54) = Convert.ToUInt16(NumUpDwn_Cnfg_SmtpPort.Value)

            ' Starts from the stored word rather than zero, so the bits not driven by the five
            ' check boxes below carry over unchanged.
            Dim BitWrk As UShort = CnfgPrgPrm.BitParam(0)

            '-- Bit Parameter 0
            If (ChckBx_Cnfg_GprsEnb.Checked) Then
                ' A checked box ORs in BSET(n) and a cleared box ANDs with BCLR(n); the same
                ' pattern follows for bits 5, 8, 14 and 7.
                BitWrk = BitWrk Or BSET(6)
            Else
                BitWrk = BitWrk And BCLR(6)
            End If

            If (ChckBx_Cnfg_SmsEnb.Checked) Then
                BitWrk = BitWrk Or BSET(5)
            Else
                BitWrk = BitWrk And BCLR(5)
            End If

            If (ChckBx_Cnfg_EthrntEnb.Checked) Then
                BitWrk = BitWrk Or BSET(8)
            Else
                BitWrk = BitWrk And BCLR(8)
            End If

            If (ChckBx_Cnfg_SmsOnMnChng.Checked) Then
                BitWrk = BitWrk Or BSET(14)
            Else
                BitWrk = BitWrk And BCLR(14)
            End If

            If (ChckBx_Cnfg_Rs485Enb.Checked) Then
                BitWrk = BitWrk Or BSET(7)
            Else
                BitWrk = BitWrk And BCLR(7)
            End If

            ' The word is written back only once, after all five bits are decided, so nothing
            ' partial reaches BitParam(0).
            CnfgPrgPrm.BitParam(0) = BitWrk

            Dim ChrBuf As Byte()
            ' -- Comm Settings
            ChrBuf = StrToChr(MskdTxtBx_Cnfg_EngSrlNum.Text)
            ' ReDim Preserve forces the bytes to exactly the field's length: for a 10-byte field,
            ' "ABC" becomes 3 bytes followed by 7 zero bytes, and a 12-character entry loses its
            ' last 2 bytes.
            ReDim Preserve ChrBuf(CnfgCommPrm.EngineSerialNo.Length - 1)
            CnfgCommPrm.EngineSerialNo = ChrBuf

            ChrBuf = StrToChr(MskdTxtBx_Cnfg_SiteId.Text)
            ReDim Preserve ChrBuf(CnfgCommPrm.EngineSiteID.Length - 1)
            CnfgCommPrm.EngineSiteID = ChrBuf

            ' ==================================================================
            ' 	Send Messages To Phones
            ' ==================================================================
            ChrBuf = StrToChr(MskdTxtBx_Cnfg_MsgNum1.Text)
            ReDim Preserve ChrBuf(CnfgCommPrm.PhoneNumber1.Length - 1)
            CnfgCommPrm.PhoneNumber1 = ChrBuf

            ChrBuf = StrToChr(MskdTxtBx_Cnfg_MsgNum2.Text)
            ReDim Preserve ChrBuf(CnfgCommPrm.PhoneNumber2.Length - 1)
            CnfgCommPrm.PhoneNumber2 = ChrBuf

            ChrBuf = StrToChr(MskdTxtBx_Cnfg_MsgNum3.Text)
            ReDim Preserve ChrBuf(CnfgCommPrm.PhoneNumber3.Length - 1)
            CnfgCommPrm.PhoneNumber3 = ChrBuf

            ChrBuf = StrToChr(MskdTxtBx_Cnfg_MsgNum4.Text)
            ReDim Preserve ChrBuf(CnfgCommPrm.PhoneNumber4.Length - 1)
            CnfgCommPrm.PhoneNumber4 = ChrBuf

            ChrBuf = StrToChr(MskdTxtBx_Cnfg_MsgSrvcNum.Text)
            ReDim Preserve ChrBuf(CnfgCommPrm.SMSServCenterNo.Length - 1)
            CnfgCommPrm.SMSServCenterNo = ChrBuf

            ' ==================================================================
            ' 	GPRS ACCESS POINT NAME (APN)
            ' ==================================================================
            ChrBuf = StrToChr(MskdTxtBx_Cnfg_ApnNm.Text)   ' Load Up APN Text
            ' The APN is longer than a single block holds, so it is padded or clipped to the
            ' combined length of APNName and APNNameExtn before being split.
            ReDim Preserve ChrBuf(CnfgCommPrm.APNName.Length + CnfgIOPrm.APNNameExtn.Length - 1)
            Dim TempStr(CnfgCommPrm.APNName.Length - 1) As Byte
            Dim n As Integer

            ' These loops index ChrBuf directly, so it is padded above to APNName.Length +
            ' APNNameExtn.Length bytes.
            For n = 0 To CnfgCommPrm.APNName.Length - 1    ' Get The First Part
                ' The first APNName.Length bytes of the padded buffer go into the main block; with
                ' a 20-byte APNName and a 12-byte extension, bytes 0 to 19 land here.
                TempStr(n) = ChrBuf(n)
            Next
            ReDim Preserve TempStr(CnfgCommPrm.APNName.Length - 1)
            CnfgCommPrm.APNName = TempStr

            ' The rest of the APN name goes into the extension block
            ReDim TempStr(CnfgIOPrm.APNNameExtn.Length - 1)
            For n = 0 To CnfgIOPrm.APNNameExtn.Length - 1  ' Get the next bytes
                ' Continues from the end of the first part: with a 20-byte APNName, extension byte
                ' 0 takes buffer byte 20 and byte 11 takes buffer byte 31.
                TempStr(n) = ChrBuf(CnfgCommPrm.APNName.Length + n)
            Next
            ReDim Preserve TempStr(CnfgIOPrm.APNNameExtn.Length - 1)
            CnfgIOPrm.APNNameExtn = TempStr

            ' ==================================================================

            ChrBuf = StrToChr(MskdTxtBx_Cnfg_ApnUsrNm.Text)
            ReDim Preserve ChrBuf(CnfgCommPrm.APNUserName.Length - 1)
            CnfgCommPrm.APNUserName = ChrBuf

            ChrBuf = StrToChr(MskdTxtBx_Cnfg_ApnUsrPsw.Text)
            ReDim Preserve ChrBuf(CnfgCommPrm.APNPassword.Length - 1)
            CnfgCommPrm.APNPassword = ChrBuf

            'DNS Address - page has no controls.
            ChrBuf = CnfgInStr4Prm.DNSIpConfAddress
            ReDim Preserve ChrBuf(CnfgInStr4Prm.DNSIpConfAddress.Length - 1)
            CnfgInStr4Prm.DNSIpConfAddress = ChrBuf

            ChrBuf = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr1.Text)
            ReDim Preserve ChrBuf(CnfgPrgPrm.RbwSrvrAddr1.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr1 = ChrBuf

            ChrBuf = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr2.Text)
            ReDim Preserve ChrBuf(CnfgPrgPrm.RbwSrvrAddr2.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr2 = ChrBuf
            '
            ChrBuf = StrToChr(MskdTxtBx_Cnfg_EMailAdr1a.Text)
            ReDim Preserve ChrBuf(CnfgIOPrm.EMailAddress1a.Length - 1)
            CnfgIOPrm.EMailAddress1a = ChrBuf

            ChrBuf = StrToChr(MskdTxtBx_Cnfg_EMailAdr1b.Text)
            ReDim Preserve ChrBuf(CnfgIOPrm.EMailAddress1b.Length - 1)
            CnfgIOPrm.EMailAddress1b = ChrBuf
            '
            ChrBuf = StrToChr(MskdTxtBx_Cnfg_EMailAdr2a.Text)
            ReDim Preserve ChrBuf(CnfgExtrPrm.EMailAddress2a.Length - 1)
            CnfgExtrPrm.EMailAddress2a = ChrBuf

            ChrBuf = StrToChr(MskdTxtBx_Cnfg_EMailAdr2b.Text)
            ReDim Preserve ChrBuf(CnfgExtrPrm.EMailAddress2b.Length - 1)
            CnfgExtrPrm.EMailAddress2b = ChrBuf
            '
            ChrBuf = StrToChr(MskdTxtBx_Cnfg_EMailAdr3a.Text)
            ReDim Preserve ChrBuf(CnfgExtrPrm.EMailAddress3a.Length - 1)
            CnfgExtrPrm.EMailAddress3a = ChrBuf

            ChrBuf = StrToChr(MskdTxtBx_Cnfg_EMailAdr3b.Text)
            ReDim Preserve ChrBuf(CnfgExtrPrm.EMailAddress3b.Length - 1)
            CnfgExtrPrm.EMailAddress3b = ChrBuf
            '
            ChrBuf = StrToChr(MskdTxtBx_Cnfg_EMailServer1.Text)
            ReDim Preserve ChrBuf(CnfgElcPrm.EMailServerName1.Length - 1)
            CnfgElcPrm.EMailServerName1 = ChrBuf

            ChrBuf = StrToChr(MskdTxtBx_Cnfg_EMailServer2.Text)
            ReDim Preserve ChrBuf(CnfgElcPrm.EMailServerName2.Length - 1)
            CnfgElcPrm.EMailServerName2 = ChrBuf

            ChrBuf = StrToChr(MskdTxtBx_Cnfg_EMailAccnt.Text)
            ReDim Preserve ChrBuf(CnfgElcPrm.EMailAccntName.Length - 1)
            CnfgElcPrm.EMailAccntName = ChrBuf

            ChrBuf = StrToChr(MskdTxtBx_Cnfg_EMailPswrd.Text)
            ReDim Preserve ChrBuf(CnfgElcPrm.EMailPswrd.Length - 1)
            CnfgElcPrm.EMailPswrd = ChrBuf

            ChrBuf = StrToChr(MskdTxtBx_Cnfg_SSID.Text)
            ReDim Preserve ChrBuf(CnfgExtrPrm.WifiSSID.Length - 1)
            CnfgExtrPrm.WifiSSID = ChrBuf

            ChrBuf = StrToChr(MskdTxtBx_Cnfg_WifiPass.Text)
            ReDim Preserve ChrBuf(CnfgExtrPrm.WifiPassword.Length - 1)
            CnfgExtrPrm.WifiPassword = ChrBuf

            '
            ' Network Adapter Specific Information ( Network #1)
            CnfgCommPrm.NetworkIP(0) = System.Convert.ToByte(NumUpDwn_Cnfg_NtwIpOct1.Value)
            CnfgCommPrm.NetworkIP(1) = System.Convert.ToByte(NumUpDwn_Cnfg_NtwIpOct2.Value)
            CnfgCommPrm.NetworkIP(2) = System.Convert.ToByte(NumUpDwn_Cnfg_NtwIpOct3.Value)
            CnfgCommPrm.NetworkIP(3) = System.Convert.ToByte(NumUpDwn_Cnfg_NtwIpOct4.Value)

            ' Gateway IP Address
            CnfgCommPrm.GatewayIP(0) = System.Convert.ToByte(NumUpDwn_Cnfg_GwyIpOct1.Value)
            CnfgCommPrm.GatewayIP(1) = System.Convert.ToByte(NumUpDwn_Cnfg_GwyIpOct2.Value)
            CnfgCommPrm.GatewayIP(2) = System.Convert.ToByte(NumUpDwn_Cnfg_GwyIpOct3.Value)
            CnfgCommPrm.GatewayIP(3) = System.Convert.ToByte(NumUpDwn_Cnfg_GwyIpOct4.Value)

            ' Subnet Mask
            CnfgCommPrm.SubnetMask(0) = System.Convert.ToByte(NumUpDwn_Cnfg_SubMskOct1.Value)
            CnfgCommPrm.SubnetMask(1) = System.Convert.ToByte(NumUpDwn_Cnfg_SubMskOct2.Value)
            CnfgCommPrm.SubnetMask(2) = System.Convert.ToByte(NumUpDwn_Cnfg_SubMskOct3.Value)
            CnfgCommPrm.SubnetMask(3) = System.Convert.ToByte(NumUpDwn_Cnfg_SubMskOct4.Value)

        Catch Ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the six digital input words from the page's combo boxes, and updates an input's
    ''' label text only when that input's function index is 0. TempParam is reused for all six
    ''' inputs, and each block assigns all seven of its fields again before packing.
    ''' </summary>
    Private Sub GetPageStdInConfig()

        Dim BitWrk As UShort
        Dim TempParam As INDataPars
        Dim StrngByteWrk() As Byte

        Try

            ' --- Digital Input Parameters ---
            ' Digital Input 01

            TempParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex
            TempParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN01.SelectedIndex
            TempParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN01.SelectedIndex
            TempParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN01.SelectedIndex
            TempParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN01.SelectedIndex
            ' The switch type has no control on this page, so it is read back from bit 13 of the
            ' stored word: &H6000 >> 13 gives 3, and And &H1 leaves 1.
            TempParam.SwtchTyp = (CnfgIOPrm.DigINParam(0) >> 13) And &H1
            TempParam.InpDly = CmbBx_Cnfg_IDly_DigIN01.SelectedIndex
            ' RevParseInputData packs the seven fields into one UShort, which replaces the stored
            ' word for this input.
            BitWrk = RevParseInputData(TempParam)
            CnfgIOPrm.DigINParam(0) = BitWrk

            '-- Digital Input String 01
            If (CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex = 0) Then
                StrngByteWrk = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN01.Text)
                ' The text is padded with zero bytes or clipped to the fixed length of the string
                ' field.
                ReDim Preserve StrngByteWrk(CnfgInStr1Prm.DigIN01Str.Length - 1)
                CnfgInStr1Prm.DigIN01Str = StrngByteWrk
            End If

            ' Digital Input 02

            TempParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex
            ' The same steps as input 01, using DigINParam(1) and DigIN02Str; inputs 03 to 06
            ' follow with indices 2 to 5.
            TempParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN02.SelectedIndex
            TempParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN02.SelectedIndex
            TempParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN02.SelectedIndex
            TempParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN02.SelectedIndex
            TempParam.SwtchTyp = (CnfgIOPrm.DigINParam(1) >> 13) And &H1
            TempParam.InpDly = CmbBx_Cnfg_IDly_DigIN02.SelectedIndex
            BitWrk = RevParseInputData(TempParam)
            CnfgIOPrm.DigINParam(1) = BitWrk

            '-- Digital Input String 02
            If (CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex = 0) Then
                StrngByteWrk = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN02.Text)
                ReDim Preserve StrngByteWrk(CnfgInStr1Prm.DigIN02Str.Length - 1)
                CnfgInStr1Prm.DigIN02Str = StrngByteWrk
            End If

            '  Digital Input 03

            TempParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex
            TempParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN03.SelectedIndex
            TempParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN03.SelectedIndex
            TempParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN03.SelectedIndex
            TempParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN03.SelectedIndex
            TempParam.SwtchTyp = (CnfgIOPrm.DigINParam(2) >> 13) And &H1
            TempParam.InpDly = CmbBx_Cnfg_IDly_DigIN03.SelectedIndex
            BitWrk = RevParseInputData(TempParam)
            CnfgIOPrm.DigINParam(2) = BitWrk

            '-- Digital Input String 03
            If (CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex = 0) Then
                StrngByteWrk = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN03.Text)
                ReDim Preserve StrngByteWrk(CnfgInStr1Prm.DigIN03Str.Length - 1)
                CnfgInStr1Prm.DigIN03Str = StrngByteWrk
            End If


            ' Digital Input 04

            TempParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex
            TempParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN04.SelectedIndex
            TempParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN04.SelectedIndex
            TempParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN04.SelectedIndex
            TempParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN04.SelectedIndex
            TempParam.SwtchTyp = (CnfgIOPrm.DigINParam(3) >> 13) And &H1
            TempParam.InpDly = CmbBx_Cnfg_IDly_DigIN04.SelectedIndex
            BitWrk = RevParseInputData(TempParam)
            CnfgIOPrm.DigINParam(3) = BitWrk

            '-- Digital Input String 04
            If (CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex = 0) Then
                StrngByteWrk = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN04.Text)
                ReDim Preserve StrngByteWrk(CnfgInStr1Prm.DigIN04Str.Length - 1)
                CnfgInStr1Prm.DigIN04Str = StrngByteWrk
            End If

            ' Digital Input 05

            TempParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex
            TempParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN05.SelectedIndex
            TempParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN05.SelectedIndex
            TempParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN05.SelectedIndex
            TempParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN05.SelectedIndex
            TempParam.SwtchTyp = (CnfgIOPrm.DigINParam(4) >> 13) And &H1
            TempParam.InpDly = CmbBx_Cnfg_IDly_DigIN05.SelectedIndex
            BitWrk = RevParseInputData(TempParam)
            CnfgIOPrm.DigINParam(4) = BitWrk

            '-- Digital Input String 05
            If (CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex = 0) Then
                StrngByteWrk = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN05.Text)
                ReDim Preserve StrngByteWrk(CnfgInStr1Prm.DigIN05Str.Length - 1)
                CnfgInStr1Prm.DigIN05Str = StrngByteWrk
            End If

            ' Digital Input 06

            TempParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex
            TempParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN06.SelectedIndex
            TempParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN06.SelectedIndex
            TempParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN06.SelectedIndex
            TempParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN06.SelectedIndex
            TempParam.SwtchTyp = (CnfgIOPrm.DigINParam(5) >> 13) And &H1
            TempParam.InpDly = CmbBx_Cnfg_IDly_DigIN06.SelectedIndex
            BitWrk = RevParseInputData(TempParam)
            CnfgIOPrm.DigINParam(5) = BitWrk

            '-- Digital Input String 06
            If (CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex = 0) Then
                StrngByteWrk = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN06.Text)
                ReDim Preserve StrngByteWrk(CnfgInStr1Prm.DigIN06Str.Length - 1)
                CnfgInStr1Prm.DigIN06Str = StrngByteWrk
            End If

        Catch Ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Each of the five output words holds only the selected function index, with no other bits, so
    ''' any bits stored earlier in these words are replaced.
    ''' </summary>
    Private Sub GetPageStdOutConfig()
        Try

            '  Digital Outputs 01 - 05
            CnfgIOPrm.DigOUTParam(0) = CUShort(CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex)
            CnfgIOPrm.DigOUTParam(1) = CUShort(CmbBx_Cnfg_Fnc_DigOUT02.SelectedIndex)
            CnfgIOPrm.DigOUTParam(2) = CUShort(CmbBx_Cnfg_Fnc_DigOUT03.SelectedIndex)
            CnfgIOPrm.DigOUTParam(3) = CUShort(CmbBx_Cnfg_Fnc_DigOUT04.SelectedIndex)
            CnfgIOPrm.DigOUTParam(4) = CUShort(CmbBx_Cnfg_Fnc_DigOUT05.SelectedIndex)
        Catch Ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Fills CnfgSnd01Prm from the first sending unit's controls: the packed type and alarm word,
    ''' four limits, the 16-pair offset table, and three text fields. Limits and the table are
    ''' written before the strings, so an error while copying a string leaves them updated.
    ''' </summary>
    Private Sub GetPageSnd1Config()
        Dim n As Integer

        Dim BitWrk As UShort
        Dim TempParam As SndTypDataPars
        Dim StrngByteWrk() As Byte

        Try

            '------------------------------------------------------------
            '=>  Get Sending Unit 01 parameters
            '------------------------------------------------------------

            TempParam.SndTyp = CmbBx_SndTyp_Snd1.SelectedIndex
            ' This field has no control on the page and is always packed as zero.
            TempParam.UnUsed = 0

            TempParam.AlarmLvl = CmbBx_AlrmTyp_Snd1.SelectedIndex
            TempParam.AlarmHnd = CmbBx_AlrmHndl_Snd1.SelectedIndex
            TempParam.AlarmOpn = CmbBx_OpnAlrm_Snd1.SelectedIndex
            '  Send 01 Low Alarm
            If (ChckBx_LowAlrmEnb_Snd1.Checked) Then
                TempParam.LoAlrm = 1
                ' Limits are stored as tenths in an Int16: 12.5 becomes 125, and 12.34 becomes
                ' 123.4, which Convert.ToInt16 rounds to 123. Values beyond about ±3276.7 throw
                ' and end the method.
                CnfgSnd01Prm.Snd0LowAlrmLim = System.Convert.ToInt16(NumUpDwn_LowAlrm_Snd1.Value * 10)
            Else
                TempParam.LoAlrm = 0
                ' A disabled limit is stored as 0 and its enable bit is cleared, so a value stored
                ' earlier is not kept.
                CnfgSnd01Prm.Snd0LowAlrmLim = 0
            End If

            '  Send 01 Low Warning
            If (ChckBx_LowWarnEnb_Snd1.Checked) Then
                TempParam.LoWarn = 1
                CnfgSnd01Prm.Snd0LowWarnLim = System.Convert.ToInt16(NumUpDwn_LowWarn_Snd1.Value * 10)
            Else
                TempParam.LoWarn = 0
                CnfgSnd01Prm.Snd0LowWarnLim = 0
            End If

            '  Send 01 High Alarm
            If (ChckBx_HighAlrmEnb_Snd1.Checked) Then
                TempParam.HiAlrm = 1
                CnfgSnd01Prm.Snd0HighAlrmLim = System.Convert.ToInt16(NumUpDwn_HighAlrm_Snd1.Value * 10)
            Else
                TempParam.HiAlrm = 0
                CnfgSnd01Prm.Snd0HighAlrmLim = 0
            End If

            '  Send 01 High Warning
            If (ChckBx_HighWarnEnb_Snd1.Checked) Then
                TempParam.HiWarn = 1
                CnfgSnd01Prm.Snd0HighWarnLim = System.Convert.ToInt16(NumUpDwn_HighWarn_Snd1.Value * 10)
            Else
                TempParam.HiWarn = 0
                CnfgSnd01Prm.Snd0HighWarnLim = 0
            End If

            ' RevParseSndData packs the type, the three alarm selections and the four enable bits
            ' into the single type word.
            BitWrk = RevParseSndData(TempParam)
            CnfgSnd01Prm.Snd0TypParam = BitWrk

            '-----------------------------------------------------------
            '   Send 01 offset table
            '-----------------------------------------------------------
            For n = 0 To 15
                ' The table is stored interleaved: pair n of SndTable for unit 0 goes to indices
                ' 2n and 2n+1, so n = 3 fills 6 and 7, and n = 15 fills 30 and 31.
                CnfgSnd01Prm.Snd0Table(2 * n) = SndTable(0, n, 0)
                CnfgSnd01Prm.Snd0Table(2 * n + 1) = SndTable(0, n, 1)
            Next

            '-----------------------------------------------------------
            '   Send 01 Name String
            '-----------------------------------------------------------
            FlushToChr(CnfgSnd01Prm.Snd0NameStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd0LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd0HighAlrmStr, " "c)

            StrngByteWrk = StrToChr(MskdTxtBx_SndName_Snd1.Text)
            ' This copy does not clip the text the way ReDim Preserve does: text longer than
            ' Snd0NameStr raises IndexOutOfRangeException, which ends the method in the empty
            ' Catch and leaves both alarm strings unchanged.
            For n = 0 To StrngByteWrk.Length - 1
                CnfgSnd01Prm.Snd0NameStr(n) = StrngByteWrk(n)
            Next

            '-----------------------------------------------------------
            '   Send 01 Low Alarm String
            '-----------------------------------------------------------
            StrngByteWrk = StrToChr(MskdTxtBx_LowAlrm_Snd1.Text)
            ' Copied the same way as the name: only the typed characters overwrite the leading
            ' bytes of the flushed field.
            For n = 0 To StrngByteWrk.Length - 1
                CnfgSnd01Prm.Snd0LowAlrmStr(n) = StrngByteWrk(n)
            Next

            '-----------------------------------------------------------
            '   Send 01 High Alarm String
            '-----------------------------------------------------------
            StrngByteWrk = StrToChr(MskdTxtBx_HighAlrm_Snd1.Text)
            ' The last step in the method; if the text is too long it fails here after everything
            ' else for this unit has already been stored.
            For n = 0 To StrngByteWrk.Length - 1
                CnfgSnd01Prm.Snd0HighAlrmStr(n) = StrngByteWrk(n)
            Next

        Catch Ex As Exception
        End Try

    End Sub

End Class
End Namespace
