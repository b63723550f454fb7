' Fills the communication settings page of the main form from the configuration structures held in
' its public fields. Text boxes get strings converted from stored character arrays, and check
' boxes get single bits of one flag word. Combo boxes and numeric spinners get register values,
' and IP addresses are spread into four octet spinners each. Latitude and longitude are decoded
' from unsigned 32-bit registers into signed degrees. The structures must be loaded before
' SetPageCommConfig runs, and any exception ends the fill early and is reported in a message box.
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Helper object whose ChrToStr converts the DNS character fields on this page; the other
    ''' fields use the unqualified ChrToStr.
    ''' </summary>
    Dim ComFunc As CommonFunctions
    ''' <summary>
    ''' Configuration structures read by SetPageCommConfig; they are public so other code can fill
    ''' them before the page is populated.
    ''' </summary>
    Public CnfgPrgPrm As ConfigStrctr.CnfPrmStrctr
    Public CnfgElcPrm As ConfigStrctr.ElcPrmStrctr
    Public CnfgExtrPrm As ConfigStrctr.ExtraPrmStrctr
    Public CnfgIOPrm As ConfigStrctr.DIOPrmStrctr
    Public CnfgInStr4Prm As ConfigStrctr.InStrPrm4Strctr

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these modem, annunciator IP and Wi-Fi controls.
    ''' </summary>
    Friend WithEvents CmbBx_Cnfg_MdmBaud As System.Windows.Forms.ComboBox
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents MskdTxtBx_Cnfg_WifiPass As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_SSID As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CmbBx_Cnfg_MdmConnectionType As System.Windows.Forms.ComboBox

    Private Sub SetPageCommConfig()
        Try
            Dim LatTmp As Double

            Dim DRegVal As UInt32
            Dim SRegVal As UInt16

            ' The modem connection type comes from a register in the electrical parameter block,
            ' unlike its neighbours, which come from the program parameter registers.
            SetCmbBxIndex(CmbBx_Cnfg_MdmSlct, CnfgPrgPrm.SRegParam(9))
            SetCmbBxIndex(CmbBx_Cnfg_MdmConnectionType, CnfgElcPrm.DRegParam(11))
            SetCmbBxIndex(CmbBx_Cnfg_MdmBaud, CnfgPrgPrm.SRegParam(10))

            MskdTxtBx_Cnfg_EngSrlNum.Text = ChrToStr(CnfgCommPrm.EngineSerialNo)
            MskdTxtBx_Cnfg_SiteId.Text = ChrToStr(CnfgCommPrm.EngineSiteID)

            ' One flag word drives every communication check box on this page, and it is read
            ' again further down for the Ethernet, RS485 and annunciator bits.
            SRegVal = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_GprsEnb.Checked = ChckBitOnValue(SRegVal, 6)
            ChckBx_Cnfg_SmsEnb.Checked = ChckBitOnValue(SRegVal, 5)
            ChckBx_Cnfg_SmsOnMnChng.Checked = ChckBitOnValue(SRegVal, 14)


            MskdTxtBx_Cnfg_MsgNum1.Text = ChrToStr(CnfgCommPrm.PhoneNumber1)
            MskdTxtBx_Cnfg_MsgNum2.Text = ChrToStr(CnfgCommPrm.PhoneNumber2)
            MskdTxtBx_Cnfg_MsgNum3.Text = ChrToStr(CnfgCommPrm.PhoneNumber3)
            MskdTxtBx_Cnfg_MsgNum4.Text = ChrToStr(CnfgCommPrm.PhoneNumber4)

            MskdTxtBx_Cnfg_MsgSrvcNum.Text = ChrToStr(CnfgCommPrm.SMSServCenterNo)

            ' Stored APN names are split between a base field and an extension field in a
            ' different structure, so the two are joined to show the full name.
            MskdTxtBx_Cnfg_ApnNm.Text = ChrToStr(CnfgCommPrm.APNName) + ChrToStr(CnfgIOPrm.APNNameExtn)
            MskdTxtBx_Cnfg_ApnUsrNm.Text = ChrToStr(CnfgCommPrm.APNUserName)
            MskdTxtBx_Cnfg_ApnUsrPsw.Text = ChrToStr(CnfgCommPrm.APNPassword)

            '---------------------------------------------------------------

            MskdTxtBx_Cnfg_DnsIpCnfrm.Text = ComFunc.ChrToStr(CnfgInStr4Prm.DNSIpConfAddress)
            ' The DNS domain name is likewise joined from its main field and an extension held in
            ' the comm parameters.
            MskdTxtBx_Cnfg_DnsDmnNm.Text = ComFunc.ChrToStr(CnfgInStr4Prm.DNSDomainName) + ChrToStr(CnfgCommPrm.DNSDomainNameExtn)
            MskdTxtBx_Cnfg_DnsMmbrs.Text = ComFunc.ChrToStr(CnfgInStr4Prm.DNSMmbrshpAddress)
            ' Username and password share one stored field: Mid is 1-based, so characters 1 to 10
            ' are the username, character 11 is skipped and characters 12 to 21 are the password.
            ' Mid returns an empty string when the start is past the end, so a short field leaves
            ' the password box blank.
            MskdTxtBx_Cnfg_DnsUsrNm.Text = Mid(ChrToStr(CnfgInStr4Prm.DNSUsrNmPassWord), 1, 10)
            MskdTxtBx_Cnfg_DnsUsrPsw.Text = Mid(ChrToStr(CnfgInStr4Prm.DNSUsrNmPassWord), 12, 10)

            MskdTxtBx_Cnfg_PingAddr.Text = ChrToStr(CnfgCommPrm.PingAddress)

            ' Bit 8 of the same flag word read for the GPRS and SMS boxes.
            ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(SRegVal, 8)

            SetNumUpDwnValue(NumUpDwn_Cnfg_WebRfrsh, CnfgPrgPrm.SRegParam(12))

            ' Direct assignment to Value throws when an octet is outside the control's
            ' Minimum..Maximum range, which jumps to the Catch and leaves every later control on
            ' the page unset.
            NumUpDwn_Cnfg_NtwIpOct1.Value = CnfgCommPrm.NetworkIP(0)
            NumUpDwn_Cnfg_NtwIpOct2.Value = CnfgCommPrm.NetworkIP(1)
            NumUpDwn_Cnfg_NtwIpOct3.Value = CnfgCommPrm.NetworkIP(2)
            NumUpDwn_Cnfg_NtwIpOct4.Value = CnfgCommPrm.NetworkIP(3)

            NumUpDwn_Cnfg_GwyIpOct1.Value = CnfgCommPrm.GatewayIP(0)
            NumUpDwn_Cnfg_GwyIpOct2.Value = CnfgCommPrm.GatewayIP(1)
            NumUpDwn_Cnfg_GwyIpOct3.Value = CnfgCommPrm.GatewayIP(2)
            NumUpDwn_Cnfg_GwyIpOct4.Value = CnfgCommPrm.GatewayIP(3)


            NumUpDwn_Cnfg_SubMskOct1.Value = CnfgCommPrm.SubnetMask(0)
            NumUpDwn_Cnfg_SubMskOct2.Value = CnfgCommPrm.SubnetMask(1)
            NumUpDwn_Cnfg_SubMskOct3.Value = CnfgCommPrm.SubnetMask(2)
            NumUpDwn_Cnfg_SubMskOct4.Value = CnfgCommPrm.SubnetMask(3)


            NumUpDwn_Cnfg_UsrIp1Oct1.Value = CnfgCommPrm.UserIPNumber1(0)
            NumUpDwn_Cnfg_UsrIp1Oct2.Value = CnfgCommPrm.UserIPNumber1(1)
            NumUpDwn_Cnfg_UsrIp1Oct3.Value = CnfgCommPrm.UserIPNumber1(2)
            NumUpDwn_Cnfg_UsrIp1Oct4.Value = CnfgCommPrm.UserIPNumber1(3)

            NumUpDwn_Cnfg_UsrIp2Oct1.Value = CnfgCommPrm.UserIPNumber2(0)
            NumUpDwn_Cnfg_UsrIp2Oct2.Value = CnfgCommPrm.UserIPNumber2(1)
            NumUpDwn_Cnfg_UsrIp2Oct3.Value = CnfgCommPrm.UserIPNumber2(2)
            NumUpDwn_Cnfg_UsrIp2Oct4.Value = CnfgCommPrm.UserIPNumber2(3)


            NumUpDwn_Cnfg_UsrIp3Oct1.Value = CnfgCommPrm.UserIPNumber3(0)
            NumUpDwn_Cnfg_UsrIp3Oct2.Value = CnfgCommPrm.UserIPNumber3(1)
            NumUpDwn_Cnfg_UsrIp3Oct3.Value = CnfgCommPrm.UserIPNumber3(2)
            NumUpDwn_Cnfg_UsrIp3Oct4.Value = CnfgCommPrm.UserIPNumber3(3)


            NumUpDwn_Cnfg_AnnIpOct1.Value = CnfgCommPrm.AnnunciatorIP(0)
            NumUpDwn_Cnfg_AnnIpOct2.Value = CnfgCommPrm.AnnunciatorIP(1)
            NumUpDwn_Cnfg_AnnIpOct3.Value = CnfgCommPrm.AnnunciatorIP(2)
            NumUpDwn_Cnfg_AnnIpOct4.Value = CnfgCommPrm.AnnunciatorIP(3)


            ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(SRegVal, 7)
            ChckBx_Cnfg_AnctrMd.Checked = ChckBitOnValue(SRegVal, 1)     'annunciator pc control only

            SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, CnfgPrgPrm.SRegParam(14))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusAdr, CnfgPrgPrm.SRegParam(13))

            MskdTxtBx_Cnfg_EMailAdr1a.Text = ChrToStr(CnfgIOPrm.EMailAddress1a)
            MskdTxtBx_Cnfg_EMailAdr1b.Text = ChrToStr(CnfgIOPrm.EMailAddress1b)
            MskdTxtBx_Cnfg_EMailAdr2a.Text = ChrToStr(CnfgExtrPrm.EMailAddress2a)
            MskdTxtBx_Cnfg_EMailAdr2b.Text = ChrToStr(CnfgExtrPrm.EMailAddress2b)
            MskdTxtBx_Cnfg_EMailAdr3a.Text = ChrToStr(CnfgExtrPrm.EMailAddress3a)
            MskdTxtBx_Cnfg_EMailAdr3b.Text = ChrToStr(CnfgExtrPrm.EMailAddress3b)

            MskdTxtBx_Cnfg_RbwSrvrAdr1.Text = ChrToStr(CnfgPrgPrm.RbwSrvrAddr1)
            MskdTxtBx_Cnfg_RbwSrvrAdr2.Text = ChrToStr(CnfgPrgPrm.RbwSrvrAddr2)

            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwSrvrPort1, CnfgPrgPrm.SRegParam(45))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwSrvrPort2, CnfgPrgPrm.SRegParam(46))

            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwRfrsh, CnfgPrgPrm.SRegParam(51))
            SetNumUpDwnValue(NumUpDwn_Cnfg_WebSrvrPort, CnfgPrgPrm.SRegParam(52))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, CnfgPrgPrm.SRegParam(53))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SmtpPort, CnfgPrgPrm.SRegParam(54))
            SetNumUpDwnValue(NumUpDwn_Cnfg_PingPeriod, CnfgPrgPrm.SRegParam(55))

            ' A value with the top bit set stands for a negative coordinate: its distance below
            ' UInt32.MaxValue is the magnitude in millionths of a degree. For example, 4261098475
            ' is 33868820 below 4294967295, which shows as -33.86882. Values up to &H7FFFFFFF are
            ' positive millionths, so 151209300 shows as 151.2093.
            DRegVal = CnfgPrgPrm.DRegParam(0)
            If DRegVal > &H7FFFFFFF Then
                LatTmp = ((System.UInt32.MaxValue - DRegVal) / 1000000) * -1
                SetNumUpDwnValue(NmUpDown_Latitude, LatTmp)
            Else
                SetNumUpDwnValue(NmUpDown_Latitude, DRegVal / 1000000)
            End If

            ' Longitude uses the same signed-millionths decoding as latitude, reusing the LatTmp
            ' variable.
            DRegVal = CnfgPrgPrm.DRegParam(1)
            If DRegVal > &H7FFFFFFF Then
                LatTmp = ((System.UInt32.MaxValue - DRegVal) / 1000000) * -1
                SetNumUpDwnValue(NmUpDown_Longitude, LatTmp)
            Else
                SetNumUpDwnValue(NmUpDown_Longitude, DRegVal / 1000000)
            End If

            MskdTxtBx_Cnfg_EMailServer1.Text = ChrToStr(CnfgElcPrm.EMailServerName1)
            MskdTxtBx_Cnfg_EMailServer2.Text = ChrToStr(CnfgElcPrm.EMailServerName2)
            MskdTxtBx_Cnfg_EMailAccnt.Text = ChrToStr(CnfgElcPrm.EMailAccntName)
            MskdTxtBx_Cnfg_EMailPswrd.Text = ChrToStr(CnfgElcPrm.EMailPswrd)

            MskdTxtBx_Cnfg_SSID.Text = ChrToStr(CnfgExtrPrm.WifiSSID)
            MskdTxtBx_Cnfg_WifiPass.Text = ChrToStr(CnfgExtrPrm.WifiPassword)

        Catch ex As Exception
            ' The full exception text, including the stack, is shown so the failing assignment can
            ' be identified.
            MessageBox.Show("SetPageCommConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub

End Class
End Namespace
