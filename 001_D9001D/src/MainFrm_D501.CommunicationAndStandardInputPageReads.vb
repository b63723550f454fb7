Imports System
Imports System.Xml.XPath
Imports System.Management
Imports Microsoft.Win32

Imports DK_MultiControls
Imports ComFunc
Imports WC_W7

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits Form

#Region "1 :- Page 1 : Communication Parameters Entry"

    ''' <summary>
    ''' Copies page 1 of the screen into the parameter sets. Fields are written one after another.
    ''' If any step throws, the ones before it keep their new values and the ones after it keep
    ''' their old values.
    ''' </summary>
    Private Sub GetPageCommConfig()
        'Copy the screen data to the appropiate variables
        Try
            Dim LclRgstrVal As UInt16
            Dim LclStrng() As Byte
            Dim PhnStrPktDgt() As Byte
            Dim LclCntr As Integer
            Dim LclLatDeg, LclLonDeg As Decimal
            Dim LclLatMicDeg, LclLonMicDeg As UInt32

            'First store the communication parameters
            CnfgPrgPrm.SRegParam(9) = CmbBx_Cnfg_MdmSlct.SelectedIndex
            ' These registers store the list position, not the shown text. Reordering the items in
            ' these combo boxes changes the value that gets written.
            CnfgPrgPrm.SRegParam(10) = CmbBx_Cnfg_MdmBaud.SelectedIndex
            CnfgPrgPrm.SRegParam(13) = NumUpDwn_Cnfg_ModBusAdr.Value
            CnfgPrgPrm.SRegParam(14) = CmbBx_Cnfg_Rs485_Baud.SelectedIndex

            ' The ports, refresh and ping values are narrowed to UShort, so the up-down limits
            ' must stay within 0 to 65535.
            CnfgPrgPrm.SRegParam(45) = CUShort(NumUpDwn_Cnfg_RbwSrvrPort1.Value)
            CnfgPrgPrm.SRegParam(46) = CUShort(NumUpDwn_Cnfg_RbwSrvrPort2.Value)
            CnfgPrgPrm.SRegParam(51) = CUShort(NumUpDwn_Cnfg_RbwRfrsh.Value)

            CnfgPrgPrm.SRegParam(54) = CUShort(NumUpDwn_Cnfg_SmtpPort.Value)
            CnfgPrgPrm.SRegParam(55) = CUShort(NumUpDwn_Cnfg_PingPeriod.Value)

            'Store the Lat Long Data
            LclLatDeg = NmUpDown_Latitude.Value
            If LclLatDeg < 0 Then
                LclLatMicDeg = CUInt((-1L + Convert.ToInt32(LclLatDeg * 1000000)) And &HFFFFFFFFL)
            Else
                ' Degrees are stored as millionths of a degree. For example, 51.123456 is stored
                ' as 51123456.
                LclLatMicDeg = LclLatDeg * 1000000
            End If
            ' Latitude goes to DRegParam(0) and longitude to DRegParam(1). Anything that reads
            ' them back must use the same scale.
            CnfgPrgPrm.DRegParam(0) = LclLatMicDeg
            LclLonDeg = NmUpDown_Longitude.Value
            If LclLonDeg < 0 Then
                LclLonMicDeg = CUInt((-1L + Convert.ToInt32(LclLonDeg * 1000000)) And &HFFFFFFFFL)
            Else
                LclLonMicDeg = LclLonDeg * 1000000
            End If
            CnfgPrgPrm.DRegParam(1) = LclLonMicDeg

            'Store the GPRS, SMS and Net related bits
            LclRgstrVal = CnfgPrgPrm.BitParam(0)
            ' BitParam(0) is read first and each checkbox only sets or clears its own bit (6, 5,
            ' 14, 7 or 1). All other bits pass through unchanged.
            If ChckBx_Cnfg_GprsEnb.Checked = True Then
                LclRgstrVal = LclRgstrVal Or BSET(6)
            Else
                LclRgstrVal = LclRgstrVal And BCLR(6)
            End If
            If ChckBx_Cnfg_SmsEnb.Checked = True Then
                LclRgstrVal = LclRgstrVal Or BSET(5)
            Else
                LclRgstrVal = LclRgstrVal And BCLR(5)
            End If

            If ChckBx_Cnfg_SmsOnMnChng.Checked = True Then
                LclRgstrVal = LclRgstrVal Or BSET(14)
            Else
                LclRgstrVal = LclRgstrVal And BCLR(14)
            End If

            If ChckBx_Cnfg_Rs485Enb.Checked = True Then
                LclRgstrVal = LclRgstrVal Or BSET(7)
            Else
                LclRgstrVal = LclRgstrVal And BCLR(7)
            End If

            If ChckBx_Cnfg_AnctrMd.Checked = True Then
                LclRgstrVal = LclRgstrVal Or BSET(1)
            Else
                LclRgstrVal = LclRgstrVal And BCLR(1)
            End If

            ' The register is written back once, after all five bits are settled.
            CnfgPrgPrm.BitParam(0) = LclRgstrVal

            'Now onto the other Engine site data
            LclStrng = StrToChr(MskdTxtBx_Cnfg_EngSrlNum.Text)
            ' ReDim Preserve fits the text to the fixed field length. Longer text is cut off and
            ' shorter text is padded with zero bytes. The same pattern is used for every
            ' single-field string below.
            ReDim Preserve LclStrng(CnfgCommPrm.EngineSerialNo.Length - 1)
            CnfgCommPrm.EngineSerialNo = LclStrng


            LclStrng = StrToChr(MskdTxtBx_Cnfg_SiteId.Text)
            ReDim Preserve LclStrng(CnfgCommPrm.EngineSiteID.Length - 1)
            CnfgCommPrm.EngineSiteID = LclStrng

            'Lets get the Telephone numbers
            'First MSISDN 1
            LclStrng = StrToChr(MskdTxtBx_Cnfg_MsgNum1.Text)
            ReDim Preserve LclStrng(CnfgCommPrm.PhoneNumber1.Length - 1)
            CnfgCommPrm.PhoneNumber1 = LclStrng


            'MSISDN 2
            LclStrng = StrToChr(MskdTxtBx_Cnfg_MsgNum2.Text)
            ReDim Preserve LclStrng(CnfgCommPrm.PhoneNumber2.Length - 1)
            CnfgCommPrm.PhoneNumber2 = LclStrng

            'MSISDN 3
            LclStrng = StrToChr(MskdTxtBx_Cnfg_MsgNum3.Text)
            ReDim Preserve LclStrng(CnfgCommPrm.PhoneNumber3.Length - 1)
            CnfgCommPrm.PhoneNumber3 = LclStrng

            'MSISDN 4
            LclStrng = StrToChr(MskdTxtBx_Cnfg_MsgNum4.Text)
            ReDim Preserve LclStrng(CnfgCommPrm.PhoneNumber4.Length - 1)
            CnfgCommPrm.PhoneNumber4 = LclStrng


            'Message service centre number
            LclStrng = StrToChr(MskdTxtBx_Cnfg_MsgSrvcNum.Text)
            ReDim Preserve LclStrng(CnfgCommPrm.SMSServCenterNo.Length - 1)
            CnfgCommPrm.SMSServCenterNo = LclStrng


            'Now the APN Name String
            'The first part goes into the communications parameters
            'and the remainder into the Input and Outputs configurations

            LclStrng = StrToChr(MskdTxtBx_Cnfg_ApnNm.Text)
            ' The APN text is split in two: the first APNName.Length bytes go to the communication
            ' set, and the next APNNameExtn.Length bytes go to the IO set. The text is padded with
            ' zeros to both fields together.
            ReDim Preserve LclStrng(CnfgCommPrm.APNName.Length + CnfgIOPrm.APNNameExtn.Length - 1)
            ReDim PhnStrPktDgt(CnfgCommPrm.APNName.Length - 1)
            For LclCntr = 0 To CnfgCommPrm.APNName.Length - 1
                PhnStrPktDgt(LclCntr) = LclStrng(LclCntr)
            Next LclCntr
            ReDim Preserve PhnStrPktDgt(CnfgCommPrm.APNName.Length - 1)
            CnfgCommPrm.APNName = PhnStrPktDgt


            'Now the characters of the APN extension
            ReDim PhnStrPktDgt(CnfgIOPrm.APNNameExtn.Length - 1)
            For LclCntr = 0 To (CnfgIOPrm.APNNameExtn.Length - 1)
                ' The offset continues where the first part stopped. With a first field of 20
                ' bytes, extension byte 0 is text byte 20.
                PhnStrPktDgt(LclCntr) = LclStrng((CnfgCommPrm.APNName.Length) + LclCntr)
            Next LclCntr
            ReDim Preserve PhnStrPktDgt(CnfgIOPrm.APNNameExtn.Length - 1)


            CnfgIOPrm.APNNameExtn = PhnStrPktDgt

            'Now the APN User name
            LclStrng = StrToChr(MskdTxtBx_Cnfg_ApnUsrNm.Text)
            ReDim Preserve LclStrng(CnfgCommPrm.APNUserName.Length - 1)
            CnfgCommPrm.APNUserName = LclStrng

            'Now the APN User Password
            LclStrng = StrToChr(MskdTxtBx_Cnfg_ApnUsrPsw.Text)
            ReDim Preserve LclStrng(CnfgCommPrm.APNPassword.Length - 1)
            CnfgCommPrm.APNPassword = LclStrng

            'Now for Internet Communications
            LclStrng = StrToChr(MskdTxtBx_Cnfg_DnsIpCnfrm.Text)
            ReDim Preserve LclStrng(CnfgInStr4Prm.DNSIpConfAddress.Length - 1)
            CnfgInStr4Prm.DNSIpConfAddress = LclStrng

            'Get the DNS domain name:
            'First the first part then the extension
            LclStrng = StrToChr(MskdTxtBx_Cnfg_DnsDmnNm.Text)
            ' The DNS domain name is split in the same way as the APN, but the other way round:
            ' the first part goes to CnfgInStr4Prm and the extension to CnfgCommPrm. The text is
            ' padded with zeros to fill both fields.
            ReDim Preserve LclStrng(CnfgInStr4Prm.DNSDomainName.Length + CnfgCommPrm.DNSDomainNameExtn.Length - 1)
            ReDim PhnStrPktDgt(CnfgInStr4Prm.DNSDomainName.Length - 1)
            For LclCntr = 0 To CnfgInStr4Prm.DNSDomainName.Length - 1
                PhnStrPktDgt(LclCntr) = LclStrng(LclCntr)
            Next LclCntr
            ReDim Preserve PhnStrPktDgt(CnfgInStr4Prm.DNSDomainName.Length - 1)
            CnfgInStr4Prm.DNSDomainName = PhnStrPktDgt

            'Now the characters of the DNS domain name extension
            ReDim PhnStrPktDgt(CnfgCommPrm.DNSDomainNameExtn.Length - 1)
            For LclCntr = 0 To (CnfgCommPrm.DNSDomainNameExtn.Length - 1)
                ' The offset starts right after the DNSDomainName bytes, so the two fields
                ' together hold one continuous copy of the text.
                PhnStrPktDgt(LclCntr) = LclStrng((CnfgInStr4Prm.DNSDomainName.Length) + LclCntr)
            Next LclCntr
            ReDim Preserve PhnStrPktDgt(CnfgCommPrm.DNSDomainNameExtn.Length - 1)
            CnfgCommPrm.DNSDomainNameExtn = PhnStrPktDgt

            LclStrng = StrToChr(MskdTxtBx_Cnfg_DnsMmbrs.Text)
            ReDim Preserve LclStrng(CnfgInStr4Prm.DNSMmbrshpAddress.Length - 1)
            CnfgInStr4Prm.DNSMmbrshpAddress = LclStrng

            'Get the the Ping IP Address address
            LclStrng = StrToChr(MskdTxtBx_Cnfg_PingAddr.Text)
            ReDim Preserve LclStrng(CnfgCommPrm.PingAddress.Length - 1)
            CnfgCommPrm.PingAddress = LclStrng

            'User Name and Password for the ISP
            LclStrng = StrToChr(MskdTxtBx_Cnfg_DnsUsrNm.Text)
            ReDim Preserve LclStrng(9)
            'Get user name 
            For LclCntr = 0 To 9
                ' DNSUsrNmPassWord has a fixed "user:password" layout. Bytes 0 to 9 hold the user
                ' name, byte 10 holds the colon and bytes 11 to 20 hold the password. Each part
                ' takes exactly ten bytes: each text is padded with zeros or cut to ten.
                CnfgInStr4Prm.DNSUsrNmPassWord(LclCntr) = LclStrng(LclCntr)
            Next LclCntr

            'The colon
            CnfgInStr4Prm.DNSUsrNmPassWord(10) = (Asc(":"))

            LclStrng = StrToChr(MskdTxtBx_Cnfg_DnsUsrPsw.Text)
            ReDim Preserve LclStrng(9)
            'Get Password
            For LclCntr = 0 To 9
                ' The password starts at byte 11, one past the colon. A longer user name would
                ' overwrite the separator.
                CnfgInStr4Prm.DNSUsrNmPassWord(11 + LclCntr) = LclStrng(LclCntr)
            Next LclCntr

            'The 2 remote servers
            LclStrng = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr1.Text)
            ReDim Preserve LclStrng(CnfgPrgPrm.RbwSrvrAddr1.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr1 = LclStrng

            LclStrng = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr2.Text)
            ReDim Preserve LclStrng(CnfgPrgPrm.RbwSrvrAddr2.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr2 = LclStrng

            'E-Mail Addresses, Servers, User Names and Passwords
            LclStrng = StrToChr(MskdTxtBx_Cnfg_EMailAdr1a.Text)
            ReDim Preserve LclStrng(CnfgIOPrm.EMailAddress1a.Length - 1)
            CnfgIOPrm.EMailAddress1a = LclStrng

            LclStrng = StrToChr(MskdTxtBx_Cnfg_EMailAdr1b.Text)
            ReDim Preserve LclStrng(CnfgIOPrm.EMailAddress1b.Length - 1)
            CnfgIOPrm.EMailAddress1b = LclStrng

            LclStrng = StrToChr(MskdTxtBx_Cnfg_EMailAdr2a.Text)
            ReDim Preserve LclStrng(CnfgExtrPrm.EMailAddress2a.Length - 1)
            CnfgExtrPrm.EMailAddress2a = LclStrng

            LclStrng = StrToChr(MskdTxtBx_Cnfg_EMailAdr2b.Text)
            ReDim Preserve LclStrng(CnfgExtrPrm.EMailAddress2b.Length - 1)
            CnfgExtrPrm.EMailAddress2b = LclStrng

            LclStrng = StrToChr(MskdTxtBx_Cnfg_EMailAdr3a.Text)
            ReDim Preserve LclStrng(CnfgExtrPrm.EMailAddress3a.Length - 1)
            CnfgExtrPrm.EMailAddress3a = LclStrng

            LclStrng = StrToChr(MskdTxtBx_Cnfg_EMailAdr3b.Text)
            ReDim Preserve LclStrng(CnfgExtrPrm.EMailAddress3b.Length - 1)
            CnfgExtrPrm.EMailAddress3b = LclStrng

            LclStrng = StrToChr(MskdTxtBx_Cnfg_EMailServer1.Text)
            ReDim Preserve LclStrng(CnfgElcPrm.EMailServerName1.Length - 1)
            CnfgElcPrm.EMailServerName1 = LclStrng

            LclStrng = StrToChr(MskdTxtBx_Cnfg_EMailServer2.Text)
            ReDim Preserve LclStrng(CnfgElcPrm.EMailServerName2.Length - 1)
            CnfgElcPrm.EMailServerName2 = LclStrng

            LclStrng = StrToChr(MskdTxtBx_Cnfg_EMailAccnt.Text)
            ReDim Preserve LclStrng(CnfgElcPrm.EMailAccntName.Length - 1)
            CnfgElcPrm.EMailAccntName = LclStrng

            LclStrng = StrToChr(MskdTxtBx_Cnfg_EMailPswrd.Text)
            ReDim Preserve LclStrng(CnfgElcPrm.EMailPswrd.Length - 1)
            CnfgElcPrm.EMailPswrd = LclStrng

        Catch ex As Exception
            ' Failures are swallowed, and a message only appears when MBDebug is set, so callers
            ' get no sign of a partial copy.
            If (MBDebug) Then MsgBox("GetPageCommConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            'Do nothing
        End Try

    End Sub

#End Region

#Region "1 :- Page 2 : Standard inputs"


    ''' <summary>
    ''' Copies the eight digital input rows into DigINParam(0) to DigINParam(7) and, where the input
    ''' uses function 0, copies their labels too.
    ''' </summary>
    Private Sub GetPageStdInConfig()
        'Copy the screen data to the appropiate variables
        Try

            ' One structure is reused for all eight inputs. Every member is overwritten before
            ' each RevParseInputData call, so nothing carries over from the previous input.
            Dim PrsdInutVars As INDataPars
            Dim PrsdVal As UInt16
            Dim MskStrTmp() As Byte


            'Now for the Input and nit switch details on the IO page
            'Digital input 01
            PrsdInutVars.InpFunc = CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex
            PrsdInutVars.LatchTyp = CmbBx_Cnfg_Ltch_DigIN01.SelectedIndex
            PrsdInutVars.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN01.SelectedIndex
            PrsdInutVars.SmplTyp = CmbBx_Cnfg_Smpl_DigIN01.SelectedIndex
            PrsdInutVars.ContcTyp = CmbBx_Cnfg_Cntc_DigIN01.SelectedIndex
            PrsdInutVars.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN01.SelectedIndex
            PrsdInutVars.InpDly = CmbBx_Cnfg_IDly_DigIN01.SelectedIndex

            ' The seven selections are packed into one 16-bit word. Each combo's list position is
            ' the value passed in, so item order matters here too.
            PrsdVal = RevParseInputData(PrsdInutVars)

            ' DigINParam is zero-based, so index 0 holds input 01.
            CnfgIOPrm.DigINParam(0) = PrsdVal

            'Now onto the string
            If CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex = 0 Then
                ' The label is only written when the function index is 0. For any other function,
                ' the stored label keeps whatever value it had before.
                MskStrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN01.Text)
                'must always fit the byte array before we insert it
                ReDim Preserve MskStrTmp(CnfgInStr1Prm.DigIN01Str.Length - 1)
                CnfgInStr1Prm.DigIN01Str = MskStrTmp
            End If


            'Digital input 02
            PrsdInutVars.InpFunc = CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex
            PrsdInutVars.LatchTyp = CmbBx_Cnfg_Ltch_DigIN02.SelectedIndex
            PrsdInutVars.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN02.SelectedIndex
            PrsdInutVars.SmplTyp = CmbBx_Cnfg_Smpl_DigIN02.SelectedIndex
            PrsdInutVars.ContcTyp = CmbBx_Cnfg_Cntc_DigIN02.SelectedIndex
            PrsdInutVars.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN02.SelectedIndex
            PrsdInutVars.InpDly = CmbBx_Cnfg_IDly_DigIN02.SelectedIndex

            PrsdVal = RevParseInputData(PrsdInutVars)

            CnfgIOPrm.DigINParam(1) = PrsdVal

            'Now onto the string
            If CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex = 0 Then
                MskStrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN02.Text)
                'must always fit the byte array before we insert it
                ReDim Preserve MskStrTmp(CnfgInStr1Prm.DigIN02Str.Length - 1)
                CnfgInStr1Prm.DigIN02Str = MskStrTmp
            End If


            'Digital input 03
            PrsdInutVars.InpFunc = CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex
            PrsdInutVars.LatchTyp = CmbBx_Cnfg_Ltch_DigIN03.SelectedIndex
            PrsdInutVars.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN03.SelectedIndex
            PrsdInutVars.SmplTyp = CmbBx_Cnfg_Smpl_DigIN03.SelectedIndex
            PrsdInutVars.ContcTyp = CmbBx_Cnfg_Cntc_DigIN03.SelectedIndex
            PrsdInutVars.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN03.SelectedIndex
            PrsdInutVars.InpDly = CmbBx_Cnfg_IDly_DigIN03.SelectedIndex

            PrsdVal = RevParseInputData(PrsdInutVars)

            CnfgIOPrm.DigINParam(2) = PrsdVal

            'Now onto the string
            If CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex = 0 Then
                MskStrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN03.Text)
                'must always fit the byte array before we insert it
                ReDim Preserve MskStrTmp(CnfgInStr1Prm.DigIN03Str.Length - 1)
                CnfgInStr1Prm.DigIN03Str = MskStrTmp
            End If

            'Digital input 04
            PrsdInutVars.InpFunc = CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex
            PrsdInutVars.LatchTyp = CmbBx_Cnfg_Ltch_DigIN04.SelectedIndex
            PrsdInutVars.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN04.SelectedIndex
            PrsdInutVars.SmplTyp = CmbBx_Cnfg_Smpl_DigIN04.SelectedIndex
            PrsdInutVars.ContcTyp = CmbBx_Cnfg_Cntc_DigIN04.SelectedIndex
            PrsdInutVars.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN04.SelectedIndex
            PrsdInutVars.InpDly = CmbBx_Cnfg_IDly_DigIN04.SelectedIndex

            PrsdVal = RevParseInputData(PrsdInutVars)

            CnfgIOPrm.DigINParam(3) = PrsdVal

            'Now onto the string
            If CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex = 0 Then
                MskStrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN04.Text)
                'must always fit the byte array before we insert it
                ReDim Preserve MskStrTmp(CnfgInStr1Prm.DigIN04Str.Length - 1)
                CnfgInStr1Prm.DigIN04Str = MskStrTmp
            End If

            'Digital input 05
            PrsdInutVars.InpFunc = CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex
            PrsdInutVars.LatchTyp = CmbBx_Cnfg_Ltch_DigIN05.SelectedIndex
            PrsdInutVars.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN05.SelectedIndex
            PrsdInutVars.SmplTyp = CmbBx_Cnfg_Smpl_DigIN05.SelectedIndex
            PrsdInutVars.ContcTyp = CmbBx_Cnfg_Cntc_DigIN05.SelectedIndex
            PrsdInutVars.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN05.SelectedIndex
            PrsdInutVars.InpDly = CmbBx_Cnfg_IDly_DigIN05.SelectedIndex

            PrsdVal = RevParseInputData(PrsdInutVars)

            CnfgIOPrm.DigINParam(4) = PrsdVal

            'Now onto the string
            If CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex = 0 Then
                MskStrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN05.Text)
                'must always fit the byte array before we insert it
                ReDim Preserve MskStrTmp(CnfgInStr1Prm.DigIN05Str.Length - 1)
                CnfgInStr1Prm.DigIN05Str = MskStrTmp
            End If

            'Digital input 06
            PrsdInutVars.InpFunc = CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex
            PrsdInutVars.LatchTyp = CmbBx_Cnfg_Ltch_DigIN06.SelectedIndex
            PrsdInutVars.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN06.SelectedIndex
            PrsdInutVars.SmplTyp = CmbBx_Cnfg_Smpl_DigIN06.SelectedIndex
            PrsdInutVars.ContcTyp = CmbBx_Cnfg_Cntc_DigIN06.SelectedIndex
            PrsdInutVars.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN06.SelectedIndex
            PrsdInutVars.InpDly = CmbBx_Cnfg_IDly_DigIN06.SelectedIndex

            PrsdVal = RevParseInputData(PrsdInutVars)

            CnfgIOPrm.DigINParam(5) = PrsdVal

            'Now onto the string
            If CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex = 0 Then
                MskStrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN06.Text)
                'must always fit the byte array before we insert it
                ReDim Preserve MskStrTmp(CnfgInStr1Prm.DigIN06Str.Length - 1)
                CnfgInStr1Prm.DigIN06Str = MskStrTmp
            End If

            'Digital input 07
            PrsdInutVars.InpFunc = CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex
            PrsdInutVars.LatchTyp = CmbBx_Cnfg_Ltch_DigIN07.SelectedIndex
            PrsdInutVars.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN07.SelectedIndex
            PrsdInutVars.SmplTyp = CmbBx_Cnfg_Smpl_DigIN07.SelectedIndex
            PrsdInutVars.ContcTyp = CmbBx_Cnfg_Cntc_DigIN07.SelectedIndex
            PrsdInutVars.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN07.SelectedIndex
            PrsdInutVars.InpDly = CmbBx_Cnfg_IDly_DigIN07.SelectedIndex

            PrsdVal = RevParseInputData(PrsdInutVars)

            CnfgIOPrm.DigINParam(6) = PrsdVal

            'Now onto the string
            If CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex = 0 Then
                MskStrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN07.Text)
                'must always fit the byte array before we insert it
                ReDim Preserve MskStrTmp(CnfgInStr1Prm.DigIN07Str.Length - 1)
                CnfgInStr1Prm.DigIN07Str = MskStrTmp
            End If

            'Digital input 08
            PrsdInutVars.InpFunc = CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex
            PrsdInutVars.LatchTyp = CmbBx_Cnfg_Ltch_DigIN08.SelectedIndex
            PrsdInutVars.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN08.SelectedIndex
            PrsdInutVars.SmplTyp = CmbBx_Cnfg_Smpl_DigIN08.SelectedIndex
            PrsdInutVars.ContcTyp = CmbBx_Cnfg_Cntc_DigIN08.SelectedIndex
            PrsdInutVars.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN08.SelectedIndex
            PrsdInutVars.InpDly = CmbBx_Cnfg_IDly_DigIN08.SelectedIndex

            PrsdVal = RevParseInputData(PrsdInutVars)

            CnfgIOPrm.DigINParam(7) = PrsdVal

            'Now onto the string
            If CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex = 0 Then
                MskStrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN08.Text)
                'must always fit the byte array before we insert it
                ReDim Preserve MskStrTmp(CnfgInStr1Prm.DigIN08Str.Length - 1)
                CnfgInStr1Prm.DigIN08Str = MskStrTmp
            End If

        Catch ex As Exception
            ' As on page 1, an exception stops the copy partway through. Inputs handled before the
            ' failure are updated and the rest are left as they were.
            If (MBDebug) Then MsgBox("GetPageStdInConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            'Do nothing
        End Try

    End Sub


#End Region

End Class
End Namespace
