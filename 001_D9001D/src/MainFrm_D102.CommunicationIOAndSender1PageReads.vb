Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Object
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Strings
Imports System.Windows.Forms.DataVisualization.Charting

Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Microsoft.VisualBasic.CompilerServices
Imports D9001D.VTP_ComVars
Imports D9001D.VTP_Constants
Imports D9001D.VTP_ComFunc


Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the communication page into CnfgPrgPrm, CnfgCommPrm, CnfgIOPrm, CnfgExtrPrm,
    ''' CnfgElcPrm and CnfgInStr4Prm. Fields are written in the order shown, so an exception partway
    ''' leaves the fields before it updated and the rest unchanged.
    ''' </summary>
    Private Sub GetPageCommConfig()
        'This subroutine gets the local variables from the Comm Config page and stores them in the memory locations before EEPROM modification.
        'both download and upload data.

        Dim ByteIdx As Integer
        Dim XferStr() As Byte
        Dim ModXferStr() As Byte
        Dim XferVar As UInt16
        Try
            'SRegister Reg:
            'Show Text Box on Configuration page update:
            CnfgPrgPrm.SRegParam(9) = CmbBx_Cnfg_MdmSlct.SelectedIndex
            'Show Text Box on Configuration page update:
            CnfgPrgPrm.SRegParam(10) = CmbBx_Cnfg_MdmBaud.SelectedIndex
            'Show Text Box on Configuration page update:
            CnfgPrgPrm.SRegParam(13) = NumUpDwn_Cnfg_ModBusAdr.Value
            'Show Text Box on Configuration page update:
            CnfgPrgPrm.SRegParam(14) = CmbBx_Cnfg_Rs485_Baud.SelectedIndex
            'Show Text Box on Configuration page update:
            CnfgPrgPrm.SRegParam(45) = NumUpDwn_Cnfg_RbwSrvrPort1.Value
            'Show Text Box on Configuration page update:
            CnfgPrgPrm.SRegParam(46) = NumUpDwn_Cnfg_RbwSrvrPort2.Value
            'Show Text Box on Configuration page update:
            CnfgPrgPrm.SRegParam(51) = NumUpDwn_Cnfg_RbwRfrsh.Value
            'Show Text Box on Configuration page update:
            CnfgPrgPrm.SRegParam(53) = NumUpDwn_Cnfg_ModBusTcpPort.Value
            'Show Text Box on Configuration page update:
            CnfgPrgPrm.SRegParam(54) = NumUpDwn_Cnfg_SmtpPort.Value


            'DRegister Reg: 0:
            Dim InpLcx As Decimal = NmUpDown_Latitude.Value
            Dim OutVar As UInt32
            If InpLcx < 0 Then
                ' Coordinates are stored as degrees times 1,000,000, which keeps six decimal
                ' places. For example, 51.123456 becomes 51123456. A negative value goes through
                ' Int32 and has 1 subtracted, so -12.5 becomes -12500001.
                OutVar = CUInt((-1L + CType(InpLcx * 1000000, Int32)) And &HFFFFFFFFL)
            Else
                ' The Decimal is rounded when converted to UInt32. The product is exact, so only
                ' digits past the sixth decimal place are lost.
                OutVar = InpLcx * 1000000
            End If
            CnfgPrgPrm.DRegParam(0) = OutVar

            'DRegister Reg: 1:
            InpLcx = NmUpDown_Longitude.Value
            If InpLcx < 0 Then
                OutVar = CUInt((-1L + CType(InpLcx * 1000000, Int32)) And &HFFFFFFFFL)
            Else
                OutVar = InpLcx * 1000000
            End If
            CnfgPrgPrm.DRegParam(1) = OutVar

            'BitParam: 0:
            'Show Text Box on Configuration page update:
            XferVar = CnfgPrgPrm.BitParam(0)
            ' XferVar starts from the stored word, so any part of BitParam(0) not handled below is
            ' carried over unchanged. Only bits 5, 6, 7, 8 and 14 are set or cleared, each from
            ' one check box.
            If ChckBx_Cnfg_GprsEnb.Checked = True Then
                XferVar = XferVar Or BSET(6)
            Else
                XferVar = XferVar And BCLR(6)
            End If
            If ChckBx_Cnfg_SmsEnb.Checked = True Then
                XferVar = XferVar Or BSET(5)
            Else
                XferVar = XferVar And BCLR(5)
            End If
            If ChckBx_Cnfg_EthrntEnb.Checked = True Then
                XferVar = XferVar Or BSET(8)
            Else
                XferVar = XferVar And BCLR(8)
            End If
            If ChckBx_Cnfg_SmsOnMnChng.Checked = True Then
                XferVar = XferVar Or BSET(14)
            Else
                XferVar = XferVar And BCLR(14)
            End If
            If ChckBx_Cnfg_Rs485Enb.Checked = True Then
                XferVar = XferVar Or BSET(7)
            Else
                XferVar = XferVar And BCLR(7)
            End If
            CnfgPrgPrm.BitParam(0) = XferVar

            'Strings: EngSrlNum, SiteId, MsgNum1, MsgNum2, MsgNum3, MsgNum4, MsgSrvcNum, ApnNm, ApnUsrNm, ApnUsrPsw, DnsIPAdd, RbwSrvrAdr1, RbwSrvrAdr2, EMailAdr1a, EMailAdr1b, EMailAdr2a, EMailAdr2b, EMailAdr3a, EMailAdr3b, EMailServer1, EMailServer2, EMailAccnt, EMailPswrd, WifiSSID, WifiPass:
            XferStr = StrToChr(MskdTxtBx_Cnfg_EngSrlNum.Text)
            ' ReDim Preserve fits the text to the fixed field length. Extra bytes are dropped and
            ' missing ones are added as 0. The same pattern is used for every string field below.
            ReDim Preserve XferStr(0 To CnfgCommPrm.EngineSerialNo.Length - 1)
            CnfgCommPrm.EngineSerialNo = XferStr

            XferStr = StrToChr(MskdTxtBx_Cnfg_SiteId.Text)
            ReDim Preserve XferStr(0 To CnfgCommPrm.EngineSiteID.Length - 1)
            CnfgCommPrm.EngineSiteID = XferStr


            XferStr = StrToChr(MskdTxtBx_Cnfg_MsgNum1.Text)
            ReDim Preserve XferStr(0 To CnfgCommPrm.PhoneNumber1.Length - 1)
            CnfgCommPrm.PhoneNumber1 = XferStr

            XferStr = StrToChr(MskdTxtBx_Cnfg_MsgNum2.Text)
            ReDim Preserve XferStr(0 To CnfgCommPrm.PhoneNumber2.Length - 1)
            CnfgCommPrm.PhoneNumber2 = XferStr

            XferStr = StrToChr(MskdTxtBx_Cnfg_MsgNum3.Text)
            ReDim Preserve XferStr(0 To CnfgCommPrm.PhoneNumber3.Length - 1)
            CnfgCommPrm.PhoneNumber3 = XferStr

            XferStr = StrToChr(MskdTxtBx_Cnfg_MsgNum4.Text)
            ReDim Preserve XferStr(0 To CnfgCommPrm.PhoneNumber4.Length - 1)
            CnfgCommPrm.PhoneNumber4 = XferStr


            XferStr = StrToChr(MskdTxtBx_Cnfg_MsgSrvcNum.Text)
            ReDim Preserve XferStr(0 To CnfgCommPrm.SMSServCenterNo.Length - 1)
            CnfgCommPrm.SMSServCenterNo = XferStr

            'Show Text Box on Configuration page update:
            XferStr = StrToChr(MskdTxtBx_Cnfg_ApnNm.Text)
            ReDim Preserve XferStr(0 To CnfgCommPrm.APNName.Length + CnfgIOPrm.APNNameExtn.Length - 1)
            ' The APN text is split across two fields. The first APNName.Length bytes go to
            ' CnfgCommPrm.APNName and the following APNNameExtn.Length bytes go to
            ' CnfgIOPrm.APNNameExtn. With a 20-byte APNName, byte 20 of the text becomes byte 0 of
            ' the extension.
            ModXferStr = New Byte((CnfgCommPrm.APNName.Length) - 1) {}
            For ByteIdx = 0 To CnfgCommPrm.APNName.Length - 1
                ' Unlike the ReDim pattern, these loops index XferStr directly. XferStr is sized
                ' above to APNName.Length plus APNNameExtn.Length bytes, so every index used
                ' here is in range.
                ModXferStr(ByteIdx) = XferStr(ByteIdx)
            Next ByteIdx
            ReDim Preserve ModXferStr(0 To CnfgCommPrm.APNName.Length - 1)
            CnfgCommPrm.APNName = ModXferStr

            ModXferStr = New Byte((CnfgIOPrm.APNNameExtn.Length) - 1) {}
            For ByteIdx = 0 To CnfgIOPrm.APNNameExtn.Length - 1
                ' The offset APNName.Length continues the split where the first part stopped, so
                ' the two fields must keep this order.
                ModXferStr(ByteIdx) = XferStr(CnfgCommPrm.APNName.Length + ByteIdx)
            Next ByteIdx
            ReDim Preserve ModXferStr(0 To CnfgIOPrm.APNNameExtn.Length - 1)
            CnfgIOPrm.APNNameExtn = ModXferStr

            'Show Text Box on Configuration page update:
            XferStr = StrToChr(MskdTxtBx_Cnfg_ApnUsrNm.Text)
            ReDim Preserve XferStr(0 To CnfgCommPrm.APNUserName.Length - 1)
            CnfgCommPrm.APNUserName = XferStr

            'Show Text Box on Configuration page update:
            XferStr = StrToChr(MskdTxtBx_Cnfg_ApnUsrPsw.Text)
            ReDim Preserve XferStr(0 To CnfgCommPrm.APNPassword.Length - 1)
            CnfgCommPrm.APNPassword = XferStr

            XferStr = CnfgInStr4Prm.DNSIpConfAddress
            ReDim Preserve XferStr(0 To CnfgInStr4Prm.DNSIpConfAddress.Length - 1)
            CnfgInStr4Prm.DNSIpConfAddress = XferStr

            'Show Text Box on Configuration page update:
            XferStr = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr1.Text)
            ReDim Preserve XferStr(0 To CnfgPrgPrm.RbwSrvrAddr1.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr1 = XferStr

            'Show Text Box on Configuration page update:
            XferStr = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr2.Text)
            ReDim Preserve XferStr(0 To CnfgPrgPrm.RbwSrvrAddr2.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr2 = XferStr

            'Show Text Box on Configuration page update:
            XferStr = StrToChr(MskdTxtBx_Cnfg_EMailAdr1a.Text)
            ReDim Preserve XferStr(0 To CnfgIOPrm.EMailAddress1a.Length - 1)
            CnfgIOPrm.EMailAddress1a = XferStr

            'Show Text Box on Configuration page update:
            XferStr = StrToChr(MskdTxtBx_Cnfg_EMailAdr1b.Text)
            ReDim Preserve XferStr(0 To CnfgIOPrm.EMailAddress1b.Length - 1)
            CnfgIOPrm.EMailAddress1b = XferStr

            'Show Text Box on Configuration page update:
            XferStr = StrToChr(MskdTxtBx_Cnfg_EMailAdr2a.Text)
            ReDim Preserve XferStr(0 To CnfgExtrPrm.EMailAddress2a.Length - 1)
            CnfgExtrPrm.EMailAddress2a = XferStr

            'Show Text Box on Configuration page update:
            XferStr = StrToChr(MskdTxtBx_Cnfg_EMailAdr2b.Text)
            ReDim Preserve XferStr(0 To CnfgExtrPrm.EMailAddress2b.Length - 1)
            CnfgExtrPrm.EMailAddress2b = XferStr

            'Show Text Box on Configuration page update:
            XferStr = StrToChr(MskdTxtBx_Cnfg_EMailAdr3a.Text)
            ReDim Preserve XferStr(0 To CnfgExtrPrm.EMailAddress3a.Length - 1)
            CnfgExtrPrm.EMailAddress3a = XferStr

            'Show Text Box on Configuration page update:
            XferStr = StrToChr(MskdTxtBx_Cnfg_EMailAdr3b.Text)
            ReDim Preserve XferStr(0 To CnfgExtrPrm.EMailAddress3b.Length - 1)
            CnfgExtrPrm.EMailAddress3b = XferStr


            'Show Text Box on Configuration page update:
            XferStr = StrToChr(MskdTxtBx_Cnfg_EMailServer1.Text)
            ReDim Preserve XferStr(0 To CnfgElcPrm.EMailServerName1.Length - 1)
            CnfgElcPrm.EMailServerName1 = XferStr

            'Show Text Box on Configuration page update:
            XferStr = StrToChr(MskdTxtBx_Cnfg_EMailServer2.Text)
            ReDim Preserve XferStr(0 To CnfgElcPrm.EMailServerName2.Length - 1)
            CnfgElcPrm.EMailServerName2 = XferStr

            'Show Text Box on Configuration page update:
            XferStr = StrToChr(MskdTxtBx_Cnfg_EMailAccnt.Text)
            ReDim Preserve XferStr(0 To CnfgElcPrm.EMailAccntName.Length - 1)
            CnfgElcPrm.EMailAccntName = XferStr

            'Show Text Box on Configuration page update:
            XferStr = StrToChr(MskdTxtBx_Cnfg_EMailPswrd.Text)
            ReDim Preserve XferStr(0 To CnfgElcPrm.EMailPswrd.Length - 1)
            CnfgElcPrm.EMailPswrd = XferStr

            XferStr = StrToChr(MskdTxtBx_Cnfg_SSID.Text)
            ReDim Preserve XferStr(0 To CnfgExtrPrm.WifiSSID.Length - 1)
            CnfgExtrPrm.WifiSSID = XferStr

            XferStr = StrToChr(MskdTxtBx_Cnfg_WifiPass.Text)
            ReDim Preserve XferStr(0 To CnfgExtrPrm.WifiPassword.Length - 1)
            CnfgExtrPrm.WifiPassword = XferStr

            'Show Text Box on Configuration page update:
            CnfgCommPrm.NetworkIP(0) = NumUpDwn_Cnfg_NtwIpOct1.Value
            'Show Text Box on Configuration page update:
            CnfgCommPrm.NetworkIP(1) = NumUpDwn_Cnfg_NtwIpOct2.Value
            'Show Text Box on Configuration page update:
            CnfgCommPrm.NetworkIP(2) = NumUpDwn_Cnfg_NtwIpOct3.Value
            'Show Text Box on Configuration page update:
            CnfgCommPrm.NetworkIP(3) = NumUpDwn_Cnfg_NtwIpOct4.Value
            'Show Text Box on Configuration page update:
            CnfgCommPrm.GatewayIP(0) = NumUpDwn_Cnfg_GwyIpOct1.Value
            'Show Text Box on Configuration page update:
            CnfgCommPrm.GatewayIP(1) = NumUpDwn_Cnfg_GwyIpOct2.Value
            'Show Text Box on Configuration page update:
            CnfgCommPrm.GatewayIP(2) = NumUpDwn_Cnfg_GwyIpOct3.Value
            'Show Text Box on Configuration page update:
            CnfgCommPrm.GatewayIP(3) = NumUpDwn_Cnfg_GwyIpOct4.Value
            'Show Text Box on Configuration page update:
            CnfgCommPrm.SubnetMask(0) = NumUpDwn_Cnfg_SubMskOct1.Value
            'Show Text Box on Configuration page update:
            CnfgCommPrm.SubnetMask(1) = NumUpDwn_Cnfg_SubMskOct2.Value
            'Show Text Box on Configuration page update:
            CnfgCommPrm.SubnetMask(2) = NumUpDwn_Cnfg_SubMskOct3.Value
            'Show Text Box on Configuration page update:
            CnfgCommPrm.SubnetMask(3) = NumUpDwn_Cnfg_SubMskOct4.Value

        Catch ex As Exception
            ' The message box never runs, so an exception returns without any notice to the user.
            If False Then
                MsgBox("GetPageCommConfig() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    'Standard Input Configuration Page:
    Private Sub GetPageStdInConfig()
        'This subroutine gets the local variables from the Standard Input Configuration  and stores them in the memory locations before EEPROM modification.
        'both download and upload data.
        Dim DigInData As INDataPars
        ' The four digital inputs follow the same steps. Each one's combo selections are combined
        ' by RevParseInputData into the word stored in DigINParam(n).
        Dim DigInVar As UInt16
        Dim XferStr() As Byte
        Try
            ' The position of the item in each combo list is the value stored, so reordering the
            ' list items changes the codes sent to the device.
            DigInData.InpFunc = CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex
            DigInData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN01.SelectedIndex
            DigInData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN01.SelectedIndex
            DigInData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN01.SelectedIndex
            DigInData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN01.SelectedIndex
            DigInData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN01.SelectedIndex
            DigInData.InpDly = CmbBx_Cnfg_IDly_DigIN01.SelectedIndex
            ' DigInData is reused for every input. All seven fields are assigned again before each
            ' call, so nothing carries over from the previous input.
            DigInVar = RevParseInputData(DigInData)
            CnfgIOPrm.DigINParam(0) = DigInVar
            ' A name string is written only when function index 0 is selected. For any other
            ' function, DigIN01Str keeps its previous bytes.
            If CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex = 0 Then
                XferStr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN01.Text)
                ReDim Preserve XferStr(0 To CnfgInStr1Prm.DigIN01Str.Length - 1)
                CnfgInStr1Prm.DigIN01Str = XferStr
            End If

            DigInData.InpFunc = CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex
            DigInData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN02.SelectedIndex
            DigInData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN02.SelectedIndex
            DigInData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN02.SelectedIndex
            DigInData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN02.SelectedIndex
            DigInData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN02.SelectedIndex
            DigInData.InpDly = CmbBx_Cnfg_IDly_DigIN02.SelectedIndex
            DigInVar = RevParseInputData(DigInData)
            CnfgIOPrm.DigINParam(1) = DigInVar
            If CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex = 0 Then
                XferStr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN02.Text)
                ReDim Preserve XferStr(0 To CnfgInStr1Prm.DigIN02Str.Length - 1)
                CnfgInStr1Prm.DigIN02Str = XferStr
            End If

            DigInData.InpFunc = CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex
            DigInData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN03.SelectedIndex
            DigInData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN03.SelectedIndex
            DigInData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN03.SelectedIndex
            DigInData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN03.SelectedIndex
            DigInData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN03.SelectedIndex
            DigInData.InpDly = CmbBx_Cnfg_IDly_DigIN03.SelectedIndex
            DigInVar = RevParseInputData(DigInData)
            CnfgIOPrm.DigINParam(2) = DigInVar
            If CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex = 0 Then
                XferStr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN03.Text)
                ReDim Preserve XferStr(0 To CnfgInStr1Prm.DigIN03Str.Length - 1)
                CnfgInStr1Prm.DigIN03Str = XferStr
            End If

            DigInData.InpFunc = CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex
            DigInData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN04.SelectedIndex
            DigInData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN04.SelectedIndex
            DigInData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN04.SelectedIndex
            DigInData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN04.SelectedIndex
            DigInData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN04.SelectedIndex
            DigInData.InpDly = CmbBx_Cnfg_IDly_DigIN04.SelectedIndex
            DigInVar = RevParseInputData(DigInData)
            CnfgIOPrm.DigINParam(3) = DigInVar
            If CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex = 0 Then
                XferStr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN04.Text)
                ReDim Preserve XferStr(0 To CnfgInStr1Prm.DigIN04Str.Length - 1)
                CnfgInStr1Prm.DigIN04Str = XferStr
            End If

        Catch ex As Exception
            ' The message box never runs, so an exception stops the remaining inputs without any
            ' notice.
            If False Then
                MsgBox("GetPageStdInConfig() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    'Standard Output Configuration Page:
    Private Sub GetPageStdOutConfig()
        'This subroutine gets the local variables from the Standard Output Configuration  and stores them in the memory locations before EEPROM modification.
        'both download and upload data.

        Try
            'Show Combo Box on Configuration page update:
            CnfgIOPrm.DigOUTParam(0) = CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex
            'Show Combo Box on Configuration page update:
            CnfgIOPrm.DigOUTParam(1) = CmbBx_Cnfg_Fnc_DigOUT02.SelectedIndex
            'Show Combo Box on Configuration page update:
            CnfgIOPrm.DigOUTParam(2) = CmbBx_Cnfg_Fnc_DigOUT03.SelectedIndex
            'Show Combo Box on Configuration page update:
            CnfgIOPrm.DigOUTParam(3) = CmbBx_Cnfg_Fnc_DigOUT04.SelectedIndex
            'Show Combo Box on Configuration page update:
            CnfgIOPrm.DigOUTParam(4) = CmbBx_Cnfg_Fnc_DigOUT05.SelectedIndex
        Catch ex As Exception
            ' The message box never runs, so an exception stops the remaining outputs without any
            ' notice.
            If False Then
                MsgBox("GetPageStdOutConfig() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    'Send List Configuration Page 1:
    Private Sub GetPageSnd1Config()
        'This subroutine gets the local variables from the Send List Configuration Page 1  and stores them in the memory locations before EEPROM modification.
        'both download and upload data.
        Dim LoopVar As Integer
        Dim InLoopVar As Integer
        Dim SndData As SndTypDataPars
        Dim SndVar As UInt16
        Dim XferStr() As Byte
        ' Builds the first sender's type word, its four limits, its 16-row table and its three
        ' text fields in CnfgSnd01Prm.
        Try
            SndData.SndTyp = CmbBx_SndTyp_Snd1.SelectedIndex
            ' Clearing UnUsed keeps that part of the packed word defined instead of leaving an old
            ' value.
            SndData.UnUsed = 0
            SndData.AlarmLvl = CmbBx_AlrmTyp_Snd1.SelectedIndex
            SndData.AlarmHnd = CmbBx_AlrmHndl_Snd1.SelectedIndex
            SndData.AlarmOpn = CmbBx_OpnAlrm_Snd1.SelectedIndex
            ' Each limit has a flag in the type word and a value field. A disabled limit stores 0
            ' in both, so a 0 limit value alone does not tell whether the limit is enabled.
            If ChckBx_LowAlrmEnb_Snd1.Checked = True Then
                SndData.LoAlrm = 1
                ' The limit is stored in tenths, so 12.3 becomes 123. The value must stay within
                ' Short range, -3276.8 to 3276.7. A larger value makes CShort throw, and the Catch
                ' ends the method before the type word is stored.
                CnfgSnd01Prm.Snd0LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd1.Value * 10) 'Divide by 10.
            Else
                SndData.LoAlrm = 0
                CnfgSnd01Prm.Snd0LowAlrmLim = 0
            End If
            If ChckBx_LowWarnEnb_Snd1.Checked = True Then
                SndData.LoWarn = 1
                CnfgSnd01Prm.Snd0LowWarnLim = CShort(NumUpDwn_LowWarn_Snd1.Value * 10) 'Divide by 10.
            Else
                SndData.LoWarn = 0
                CnfgSnd01Prm.Snd0LowWarnLim = 0
            End If
            If ChckBx_HighAlrmEnb_Snd1.Checked = True Then
                SndData.HiAlrm = 1
                CnfgSnd01Prm.Snd0HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd1.Value * 10) 'Divide by 10.
            Else
                SndData.HiAlrm = 0
                CnfgSnd01Prm.Snd0HighAlrmLim = 0
            End If
            If ChckBx_HighWarnEnb_Snd1.Checked = True Then
                SndData.HiWarn = 1
                CnfgSnd01Prm.Snd0HighWarnLim = CShort(NumUpDwn_HighWarn_Snd1.Value * 10) 'Divide by 10.
            Else
                SndData.HiWarn = 0
                CnfgSnd01Prm.Snd0HighWarnLim = 0
            End If
            ' The type word is built only after all four limit flags are known, so it must stay
            ' below the limit checks.
            SndVar = RevParseSndData(SndData)
            CnfgSnd01Prm.Snd0TypParam = SndVar

            ' The 16 by 2 table for sender 0 is flattened row by row. Row n, column 0 goes to
            ' element 2n and column 1 goes to element 2n+1, so row 3 fills elements 6 and 7.
            For LoopVar = 0 To 15
                'Show Table cells in a DataGridView, and update accordingly:
                CnfgSnd01Prm.Snd0Table(2 * LoopVar) = SndTable(0, LoopVar, 0)
                CnfgSnd01Prm.Snd0Table(2 * LoopVar + 1) = SndTable(0, LoopVar, 1)
            Next LoopVar

            ' FlushToChr runs before the copies because each copy writes only as many bytes as the
            ' new text has. Anything past that keeps what FlushToChr left, not the old text.
            FlushToChr(CnfgSnd01Prm.Snd0NameStr, CType(" ", Char))
            FlushToChr(CnfgSnd01Prm.Snd0LowAlrmStr, CType(" ", Char))
            FlushToChr(CnfgSnd01Prm.Snd0HighAlrmStr, CType(" ", Char))
            'Show text Box on Send Item Configuration Page update:
            XferStr = StrToChr(MskdTxtBx_SndName_Snd1.Text)
            ' The loop is bounded by the text length, not the field length. Text longer than
            ' Snd0NameStr throws, and the Catch skips the remaining strings. The same rule holds
            ' for the two alarm strings below.
            For InLoopVar = 0 To XferStr.Length - 1
                CnfgSnd01Prm.Snd0NameStr(InLoopVar) = XferStr(InLoopVar)
            Next InLoopVar

            'Show text Box on Send Item Configuration Page update:
            XferStr = StrToChr(MskdTxtBx_LowAlrm_Snd1.Text)
            For InLoopVar = 0 To XferStr.Length - 1
                CnfgSnd01Prm.Snd0LowAlrmStr(InLoopVar) = XferStr(InLoopVar)
            Next InLoopVar

            'Show text Box on Send Item Configuration Page update:
            XferStr = StrToChr(MskdTxtBx_HighAlrm_Snd1.Text)
            For InLoopVar = 0 To XferStr.Length - 1
                CnfgSnd01Prm.Snd0HighAlrmStr(InLoopVar) = XferStr(InLoopVar)
            Next InLoopVar

        Catch ex As Exception
            ' The message box reports an exception to the user before returning.
            MsgBox("GetPageSnd1Config() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub


End Class
End Namespace
