' Copies the values shown on two configuration pages of the form into the parameter records that
' the class shares: CnfgPrgPrm, CnfgElcPrm, CnfgCommPrm, CnfgIOPrm, CnfgExtrPrm and CnfgInStr1Prm.
' GetPageCommConfig reads the communication page: modem and serial choices, port numbers, GPS
' position, enable flags, text fields and IP octets. GetPageStdInConfig reads the eight
' digital-input rows. Neither method takes arguments or returns a value, so they work only by
' changing those records. Each text field is cut or padded to the length of the byte array already
' held in its record, so those arrays must exist before either method is called.
Option Explicit On

Imports System.IO.Ports


Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

#Region " Functions in Partial Class 'MainFrm_D300MK2' "

#Region " 2. Methods "

    ''***************************************** Methods  Information *******************************************

#Region " 2.1  'GetPageCommConfig' : Check any modification in page <COMMUNICATION> "

    ''' <summary>
    ''' Every field is written whether or not the user changed it. Combo boxes are stored as the
    ''' zero-based SelectedIndex rather than the item text, so adding or reordering list items
    ''' changes the codes written to the registers.
    ''' </summary>
    Private Sub GetPageCommConfig()
        ' Any exception is shown by the Catch and skips every later step. Records written before
        ' the failing line keep their new values, and records after it keep their old ones, so
        ' reordering these blocks changes what survives a bad field.
        Try

            CnfgPrgPrm.SRegParam(SReg.En_Sreg_Cfg_ModemType) = CmbBx_Cnfg_MdmSlct.SelectedIndex
            ' Unlike the settings around it, the connection type goes to CnfgElcPrm.DRegParam, not
            ' to CnfgPrgPrm.
            CnfgElcPrm.DRegParam(DReg.En_LnkUpCnctType) = CmbBx_Cnfg_MdmConnectionType.SelectedIndex
            CnfgPrgPrm.SRegParam(SReg.En_Sreg_Cfg_ModemBaudRate) = CmbBx_Cnfg_MdmBaud.SelectedIndex
            ' NumericUpDown.Value is a Decimal and is converted implicitly to the register's
            ' element type, as are the other numeric controls below.
            CnfgPrgPrm.SRegParam(SReg.En_Sreg_Cfg_ModbusLclAdr) = NumUpDwn_Cnfg_ModBusAdr.Value

            CnfgPrgPrm.SRegParam(SReg.En_Sreg_Cfg_Rs485BaudRate) = CmbBx_Cnfg_Rs485_Baud.SelectedIndex
            CnfgPrgPrm.SRegParam(SReg.En_Sreg_Cfg_RbwSrvrPort1) =  NumUpDwn_Cnfg_RbwSrvrPort1.Value
            CnfgPrgPrm.SRegParam(SReg.En_Sreg_Cfg_RbwSrvrPort2) =  NumUpDwn_Cnfg_RbwSrvrPort2.Value
            CnfgPrgPrm.SRegParam(SReg.En_Sreg_Cfg_RbwRfrshRate) = NumUpDwn_Cnfg_RbwRfrsh.Value

            CnfgPrgPrm.SRegParam(SReg.En_Sreg_Cfg_ModbusTcpPort) = NumUpDwn_Cnfg_ModBusTcpPort.Value 'ModBus TCP on Ethernet Port
            CnfgPrgPrm.SRegParam(SReg.En_Sreg_Cfg_SmtpPort16) = NumUpDwn_Cnfg_SmtpPort.Value 'SMTP Port

            ' Despite its name, IntValue is a Decimal holding degrees, so fractional coordinates
            ' are kept until they are scaled to millionths.
            Dim IntValue As Decimal
            IntValue = NmUpDown_Latitude.Value
            ' A negative coordinate is scaled to millionths, reduced by one and masked to 32 bits.
            ' For example, -12.5 gives -12500000, then -12500001, then 4282467295 as a UInt32.
            ' CInt throws OverflowException if the scaled value leaves the Int32 range (beyond
            ' about ±2147.48 degrees), and the Catch then reports it.
            If IntValue < 0 Then CnfgPrgPrm.DRegParam(DReg.En_Dreg_Latitude) = CUInt((-1L + CInt(IntValue * 1000000)) And &HFFFFFFFFL) 'GPS Latitude
            ' Zero and positive values are scaled with no offset, so 12.5 is stored as 12500000.
            ' The two Ifs test opposite conditions, so exactly one of them writes the register.
            If IntValue >= 0 Then CnfgPrgPrm.DRegParam(DReg.En_Dreg_Latitude) = IntValue * 1000000 'GPS Latitude

            IntValue = NmUpDown_Longitude.Value
            If IntValue < 0 Then CnfgPrgPrm.DRegParam(DReg.En_Dreg_Longitude) = CUInt((-1L + CInt(IntValue * 1000000)) And &HFFFFFFFFL) 'GPS Longitude
            If IntValue >= 0 Then CnfgPrgPrm.DRegParam(DReg.En_Dreg_Longitude) = IntValue * 1000000 'GPS Longitude

            ' The flag word starts from the stored value rather than from zero, so bits that none
            ' of these six checkboxes touch carry over unchanged.
            Dim BitValue As UInt16 = CnfgPrgPrm.BitParam(Bit.En_Bit_GenCnfg1)
            If ChckBx_Cnfg_GprsEnb.Checked Then BitValue = BitValue Or BSET(em_GenCnfg1_GprsEnb) Else BitValue = BitValue And BCLR(em_GenCnfg1_GprsEnb)
            If ChckBx_Cnfg_SmsEnb.Checked Then BitValue = BitValue Or BSET(em_GenCnfg1_SmsEnb) Else BitValue = BitValue And BCLR(em_GenCnfg1_SmsEnb)
            If ChckBx_Cnfg_EthrntEnb.Checked Then BitValue = BitValue Or BSET(em_GenCnfg1_EthEnb) Else BitValue = BitValue And BCLR(em_GenCnfg1_EthEnb)
            If ChckBx_Cnfg_SmsOnMnChng.Checked Then BitValue = BitValue Or BSET(em_GenCnfg1_SMSModeChng) Else BitValue = BitValue And BCLR(em_GenCnfg1_SMSModeChng)
            If ChckBx_Cnfg_AnctrMd.Checked Then BitValue = BitValue Or BSET(em_GenCnfg1_AnctrMd) Else BitValue = BitValue And BCLR(em_GenCnfg1_AnctrMd)
            If ChckBx_Cnfg_Rs485Enb.Checked Then BitValue = BitValue Or BSET(em_GenCnfg1_Rs485Enb) Else BitValue = BitValue And BCLR(em_GenCnfg1_Rs485Enb)

            ' The word is written back once, after all six flags have been applied. An exception
            ' before this line leaves the stored word exactly as it was.
            CnfgPrgPrm.BitParam(Bit.En_Bit_GenCnfg1) = BitValue

            Dim AsciiArray() As Byte = Nothing
            Dim TempArray() As Byte = Nothing
            Dim ChrIndx As Integer = Nothing

            ' ReDim Preserve sizes the converted text to the record's current field length.
            ' Shorter text is padded with zero bytes and longer text is cut, so a 5-character
            ' entry in a 16-byte field leaves bytes 5 to 15 at zero. The field's length is never
            ' changed here.
            AsciiArray = StrToChr(MskdTxtBx_Cnfg_EngSrlNum.Text)
            ReDim Preserve AsciiArray(CnfgCommPrm.EngineSerialNo.Length - 1) : CnfgCommPrm.EngineSerialNo = AsciiArray

            AsciiArray = StrToChr(MskdTxtBx_Cnfg_SiteId.Text)
            ReDim Preserve AsciiArray(CnfgCommPrm.EngineSiteID.Length - 1) : CnfgCommPrm.EngineSiteID = AsciiArray

            AsciiArray = StrToChr(MskdTxtBx_Cnfg_MsgNum1.Text)
            ReDim Preserve AsciiArray(CnfgCommPrm.PhoneNumber1.Length - 1) : CnfgCommPrm.PhoneNumber1 = AsciiArray
            AsciiArray = StrToChr(MskdTxtBx_Cnfg_MsgNum2.Text)
            ReDim Preserve AsciiArray(CnfgCommPrm.PhoneNumber2.Length - 1) : CnfgCommPrm.PhoneNumber2 = AsciiArray
            AsciiArray = StrToChr(MskdTxtBx_Cnfg_MsgNum3.Text)
            ReDim Preserve AsciiArray(CnfgCommPrm.PhoneNumber3.Length - 1) : CnfgCommPrm.PhoneNumber3 = AsciiArray
            AsciiArray = StrToChr(MskdTxtBx_Cnfg_MsgNum4.Text)
            ReDim Preserve AsciiArray(CnfgCommPrm.PhoneNumber4.Length - 1) : CnfgCommPrm.PhoneNumber4 = AsciiArray
            AsciiArray = StrToChr(MskdTxtBx_Cnfg_MsgSrvcNum.Text)
            ReDim Preserve AsciiArray(CnfgCommPrm.SMSServCenterNo.Length - 1) : CnfgCommPrm.SMSServCenterNo = AsciiArray

            AsciiArray = StrToChr(MskdTxtBx_Cnfg_ApnNm.Text)
            ' For example, if APNName holds 20 bytes and APNNameExtn holds 12, the text is padded
            ' or cut to 32 bytes. Characters 0 to 19 then go to APNName and characters 20 to 31 to
            ' APNNameExtn, and anything past 32 is dropped.
            ReDim Preserve AsciiArray(CnfgCommPrm.APNName.Length + CnfgIOPrm.APNNameExtn.Length - 1)
            ' A fresh TempArray is allocated so that APNName receives its own array, separate from
            ' AsciiArray.
            ReDim TempArray(CnfgCommPrm.APNName.Length - 1)
            For ChrIndx = 0 To CnfgCommPrm.APNName.Length - 1 Step 1
                TempArray(ChrIndx) = AsciiArray(ChrIndx)
            Next
            ReDim Preserve TempArray(CnfgCommPrm.APNName.Length - 1)
            CnfgCommPrm.APNName = TempArray

            ' ReDim without Preserve allocates a new array here. This keeps the array just handed
            ' to APNName from being overwritten by the extension bytes.
            ReDim TempArray(CnfgIOPrm.APNNameExtn.Length - 1)
            For ChrIndx = 0 To CnfgIOPrm.APNNameExtn.Length - 1 Step 1
                ' The APN text is split across two records: bytes 0 to APNName.Length - 1 go to
                ' CnfgCommPrm.APNName, and the bytes after them go to CnfgIOPrm.APNNameExtn. Both
                ' loops index AsciiArray directly, so it is padded above to APNName.Length +
                ' APNNameExtn.Length bytes.
                TempArray(ChrIndx) = AsciiArray(CnfgCommPrm.APNName.Length + ChrIndx)
            Next
            ReDim Preserve TempArray(CnfgIOPrm.APNNameExtn.Length - 1)
            CnfgIOPrm.APNNameExtn = TempArray


            ' The APN user name and password each go to one field of their own, with no split into
            ' a second record.
            AsciiArray = StrToChr(MskdTxtBx_Cnfg_ApnUsrNm.Text)
            ReDim Preserve AsciiArray(CnfgCommPrm.APNUserName.Length - 1)
            CnfgCommPrm.APNUserName = AsciiArray

            AsciiArray = StrToChr(MskdTxtBx_Cnfg_ApnUsrPsw.Text)
            ReDim Preserve AsciiArray(CnfgCommPrm.APNPassword.Length - 1)
            CnfgCommPrm.APNPassword = AsciiArray

            ' Both server addresses live in CnfgPrgPrm and are sized to their own field lengths,
            ' which may differ.
            AsciiArray = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr1.Text)
            ReDim Preserve AsciiArray(CnfgPrgPrm.RbwSrvrAddr1.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr1 = AsciiArray

            AsciiArray = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr2.Text)
            ReDim Preserve AsciiArray(CnfgPrgPrm.RbwSrvrAddr2.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr2 = AsciiArray

            ' The e-mail addresses are spread over two records: 1a and 1b go to CnfgIOPrm, and 2a
            ' to 3b go to CnfgExtrPrm. Each a/b box fills its own field on its own, so text is
            ' never carried from an a field into its b field.
            AsciiArray = StrToChr(MskdTxtBx_Cnfg_EMailAdr1a.Text)
            ReDim Preserve AsciiArray(CnfgIOPrm.EMailAddress1a.Length - 1)
            CnfgIOPrm.EMailAddress1a = AsciiArray

            AsciiArray = StrToChr(MskdTxtBx_Cnfg_EMailAdr1b.Text)
            ReDim Preserve AsciiArray(CnfgIOPrm.EMailAddress1b.Length - 1)
            CnfgIOPrm.EMailAddress1b = AsciiArray

            AsciiArray = StrToChr(MskdTxtBx_Cnfg_EMailAdr2a.Text)
            ReDim Preserve AsciiArray(CnfgExtrPrm.EMailAddress2a.Length - 1)
            CnfgExtrPrm.EMailAddress2a = AsciiArray

            AsciiArray = StrToChr(MskdTxtBx_Cnfg_EMailAdr2b.Text)
            ReDim Preserve AsciiArray(CnfgExtrPrm.EMailAddress2b.Length - 1)
            CnfgExtrPrm.EMailAddress2b = AsciiArray

            AsciiArray = StrToChr(MskdTxtBx_Cnfg_EMailAdr3a.Text)
            ReDim Preserve AsciiArray(CnfgExtrPrm.EMailAddress3a.Length - 1)
            CnfgExtrPrm.EMailAddress3a = AsciiArray

            AsciiArray = StrToChr(MskdTxtBx_Cnfg_EMailAdr3b.Text)
            ReDim Preserve AsciiArray(CnfgExtrPrm.EMailAddress3b.Length - 1)
            CnfgExtrPrm.EMailAddress3b = AsciiArray

            ' The mail server names, account name and password are all kept in CnfgElcPrm.
            AsciiArray = StrToChr(MskdTxtBx_Cnfg_EMailServer1.Text)
            ReDim Preserve AsciiArray(CnfgElcPrm.EMailServerName1.Length - 1)
            CnfgElcPrm.EMailServerName1 = AsciiArray

            AsciiArray = StrToChr(MskdTxtBx_Cnfg_EMailServer2.Text)
            ReDim Preserve AsciiArray(CnfgElcPrm.EMailServerName2.Length - 1)
            CnfgElcPrm.EMailServerName2 = AsciiArray

            AsciiArray = StrToChr(MskdTxtBx_Cnfg_EMailAccnt.Text)
            ReDim Preserve AsciiArray(CnfgElcPrm.EMailAccntName.Length - 1)
            CnfgElcPrm.EMailAccntName = AsciiArray

            AsciiArray = StrToChr(MskdTxtBx_Cnfg_EMailPswrd.Text)
            ReDim Preserve AsciiArray(CnfgElcPrm.EMailPswrd.Length - 1)
            CnfgElcPrm.EMailPswrd = AsciiArray

            ' The Wi-Fi SSID and password use the same pad-or-cut rule as the fields above.
            AsciiArray = StrToChr(MskdTxtBx_Cnfg_SSID.Text)
            ReDim Preserve AsciiArray(CnfgExtrPrm.WifiSSID.Length - 1)
            CnfgExtrPrm.WifiSSID = AsciiArray

            AsciiArray = StrToChr(MskdTxtBx_Cnfg_WifiPass.Text)
            ReDim Preserve AsciiArray(CnfgExtrPrm.WifiPassword.Length - 1)
            CnfgExtrPrm.WifiPassword = AsciiArray

            ' Octet 1 goes to index 0 and so on, so each address array holds its four octets in
            ' display order, left to right. Each Decimal value is converted implicitly to the
            ' array's element type.
            CnfgCommPrm.NetworkIP(0) = NumUpDwn_Cnfg_NtwIpOct1.Value : CnfgCommPrm.NetworkIP(1) = NumUpDwn_Cnfg_NtwIpOct2.Value : CnfgCommPrm.NetworkIP(2) = NumUpDwn_Cnfg_NtwIpOct3.Value : CnfgCommPrm.NetworkIP(3) = NumUpDwn_Cnfg_NtwIpOct4.Value
            CnfgCommPrm.GatewayIP(0) = NumUpDwn_Cnfg_GwyIpOct1.Value : CnfgCommPrm.GatewayIP(1) = NumUpDwn_Cnfg_GwyIpOct2.Value : CnfgCommPrm.GatewayIP(2) = NumUpDwn_Cnfg_GwyIpOct3.Value : CnfgCommPrm.GatewayIP(3) = NumUpDwn_Cnfg_GwyIpOct4.Value
            CnfgCommPrm.SubnetMask(0) = NumUpDwn_Cnfg_SubMskOct1.Value : CnfgCommPrm.SubnetMask(1) = NumUpDwn_Cnfg_SubMskOct2.Value : CnfgCommPrm.SubnetMask(2) = NumUpDwn_Cnfg_SubMskOct3.Value : CnfgCommPrm.SubnetMask(3) = NumUpDwn_Cnfg_SubMskOct4.Value

        Catch ex As Exception
            ' The failure is only shown to the user with the method name and message and is not
            ' rethrown, so the caller cannot tell that some fields kept their old values.
            MsgBox("GetPageCommConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region '/#Region " 2.1  'GetPageCommConfig' : Check any modification in page <COMMUNICATION> "

#Region " 2.2  'GetPageStdInConfig' : Check any modification in page <STD_IN> "

    ''' <summary>
    ''' Eight identical blocks handle digital inputs 1 to 8, and input n is stored at DigINParam
    ''' index n - 1. The Catch is empty, so a failure is silent: it stops processing, and every
    ''' later input keeps its previous settings.
    ''' </summary>
    Private Sub GetPageStdInConfig()
        Try
            Dim RegisterValue As UInt16
            ' One RevInData is reused for all eight inputs. Each block assigns the same seven
            ' fields, so no value from one input reaches the next through them.
            Dim RevInData As INDataPars


            RevInData.InpFunc = CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex : RevInData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN01.SelectedIndex : RevInData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN01.SelectedIndex : RevInData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN01.SelectedIndex : RevInData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN01.SelectedIndex : RevInData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN01.SelectedIndex : RevInData.InpDly = CmbBx_Cnfg_IDly_DigIN01.SelectedIndex
            ' The parsed result is held in a UInt16, so the value RevParseInputData returns for
            ' the seven indices must fit in 0 to 65535.
            RegisterValue = RevParseInputData(RevInData) : CnfgIOPrm.DigINParam(0) = RegisterValue
            ' The input's label text is saved only when its function index is 0. With any other
            ' function, the stored label keeps its old bytes. DigINStr is declared inside the
            ' single-line If, so its scope ends with that line.
            If CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex = 0 Then Dim DigINStr() As Byte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN01.Text) : ReDim Preserve DigINStr(CnfgInStr1Prm.DigIN01Str.Length - 1) : CnfgInStr1Prm.DigIN01Str = DigINStr


            RevInData.InpFunc = CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex : RevInData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN02.SelectedIndex : RevInData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN02.SelectedIndex : RevInData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN02.SelectedIndex : RevInData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN02.SelectedIndex : RevInData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN02.SelectedIndex : RevInData.InpDly = CmbBx_Cnfg_IDly_DigIN02.SelectedIndex
            RegisterValue = RevParseInputData(RevInData) : CnfgIOPrm.DigINParam(1) = RegisterValue
            ' Input 2 follows the same rule: the label is padded or cut to DigIN02Str's current
            ' length, and only when function index 0 is selected.
            If CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex = 0 Then Dim DigINStr() As Byte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN02.Text) : ReDim Preserve DigINStr(CnfgInStr1Prm.DigIN02Str.Length - 1) : CnfgInStr1Prm.DigIN02Str = DigINStr


            RevInData.InpFunc = CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex : RevInData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN03.SelectedIndex : RevInData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN03.SelectedIndex : RevInData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN03.SelectedIndex : RevInData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN03.SelectedIndex : RevInData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN03.SelectedIndex : RevInData.InpDly = CmbBx_Cnfg_IDly_DigIN03.SelectedIndex
            RegisterValue = RevParseInputData(RevInData) : CnfgIOPrm.DigINParam(2) = RegisterValue
            If CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex = 0 Then Dim DigINStr() As Byte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN03.Text) : ReDim Preserve DigINStr(CnfgInStr1Prm.DigIN03Str.Length - 1) : CnfgInStr1Prm.DigIN03Str = DigINStr


            RevInData.InpFunc = CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex : RevInData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN04.SelectedIndex : RevInData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN04.SelectedIndex : RevInData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN04.SelectedIndex : RevInData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN04.SelectedIndex : RevInData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN04.SelectedIndex : RevInData.InpDly = CmbBx_Cnfg_IDly_DigIN04.SelectedIndex
            ' Input 4 writes DigINParam index 3. Indexes are hard-coded, so copying a block
            ' without updating both the control names and the index overwrites another input.
            RegisterValue = RevParseInputData(RevInData) : CnfgIOPrm.DigINParam(3) = RegisterValue
            If CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex = 0 Then Dim DigINStr() As Byte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN04.Text) : ReDim Preserve DigINStr(CnfgInStr1Prm.DigIN04Str.Length - 1) : CnfgInStr1Prm.DigIN04Str = DigINStr


            RevInData.InpFunc = CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex : RevInData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN05.SelectedIndex : RevInData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN05.SelectedIndex : RevInData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN05.SelectedIndex : RevInData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN05.SelectedIndex : RevInData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN05.SelectedIndex : RevInData.InpDly = CmbBx_Cnfg_IDly_DigIN05.SelectedIndex
            RegisterValue = RevParseInputData(RevInData) : CnfgIOPrm.DigINParam(4) = RegisterValue
            If CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex = 0 Then Dim DigINStr() As Byte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN05.Text) : ReDim Preserve DigINStr(CnfgInStr1Prm.DigIN05Str.Length - 1) : CnfgInStr1Prm.DigIN05Str = DigINStr


            RevInData.InpFunc = CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex : RevInData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN06.SelectedIndex : RevInData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN06.SelectedIndex : RevInData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN06.SelectedIndex : RevInData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN06.SelectedIndex : RevInData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN06.SelectedIndex : RevInData.InpDly = CmbBx_Cnfg_IDly_DigIN06.SelectedIndex
            ' Input 6 goes to index 5, and its label to DigIN06Str under the same function-index-0
            ' rule.
            RegisterValue = RevParseInputData(RevInData) : CnfgIOPrm.DigINParam(5) = RegisterValue
            If CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex = 0 Then Dim DigINStr() As Byte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN06.Text) : ReDim Preserve DigINStr(CnfgInStr1Prm.DigIN06Str.Length - 1) : CnfgInStr1Prm.DigIN06Str = DigINStr


            RevInData.InpFunc = CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex : RevInData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN07.SelectedIndex : RevInData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN07.SelectedIndex : RevInData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN07.SelectedIndex : RevInData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN07.SelectedIndex : RevInData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN07.SelectedIndex : RevInData.InpDly = CmbBx_Cnfg_IDly_DigIN07.SelectedIndex
            RegisterValue = RevParseInputData(RevInData) : CnfgIOPrm.DigINParam(6) = RegisterValue
            If CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex = 0 Then Dim DigINStr() As Byte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN07.Text) : ReDim Preserve DigINStr(CnfgInStr1Prm.DigIN07Str.Length - 1) : CnfgInStr1Prm.DigIN07Str = DigINStr


            RevInData.InpFunc = CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex : RevInData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN08.SelectedIndex : RevInData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN08.SelectedIndex : RevInData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN08.SelectedIndex : RevInData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN08.SelectedIndex : RevInData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN08.SelectedIndex : RevInData.InpDly = CmbBx_Cnfg_IDly_DigIN08.SelectedIndex
            ' The eighth input writes index 7, so DigINParam must hold at least eight entries, or
            ' the resulting exception is swallowed by the empty Catch.
            RegisterValue = RevParseInputData(RevInData) : CnfgIOPrm.DigINParam(7) = RegisterValue
            ' As the last step, this label is skipped entirely if any earlier block has thrown.
            If CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex = 0 Then Dim DigINStr() As Byte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN08.Text) : ReDim Preserve DigINStr(CnfgInStr1Prm.DigIN08Str.Length - 1) : CnfgInStr1Prm.DigIN08Str = DigINStr

        Catch ex As Exception
        End Try
    End Sub

#End Region '/#Region " 2.2  'GetPageStdInConfig' : Check any modification in page <STD_IN> "

#End Region '/#Region " 2. Methods "

#End Region '/#Region " Functions in Partial Class 'MainFrm_D300MK2' "

End Class '/Class 'MainFrm_D300MK2'


End Namespace '/Namespace D9001D
