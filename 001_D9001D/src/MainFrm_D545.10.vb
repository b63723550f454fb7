' Fills the communication and server configuration page controls from configuration structures
' that have already been loaded into the form's public fields. SetPageCommConfig is the only
' method here and it only reads those structures. Character arrays go to text boxes through
' ChrToStr, numeric registers go to combo boxes and up-down controls through helper calls, and one
' option word supplies every check box. Latitude and longitude are stored as unsigned 32-bit
' register values and are turned into signed degrees before display. Any exception stops the fill
' at the failing control and is reported in a message box.
Option Strict Off
Option Explicit On

Imports D9001D.GlbVarStrctrs
Imports D9001D.ConfigStrctr
Imports System.IO
Imports System.IO.Ports
Imports System.Net.NetworkInformation
Imports Rainbow.Cls_Html
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Configuration structures shared across the partial form; this method reads from six of them,
    ''' so each must hold loaded data before it runs.
    ''' </summary>
    Public CnfgPrgPrm As ConfigStrctr.CnfPrmStrctr
    Public CnfgElcPrm As ConfigStrctr.ElcPrmStrctr
    Public CnfgExtrPrm As ConfigStrctr.ExtraPrmStrctr
    Public CnfgIOPrm As ConfigStrctr.DIOPrmStrctr
    Public CnfgCommPrm As ConfigStrctr.CommPrmStrctr
    Public CnfgInStr4Prm As ConfigStrctr.InStrPrm4Strctr


    '================================================================================
    ' sets the control values for the Communication Config page and the Server config page
    ' from the configuration that has been read
    '================================================================================
    Private Sub SetPageCommConfig()

        ' A single option word is read once from BitParam(0), and every check box on these pages
        ' is set by testing a different bit of it.
        Dim ConfigOptns As UInt16
        Dim Latitude, Longitude As UInt32
        Dim LatFlt, LongFlt As Double

        ' display communication configuration once config file has been read.
        Try
            ' Load S Register values for the parameters page
            SetCmbBxIndex(CmbBx_Cnfg_MdmSlct, CnfgPrgPrm.SRegParam(9))
            ' SRegParam(9) and SRegParam(10) are passed to SetCmbBxIndex, so their stored values
            ' select combo box entries rather than being shown as text.
            SetCmbBxIndex(CmbBx_Cnfg_MdmBaud, CnfgPrgPrm.SRegParam(10))

            ' Load communications Config page parameters
            MskdTxtBx_Cnfg_EngSrlNum.Text = ChrToStr(CnfgCommPrm.EngineSerialNo)
            MskdTxtBx_Cnfg_SiteId.Text = ChrToStr(CnfgCommPrm.EngineSiteID)

            ' Bits 6, 5, 14, 8, 7 and 1 of this word are tested below; the other bits are not used
            ' by this page.
            ConfigOptns = CnfgPrgPrm.BitParam(00)
            ChckBx_Cnfg_GprsEnb.Checked = ChckBitOnValue(ConfigOptns, 6)
            ChckBx_Cnfg_SmsEnb.Checked = ChckBitOnValue(ConfigOptns, 5)
            ChckBx_Cnfg_SmsOnMnChng.Checked = ChckBitOnValue(ConfigOptns, 14)

            MskdTxtBx_Cnfg_MsgNum1.Text = ChrToStr(CnfgCommPrm.PhoneNumber1)
            MskdTxtBx_Cnfg_MsgNum2.Text = ChrToStr(CnfgCommPrm.PhoneNumber2)
            MskdTxtBx_Cnfg_MsgNum3.Text = ChrToStr(CnfgCommPrm.PhoneNumber3)
            MskdTxtBx_Cnfg_MsgNum4.Text = ChrToStr(CnfgCommPrm.PhoneNumber4)
            MskdTxtBx_Cnfg_MsgSrvcNum.Text = ChrToStr(CnfgCommPrm.SMSServCenterNo)

            ' The APN name is split across two structures, so the displayed name is the
            ' CnfgCommPrm part followed directly by the CnfgIOPrm extension with no separator.
            MskdTxtBx_Cnfg_ApnNm.Text = ChrToStr(CnfgCommPrm.APNName) + ChrToStr(CnfgIOPrm.APNNameExtn)
            MskdTxtBx_Cnfg_ApnUsrNm.Text = ChrToStr(CnfgCommPrm.APNUserName)
            MskdTxtBx_Cnfg_ApnUsrPsw.Text = ChrToStr(CnfgCommPrm.APNPassword)

            MskdTxtBx_Cnfg_DnsIpCnfrm.Text = ChrToStr(CnfgInStr4Prm.DNSIpConfAddress)
            ' The domain name is built the same way: the CnfgInStr4Prm part first, then the
            ' CnfgCommPrm extension appended.
            MskdTxtBx_Cnfg_DnsDmnNm.Text = ChrToStr(CnfgInStr4Prm.DNSDomainName) + ChrToStr(CnfgCommPrm.DNSDomainNameExtn)

            MskdTxtBx_Cnfg_DnsMmbrs.Text = ChrToStr(CnfgInStr4Prm.DNSMmbrshpAddress)

            ' User name and password share one character array; characters 1 to 10 fill the user
            ' name box, character 11 goes to neither box, and characters 12 to 21 fill the
            ' password box.
            MskdTxtBx_Cnfg_DnsUsrNm.Text = Mid(ChrToStr(CnfgInStr4Prm.DNSUsrNmPassWord), 1, 10)
            MskdTxtBx_Cnfg_DnsUsrPsw.Text = Mid(ChrToStr(CnfgInStr4Prm.DNSUsrNmPassWord), 12, 10)
            MskdTxtBx_Cnfg_PingAddr.Text = ChrToStr(CnfgCommPrm.PingAddress)

            ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(ConfigOptns, 8)

            SetNumUpDwnValue(NumUpDwn_Cnfg_WebRfrsh, CDec(CnfgPrgPrm.SRegParam(12)))

            ' set numeric updown values for network IP, Gateway IP, Subnet mask, and UserIp
            NumUpDwn_Cnfg_NtwIpOct1.Value = CnfgCommPrm.NetworkIP(0)
            NumUpDwn_Cnfg_NtwIpOct2.Value = CnfgCommPrm.NetworkIP(1)
            NumUpDwn_Cnfg_NtwIpOct3.Value = CnfgCommPrm.NetworkIP(2)
            NumUpDwn_Cnfg_NtwIpOct4.Value = CnfgCommPrm.NetworkIP(3)

            ' For every four-element address array, index 0 goes to Oct1 through index 3 to Oct4.
            ' Value is assigned directly here, so a byte outside the control's Minimum to Maximum
            ' range throws, and the controls after it are left unfilled.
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

            ' annunciator
            NumUpDwn_Cnfg_AnnIpOct1.Value = CnfgCommPrm.AnnunciatorIP(0)
            NumUpDwn_Cnfg_AnnIpOct2.Value = CnfgCommPrm.AnnunciatorIP(1)
            NumUpDwn_Cnfg_AnnIpOct3.Value = CnfgCommPrm.AnnunciatorIP(2)
            NumUpDwn_Cnfg_AnnIpOct4.Value = CnfgCommPrm.AnnunciatorIP(3)

            ' Two more bits of the same option word drive the RS-485 and annunciator check boxes.
            ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(ConfigOptns, 7)
            ChckBx_Cnfg_AnctrMd.Checked = ChckBitOnValue(ConfigOptns, 1)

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

            ' Server ports, refresh times, web, Modbus TCP, SMTP and ping settings come from
            ' SRegParam indices 45, 46 and 51 to 55. Unlike indices 12 and 13, they are passed
            ' without a CDec conversion.
            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwSrvrPort1, CnfgPrgPrm.SRegParam(45))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwSrvrPort2, CnfgPrgPrm.SRegParam(46))

            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwRfrsh, CnfgPrgPrm.SRegParam(51))
            SetNumUpDwnValue(NumUpDwn_Cnfg_WebSrvrPort, CnfgPrgPrm.SRegParam(52))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, CnfgPrgPrm.SRegParam(53))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SmtpPort, CnfgPrgPrm.SRegParam(54))
            SetNumUpDwnValue(NumUpDwn_Cnfg_PingPeriod, CnfgPrgPrm.SRegParam(55))

            ' DRegParam(0) holds latitude in millionths of a degree. A raw 45500000 is at most
            ' 2147483647, so it shows as 45500000 / 1000000 = 45.5.
            Latitude = CnfgPrgPrm.DRegParam(00)
            ' A value above the signed 32-bit maximum is read as negative. Its distance from
            ' UInt32.MaxValue is scaled and negated: raw 4293967295 gives 4294967295 - 4293967295
            ' = 1000000, displayed as -1.0.
            If Latitude > 2147483647 Then
                LatFlt = (CUInt(UInt32.MaxValue - Latitude)) / 1000000 * -1
                SetNumUpDwnValue(NmUpDown_Latitude, CDec(LatFlt))
            Else
                SetNumUpDwnValue(NmUpDown_Latitude, CDec(Latitude / 1000000))
            End If

            ' Longitude uses the same unsigned-to-signed rule as latitude, applied to
            ' DRegParam(1).
            Longitude = CnfgPrgPrm.DRegParam(01)
            If Longitude > 2147483647 Then
                LongFlt = (CUInt(UInt32.MaxValue - Longitude)) / 1000000 * -1
                SetNumUpDwnValue(NmUpDown_Longitude, CDec(LongFlt))
            Else
                SetNumUpDwnValue(NmUpDown_Longitude, CDec(Longitude / 1000000))
            End If

            MskdTxtBx_Cnfg_EMailServer1.Text = ChrToStr(CnfgElcPrm.EMailServerName1)
            MskdTxtBx_Cnfg_EMailServer2.Text = ChrToStr(CnfgElcPrm.EMailServerName2)
            MskdTxtBx_Cnfg_EMailAccnt.Text = ChrToStr(CnfgElcPrm.EMailAccntName)
            MskdTxtBx_Cnfg_EMailPswrd.Text = ChrToStr(CnfgElcPrm.EMailPswrd)

            MskdTxtBx_Cnfg_SSID.Text = ChrToStr(CnfgExtrPrm.WifiSSID)
            MskdTxtBx_Cnfg_WifiPass.Text = ChrToStr(CnfgExtrPrm.WifiPassword)

        Catch ex As Exception
            ' The message names the method and includes the full exception text. Controls set
            ' before the failure keep their new values, and all later ones keep their previous
            ' values.
            MessageBox.Show("SetPageCommConfig() ---> : " + ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Designer-style control fields that SetPageCommConfig writes to. WithEvents lets handlers
    ''' elsewhere in the partial class attach to them with Handles clauses.
    ''' </summary>
    Friend WithEvents MskdTxtBx_Cnfg_RbwSrvrAdr1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents NumUpDwn_Cnfg_RbwRfrsh As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChckBx_Cnfg_GprsEnb As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_SmsEnb As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_SmsOnMnChng As System.Windows.Forms.CheckBox
    Friend WithEvents MskdTxtBx_Cnfg_SiteId As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EngSrlNum As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_DnsUsrPsw As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_PingAddr As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_DnsUsrNm As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_DnsDmnNm As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_DnsMmbrs As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_DnsIpCnfrm As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CmbBx_Cnfg_MdmBaud As System.Windows.Forms.ComboBox
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents MskdTxtBx_Cnfg_WifiPass As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_SSID As System.Windows.Forms.MaskedTextBox

End Class
End Namespace
