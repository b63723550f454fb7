' Loads the communication settings tab from the configuration structures held in the public fields
' below. SetPageCommConfig only reads those structures and writes their values into form controls.
' Combo boxes and numeric up-downs take SRegParam slots, text boxes take character arrays through
' ChrToStr, and check boxes take bits of BitParam(0). The two coordinate up-downs are decoded from
' DRegParam. The structures need to be filled before the call.
#Region "Imports directives"
Imports D9001D.ConfigStrctr
#End Region

Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form

#Region "Variable Declaration for Configuration Structure"

    ''' <summary>
    ''' Configuration structures shared across the form's partial class files; this method reads
    ''' them and never changes them.
    ''' </summary>
    Public CnfgPrgPrm As ConfigStrctr.CnfPrmStrctr
    Public CnfgElcPrm As ConfigStrctr.ElcPrmStrctr
    Public CnfgExtrPrm As ConfigStrctr.ExtraPrmStrctr
    Public CnfgIOPrm As ConfigStrctr.DIOPrmStrctr
    Public CnfgCommPrm As ConfigStrctr.CommPrmStrctr


#End Region

    Friend WithEvents NmUpDown_Longitude As System.Windows.Forms.NumericUpDown
    Friend WithEvents NmUpDown_Latitude As System.Windows.Forms.NumericUpDown


#Region "Config tab Page"

    Private Sub SetPageCommConfig()
        Try

            SetCmbBxIndex(Me.CmbBx_Cnfg_MdmSlct, CnfgPrgPrm.SRegParam(9))
            SetCmbBxIndex(Me.CmbBx_Cnfg_MdmBaud, CnfgPrgPrm.SRegParam(10))

            Me.MskdTxtBx_Cnfg_EngSrlNum.Text = ChrToStr(CnfgCommPrm.EngineSerialNo)
            Me.MskdTxtBx_Cnfg_SiteId.Text = ChrToStr(CnfgCommPrm.EngineSiteID)

            ' One flags word supplies the three check boxes, tested at bit positions 6, 5 and 14.
            Dim DP1sts As UInt16 = CnfgPrgPrm.BitParam(0)

            Me.ChckBx_Cnfg_GprsEnb.Checked = ChckBitOnValue(DP1sts, 6)
            Me.ChckBx_Cnfg_SmsEnb.Checked = ChckBitOnValue(DP1sts, 5)
            Me.ChckBx_Cnfg_SmsOnMnChng.Checked = ChckBitOnValue(DP1sts, 14)

            Me.MskdTxtBx_Cnfg_MsgNum1.Text = ChrToStr(CnfgCommPrm.PhoneNumber1)
            Me.MskdTxtBx_Cnfg_MsgNum2.Text = ChrToStr(CnfgCommPrm.PhoneNumber2)
            Me.MskdTxtBx_Cnfg_MsgNum3.Text = ChrToStr(CnfgCommPrm.PhoneNumber3)
            Me.MskdTxtBx_Cnfg_MsgNum4.Text = ChrToStr(CnfgCommPrm.PhoneNumber4)

            Me.MskdTxtBx_Cnfg_MsgSrvcNum.Text = ChrToStr(CnfgCommPrm.SMSServCenterNo)
            ' The APN text is stored in two parts held in different structures, so both parts are
            ' joined for display.
            Me.MskdTxtBx_Cnfg_ApnNm.Text = ChrToStr(CnfgCommPrm.APNName) + ChrToStr(CnfgIOPrm.APNNameExtn)
            Me.MskdTxtBx_Cnfg_ApnUsrNm.Text = ChrToStr(CnfgCommPrm.APNUserName)
            Me.MskdTxtBx_Cnfg_ApnUsrPsw.Text = ChrToStr(CnfgCommPrm.APNPassword)

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_ModBusAdr, CDec(CnfgPrgPrm.SRegParam(13)))

            Me.MskdTxtBx_Cnfg_EMailAdr1a.Text = ChrToStr(CnfgIOPrm.EMailAddress1a)
            Me.MskdTxtBx_Cnfg_EMailAdr1b.Text = ChrToStr(CnfgIOPrm.EMailAddress1b)
            Me.MskdTxtBx_Cnfg_EMailAdr2a.Text = ChrToStr(CnfgExtrPrm.EMailAddress2a)
            Me.MskdTxtBx_Cnfg_EMailAdr2b.Text = ChrToStr(CnfgExtrPrm.EMailAddress2b)
            Me.MskdTxtBx_Cnfg_EMailAdr3a.Text = ChrToStr(CnfgExtrPrm.EMailAddress3a)
            Me.MskdTxtBx_Cnfg_EMailAdr3b.Text = ChrToStr(CnfgExtrPrm.EMailAddress3b)

            Me.MskdTxtBx_Cnfg_RbwSrvrAdr2.Text = ChrToStr(CnfgPrgPrm.RbwSrvrAddr2)

            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_RbwSrvrPort1, CnfgPrgPrm.SRegParam(45))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_RbwSrvrPort2, CnfgPrgPrm.SRegParam(46))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_RbwRfrsh, CnfgPrgPrm.SRegParam(51))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_ModBusTcpPort, CnfgPrgPrm.SRegParam(53))
            SetNumUpDwnValue(Me.NumUpDwn_Cnfg_SmtpPort, CnfgPrgPrm.SRegParam(54))


            Dim Val_Latitude_1 As UInteger

            Dim Val_Longitude_1 As UInteger
            Dim ConvertVal As Double


            ' DRegParam holds a signed coordinate scaled by 1,000,000 and stored as an unsigned
            ' two's complement value. Values above Int32.MaxValue are negative. MaxValue - value +
            ' 1 gives the magnitude, which cannot overflow because it lies between 1 and
            ' 2147483648. Example: 4292967296 gives 2000000, which is shown as -2, while 45500000
            ' goes to the else branch and is shown as 45.5.
            Val_Latitude_1 = CnfgPrgPrm.DRegParam(0)
            If Val_Latitude_1 > 2147483647 Then 'to check that value is -ve which is typecasted to an unsigned integer
                ConvertVal = ((UInteger.MaxValue - Val_Latitude_1 + 1UI) / 1000000) * (-1)
                SetNumUpDwnValue(Me.NmUpDown_Latitude, CDec(ConvertVal))
            Else
                SetNumUpDwnValue(Me.NmUpDown_Latitude, CDec(Val_Latitude_1 / 1000000))
            End If
            ' Longitude is decoded the same way as latitude.
            Val_Longitude_1 = CnfgPrgPrm.DRegParam(1)
            If Val_Longitude_1 > 2147483647 Then 'to check that value is -ve
                ConvertVal = ((UInteger.MaxValue - Val_Longitude_1 + 1UI) / 1000000) * (-1)
                SetNumUpDwnValue(Me.NmUpDown_Longitude, CDec(ConvertVal))
            Else
                SetNumUpDwnValue(Me.NmUpDown_Longitude, CDec(Val_Longitude_1 / 1000000))
            End If


            Me.MskdTxtBx_Cnfg_EMailServer1.Text = ChrToStr(CnfgElcPrm.EMailServerName1)
            Me.MskdTxtBx_Cnfg_EMailServer2.Text = ChrToStr(CnfgElcPrm.EMailServerName2)
            Me.MskdTxtBx_Cnfg_EMailAccnt.Text = ChrToStr(CnfgElcPrm.EMailAccntName)
            Me.MskdTxtBx_Cnfg_EMailPswrd.Text = ChrToStr(CnfgElcPrm.EMailPswrd)

        Catch ex As Exception
            ' A failure stops filling partway. Controls set before it show the new values, later
            ' ones keep their old values, and the full exception text is shown to the user.
            MessageBox.Show("SetPageCommConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub

#End Region

End Class
End Namespace
