' Fills the communication configuration page of the form from six public configuration structures
' held on the form. SetPageCommConfig only reads those structures, so they must already hold the
' device's values before it is called. It writes the following into the page's controls: modem
' choices, phone numbers, APN and DNS text, IP octets, ports, e-mail settings and the site
' position. Character fields go through ChrToStr, combo boxes and several numeric boxes go through
' helper setters, and check boxes are set from bit positions of one flags word. Everything runs in
' one Try block, so the first exception stops the filling of every later control.
Imports System.Math
Imports System.Management
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Net.Mail

Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Configuration structures shared across the partial class. This page only reads them, and
    ''' some page fields are split over two of them, such as the APN name and the DNS domain name.
    ''' </summary>
    Public CnfgPrgPrm As ConfigStrctr.CnfPrmStrctr
    Public CnfgElcPrm As ConfigStrctr.ElcPrmStrctr
    Public CnfgExtrPrm As ConfigStrctr.ExtraPrmStrctr
    Public CnfgIOPrm As ConfigStrctr.DIOPrmStrctr
    Public CnfgCommPrm As ConfigStrctr.CommPrmStrctr
    Public CnfgInStr4Prm As ConfigStrctr.InStrPrm4Strctr

#Region "Commun Config Page "

    ''' <summary>
    ''' Copies values one way, from the structures into the controls; nothing here writes the
    ''' controls back into the structures.
    ''' </summary>
    Private Sub SetPageCommConfig()
        Try
            ' SRegParam entries 9 and 10 hold the modem choices, and SetCmbBxIndex is given the
            ' stored value to pick the combo entry.
            SetCmbBxIndex(CmbBx_Cnfg_MdmSlct, CnfgPrgPrm.SRegParam(9)) 'select modem type
            SetCmbBxIndex(CmbBx_Cnfg_MdmBaud, CnfgPrgPrm.SRegParam(10)) 'select modem baud
            '*********************************************************
            'DISPLAY SITE AND ENGINE INFORMATION                      *
            '*********************************************************
            MskdTxtBx_Cnfg_EngSrlNum.Text = ChrToStr(CnfgCommPrm.EngineSerialNo)
            MskdTxtBx_Cnfg_SiteId.Text = ChrToStr(CnfgCommPrm.EngineSiteID)

            '*********************************************************
            'DISPLAY ALL CHECK BOXES BITS                             *
            '*********************************************************
            Dim uint1 As UShort = CnfgPrgPrm.BitParam(0) 'Configuration Flags bits 0-15
            ' Every check box on this page is set from the same flags word uint1, read once from
            ' BitParam(0): bits 6, 5 and 14 here, then 8, 7 and 1 further down.
            ChckBx_Cnfg_GprsEnb.Checked = ChckBitOnValue(uint1, 6)
            ChckBx_Cnfg_SmsEnb.Checked = ChckBitOnValue(uint1, 5)
            ChckBx_Cnfg_SmsOnMnChng.Checked = ChckBitOnValue(uint1, 14)

            '**************************************************************
            'DISPLAY ALL CELL NUMBERS AND IP FOR SMS ALARMS AND EVENTS *
            '**************************************************************
            MskdTxtBx_Cnfg_MsgNum1.Text = ChrToStr(CnfgCommPrm.PhoneNumber1)      'ADR
            MskdTxtBx_Cnfg_MsgNum2.Text = ChrToStr(CnfgCommPrm.PhoneNumber2)      'ADR
            MskdTxtBx_Cnfg_MsgNum3.Text = ChrToStr(CnfgCommPrm.PhoneNumber3)      'ADR
            MskdTxtBx_Cnfg_MsgNum4.Text = ChrToStr(CnfgCommPrm.PhoneNumber4)      'ADR

            '**************************************************************
            'DISPLAY ALL CELL APN AND NUMBERS FOR SMS COMM *
            '**************************************************************

            MskdTxtBx_Cnfg_MsgSrvcNum.Text = ChrToStr(CnfgCommPrm.SMSServCenterNo)
            ' The APN name is kept in two pieces, one in CnfgCommPrm and one in CnfgIOPrm, and is
            ' shown joined as a single string.
            MskdTxtBx_Cnfg_ApnNm.Text = ChrToStr(CnfgCommPrm.APNName) + ChrToStr(CnfgIOPrm.APNNameExtn)
            MskdTxtBx_Cnfg_ApnUsrNm.Text = ChrToStr(CnfgCommPrm.APNUserName)
            MskdTxtBx_Cnfg_ApnUsrPsw.Text = ChrToStr(CnfgCommPrm.APNPassword)

            '**************************************************************
            '*  DISPLAY DNS SERVER CONFIGURATION *
            '**************************************************************
            MskdTxtBx_Cnfg_DnsIpCnfrm.Text = ChrToStr(CnfgInStr4Prm.DNSIpConfAddress)
            ' The domain name is likewise split, this time between CnfgInStr4Prm and CnfgCommPrm.
            MskdTxtBx_Cnfg_DnsDmnNm.Text = ChrToStr(CnfgInStr4Prm.DNSDomainName) + ChrToStr(CnfgCommPrm.DNSDomainNameExtn)
            MskdTxtBx_Cnfg_DnsMmbrs.Text = ChrToStr(CnfgInStr4Prm.DNSMmbrshpAddress)
            ' User name and password share one field: characters 1 to 10 go to the user box and 12
            ' to 21 to the password box, so character 11 is never shown. Mid returns a shorter or
            ' empty string when the field is too short, so a short field leaves the password box
            ' blank instead of failing.
            MskdTxtBx_Cnfg_DnsUsrNm.Text = Mid(ChrToStr(CnfgInStr4Prm.DNSUsrNmPassWord), 1, 10)
            MskdTxtBx_Cnfg_DnsUsrPsw.Text = Mid(ChrToStr(CnfgInStr4Prm.DNSUsrNmPassWord), 12, 10)


            '*************************************************************
            '*  DISPLAY IP INTERFACE CONFIGURATION (ETHERNET,GPRS,VPN)    *
            '*************************************************************
            MskdTxtBx_Cnfg_PingAddr.Text = ChrToStr(CnfgCommPrm.PingAddress)
            ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(uint1, 8)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WebRfrsh, CType(CnfgPrgPrm.SRegParam(12), Decimal))
            ' The octets are assigned straight to Value, not through SetNumUpDwnValue.
            ' NumericUpDown throws ArgumentOutOfRangeException for a value outside its Minimum and
            ' Maximum, and the Catch then skips every control after this one.
            NumUpDwn_Cnfg_NtwIpOct1.Value = CType(CnfgCommPrm.NetworkIP(0), Decimal)
            NumUpDwn_Cnfg_NtwIpOct2.Value = CType(CnfgCommPrm.NetworkIP(1), Decimal)
            NumUpDwn_Cnfg_NtwIpOct3.Value = CType(CnfgCommPrm.NetworkIP(2), Decimal)
            NumUpDwn_Cnfg_NtwIpOct4.Value = CType(CnfgCommPrm.NetworkIP(3), Decimal)

            NumUpDwn_Cnfg_GwyIpOct1.Value = CType(CnfgCommPrm.GatewayIP(0), Decimal)
            NumUpDwn_Cnfg_GwyIpOct2.Value = CType(CnfgCommPrm.GatewayIP(1), Decimal)
            NumUpDwn_Cnfg_GwyIpOct3.Value = CType(CnfgCommPrm.GatewayIP(2), Decimal)
            NumUpDwn_Cnfg_GwyIpOct4.Value = CType(CnfgCommPrm.GatewayIP(3), Decimal)

            NumUpDwn_Cnfg_SubMskOct1.Value = CType(CnfgCommPrm.SubnetMask(0), Decimal)
            NumUpDwn_Cnfg_SubMskOct2.Value = CType(CnfgCommPrm.SubnetMask(1), Decimal)
            NumUpDwn_Cnfg_SubMskOct3.Value = CType(CnfgCommPrm.SubnetMask(2), Decimal)
            NumUpDwn_Cnfg_SubMskOct4.Value = CType(CnfgCommPrm.SubnetMask(3), Decimal)


            NumUpDwn_Cnfg_UsrIp1Oct1.Value = CType(CnfgCommPrm.UserIPNumber1(0), Decimal)
            NumUpDwn_Cnfg_UsrIp1Oct2.Value = CType(CnfgCommPrm.UserIPNumber1(1), Decimal)
            NumUpDwn_Cnfg_UsrIp1Oct3.Value = CType(CnfgCommPrm.UserIPNumber1(2), Decimal)
            NumUpDwn_Cnfg_UsrIp1Oct4.Value = CType(CnfgCommPrm.UserIPNumber1(3), Decimal)

            NumUpDwn_Cnfg_UsrIp2Oct1.Value = CType(CnfgCommPrm.UserIPNumber2(0), Decimal)
            NumUpDwn_Cnfg_UsrIp2Oct2.Value = CType(CnfgCommPrm.UserIPNumber2(1), Decimal)
            NumUpDwn_Cnfg_UsrIp2Oct3.Value = CType(CnfgCommPrm.UserIPNumber2(2), Decimal)
            NumUpDwn_Cnfg_UsrIp2Oct4.Value = CType(CnfgCommPrm.UserIPNumber2(3), Decimal)

            NumUpDwn_Cnfg_UsrIp3Oct1.Value = CType(CnfgCommPrm.UserIPNumber3(0), Decimal)
            NumUpDwn_Cnfg_UsrIp3Oct2.Value = CType(CnfgCommPrm.UserIPNumber3(1), Decimal)
            NumUpDwn_Cnfg_UsrIp3Oct3.Value = CType(CnfgCommPrm.UserIPNumber3(2), Decimal)
            NumUpDwn_Cnfg_UsrIp3Oct4.Value = CType(CnfgCommPrm.UserIPNumber3(3), Decimal)

            NumUpDwn_Cnfg_AnnIpOct1.Value = CType(CnfgCommPrm.AnnunciatorIP(0), Decimal)
            NumUpDwn_Cnfg_AnnIpOct2.Value = CType(CnfgCommPrm.AnnunciatorIP(1), Decimal)
            NumUpDwn_Cnfg_AnnIpOct3.Value = CType(CnfgCommPrm.AnnunciatorIP(2), Decimal)
            NumUpDwn_Cnfg_AnnIpOct4.Value = CType(CnfgCommPrm.AnnunciatorIP(3), Decimal)

            ' These flags come from the same uint1 word read above, so BitParam(0) is not read
            ' again.
            ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(uint1, 7)
            ChckBx_Cnfg_AnctrMd.Checked = ChckBitOnValue(uint1, 1)

            ' RS485 baud and ModBus address use SRegParam 14 and 13, in that order.
            SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, CnfgPrgPrm.SRegParam(14)) 'select ComPage Rs485 baud
            SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusAdr, CType(CnfgPrgPrm.SRegParam(13), Decimal))
            'display resources IP configuration within the EquipmentResources page
            MskdTxtBx_Cnfg_EMailAdr1a.Text = ChrToStr(CnfgIOPrm.EMailAddress1a)
            MskdTxtBx_Cnfg_EMailAdr1b.Text = ChrToStr(CnfgIOPrm.EMailAddress1b)
            MskdTxtBx_Cnfg_EMailAdr2a.Text = ChrToStr(CnfgExtrPrm.EMailAddress2a)
            MskdTxtBx_Cnfg_EMailAdr2b.Text = ChrToStr(CnfgExtrPrm.EMailAddress2b)
            MskdTxtBx_Cnfg_EMailAdr3a.Text = ChrToStr(CnfgExtrPrm.EMailAddress3a)
            MskdTxtBx_Cnfg_EMailAdr3b.Text = ChrToStr(CnfgExtrPrm.EMailAddress3b)
            MskdTxtBx_Cnfg_RbwSrvrAdr1.Text = ChrToStr(CnfgPrgPrm.RbwSrvrAddr1)
            MskdTxtBx_Cnfg_RbwSrvrAdr2.Text = ChrToStr(CnfgPrgPrm.RbwSrvrAddr2)
            ' Ports and refresh periods come from SRegParam 45, 46 and 51 to 55; entries 47 to 50
            ' are not read in this method.
            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwSrvrPort1, CnfgPrgPrm.SRegParam(45))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwSrvrPort2, CnfgPrgPrm.SRegParam(46))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwRfrsh, CnfgPrgPrm.SRegParam(51))
            SetNumUpDwnValue(NumUpDwn_Cnfg_WebSrvrPort, CnfgPrgPrm.SRegParam(52))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, CnfgPrgPrm.SRegParam(53))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SmtpPort, CnfgPrgPrm.SRegParam(54))
            SetNumUpDwnValue(NumUpDwn_Cnfg_PingPeriod, CnfgPrgPrm.SRegParam(55))
            '******************************
            'DISPLAY SITE LAT AND LONG
            '*******************************

            Dim PosUint1 As UInteger = CnfgPrgPrm.DRegParam(0)
            Dim PosUint2 As UInteger = CnfgPrgPrm.DRegParam(1)
            Dim LatLong As Double
            ' Position is stored unsigned in millionths, and a value above Int32.MaxValue means a
            ' negative angle: its distance from UInt32.MaxValue is divided by 1000000 and negated.
            ' For 4261843839, 4294967295 - 4261843839 = 33123456, giving -33.123456. A stored
            ' 51500000 stays positive and gives 51.5. The / operator yields a Double, so no
            ' fraction is lost.
            If PosUint1 > Int32.MaxValue Then
                LatLong = ((UInt32.MaxValue - PosUint1) / 1000000) * (-1.0)
                SetNumUpDwnValue(NmUpDown_Latitude, LatLong)
            Else
                SetNumUpDwnValue(NmUpDown_Latitude, PosUint1 / 1000000)
            End If
            ' Longitude follows the same sign rule and reuses LatLong as scratch.
            If PosUint2 > Int32.MaxValue Then
                LatLong = ((UInt32.MaxValue - PosUint2) / 1000000) * (-1.0)
                SetNumUpDwnValue(NmUpDown_Longitude, LatLong)
            Else
                SetNumUpDwnValue(NmUpDown_Longitude, PosUint2 / 1000000)
            End If
            'Display the E-Mail Servers and User Names and Passwords
            MskdTxtBx_Cnfg_EMailServer1.Text = ChrToStr(CnfgElcPrm.EMailServerName1)
            MskdTxtBx_Cnfg_EMailServer2.Text = ChrToStr(CnfgElcPrm.EMailServerName2)
            MskdTxtBx_Cnfg_EMailAccnt.Text = ChrToStr(CnfgElcPrm.EMailAccntName)
            MskdTxtBx_Cnfg_EMailPswrd.Text = ChrToStr(CnfgElcPrm.EMailPswrd)

        Catch ex As Exception

            ' Shows the full exception text and does not rethrow, so the page can be left partly
            ' filled.
            MessageBox.Show("SetPageCommConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)

        End Try
    End Sub 'SetPageCommConfig


#End Region


    ''' <summary>
    ''' Declared WithEvents so Handles clauses can bind their events. The annunciator octet boxes
    ''' here are among those filled above.
    ''' </summary>
    Friend WithEvents CmbBx_Cnfg_MdmBaud As System.Windows.Forms.ComboBox
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct1 As System.Windows.Forms.NumericUpDown
End Class
End Namespace
