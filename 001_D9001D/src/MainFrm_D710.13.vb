' Fills the communication sub-page of the configuration screen from configuration structures held
' on the form. SetPageCommConfig only reads. It copies text fields, flags from one shared
' bit-parameter word, register values and four-octet IP addresses into the controls, and turns two
' stored coordinates into signed decimal degrees. The structures must already hold the wanted
' values before it runs. Some text boxes show a base field from one structure joined to an
' extension field from another. Any exception stops the fill part-way and is reported in a message
' box.
Imports System.Xml.XPath
Imports System.Math
Imports System.Net.Sockets
Imports System.Net.Mail
Imports System.IO.Ports
Imports System.Xml.Serialization
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic.PowerPacks

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Supplies the second and third e-mail address pairs shown on this page; this method only
    ''' reads it.
    ''' </summary>
    Public CnfgExtrPrm As ConfigStrctr.ExtraPrmStrctr
    ''' <summary>
    ''' Supplies the first e-mail address pair and the APN name extension that is appended to the
    ''' APN name taken from CnfgCommPrm.
    ''' </summary>
    Public CnfgIOPrm As ConfigStrctr.DIOPrmStrctr
    ''' <summary>
    ''' Main communication record: engine identity, phone and SMS centre numbers, APN credentials,
    ''' ping address, DNS domain extension and the IP octet arrays read at indices zero to three.
    ''' </summary>
    Public CnfgCommPrm As ConfigStrctr.CommPrmStrctr
    ''' <summary>
    ''' Supplies the DNS fields, including one string that holds both the DNS user name and password
    ''' and is split when displayed.
    ''' </summary>
    Public CnfgInStr4Prm As ConfigStrctr.InStrPrm4Strctr

    Friend WithEvents CmbBx_Cnfg_MdmBaud As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Annunciator IP boxes; Oct1 to Oct4 receive AnnunciatorIP indices zero to three in that
    ''' order.
    ''' </summary>
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct1 As System.Windows.Forms.NumericUpDown


#Region "Page-Config: GENERAL Page: Commmunication Sub Page "

    ''' <summary>
    ''' Pushes every communication setting from the in-memory structures into the page controls
    ''' without validating or writing anything back, so calling it again simply redisplays the
    ''' current structure contents.
    ''' </summary>
    Private Sub SetPageCommConfig()
        Try
            With Me
                ' Combo selections are set from S-register values through SetCmbBxIndex instead of
                ' by assigning SelectedIndex directly.
                SetCmbBxIndex(Me.CmbBx_Cnfg_MdmSlct, CnfgPrgPrm.SRegParam(eSRegs.ModemInUse))
                SetCmbBxIndex(Me.CmbBx_Cnfg_MdmBaud, CnfgPrgPrm.SRegParam(eSRegs.ModemBaudRateSelect))
                ' Engine Parameter Info
                .MskdTxtBx_Cnfg_EngSrlNum.Text = ChrToStr(Me.CnfgCommPrm.EngineSerialNo)
                .MskdTxtBx_Cnfg_SiteId.Text = ChrToStr(Me.CnfgCommPrm.EngineSiteID)
                ' bit paramters
                Dim enabldWrd As UInt16 = CnfgPrgPrm.BitParam(eBitParamSet.Word2)
                ' Each checkbox tied to enabldWrd tests one bit of the same Word2 snapshot read
                ' above. For example, if only the GPRS bit is set, only this box among them ends
                ' up checked.
                .ChckBx_Cnfg_GprsEnb.Checked = ChckBitOnValue(enabldWrd, eBitPositions.GPRSEnabled)
                .ChckBx_Cnfg_SmsEnb.Checked = ChckBitOnValue(enabldWrd, eBitPositions.SMSEnabled)
                .ChckBx_Cnfg_SmsOnMnChng.Checked = ChckBitOnValue(enabldWrd, eBitPositions.SMSOnModeChangeEnable)
                .MskdTxtBx_Cnfg_MsgNum1.Text = ChrToStr(Me.CnfgCommPrm.PhoneNumber1)
                .MskdTxtBx_Cnfg_MsgNum2.Text = ChrToStr(Me.CnfgCommPrm.PhoneNumber2)
                .MskdTxtBx_Cnfg_MsgNum3.Text = ChrToStr(Me.CnfgCommPrm.PhoneNumber3)
                .MskdTxtBx_Cnfg_MsgNum4.Text = ChrToStr(Me.CnfgCommPrm.PhoneNumber4)
                .MskdTxtBx_Cnfg_MsgSrvcNum.Text = ChrToStr(Me.CnfgCommPrm.SMSServCenterNo)
                ' The APN name is stored in two pieces across two structures, so the box shows the
                ' base text followed directly by the extension, with nothing inserted between
                ' them.
                .MskdTxtBx_Cnfg_ApnNm.Text = ChrToStr(Me.CnfgCommPrm.APNName) + ChrToStr(CnfgIOPrm.APNNameExtn)
                .MskdTxtBx_Cnfg_ApnUsrNm.Text = ChrToStr(Me.CnfgCommPrm.APNUserName)
                .MskdTxtBx_Cnfg_ApnUsrPsw.Text = ChrToStr(Me.CnfgCommPrm.APNPassword)
                .MskdTxtBx_Cnfg_DnsIpCnfrm.Text = ChrToStr(Me.CnfgInStr4Prm.DNSIpConfAddress)
                .MskdTxtBx_Cnfg_DnsDmnNm.Text = ChrToStr(Me.CnfgInStr4Prm.DNSDomainName) + ChrToStr(Me.CnfgCommPrm.DNSDomainNameExtn)
                .MskdTxtBx_Cnfg_DnsMmbrs.Text = ChrToStr(Me.CnfgInStr4Prm.DNSMmbrshpAddress)
                ' Characters 1 to 10 become the user name and characters 12 to 21 the password, so
                ' character 11 appears in neither box. If the string is shorter than 12
                ' characters, Mid returns an empty string and the password box is cleared.
                .MskdTxtBx_Cnfg_DnsUsrNm.Text = Mid(ChrToStr(Me.CnfgInStr4Prm.DNSUsrNmPassWord), 1, 10)
                .MskdTxtBx_Cnfg_DnsUsrPsw.Text = Mid(ChrToStr(Me.CnfgInStr4Prm.DNSUsrNmPassWord), 12, 10)
                .MskdTxtBx_Cnfg_PingAddr.Text = ChrToStr(Me.CnfgCommPrm.PingAddress)
                .ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(enabldWrd, eBitPositions.EthernetCardEnabled)
                SetNumUpDwnValue(Me.NumUpDwn_Cnfg_WebRfrsh, Me.CnfgPrgPrm.SRegParam(eSRegs.WebUpdateTimeInterval))
                ' Direct Value assignment on a NumericUpDown throws if the octet lies outside the
                ' control's Minimum and Maximum. That exception lands in the Catch below and
                ' leaves every later control unfilled.
                .NumUpDwn_Cnfg_NtwIpOct1.Value = Me.CnfgCommPrm.NetworkIP(eArrayIndex.zero)
                .NumUpDwn_Cnfg_NtwIpOct2.Value = Me.CnfgCommPrm.NetworkIP(eArrayIndex.one)
                .NumUpDwn_Cnfg_NtwIpOct3.Value = Me.CnfgCommPrm.NetworkIP(eArrayIndex.two)
                .NumUpDwn_Cnfg_NtwIpOct4.Value = Me.CnfgCommPrm.NetworkIP(eArrayIndex.three)
                .NumUpDwn_Cnfg_GwyIpOct1.Value = Me.CnfgCommPrm.GatewayIP(eArrayIndex.zero)
                .NumUpDwn_Cnfg_GwyIpOct2.Value = Me.CnfgCommPrm.GatewayIP(eArrayIndex.one)
                .NumUpDwn_Cnfg_GwyIpOct3.Value = Me.CnfgCommPrm.GatewayIP(eArrayIndex.two)
                .NumUpDwn_Cnfg_GwyIpOct4.Value = Me.CnfgCommPrm.GatewayIP(eArrayIndex.three)
                .NumUpDwn_Cnfg_SubMskOct1.Value = Me.CnfgCommPrm.SubnetMask(eArrayIndex.zero)
                .NumUpDwn_Cnfg_SubMskOct2.Value = Me.CnfgCommPrm.SubnetMask(eArrayIndex.one)
                .NumUpDwn_Cnfg_SubMskOct3.Value = Me.CnfgCommPrm.SubnetMask(eArrayIndex.two)
                .NumUpDwn_Cnfg_SubMskOct4.Value = Me.CnfgCommPrm.SubnetMask(eArrayIndex.three)
                .NumUpDwn_Cnfg_UsrIp1Oct1.Value = Me.CnfgCommPrm.UserIPNumber1(eArrayIndex.zero)
                .NumUpDwn_Cnfg_UsrIp1Oct2.Value = Me.CnfgCommPrm.UserIPNumber1(eArrayIndex.one)
                .NumUpDwn_Cnfg_UsrIp1Oct3.Value = Me.CnfgCommPrm.UserIPNumber1(eArrayIndex.two)
                .NumUpDwn_Cnfg_UsrIp1Oct4.Value = Me.CnfgCommPrm.UserIPNumber1(eArrayIndex.three)
                .NumUpDwn_Cnfg_UsrIp2Oct1.Value = Me.CnfgCommPrm.UserIPNumber2(eArrayIndex.zero)
                .NumUpDwn_Cnfg_UsrIp2Oct2.Value = Me.CnfgCommPrm.UserIPNumber2(eArrayIndex.one)
                .NumUpDwn_Cnfg_UsrIp2Oct3.Value = Me.CnfgCommPrm.UserIPNumber2(eArrayIndex.two)
                .NumUpDwn_Cnfg_UsrIp2Oct4.Value = Me.CnfgCommPrm.UserIPNumber2(eArrayIndex.three)
                .NumUpDwn_Cnfg_UsrIp3Oct1.Value = Me.CnfgCommPrm.UserIPNumber3(eArrayIndex.zero)
                .NumUpDwn_Cnfg_UsrIp3Oct2.Value = Me.CnfgCommPrm.UserIPNumber3(eArrayIndex.one)
                .NumUpDwn_Cnfg_UsrIp3Oct3.Value = Me.CnfgCommPrm.UserIPNumber3(eArrayIndex.two)
                .NumUpDwn_Cnfg_UsrIp3Oct4.Value = Me.CnfgCommPrm.UserIPNumber3(eArrayIndex.three)

                .NumUpDwn_Cnfg_AnnIpOct1.Value = Me.CnfgCommPrm.AnnunciatorIP(eArrayIndex.zero)
                .NumUpDwn_Cnfg_AnnIpOct2.Value = Me.CnfgCommPrm.AnnunciatorIP(eArrayIndex.one)
                .NumUpDwn_Cnfg_AnnIpOct3.Value = Me.CnfgCommPrm.AnnunciatorIP(eArrayIndex.two)
                .NumUpDwn_Cnfg_AnnIpOct4.Value = Me.CnfgCommPrm.AnnunciatorIP(eArrayIndex.three)
                .ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(enabldWrd, eBitPositions.RS485Enabled)
                .ChckBx_Cnfg_AnctrMd.Checked = ChckBitOnValue(enabldWrd, eBitPositions.AnnunciatormodeActive)
                SetCmbBxIndex(Me.CmbBx_Cnfg_Rs485_Baud, CnfgPrgPrm.SRegParam(eSRegs.RS485_BaudRateIndex))
                SetNumUpDwnValue(Me.NumUpDwn_Cnfg_ModBusAdr, Me.CnfgPrgPrm.SRegParam(eSRegs.SlaveAddressRS485))

                ' email Addresses
                .MskdTxtBx_Cnfg_EMailAdr1a.Text = ChrToStr(Me.CnfgIOPrm.EMailAddress1a)
                .MskdTxtBx_Cnfg_EMailAdr1b.Text = ChrToStr(Me.CnfgIOPrm.EMailAddress1b)
                .MskdTxtBx_Cnfg_EMailAdr2a.Text = ChrToStr(Me.CnfgExtrPrm.EMailAddress2a)
                .MskdTxtBx_Cnfg_EMailAdr2b.Text = ChrToStr(Me.CnfgExtrPrm.EMailAddress2b)
                .MskdTxtBx_Cnfg_EMailAdr3a.Text = ChrToStr(Me.CnfgExtrPrm.EMailAddress3a)
                .MskdTxtBx_Cnfg_EMailAdr3b.Text = ChrToStr(Me.CnfgExtrPrm.EMailAddress3b)
                .MskdTxtBx_Cnfg_RbwSrvrAdr1.Text = ChrToStr(Me.CnfgPrgPrm.RbwSrvrAddr1)
                .MskdTxtBx_Cnfg_RbwSrvrAdr2.Text = ChrToStr(Me.CnfgPrgPrm.RbwSrvrAddr2)
                SetNumUpDwnValue(Me.NumUpDwn_Cnfg_RbwSrvrPort1, CnfgPrgPrm.SRegParam(eSRegs.RbwServerport1))
                SetNumUpDwnValue(Me.NumUpDwn_Cnfg_RbwSrvrPort2, CnfgPrgPrm.SRegParam(eSRegs.RbwServerport2))
                SetNumUpDwnValue(Me.NumUpDwn_Cnfg_RbwRfrsh, CnfgPrgPrm.SRegParam(eSRegs.RailBoxUpdateTime))
                SetNumUpDwnValue(Me.NumUpDwn_Cnfg_WebSrvrPort, CnfgPrgPrm.SRegParam(eSRegs.WebServerPort))
                SetNumUpDwnValue(Me.NumUpDwn_Cnfg_ModBusTcpPort, CnfgPrgPrm.SRegParam(eSRegs.ModbusTCPServerPort))
                SetNumUpDwnValue(Me.NumUpDwn_Cnfg_SmtpPort, CnfgPrgPrm.SRegParam(eSRegs.SMTPServerPort))
                SetNumUpDwnValue(Me.NumUpDwn_Cnfg_PingPeriod, CnfgPrgPrm.SRegParam(eSRegs.TimeInterval_PingHost_Time))

                Dim Lat As UInt32
                ' The register holds the coordinate as micro-degrees in an unsigned 32-bit value,
                ' and values above Int32.MaxValue are treated as negative.
                Lat = CnfgPrgPrm.DRegParam(eDRegs.LongitudeL)
                ' Positive case, for example 45123456, goes to the Else branch and shows
                ' 45.123456.
                If (Lat > Int32.MaxValue) Then
                    ' gotta negate!!
                    Dim Lat2 As Double
                    ' Negative case traced: a stored 4293467295 gives UInt32.MaxValue minus that,
                    ' 1500000, divided by 1000000 is 1.5, and negated is -1.5.
                    Lat2 = ((System.UInt32.MaxValue - Lat) / 1000000) * -1
                    SetNumUpDwnValue(Me.NmUpDown_Latitude, Lat2)
                Else
                    SetNumUpDwnValue(Me.NmUpDown_Latitude, (Lat / 1000000))
                End If
                ' now Longitude
                Dim Longi As UInt32
                ' The second coordinate uses the same micro-degree encoding and sign test as the
                ' first.
                Longi = CnfgPrgPrm.DRegParam(eDRegs.LongitudeH)
                If (Longi > Int32.MaxValue) Then
                    ' gotta negate!!
                    Dim Longi2 As Double
                    ' For example, a stored 4200000000 gives 94967295 / 1000000 = 94.967295, shown
                    ' as -94.967295.
                    Longi2 = ((System.UInt32.MaxValue - Longi) / 1000000) * -1
                    SetNumUpDwnValue(Me.NmUpDown_Longitude, Longi2)
                Else
                    ' Division by 1000000 yields a Double, so the six fractional digits of the
                    ' micro-degree value are kept.
                    SetNumUpDwnValue(Me.NmUpDown_Longitude, (Longi / 1000000))
                End If
                ' The e-mail server and account fields are filled last, from CnfgElcPrm. If any
                ' earlier step throws, these boxes keep whatever they showed before.
                .MskdTxtBx_Cnfg_EMailServer1.Text = ChrToStr(Me.CnfgElcPrm.EMailServerName1)
                .MskdTxtBx_Cnfg_EMailServer2.Text = ChrToStr(Me.CnfgElcPrm.EMailServerName2)
                .MskdTxtBx_Cnfg_EMailAccnt.Text = ChrToStr(Me.CnfgElcPrm.EMailAccntName)
                .MskdTxtBx_Cnfg_EMailPswrd.Text = ChrToStr(Me.CnfgElcPrm.EMailPswrd)


            End With
        Catch ex As Exception
            ' ex.ToString includes the exception type and stack trace. Nothing is rethrown, so
            ' controls set before the failure show new values and the rest keep old ones.
            MessageBox.Show("SetPageCommConfig() ---> : " + ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub

#End Region

End Class
End Namespace
