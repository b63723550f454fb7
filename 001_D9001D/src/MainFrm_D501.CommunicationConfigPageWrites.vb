' Fills the communication configuration page of the main form from configuration structures held
' in public fields. SetPageCommConfig reads modem, serial link, messaging, APN, DNS, e-mail,
' server and position settings from those structures. It writes them into combo boxes, masked text
' boxes, check boxes and numeric up-down controls through helper routines. Character-array fields
' become text through ChrToStr, and several long values are shown as the join of two stored parts.
' The structures must be loaded before this routine runs, since it only reads them.
Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.Management
Imports System.Math
Imports System.Windows.Forms

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These configuration structures are the page's data source, and SetPageCommConfig reads from
    ''' all six of them.
    ''' </summary>
    Public CnfgPrgPrm As ConfigStrctr.CnfPrmStrctr
    Public CnfgElcPrm As ConfigStrctr.ElcPrmStrctr
    Public CnfgExtrPrm As ConfigStrctr.ExtraPrmStrctr
    Public CnfgIOPrm As ConfigStrctr.DIOPrmStrctr
    Public CnfgCommPrm As ConfigStrctr.CommPrmStrctr
    Public CnfgInStr4Prm As ConfigStrctr.InStrPrm4Strctr

    Private Sub SetPageCommConfig()
        '    subrutine sets Comm configuration screen
        Try
            ' Combo box indexes and numeric values come from fixed slots of the SRegParam array;
            ' slot 9 picks the modem and slot 10 its baud rate.
            SetCmbBxIndex(CmbBx_Cnfg_MdmSlct, CnfgPrgPrm.SRegParam(9))
            SetCmbBxIndex(CmbBx_Cnfg_MdmBaud, CnfgPrgPrm.SRegParam(10))
            MskdTxtBx_Cnfg_EngSrlNum.Text = ChrToStr(CnfgCommPrm.EngineSerialNo)
            MskdTxtBx_Cnfg_SiteId.Text = ChrToStr(CnfgCommPrm.EngineSiteID)
            ' One 16-bit word holds several enable flags, and each check box reads its own bit of
            ' it: bits 6, 5 and 14 here, and bits 7 and 1 further down.
            Dim BitValue As UInt16 = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_GprsEnb.Checked = ChckBitOnValue(BitValue, 6)
            ChckBx_Cnfg_SmsEnb.Checked = ChckBitOnValue(BitValue, 5)
            ChckBx_Cnfg_SmsOnMnChng.Checked = ChckBitOnValue(BitValue, 14)
            MskdTxtBx_Cnfg_MsgNum1.Text = ChrToStr(CnfgCommPrm.PhoneNumber1)
            MskdTxtBx_Cnfg_MsgNum2.Text = ChrToStr(CnfgCommPrm.PhoneNumber2)
            MskdTxtBx_Cnfg_MsgNum3.Text = ChrToStr(CnfgCommPrm.PhoneNumber3)
            MskdTxtBx_Cnfg_MsgNum4.Text = ChrToStr(CnfgCommPrm.PhoneNumber4)
            MskdTxtBx_Cnfg_MsgSrvcNum.Text = ChrToStr(CnfgCommPrm.SMSServCenterNo)
            ' Long text is stored in two arrays, which may sit in different structures, and the
            ' page shows them joined with the base part first.
            MskdTxtBx_Cnfg_ApnNm.Text = ChrToStr(CnfgCommPrm.APNName) & ChrToStr(CnfgIOPrm.APNNameExtn)
            MskdTxtBx_Cnfg_ApnUsrNm.Text = ChrToStr(CnfgCommPrm.APNUserName)
            MskdTxtBx_Cnfg_ApnUsrPsw.Text = ChrToStr(CnfgCommPrm.APNPassword)
            MskdTxtBx_Cnfg_DnsIpCnfrm.Text = ChrToStr(CnfgInStr4Prm.DNSIpConfAddress)
            MskdTxtBx_Cnfg_DnsDmnNm.Text = ChrToStr(CnfgInStr4Prm.DNSDomainName) & ChrToStr(CnfgCommPrm.DNSDomainNameExtn)
            MskdTxtBx_Cnfg_DnsMmbrs.Text = ChrToStr(CnfgInStr4Prm.DNSMmbrshpAddress)
            ' One stored array holds both DNS login values: characters 1 to 10 are the user name
            ' and 12 to 21 the password, so character 11 is never shown.
            MskdTxtBx_Cnfg_DnsUsrNm.Text = Mid(ChrToStr(CnfgInStr4Prm.DNSUsrNmPassWord), 1, 10)
            MskdTxtBx_Cnfg_DnsUsrPsw.Text = Mid(ChrToStr(CnfgInStr4Prm.DNSUsrNmPassWord), 12, 10)
            MskdTxtBx_Cnfg_PingAddr.Text = ChrToStr(CnfgCommPrm.PingAddress)
            ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(BitValue, 7)
            ChckBx_Cnfg_AnctrMd.Checked = ChckBitOnValue(BitValue, 1)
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
            SetNumUpDwnValue(NumUpDwn_Cnfg_SmtpPort, CnfgPrgPrm.SRegParam(54))
            SetNumUpDwnValue(NumUpDwn_Cnfg_PingPeriod, CnfgPrgPrm.SRegParam(55))
            ' Coordinates are unsigned 32-bit counts of millionths of a degree, and values above
            ' 2147483647 are read as negative. For 4244967295, subtracting it from 4294967295
            ' gives 50000000, so the control shows -50.0, while 45123456 shows 45.123456.
            Dim LtdValID As UInt32 = CnfgPrgPrm.DRegParam(0)
            If LtdValID > 2147483647 Then
                Dim LtdVal As Double = CDbl(((UInt32.MaxValue) - LtdValID)) / 1000000 * -1
                SetNumUpDwnValue(NmUpDown_Latitude, LtdVal)
            Else
                SetNumUpDwnValue(NmUpDown_Latitude, CDbl(LtdValID) / 1000000)
            End If
            ' Longitude uses the same decoding as latitude, reading from the next DRegParam slot.
            Dim LngtdValID As UInt32 = CnfgPrgPrm.DRegParam(1)
            If LngtdValID > 2147483647 Then
                Dim LngtdVal As Double = CDbl(((UInt32.MaxValue) - LngtdValID)) / 1000000 * -1
                SetNumUpDwnValue(NmUpDown_Longitude, LngtdVal)
            Else
                SetNumUpDwnValue(NmUpDown_Longitude, CDbl(LngtdValID) / 1000000)
            End If
            MskdTxtBx_Cnfg_EMailServer1.Text = ChrToStr(CnfgElcPrm.EMailServerName1)
            MskdTxtBx_Cnfg_EMailServer2.Text = ChrToStr(CnfgElcPrm.EMailServerName2)
            MskdTxtBx_Cnfg_EMailAccnt.Text = ChrToStr(CnfgElcPrm.EMailAccntName)
            MskdTxtBx_Cnfg_EMailPswrd.Text = ChrToStr(CnfgElcPrm.EMailPswrd)


        Catch ex As Exception
            ' Any error ends the fill here, so controls after the failing line keep their previous
            ' values; the exception text is shown and not rethrown.
            MessageBox.Show("SetPageCommConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub 'SetPageCommConfig

End Class
End Namespace
