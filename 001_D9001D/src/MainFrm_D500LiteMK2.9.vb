' Fills the communication settings page of the form from five configuration structures held in
' public fields. SetPageCommConfig reads register arrays, one bit-flag word, double-word registers
' and character arrays from those structures and writes them into combo boxes, check boxes, masked
' text boxes and numeric up-down controls. The structures must already be loaded before the method
' runs, because it only reads them and never writes back. Any exception stops the fill at the
' failing step, so controls further down keep whatever they showed before.
Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These five structures are the only data source for SetPageCommConfig. CnfgPrgPrm supplies
    ''' the SRegParam, BitParam and DRegParam arrays and the server addresses, while the other four
    ''' supply the strings and IP octets.
    ''' </summary>
    Public CnfgPrgPrm As ConfigStrctr.CnfPrmStrctr
    Public CnfgElcPrm As ConfigStrctr.ElcPrmStrctr
    Public CnfgExtrPrm As ConfigStrctr.ExtraPrmStrctr
    Public CnfgIOPrm As ConfigStrctr.DIOPrmStrctr
    Public CnfgCommPrm As ConfigStrctr.CommPrmStrctr

    ''' <summary>
    ''' WithEvents lets event handlers declared with Handles clauses attach to these controls.
    ''' </summary>
    Friend WithEvents MskdTxtBx_Cnfg_ApnUsrPsw As System.Windows.Forms.MaskedTextBox
    Friend WithEvents NumUpDwn_Cnfg_ModBusAdr As System.Windows.Forms.NumericUpDown
    Friend WithEvents MskdTxtBx_Cnfg_RbwSrvrAdr2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_RbwSrvrAdr1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents NumUpDwn_Cnfg_RbwRfrsh As System.Windows.Forms.NumericUpDown
    Friend WithEvents MskdTxtBx_Cnfg_WifiPass As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_SSID As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CmbBx_Cnfg_Rs485_Baud As System.Windows.Forms.ComboBox
    Friend WithEvents ChckBx_Cnfg_Rs485Enb As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Each octet control takes one element, indexes 0 to 3, of NetworkIP, GatewayIP or SubnetMask
    ''' in CnfgCommPrm.
    ''' </summary>
    Friend WithEvents NumUpDwn_Cnfg_SubMskOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_SubMskOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_SubMskOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_SubMskOct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_NtwIpOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_NtwIpOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_NtwIpOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_NtwIpOct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChckBx_Cnfg_EthrntEnb As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Copies stored configuration into the controls in a fixed order inside one Try block, and
    ''' reports any failure in a message box instead of passing it to the caller.
    ''' </summary>
    Private Sub SetPageCommConfig()
        Try


            SetCmbBxIndex(CmbBx_Cnfg_MdmSlct, CnfgPrgPrm.SRegParam(9))  'modem interface selection
            SetCmbBxIndex(CmbBx_Cnfg_MdmBaud, CnfgPrgPrm.SRegParam(10)) 'baudrate
            MskdTxtBx_Cnfg_EngSrlNum.Text = ChrToStr(CnfgCommPrm.EngineSerialNo)        'eng serial no
            MskdTxtBx_Cnfg_SiteId.Text = ChrToStr(CnfgCommPrm.EngineSiteID)             'site id

            ' The word BitParam(0) is read once, and bit positions 1, 5, 6, 7, 8 and 14 of it each
            ' drive exactly one check box.
            Dim TempBitParam As UInt16 = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_GprsEnb.Checked = ChckBitOnValue(TempBitParam, 6)     'Rainbow gprs enable
            ChckBx_Cnfg_SmsEnb.Checked = ChckBitOnValue(TempBitParam, 5)      'rainbow sms
            ChckBx_Cnfg_SmsOnMnChng.Checked = ChckBitOnValue(TempBitParam, 14)      'Rainbow SMS_Mn_Chng
            MskdTxtBx_Cnfg_MsgNum1.Text = ChrToStr(CnfgCommPrm.PhoneNumber1)      'mobile no 1
            MskdTxtBx_Cnfg_MsgNum2.Text = ChrToStr(CnfgCommPrm.PhoneNumber2)      'mobile no 2
            MskdTxtBx_Cnfg_MsgNum3.Text = ChrToStr(CnfgCommPrm.PhoneNumber3)      'mobile no 3
            MskdTxtBx_Cnfg_MsgNum4.Text = ChrToStr(CnfgCommPrm.PhoneNumber4)      'mobile no 4
            MskdTxtBx_Cnfg_MsgSrvcNum.Text = ChrToStr(CnfgCommPrm.SMSServCenterNo)
            ' The APN name is stored in two parts in different structures, and the page shows them
            ' joined, the CnfgCommPrm part first and then the CnfgIOPrm extension.
            MskdTxtBx_Cnfg_ApnNm.Text = ChrToStr(CnfgCommPrm.APNName) & ChrToStr(CnfgIOPrm.APNNameExtn)              'apn names
            MskdTxtBx_Cnfg_ApnUsrNm.Text = ChrToStr(CnfgCommPrm.APNUserName)
            MskdTxtBx_Cnfg_ApnUsrPsw.Text = ChrToStr(CnfgCommPrm.APNPassword)
            ChckBx_Cnfg_AnctrMd.Checked = ChckBitOnValue(TempBitParam, 1)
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
            ' SRegParam indexes 45, 46, 51, 53 and 54 feed the server ports, the refresh value,
            ' the Modbus TCP port and the SMTP port, while index 14 feeds the RS485 baud combo
            ' below.
            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwRfrsh, CnfgPrgPrm.SRegParam(51))

            SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, CnfgPrgPrm.SRegParam(53))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SmtpPort, CnfgPrgPrm.SRegParam(54))
            ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(TempBitParam, 7)           'rs485 enable
            SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, CnfgPrgPrm.SRegParam(14))           'rs485 baudrate

            MskdTxtBx_Cnfg_SSID.Text = ChrToStr(CnfgExtrPrm.WifiSSID)            'SSID NAME
            MskdTxtBx_Cnfg_WifiPass.Text = ChrToStr(CnfgExtrPrm.WifiPassword)     'WifiPassword

            ' Latitude is stored unsigned in millionths of a degree. Raw values above 2147483647,
            ' meaning the top bit is set, are shown as negative.
            Dim tempDRegVal As UInt32 = CnfgPrgPrm.DRegParam(0)
            If (tempDRegVal > 2147483647) Then  ''2^31 - 1     'negative latitude
                Dim Templ As Double
                ' The negative value is taken as the distance from UInt32.MaxValue. For example,
                ' raw 4293467295 gives 4294967295 minus 4293467295, which is 1500000, and that
                ' becomes -1.5.
                Templ = CType(System.UInt32.MaxValue - tempDRegVal, Double) / 1000000 * -1
                SetNumUpDwnValue(NmUpDown_Latitude, Templ)     'latitude
            Else
                ' Because VB's / operator returns a Double, the fraction is kept. For example, raw
                ' 12971600 shows as 12.9716.
                SetNumUpDwnValue(NmUpDown_Latitude, tempDRegVal / 1000000)     'latitude
            End If

            ' Longitude uses the same encoding and reuses the same local variable.
            tempDRegVal = CnfgPrgPrm.DRegParam(1)
            If (tempDRegVal > 2147483647) Then  ''2^31 - 1     'negative longitude
                Dim Templ As Double
                Templ = CType(System.UInt32.MaxValue - tempDRegVal, Double) / 1000000 * -1
                SetNumUpDwnValue(NmUpDown_Longitude, Templ)     'longitude
            Else
                SetNumUpDwnValue(NmUpDown_Longitude, tempDRegVal / 1000000)     'longitude
            End If

            MskdTxtBx_Cnfg_EMailServer1.Text = ChrToStr(CnfgElcPrm.EMailServerName1)
            MskdTxtBx_Cnfg_EMailServer2.Text = ChrToStr(CnfgElcPrm.EMailServerName2)
            MskdTxtBx_Cnfg_EMailAccnt.Text = ChrToStr(CnfgElcPrm.EMailAccntName)
            MskdTxtBx_Cnfg_EMailPswrd.Text = ChrToStr(CnfgElcPrm.EMailPswrd)

            ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(TempBitParam, 8)

            ' Unlike the SetNumUpDwnValue calls, the octets are assigned to Value directly. A
            ' stored byte outside a control's Minimum to Maximum range throws
            ' ArgumentOutOfRangeException, which jumps to the Catch and leaves the remaining
            ' octets unchanged.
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
        Catch ex As Exception
            ' ex.ToString includes the exception type and stack trace. After the box is closed the
            ' method returns normally, with the page only partly filled.
            MessageBox.Show(("SetPageCommConfig() ---> : " & ex.ToString), "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub

End Class
End Namespace
