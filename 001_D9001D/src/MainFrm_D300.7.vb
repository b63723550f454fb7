' Fills the communication settings page of the main form from configuration structures held in the
' form's public fields. SetPageCommConfig reads selector indices and numeric settings from the
' SRegParam array, flags from bits of BitParam(0), and text fields through ChrToStr. It also reads
' latitude and longitude from DRegParam, then writes each value into its control. These fields
' must be loaded before the method runs, since it only reads them.
Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the SRegParam, BitParam and DRegParam arrays and the two server addresses that the
    ''' communication page reads.
    ''' </summary>
    Public CnfgPrgPrm As ConfigStrctr.CnfPrmStrctr
    Public CnfgElcPrm As ConfigStrctr.ElcPrmStrctr
    Public CnfgExtrPrm As ConfigStrctr.ExtraPrmStrctr
    ''' <summary>
    ''' Also supplies the first e-mail address pair and the APN name extension, so it must be loaded
    ''' along with the other structures.
    ''' </summary>
    Public CnfgIOPrm As ConfigStrctr.DIOPrmStrctr

    Friend WithEvents CmbBx_Cnfg_MdmBaud As System.Windows.Forms.ComboBox


    'MainFrm - End ---------------------------------------------------------------------------


    '-------------------------------------Communication - Start------------------------------
    Private Sub SetPageCommConfig()
        '-----------------------------------------------------
        Dim tmpWord As UInt16
        Dim tmpUInt32_1 As UInt32
        Dim tmpUInt32_2 As UInt32
        Dim tmpDbl As Double

        ' Any exception stops the fill at that point and is reported in a message box, so controls
        ' after the failing step keep their previous values.
        Try
            SetCmbBxIndex(CmbBx_Cnfg_MdmSlct, CnfgPrgPrm.SRegParam(9))
            SetCmbBxIndex(CmbBx_Cnfg_MdmBaud, CnfgPrgPrm.SRegParam(10))

            MskdTxtBx_Cnfg_EngSrlNum.Text = ChrToStr(CnfgCommPrm.EngineSerialNo)

            MskdTxtBx_Cnfg_SiteId.Text = ChrToStr(CnfgCommPrm.EngineSiteID)

            ' Read once here; the same word also supplies the bit 1 flag further down.
            tmpWord = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_GprsEnb.Checked = ChckBitOnValue(tmpWord, 6)
            ChckBx_Cnfg_SmsEnb.Checked = ChckBitOnValue(tmpWord, 5)
            ChckBx_Cnfg_SmsOnMnChng.Checked = ChckBitOnValue(tmpWord, 14)

            MskdTxtBx_Cnfg_MsgNum1.Text = ChrToStr(CnfgCommPrm.PhoneNumber1)
            MskdTxtBx_Cnfg_MsgNum2.Text = ChrToStr(CnfgCommPrm.PhoneNumber2)
            MskdTxtBx_Cnfg_MsgNum3.Text = ChrToStr(CnfgCommPrm.PhoneNumber3)
            MskdTxtBx_Cnfg_MsgNum4.Text = ChrToStr(CnfgCommPrm.PhoneNumber4)

            MskdTxtBx_Cnfg_MsgSrvcNum.Text = ChrToStr(CnfgCommPrm.SMSServCenterNo)
            ' The APN name is stored in two pieces in different structures and shown joined as one
            ' string.
            MskdTxtBx_Cnfg_ApnNm.Text = (ChrToStr(CnfgCommPrm.APNName) & ChrToStr(CnfgIOPrm.APNNameExtn))
            MskdTxtBx_Cnfg_ApnUsrNm.Text = ChrToStr(CnfgCommPrm.APNUserName)
            MskdTxtBx_Cnfg_ApnUsrPsw.Text = ChrToStr(CnfgCommPrm.APNPassword)
            '---------------------------------------------------------
            ChckBx_Cnfg_AnctrMd.Checked = ChckBitOnValue(tmpWord, 1)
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

            SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, CnfgPrgPrm.SRegParam(53))

            SetNumUpDwnValue(NumUpDwn_Cnfg_SmtpPort, CnfgPrgPrm.SRegParam(54))

            tmpUInt32_1 = CnfgPrgPrm.DRegParam(0)
            ' A stored value above Int32.MaxValue marks a negative coordinate in millionths of a
            ' degree. For example, 4254967295 gives (4294967295 - 4254967295) / 1000000 = 40,
            ' shown as -40, while 41000000 gives 41.
            If tmpUInt32_1 > Int32.MaxValue Then
                tmpDbl = ((UInt32.MaxValue - tmpUInt32_1) / 1000000) * (-1)
                SetNumUpDwnValue(NmUpDown_Latitude, tmpDbl)
            Else
                SetNumUpDwnValue(NmUpDown_Latitude, tmpUInt32_1 / 1000000)
            End If

            tmpUInt32_2 = CnfgPrgPrm.DRegParam(1)
            ' Longitude uses the same signed decoding as latitude above.
            If tmpUInt32_2 > Int32.MaxValue Then
                tmpDbl = ((UInt32.MaxValue - tmpUInt32_2) / 1000000) * (-1)
                SetNumUpDwnValue(NmUpDown_Longitude, tmpDbl)
            Else
                SetNumUpDwnValue(NmUpDown_Longitude, tmpUInt32_2 / 1000000)
            End If

            MskdTxtBx_Cnfg_EMailServer1.Text = ChrToStr(CnfgElcPrm.EMailServerName1)
            MskdTxtBx_Cnfg_EMailServer2.Text = ChrToStr(CnfgElcPrm.EMailServerName2)
            MskdTxtBx_Cnfg_EMailAccnt.Text = ChrToStr(CnfgElcPrm.EMailAccntName)
            MskdTxtBx_Cnfg_EMailPswrd.Text = ChrToStr(CnfgElcPrm.EMailPswrd)

        Catch ex As Exception
            MessageBox.Show("SetPageCommConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try

        '-----------------------------------------------------

    End Sub


End Class
End Namespace
