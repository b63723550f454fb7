Imports System.Environment

Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

    Public CnfgCommPrm As ConfigStrctr.CommPrmStrctr

#Region " Page 3: Communications Configuration Page Settings "

    ' ----------------------------------------------------------- Page 3: Network Setup Page Settings -----------------------------------------------------------

    Private Sub SetPageCommConfig()
        ' Fills the communications page from the loaded settings structures. Fields are set in
        ' order, so an exception stops the rest: controls before the failure show new values and
        ' later ones keep their old content.
        Try
            Dim BitPrm As UShort
            Dim DReg1, DReg2 As UInt32
            Dim LlRnhLa, LlRnhLo As Double

            ' Page 3 - Communications Configuration Page 

            Call SetCmbBxIndex(CmbBx_Cnfg_MdmSlct, CnfgPrgPrm.SRegParam(9)) '9001N - Modem Selection Index
            Call SetCmbBxIndex(CmbBx_Cnfg_MdmBaud, CnfgPrgPrm.SRegParam(10)) '9001N - Modem Baudrate Index
            MskdTxtBx_Cnfg_EngSrlNum.Text = ChrToStr(CnfgCommPrm.EngineSerialNo) ' Engine Serial Number
            MskdTxtBx_Cnfg_SiteId.Text = ChrToStr(CnfgCommPrm.EngineSiteID) ' Engine Site ID

            ' All three check boxes read their bits (6, 5 and 14) from the same word, BitParam(0).
            BitPrm = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_GprsEnb.Checked = ChckBitOnValue(BitPrm, 6) ' GPRS enabled
            ChckBx_Cnfg_SmsEnb.Checked = ChckBitOnValue(BitPrm, 5) ' SMS Enabled
            ChckBx_Cnfg_SmsOnMnChng.Checked = ChckBitOnValue(BitPrm, 14) ' Alert on Login, Password & Maintenance mode changes

            MskdTxtBx_Cnfg_MsgNum1.Text = ChrToStr(CnfgCommPrm.PhoneNumber1) ' Phone Number 1
            MskdTxtBx_Cnfg_MsgNum2.Text = ChrToStr(CnfgCommPrm.PhoneNumber2) ' Phone Number 2
            MskdTxtBx_Cnfg_MsgNum3.Text = ChrToStr(CnfgCommPrm.PhoneNumber3) ' Phone Number 3
            MskdTxtBx_Cnfg_MsgNum4.Text = ChrToStr(CnfgCommPrm.PhoneNumber4) ' Phone Number 4
            MskdTxtBx_Cnfg_MsgSrvcNum.Text = ChrToStr(CnfgCommPrm.SMSServCenterNo) ' SMS Center Number

            ' The APN name is split across two structures, the main part in CnfgCommPrm and the
            ' rest in CnfgIOPrm, so both are joined to show the full name.
            MskdTxtBx_Cnfg_ApnNm.Text = ChrToStr(CnfgCommPrm.APNName) & ChrToStr(CnfgIOPrm.APNNameExtn) ' APN Name
            MskdTxtBx_Cnfg_ApnUsrNm.Text = ChrToStr(CnfgCommPrm.APNUserName) ' APN User name
            MskdTxtBx_Cnfg_ApnUsrPsw.Text = ChrToStr(CnfgCommPrm.APNPassword) ' APN User Password

            ' SetNumUpDwnValue is passed an Integer here. The other SRegParam ports and counters
            ' are passed unconverted.
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusAdr, CInt(CnfgPrgPrm.SRegParam(13))) ' 9001N - Modbus address
            MskdTxtBx_Cnfg_EMailAdr1a.Text = ChrToStr(CnfgIOPrm.EMailAddress1a) '  Recepiant E-Mail address 1a
            MskdTxtBx_Cnfg_EMailAdr1b.Text = ChrToStr(CnfgIOPrm.EMailAddress1b) '  Recepiant E-Mail address 1b

            MskdTxtBx_Cnfg_EMailAdr2a.Text = ChrToStr(CnfgExtrPrm.EMailAddress2a) '  Recepiant E-Mail address 2a
            MskdTxtBx_Cnfg_EMailAdr2b.Text = ChrToStr(CnfgExtrPrm.EMailAddress2b) '  Recepiant E-Mail address 2b
            MskdTxtBx_Cnfg_EMailAdr3a.Text = ChrToStr(CnfgExtrPrm.EMailAddress3a) '  Recepiant E-Mail address 3a
            MskdTxtBx_Cnfg_EMailAdr3b.Text = ChrToStr(CnfgExtrPrm.EMailAddress3b) '  Recepiant E-Mail address 3b

            MskdTxtBx_Cnfg_RbwSrvrAdr1.Text = ChrToStr(CnfgPrgPrm.RbwSrvrAddr1) '  Rainbow Server Address 1
            MskdTxtBx_Cnfg_RbwSrvrAdr2.Text = ChrToStr(CnfgPrgPrm.RbwSrvrAddr2) '  Rainbow Server Address 2

            Call SetNumUpDwnValue(NumUpDwn_Cnfg_RbwSrvrPort1, CnfgPrgPrm.SRegParam(45)) ' Rainbow Server Port 1
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_RbwSrvrPort2, CnfgPrgPrm.SRegParam(46)) ' Rainbow Server Port 2

            Call SetNumUpDwnValue(NumUpDwn_Cnfg_RbwRfrsh, CnfgPrgPrm.SRegParam(51)) ' Rainbow Refresh
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, CnfgPrgPrm.SRegParam(53)) ' Modbus TCP Port
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_SmtpPort, CnfgPrgPrm.SRegParam(54)) ' SMTP Port

            DReg1 = CnfgPrgPrm.DRegParam(0)

            ' DRegParam(0) holds the signed latitude in millionths of a degree inside an unsigned
            ' 32-bit register, so the top half of the range stands for southern values.
            If DReg1 > Int32.MaxValue Then
                ' Values above Int32.MaxValue are read as negative micro-degrees. For example,
                ' DReg1 = 4282621617 gives UInt32.MaxValue - DReg1 = 12345678, which shows as
                ' -12.345678.
                LlRnhLa = ((UInt32.MaxValue - DReg1) / 1000000) * -1 ' Latitude in Decimal Degrees
                Call SetNumUpDwnValue(NmUpDown_Latitude, LlRnhLa)
            Else
                ' "/" yields a Double in VB, so the fraction is kept. For example, 51500000 shows
                ' as 51.5.
                Call SetNumUpDwnValue(NmUpDown_Latitude, (DReg1 / 1000000)) ' Latitude in Decimal Degrees
            End If

            DReg2 = CnfgPrgPrm.DRegParam(1)

            ' The longitude uses the same signed micro-degree encoding as the latitude: values
            ' above Int32.MaxValue are negative, so western values sit in the top half.
            If DReg2 > Int32.MaxValue Then
                ' Subtracting from UInt32.MaxValue cannot underflow here, because DReg2 is at most
                ' UInt32.MaxValue.
                LlRnhLo = ((UInt32.MaxValue - DReg2) / 1000000) * -1  ' Longitude in Decimal Degrees
                Call SetNumUpDwnValue(NmUpDown_Longitude, LlRnhLo)
            Else
                Call SetNumUpDwnValue(NmUpDown_Longitude, (DReg2 / 1000000)) ' Longitude in Decimal Degrees
            End If

            MskdTxtBx_Cnfg_EMailServer1.Text = ChrToStr(CnfgElcPrm.EMailServerName1) ' Name of the senders email server 1 
            MskdTxtBx_Cnfg_EMailServer2.Text = ChrToStr(CnfgElcPrm.EMailServerName2) ' Name of the senders email server 2
            MskdTxtBx_Cnfg_EMailAccnt.Text = ChrToStr(CnfgElcPrm.EMailAccntName) ' Name of senders email account
            MskdTxtBx_Cnfg_EMailPswrd.Text = ChrToStr(CnfgElcPrm.EMailPswrd) ' Password for senders email account

        Catch ex As Exception
            ' ex.ToString includes the exception type and stack trace, not just the message.
            MessageBox.Show("SetPageCommConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub

#End Region

End Class
End Namespace
