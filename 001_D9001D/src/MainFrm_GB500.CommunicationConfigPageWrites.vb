' Fills the communication settings page from five configuration structures held as public fields,
' copying serial, phone, APN, e-mail, server, Wi-Fi, Modbus and network values into text boxes,
' check boxes, combo boxes and numeric spinners. Character arrays are turned into text with
' ChrToStr, each flag check box reads one bit of a single shared bit word, and combo indices and
' spinner values come from SRegParam entries. Latitude and longitude are stored as unsigned 32-bit
' millionths of a degree and are re-signed before display. The structures must be filled before
' SetPageCommConfig runs, since it only reads them.
Imports System.Math
Imports System.Net.Dns
Imports System.Net.Sockets
Imports System.Management
Imports System.Windows.Forms.DataVisualization.Charting
Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

#Region "PAGE CONFIGURATION VARIABLES"
    ''' <summary>
    ''' Configuration structures shared across the partial class; this page reads from all five, and
    ''' one setting can span two of them, as the APN name does across the comm and IO structures.
    ''' </summary>
    Public CnfgPrgPrm As ConfigStrctr.CnfPrmStrctr
    Public CnfgElcPrm As ConfigStrctr.ElcPrmStrctr
    Public CnfgExtrPrm As ConfigStrctr.ExtraPrmStrctr
    Public CnfgIOPrm As ConfigStrctr.DIOPrmStrctr
    Public CnfgCommPrm As ConfigStrctr.CommPrmStrctr
#End Region

#Region "PAGE COMM_SETTING"

    Private Sub SetPageCommConfig()

        ' Any exception stops the fill at the failing control, leaving later controls with their
        ' previous values, and is reported in a message box rather than rethrown.
        Try

            SetCmbBxIndex(CmbBx_Cnfg_MdmSlct, CnfgPrgPrm.SRegParam(9))
            SetCmbBxIndex(CmbBx_Cnfg_MdmBaud, CnfgPrgPrm.SRegParam(10))

            MskdTxtBx_Cnfg_EngSrlNum.Text = ChrToStr(CnfgCommPrm.EngineSerialNo)
            MskdTxtBx_Cnfg_SiteId.Text = ChrToStr(CnfgCommPrm.EngineSiteID)

            ' The bit word is read once; bits 1, 5, 6, 7, 8 and 14 each drive one check box below.
            Dim DispComsBits As UInt16 = CnfgPrgPrm.BitParam(0)

            ChckBx_Cnfg_GprsEnb.Checked = ChckBitOnValue(DispComsBits, 6)
            ChckBx_Cnfg_SmsEnb.Checked = ChckBitOnValue(DispComsBits, 5)
            ChckBx_Cnfg_SmsOnMnChng.Checked = ChckBitOnValue(DispComsBits, 14)

            MskdTxtBx_Cnfg_MsgNum1.Text = ChrToStr(CnfgCommPrm.PhoneNumber1)
            MskdTxtBx_Cnfg_MsgNum2.Text = ChrToStr(CnfgCommPrm.PhoneNumber2)
            MskdTxtBx_Cnfg_MsgNum3.Text = ChrToStr(CnfgCommPrm.PhoneNumber3)
            MskdTxtBx_Cnfg_MsgNum4.Text = ChrToStr(CnfgCommPrm.PhoneNumber4)
            MskdTxtBx_Cnfg_MsgSrvcNum.Text = ChrToStr(CnfgCommPrm.SMSServCenterNo)
            ' The APN name is stored in two fields and shown as their joined text.
            MskdTxtBx_Cnfg_ApnNm.Text = ChrToStr(CnfgCommPrm.APNName) + ChrToStr(CnfgIOPrm.APNNameExtn)
            MskdTxtBx_Cnfg_ApnUsrNm.Text = ChrToStr(CnfgCommPrm.APNUserName)
            MskdTxtBx_Cnfg_ApnUsrPsw.Text = ChrToStr(CnfgCommPrm.APNPassword)

            ChckBx_Cnfg_AnctrMd.Checked = ChckBitOnValue(DispComsBits, 1)

            SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusAdr, CnfgPrgPrm.SRegParam(13))
            ' Each e-mail address is split into an a and a b part shown in separate boxes; address
            ' 1 comes from the IO structure, addresses 2 and 3 from the extra structure.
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
            SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, CnfgPrgPrm.SRegParam(53))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SmtpPort, CnfgPrgPrm.SRegParam(54))
            ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(DispComsBits, 7)
            SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, CnfgPrgPrm.SRegParam(14))

            MskdTxtBx_Cnfg_SSID.Text = ChrToStr(CnfgExtrPrm.WifiSSID)
            MskdTxtBx_Cnfg_WifiPass.Text = ChrToStr(CnfgExtrPrm.WifiPassword)

            Dim WrkngLong As UInt32 = CnfgPrgPrm.DRegParam(0)
            Dim InvDspPrm As Double

            ' Values above Int32.MaxValue are read as negative: the distance from UInt32.MaxValue,
            ' in millionths, is negated, so 4293467295 gives (4294967295 - 4293467295) / 1000000 =
            ' 1.5, shown as -1.5, while 45500000 stays below the limit and shows as 45.5.
            If WrkngLong > 2147483647 Then

                InvDspPrm = ((UInt32.MaxValue - WrkngLong) / 1000000) * -1
                SetNumUpDwnValue(NmUpDown_Latitude, InvDspPrm)

            Else

                SetNumUpDwnValue(NmUpDown_Latitude, WrkngLong / 1000000)

            End If
            'Strange function needed for a signed integer for southern and Western hemispheres

            WrkngLong = CnfgPrgPrm.DRegParam(1)

            ' Longitude follows the same re-signing rule as latitude.
            If WrkngLong > 2147483647 Then

                InvDspPrm = ((UInt32.MaxValue - WrkngLong) / 1000000) * -1
                SetNumUpDwnValue(NmUpDown_Longitude, InvDspPrm)

            Else
                SetNumUpDwnValue(NmUpDown_Longitude, WrkngLong / 1000000)

            End If

            MskdTxtBx_Cnfg_EMailServer1.Text = ChrToStr(CnfgElcPrm.EMailServerName1)
            MskdTxtBx_Cnfg_EMailServer2.Text = ChrToStr(CnfgElcPrm.EMailServerName2)
            MskdTxtBx_Cnfg_EMailAccnt.Text = ChrToStr(CnfgElcPrm.EMailAccntName)
            MskdTxtBx_Cnfg_EMailPswrd.Text = ChrToStr(CnfgElcPrm.EMailPswrd)
            ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(DispComsBits, 8)

            ' Octets are set directly on Value rather than through SetNumUpDwnValue, so an octet
            ' outside the spinner's Minimum to Maximum range raises ArgumentOutOfRangeException
            ' and jumps to the handler, leaving the remaining octets unset.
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

        Catch ex As Exception

            MessageBox.Show("SetPageCommConfig() ---> : " + ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)

        End Try

    End Sub

#End Region

End Class
End Namespace
