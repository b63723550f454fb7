' Fills the communication settings page of this form from configuration structures held in the
' public fields. SetPageCommConfig reads modem and RS485 selections, phone numbers, APN, DNS, IP
' octets, ports, e-mail and server settings from those structures and copies them into combo
' boxes, masked text boxes, check boxes and NumericUpDown controls. Several check boxes are driven
' by separate bits of one flag word, and latitude and longitude are decoded from unsigned 32-bit
' registers as signed values scaled by one million. The structures must already hold data before
' the page is filled.
Option Strict Off
Option Explicit On

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Configuration structures shared by the page methods of this form; SetPageCommConfig only
    ''' reads from them and never writes back.
    ''' </summary>
    Public CnfgPrgPrm As ConfigStrctr.CnfPrmStrctr
    Public CnfgElcPrm As ConfigStrctr.ElcPrmStrctr
    Public CnfgExtrPrm As ConfigStrctr.ExtraPrmStrctr
    Public CnfgIOPrm As ConfigStrctr.DIOPrmStrctr
    Public CnfgCommPrm As ConfigStrctr.CommPrmStrctr
    Public CnfgInStr4Prm As ConfigStrctr.InStrPrm4Strctr

    ''' <summary>
    ''' Octet controls for the annunciator IP address, filled from AnnunciatorIP(0) to
    ''' AnnunciatorIP(3) in the same order as the other four-octet addresses.
    ''' </summary>
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct1 As System.Windows.Forms.NumericUpDown

#Region "General Definitions"
#Region "PageUtilities"
    ''' <summary>
    ''' Copies every communication setting into its control, one assignment per setting, inside a
    ''' single Try so that any failing step stops the rest of the page.
    ''' </summary>
    Private Sub SetPageCommConfig()

        Try

            Dim WordValue1 As UInt16
            Dim DdwValue1 As UInt32
            Dim DdwValue2 As UInt32
            Dim DbValue As Double
            SetCmbBxIndex(CmbBx_Cnfg_MdmSlct, CnfgPrgPrm.SRegParam(9))
            SetCmbBxIndex(CmbBx_Cnfg_MdmBaud, CnfgPrgPrm.SRegParam(10))
            MskdTxtBx_Cnfg_EngSrlNum.Text = ChrToStr(CnfgCommPrm.EngineSerialNo)
            MskdTxtBx_Cnfg_SiteId.Text = ChrToStr(CnfgCommPrm.EngineSiteID)
            ' One flag word feeds six check boxes: bits 6, 5, 14, 8, 7 and 1 are tested from this
            ' same value further down.
            WordValue1 = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_GprsEnb.Checked = ChckBitOnValue(WordValue1, 6)
            ChckBx_Cnfg_SmsEnb.Checked = ChckBitOnValue(WordValue1, 5)
            ChckBx_Cnfg_SmsOnMnChng.Checked = ChckBitOnValue(WordValue1, 14)
            MskdTxtBx_Cnfg_MsgNum1.Text = ChrToStr(CnfgCommPrm.PhoneNumber1)
            MskdTxtBx_Cnfg_MsgNum2.Text = ChrToStr(CnfgCommPrm.PhoneNumber2)
            MskdTxtBx_Cnfg_MsgNum3.Text = ChrToStr(CnfgCommPrm.PhoneNumber3)
            MskdTxtBx_Cnfg_MsgNum4.Text = ChrToStr(CnfgCommPrm.PhoneNumber4)
            MskdTxtBx_Cnfg_MsgSrvcNum.Text = ChrToStr(CnfgCommPrm.SMSServCenterNo)
            ' The APN name is held in two character fields in different structures and shown as
            ' their concatenation; the DNS domain name below is built the same way.
            MskdTxtBx_Cnfg_ApnNm.Text = ChrToStr(CnfgCommPrm.APNName) + ChrToStr(CnfgIOPrm.APNNameExtn)
            MskdTxtBx_Cnfg_ApnUsrNm.Text = ChrToStr(CnfgCommPrm.APNUserName)
            MskdTxtBx_Cnfg_ApnUsrPsw.Text = ChrToStr(CnfgCommPrm.APNPassword)
            MskdTxtBx_Cnfg_DnsIpCnfrm.Text = ChrToStr(CnfgInStr4Prm.DNSIpConfAddress)
            MskdTxtBx_Cnfg_DnsDmnNm.Text = ChrToStr(CnfgInStr4Prm.DNSDomainName) + ChrToStr(CnfgCommPrm.DNSDomainNameExtn)
            MskdTxtBx_Cnfg_DnsMmbrs.Text = ChrToStr(CnfgInStr4Prm.DNSMmbrshpAddress)
            ' User name and password share one character field: characters 1 to 10 are the user
            ' name and characters 12 to 21 the password, with character 11 skipped; Mid returns a
            ' shorter or empty string when the field is shorter.
            MskdTxtBx_Cnfg_DnsUsrNm.Text = Mid(ChrToStr(CnfgInStr4Prm.DNSUsrNmPassWord), 1, 10)
            MskdTxtBx_Cnfg_DnsUsrPsw.Text = Mid(ChrToStr(CnfgInStr4Prm.DNSUsrNmPassWord), 12, 10)
            MskdTxtBx_Cnfg_PingAddr.Text = ChrToStr(CnfgCommPrm.PingAddress)
            ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(WordValue1, 8)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WebRfrsh, CDec(CnfgPrgPrm.SRegParam(12)))
            ' These octets are assigned directly rather than through SetNumUpDwnValue, so a stored
            ' byte outside the control's Minimum to Maximum raises ArgumentOutOfRangeException and
            ' jumps to the Catch.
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
            ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(WordValue1, 7)
            ChckBx_Cnfg_AnctrMd.Checked = ChckBitOnValue(WordValue1, 1)
            SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, CnfgPrgPrm.SRegParam(14))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusAdr, CDec(CnfgPrgPrm.SRegParam(13)))
            MskdTxtBx_Cnfg_EMailAdr1a.Text = ChrToStr(CnfgIOPrm.EMailAddress1a)
            MskdTxtBx_Cnfg_EMailAdr1b.Text = ChrToStr(CnfgIOPrm.EMailAddress1b)
            MskdTxtBx_Cnfg_EMailAdr2a.Text = ChrToStr(CnfgExtrPrm.EMailAddress2a)
            MskdTxtBx_Cnfg_EMailAdr2b.Text = ChrToStr(CnfgExtrPrm.EMailAddress2b)
            MskdTxtBx_Cnfg_EMailAdr3a.Text = ChrToStr(CnfgExtrPrm.EMailAddress3a)
            MskdTxtBx_Cnfg_EMailAdr3b.Text = ChrToStr(CnfgExtrPrm.EMailAddress3b)
            MskdTxtBx_Cnfg_RbwSrvrAdr1.Text = ChrToStr(CnfgPrgPrm.RbwSrvrAddr1)
            MskdTxtBx_Cnfg_RbwSrvrAdr2.Text = ChrToStr(CnfgPrgPrm.RbwSrvrAddr2)
            ' Register values are passed without CDec here; Option Strict Off lets the conversion
            ' happen implicitly.
            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwSrvrPort1, CnfgPrgPrm.SRegParam(45))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwSrvrPort2, CnfgPrgPrm.SRegParam(46))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwRfrsh, CnfgPrgPrm.SRegParam(51))
            SetNumUpDwnValue(NumUpDwn_Cnfg_WebSrvrPort, CnfgPrgPrm.SRegParam(52))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, CnfgPrgPrm.SRegParam(53))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SmtpPort, CnfgPrgPrm.SRegParam(54))
            SetNumUpDwnValue(NumUpDwn_Cnfg_PingPeriod, CnfgPrgPrm.SRegParam(55))
            ' Latitude is stored as an unsigned register; values above Int32.MaxValue are treated
            ' as negative, e.g. 12345678 gives 12.345678 while 4282621617 gives (4294967295 -
            ' 4282621617) / 1000000 * -1 = -12.345678.
            DdwValue1 = CnfgPrgPrm.DRegParam(0)
            If DdwValue1 > Int32.MaxValue Then
                ' The subtraction cannot underflow because DdwValue1 never exceeds
                ' UInt32.MaxValue, and the / operator yields a Double before CDec.
                DbValue = (UInt32.MaxValue - DdwValue1) / 1000000 * -1
                SetNumUpDwnValue(NmUpDown_Latitude, CDec(DbValue))
            Else
                SetNumUpDwnValue(NmUpDown_Latitude, CDec(DdwValue1 / 1000000))
            End If
            ' Longitude is decoded exactly as latitude above, from the second DRegParam entry.
            DdwValue2 = CnfgPrgPrm.DRegParam(1)
            If DdwValue2 > Int32.MaxValue Then
                DbValue = (UInt32.MaxValue - DdwValue2) / 1000000 * -1
                SetNumUpDwnValue(NmUpDown_Longitude, CDec(DbValue))
            Else
                SetNumUpDwnValue(NmUpDown_Longitude, CDec(DdwValue2 / 1000000))
            End If
            ' E-mail server names, account and password come from the electrical parameter
            ' structure, unlike the e-mail addresses above.
            MskdTxtBx_Cnfg_EMailServer1.Text = ChrToStr(CnfgElcPrm.EMailServerName1)
            MskdTxtBx_Cnfg_EMailServer2.Text = ChrToStr(CnfgElcPrm.EMailServerName2)
            MskdTxtBx_Cnfg_EMailAccnt.Text = ChrToStr(CnfgElcPrm.EMailAccntName)
            MskdTxtBx_Cnfg_EMailPswrd.Text = ChrToStr(CnfgElcPrm.EMailPswrd)

        Catch ex As Exception
            ' Shows the full exception text including the stack trace; controls set before the
            ' failing line keep their new values and all later ones keep their previous values.
            MessageBox.Show("SetPageCommConfig() ---> : " + ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub
#End Region
#End Region
End Class
End Namespace
