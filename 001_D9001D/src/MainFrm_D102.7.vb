' Fills the controls of the communication configuration page from configuration structures that
' are held in public fields. SetPageCommConfig reads serial-register, double-register and bit-flag
' entries plus character buffers from those structures. It converts each value for the matching
' combo box, check box, numeric box or masked text box. The structures must be filled before the
' method is called. Any exception is shown in a message box and stops the remaining assignments.
Option Explicit On

Imports System.IO.Ports
Imports System.Windows.Forms
Imports System.ComponentModel.ByteConverter
Imports System

Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These five structures are the only data source SetPageCommConfig reads. It copies from them
    ''' into controls and never writes back to them.
    ''' </summary>
    Public CnfgPrgPrm As ConfigStrctr.CnfPrmStrctr
    Public CnfgElcPrm As ConfigStrctr.ElcPrmStrctr
    Public CnfgExtrPrm As ConfigStrctr.ExtraPrmStrctr
    Public CnfgIOPrm As ConfigStrctr.DIOPrmStrctr
    Public CnfgCommPrm As ConfigStrctr.CommPrmStrctr

    ''' <summary>
    ''' The gateway and network octet boxes below are written through their Value property directly.
    ''' Out-of-range octets therefore throw instead of being handled by SetNumUpDwnValue.
    ''' </summary>
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_NtwIpOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_NtwIpOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_NtwIpOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_NtwIpOct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChckBx_Cnfg_EthrntEnb As System.Windows.Forms.CheckBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailServer2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents NumUpDwn_Cnfg_SmtpPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents MskdTxtBx_Cnfg_EMailServer1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailPswrd As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAccnt As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr3b As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr3a As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr2b As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr2a As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr1b As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr1a As System.Windows.Forms.MaskedTextBox

#Region " Set the Page Comm Config components to the corresponding received values "
    ''' <summary>
    ''' Runs top to bottom in one Try block. A failure at any step leaves every later control
    ''' holding its previous value, so reordering steps changes which controls survive an error.
    ''' </summary>
    Private Sub SetPageCommConfig()
        Dim TmpHldr16 As UInt16
        Dim TmsHldr32 As UInt32
        Dim NgtvVal As UInt32
        Dim CnvTmp As Double

        Try

            '********************************************************************
            '   Comm Config Page
            '*******************************************************************
            Me.SetCmbBxIndex(Me.CmbBx_Cnfg_MdmSlct, Me.CnfgPrgPrm.SRegParam(9))
            ' SRegParam entries 9 and 10 are passed as raw combo indexes. Their numbering must
            ' match the order of the items in each combo box.
            Me.SetCmbBxIndex(Me.CmbBx_Cnfg_MdmBaud, Me.CnfgPrgPrm.SRegParam(10))

            'get Engine Serial No
            Me.MskdTxtBx_Cnfg_EngSrlNum.Text = Me.ChrToStr(Me.CnfgCommPrm.EngineSerialNo)
            'get Engine Site Id
            Me.MskdTxtBx_Cnfg_SiteId.Text = Me.ChrToStr(Me.CnfgCommPrm.EngineSiteID)
            'To get the boolean status bit values

            TmpHldr16 = Me.CnfgPrgPrm.BitParam(0)
            'Gprs
            Me.ChckBx_Cnfg_GprsEnb.Checked = Me.ChckBitOnValue(TmpHldr16, 6)
            'Sms
            Me.ChckBx_Cnfg_SmsEnb.Checked = Me.ChckBitOnValue(TmpHldr16, 5)
            ' TmpHldr16 holds BitParam(0) from here to the end. Bits 5, 6, 7, 8 and 14 are all
            ' read from this one copy, so it must not be reassigned before the Ethernet check box
            ' is set.
            Me.ChckBx_Cnfg_SmsOnMnChng.Checked = Me.ChckBitOnValue(TmpHldr16, 14)

            Me.MskdTxtBx_Cnfg_MsgNum1.Text = Me.ChrToStr(Me.CnfgCommPrm.PhoneNumber1)
            Me.MskdTxtBx_Cnfg_MsgNum2.Text = Me.ChrToStr(Me.CnfgCommPrm.PhoneNumber2)
            Me.MskdTxtBx_Cnfg_MsgNum3.Text = Me.ChrToStr(Me.CnfgCommPrm.PhoneNumber3)
            Me.MskdTxtBx_Cnfg_MsgNum4.Text = Me.ChrToStr(Me.CnfgCommPrm.PhoneNumber4)
            Me.MskdTxtBx_Cnfg_MsgSrvcNum.Text = Me.ChrToStr(Me.CnfgCommPrm.SMSServCenterNo)
            ' The APN name is split across two buffers in different structures. The second buffer
            ' is appended to the first to rebuild the full name.
            Me.MskdTxtBx_Cnfg_ApnNm.Text = Me.ChrToStr(Me.CnfgCommPrm.APNName) + Me.ChrToStr(Me.CnfgIOPrm.APNNameExtn)
            Me.MskdTxtBx_Cnfg_ApnUsrNm.Text = Me.ChrToStr(Me.CnfgCommPrm.APNUserName)
            Me.MskdTxtBx_Cnfg_ApnUsrPsw.Text = Me.ChrToStr(Me.CnfgCommPrm.APNPassword)
            'Modbus Address
            Me.SetNumUpDwnValue(Me.NumUpDwn_Cnfg_ModBusAdr, CDec(Me.CnfgPrgPrm.SRegParam(13)))

            '******************************************************************************
            'Email parameters
            '*****************************************************************************
            Me.MskdTxtBx_Cnfg_EMailAdr1a.Text = Me.ChrToStr(Me.CnfgIOPrm.EMailAddress1a)
            ' Each email address is stored as an a and b half. Address 1 comes from CnfgIOPrm,
            ' while addresses 2 and 3 come from CnfgExtrPrm.
            Me.MskdTxtBx_Cnfg_EMailAdr1b.Text = Me.ChrToStr(Me.CnfgIOPrm.EMailAddress1b)

            Me.MskdTxtBx_Cnfg_EMailAdr2a.Text = Me.ChrToStr(Me.CnfgExtrPrm.EMailAddress2a)
            Me.MskdTxtBx_Cnfg_EMailAdr2b.Text = Me.ChrToStr(Me.CnfgExtrPrm.EMailAddress2b)
            Me.MskdTxtBx_Cnfg_EMailAdr3a.Text = Me.ChrToStr(Me.CnfgExtrPrm.EMailAddress3a)
            Me.MskdTxtBx_Cnfg_EMailAdr3b.Text = Me.ChrToStr(Me.CnfgExtrPrm.EMailAddress3b)

            Me.MskdTxtBx_Cnfg_RbwSrvrAdr1.Text = Me.ChrToStr(Me.CnfgPrgPrm.RbwSrvrAddr1)
            Me.MskdTxtBx_Cnfg_RbwSrvrAdr2.Text = Me.ChrToStr(Me.CnfgPrgPrm.RbwSrvrAddr2)
            ' Port and refresh values come straight from SRegParam entries 45, 46, 51, 53 and 54.
            ' Unlike the Modbus address, they are not converted with CDec first.
            Me.SetNumUpDwnValue(Me.NumUpDwn_Cnfg_RbwSrvrPort1, Me.CnfgPrgPrm.SRegParam(45))
            Me.SetNumUpDwnValue(Me.NumUpDwn_Cnfg_RbwSrvrPort2, Me.CnfgPrgPrm.SRegParam(46))
            Me.SetNumUpDwnValue(Me.NumUpDwn_Cnfg_RbwRfrsh, Me.CnfgPrgPrm.SRegParam(51))
            Me.SetNumUpDwnValue(Me.NumUpDwn_Cnfg_ModBusTcpPort, Me.CnfgPrgPrm.SRegParam(53))
            Me.SetNumUpDwnValue(Me.NumUpDwn_Cnfg_SmtpPort, Me.CnfgPrgPrm.SRegParam(54))

            Me.ChckBx_Cnfg_Rs485Enb.Checked = Me.ChckBitOnValue(TmpHldr16, 7)
            Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Rs485_Baud, Me.CnfgPrgPrm.SRegParam(14))

            ' Latitude is stored as an unsigned 32-bit count of millionths. Values above
            ' &H7FFFFFFF are treated as negative.
            TmsHldr32 = Me.CnfgPrgPrm.DRegParam(0)
            If TmsHldr32 > &H7FFFFFFF Then
                ' The magnitude of a negative value is UInt32.MaxValue minus the stored value. For
                ' example, 4282621617 gives 12345678, which becomes -12.345678.
                NgtvVal = UInt32.MaxValue - TmsHldr32
                CnvTmp = (CDbl(NgtvVal) / 1000000.0) * -1.0
                Me.SetNumUpDwnValue(Me.NmUpDown_Latitude, CnvTmp)
            Else
                ' A positive stored value is simply scaled: 12345678 / 1000000.0 gives 12.345678.
                Me.SetNumUpDwnValue(Me.NmUpDown_Latitude, TmsHldr32 / 1000000.0)
            End If
            '
            TmsHldr32 = Me.CnfgPrgPrm.DRegParam(1)
            ' Longitude uses the same sign rule and scaling as latitude, applied to DRegParam(1).
            If TmsHldr32 > &H7FFFFFFF Then
                NgtvVal = UInt32.MaxValue - TmsHldr32
                CnvTmp = (CDbl(NgtvVal) / 1000000.0) * -1.0
                Me.SetNumUpDwnValue(Me.NmUpDown_Longitude, CnvTmp)
            Else
                Me.SetNumUpDwnValue(Me.NmUpDown_Longitude, TmsHldr32 / 1000000.0)
            End If

            Me.MskdTxtBx_Cnfg_EMailServer1.Text = Me.ChrToStr(Me.CnfgElcPrm.EMailServerName1)
            Me.MskdTxtBx_Cnfg_EMailServer2.Text = Me.ChrToStr(Me.CnfgElcPrm.EMailServerName2)
            Me.MskdTxtBx_Cnfg_EMailAccnt.Text = Me.ChrToStr(Me.CnfgElcPrm.EMailAccntName)
            Me.MskdTxtBx_Cnfg_EMailPswrd.Text = Me.ChrToStr(Me.CnfgElcPrm.EMailPswrd)

            Me.MskdTxtBx_Cnfg_SSID.Text = Me.ChrToStr(Me.CnfgExtrPrm.WifiSSID)
            Me.MskdTxtBx_Cnfg_WifiPass.Text = Me.ChrToStr(Me.CnfgExtrPrm.WifiPassword)

            Me.ChckBx_Cnfg_EthrntEnb.Checked = Me.ChckBitOnValue(TmpHldr16, 8)
            ' Each IP and mask octet is an array element assigned straight to Value. An index
            ' beyond the array, or a value outside the box's Minimum and Maximum, raises an
            ' exception that ends the method.
            Me.NumUpDwn_Cnfg_NtwIpOct1.Value = Me.CnfgCommPrm.NetworkIP(0)
            Me.NumUpDwn_Cnfg_NtwIpOct2.Value = Me.CnfgCommPrm.NetworkIP(1)
            Me.NumUpDwn_Cnfg_NtwIpOct3.Value = Me.CnfgCommPrm.NetworkIP(2)
            Me.NumUpDwn_Cnfg_NtwIpOct4.Value = Me.CnfgCommPrm.NetworkIP(3)

            Me.NumUpDwn_Cnfg_GwyIpOct1.Value = Me.CnfgCommPrm.GatewayIP(0)
            Me.NumUpDwn_Cnfg_GwyIpOct2.Value = Me.CnfgCommPrm.GatewayIP(1)
            Me.NumUpDwn_Cnfg_GwyIpOct3.Value = Me.CnfgCommPrm.GatewayIP(2)
            Me.NumUpDwn_Cnfg_GwyIpOct4.Value = Me.CnfgCommPrm.GatewayIP(3)

            Me.NumUpDwn_Cnfg_SubMskOct1.Value = Me.CnfgCommPrm.SubnetMask(0)
            Me.NumUpDwn_Cnfg_SubMskOct2.Value = Me.CnfgCommPrm.SubnetMask(1)
            Me.NumUpDwn_Cnfg_SubMskOct3.Value = Me.CnfgCommPrm.SubnetMask(2)
            Me.NumUpDwn_Cnfg_SubMskOct4.Value = Me.CnfgCommPrm.SubnetMask(3)

        Catch ex As Exception
            ' The full exception text, including the stack trace, is shown. The method then
            ' returns normally, and its caller is not told that it failed.
            MessageBox.Show("SetPageCommConfig() ---> : " + ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try

    End Sub
#End Region

End Class
End Namespace
