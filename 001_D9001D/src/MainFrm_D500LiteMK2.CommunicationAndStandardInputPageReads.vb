' Copies the communication page and the standard digital-input page of the configuration form into
' the shared parameter structures CnfgPrgPrm, CnfgCommPrm, CnfgIOPrm, CnfgExtrPrm, CnfgElcPrm and
' CnfgInStr1Prm. GetPageCommConfig stores list positions and spinner values in word registers and
' scales latitude and longitude into 32-bit words. It also folds six check boxes into one flag
' word and turns each text field into a byte array sized to its target field. GetPageStdInConfig
' builds one INDataPars record per input, converts it with RevParseInputData into a 16-bit word,
' and stores the input's label text only for function selection 0. Both procedures write fields in
' place in a fixed order and swallow any exception, so a failure part way leaves earlier fields
' updated and later ones as they were.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Management
Imports Microsoft.VisualBasic.PowerPacks

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    ''------------------------------------------------------------------------------------
    '' FUNCTION      : GetPageCommConfig
    ''------------------------------------------------------------------------------------
    '' RETURNS       :	none
    ''
    Private Sub GetPageCommConfig()
        Dim lTempSPrm As UInt16
        Dim lTempIDx As Integer
        Dim lTempEAddr() As Byte
        Dim lTempESADx() As Byte

        Dim lTempDLat As Decimal
        Dim lTempDLon As Decimal
        Dim lTmpDWrd1 As UInt32
        Dim lTmpDWrd2 As UInt32

        ' Any exception here, such as a value too large for CUShort or CByte or a target array
        ' that is Nothing, ends the copy at that step without a message. Everything assigned
        ' before it stays changed and everything after it keeps its old value.
        Try

            ' A combo box's SelectedIndex is stored as-is, so the order of items in each list must
            ' match the numbering the register expects.
            CnfgPrgPrm.SRegParam(9) = CmbBx_Cnfg_MdmSlct.SelectedIndex
            CnfgPrgPrm.SRegParam(10) = CmbBx_Cnfg_MdmBaud.SelectedIndex
            ' CUShort rounds the spinner's decimal value to a whole number and throws outside 0 to
            ' 65535, so the control's range must stay inside that span.
            CnfgPrgPrm.SRegParam(13) = CUShort(NumUpDwn_Cnfg_ModBusAdr.Value)
            CnfgPrgPrm.SRegParam(14) = CmbBx_Cnfg_Rs485_Baud.SelectedIndex

            CnfgPrgPrm.SRegParam(45) = CUShort(NumUpDwn_Cnfg_RbwSrvrPort1.Value)
            CnfgPrgPrm.SRegParam(46) = CUShort(NumUpDwn_Cnfg_RbwSrvrPort2.Value)

            CnfgPrgPrm.SRegParam(51) = CUShort(NumUpDwn_Cnfg_RbwRfrsh.Value)
            CnfgPrgPrm.SRegParam(53) = CUShort(NumUpDwn_Cnfg_ModBusTcpPort.Value)
            CnfgPrgPrm.SRegParam(54) = CUShort(NumUpDwn_Cnfg_SmtpPort.Value)

            ' Coordinates are stored as whole millionths of a degree, for example 12.345678
            ' becomes 12345678.
            lTempDLat = NmUpDown_Latitude.Value
            If lTempDLat < 0 Then
                ' For a negative value, subtracting one from the scaled integer and masking to 32
                ' bits stores the bitwise inverse of its magnitude. For example, -1.5 gives
                ' -1500000, then -1500001, which is stored as 4293467295, the inverse of 1500000.
                ' CInt limits the scaled value to the Int32 range.
                lTmpDWrd1 = CUInt((CInt(lTempDLat * 1000000) - 1L) And &HFFFFFFFFL)
            Else
                lTmpDWrd1 = CUInt(lTempDLat * 1000000)
            End If
            ' DRegParam(0) holds latitude and DRegParam(1) holds longitude, both in the encoding
            ' above.
            CnfgPrgPrm.DRegParam(0) = lTmpDWrd1

            lTempDLon = NmUpDown_Longitude.Value
            If lTempDLon < 0 Then
                ' Longitude uses the same encoding as latitude; a scaled value of 180000000 still
                ' fits in Int32 before masking.
                lTmpDWrd2 = CUInt((CInt(lTempDLon * 1000000) - 1L) And &HFFFFFFFFL)
            Else
                lTmpDWrd2 = CUInt(lTempDLon * 1000000)
            End If
            CnfgPrgPrm.DRegParam(1) = lTmpDWrd2

            ' The flag word starts from its stored value rather than zero. Each check box below
            ' only ORs in BSET or ANDs with BCLR for its own bit number, so positions none of
            ' these six boxes handle carry over.
            lTempSPrm = CnfgPrgPrm.BitParam(0)

            If ChckBx_Cnfg_GprsEnb.Checked = True Then
                lTempSPrm = lTempSPrm Or BSET(6)             'Gprs Mdm Enabled
            Else
                lTempSPrm = lTempSPrm And BCLR(6)
            End If

            If ChckBx_Cnfg_SmsEnb.Checked = True Then
                lTempSPrm = lTempSPrm Or BSET(5)             'GSM Enabled
            Else
                lTempSPrm = lTempSPrm And BCLR(5)
            End If
            If ChckBx_Cnfg_EthrntEnb.Checked = True Then
                lTempSPrm = lTempSPrm Or BSET(8)             'Eth
            Else
                lTempSPrm = lTempSPrm And BCLR(8)
            End If
            If ChckBx_Cnfg_SmsOnMnChng.Checked = True Then
                lTempSPrm = lTempSPrm Or BSET(14)             'SMS on Mains Chng
            Else
                lTempSPrm = lTempSPrm And BCLR(14)
            End If

            If ChckBx_Cnfg_AnctrMd.Checked = True Then
                lTempSPrm = lTempSPrm Or BSET(1)             'AUTO
            Else
                lTempSPrm = lTempSPrm And BCLR(1)
            End If

            'RS485
            If ChckBx_Cnfg_Rs485Enb.Checked = True Then
                lTempSPrm = lTempSPrm Or BSET(7)
            Else
                lTempSPrm = lTempSPrm And BCLR(7)
            End If

            ' The combined flags are written back once, after all six check boxes have been
            ' applied to the local copy.
            CnfgPrgPrm.BitParam(0) = lTempSPrm

            'text box values
            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_EngSrlNum.Text)
            ' ReDim Preserve cuts off bytes beyond the field length and fills a shorter result
            ' with zero bytes, so the stored field always keeps its original size.
            ReDim Preserve lTempEAddr(0 To CnfgCommPrm.EngineSerialNo.Length - 1)
            CnfgCommPrm.EngineSerialNo = lTempEAddr

            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_SiteId.Text)
            ReDim Preserve lTempEAddr(0 To CnfgCommPrm.EngineSiteID.Length - 1)
            CnfgCommPrm.EngineSiteID = lTempEAddr

            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_MsgNum1.Text)
            ReDim Preserve lTempEAddr(0 To CnfgCommPrm.PhoneNumber1.Length - 1)
            CnfgCommPrm.PhoneNumber1 = lTempEAddr

            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_MsgNum2.Text)
            ReDim Preserve lTempEAddr(0 To CnfgCommPrm.PhoneNumber2.Length - 1)
            CnfgCommPrm.PhoneNumber2 = lTempEAddr

            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_MsgNum3.Text)
            ReDim Preserve lTempEAddr(0 To CnfgCommPrm.PhoneNumber3.Length - 1)
            CnfgCommPrm.PhoneNumber3 = lTempEAddr

            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_MsgNum4.Text)
            ReDim Preserve lTempEAddr(0 To CnfgCommPrm.PhoneNumber4.Length - 1)
            CnfgCommPrm.PhoneNumber4 = lTempEAddr

            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_MsgSrvcNum.Text)
            ReDim Preserve lTempEAddr(0 To CnfgCommPrm.SMSServCenterNo.Length - 1)
            CnfgCommPrm.SMSServCenterNo = lTempEAddr

            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_ApnNm.Text)
            ' The APN text is sized to two fields joined end to end. Its first APNName.Length
            ' bytes go to CnfgCommPrm.APNName and the rest go to CnfgIOPrm.APNNameExtn. For
            ' example, were each field 16 bytes, a 20-character name would fill APNName and leave
            ' 4 bytes plus 12 zero bytes in the extension.
            ReDim Preserve lTempEAddr(0 To CnfgCommPrm.APNName.Length + CnfgIOPrm.APNNameExtn.Length - 1)

            ' A fresh array is built for each part, so the two fields get separate arrays instead
            ' of sharing the combined buffer.
            ReDim lTempESADx(0 To CnfgCommPrm.APNName.Length - 1)
            For lTempIDx = 0 To CnfgCommPrm.APNName.Length - 1
                lTempESADx(lTempIDx) = lTempEAddr(lTempIDx)
            Next lTempIDx
            ReDim Preserve lTempESADx(0 To CnfgCommPrm.APNName.Length - 1)
            CnfgCommPrm.APNName = lTempESADx

            ReDim lTempESADx(0 To CnfgIOPrm.APNNameExtn.Length - 1)
            For lTempIDx = 0 To CnfgIOPrm.APNNameExtn.Length - 1
                ' The offset APNName.Length skips the bytes already placed in APNName; this relies
                ' on the combined buffer sized above being long enough for both fields.
                lTempESADx(lTempIDx) = lTempEAddr(CnfgCommPrm.APNName.Length + lTempIDx)
            Next lTempIDx
            ReDim Preserve lTempESADx(0 To CnfgIOPrm.APNNameExtn.Length - 1)
            CnfgIOPrm.APNNameExtn = lTempESADx


            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_ApnUsrNm.Text)
            ReDim Preserve lTempEAddr(0 To CnfgCommPrm.APNUserName.Length - 1)
            CnfgCommPrm.APNUserName = lTempEAddr

            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_ApnUsrPsw.Text)
            ReDim Preserve lTempEAddr(0 To CnfgCommPrm.APNPassword.Length - 1)
            CnfgCommPrm.APNPassword = lTempEAddr

            ' Both server addresses go into CnfgPrgPrm, unlike most other text fields, which go
            ' into the communication, IO, extra or e-mail structures.
            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr1.Text)
            ReDim Preserve lTempEAddr(0 To CnfgPrgPrm.RbwSrvrAddr1.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr1 = lTempEAddr


            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr2.Text)
            ReDim Preserve lTempEAddr(0 To CnfgPrgPrm.RbwSrvrAddr2.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr2 = lTempEAddr


            ' Each e-mail address is split over two controls, "a" and "b", and each part is
            ' truncated or padded to its own field independently.
            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_EMailAdr1a.Text)
            ReDim Preserve lTempEAddr(0 To CnfgIOPrm.EMailAddress1a.Length - 1)
            CnfgIOPrm.EMailAddress1a = lTempEAddr

            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_EMailAdr1b.Text)
            ReDim Preserve lTempEAddr(0 To CnfgIOPrm.EMailAddress1b.Length - 1)
            CnfgIOPrm.EMailAddress1b = lTempEAddr


            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_EMailAdr2a.Text)
            ReDim Preserve lTempEAddr(0 To CnfgExtrPrm.EMailAddress2a.Length - 1)
            CnfgExtrPrm.EMailAddress2a = lTempEAddr

            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_EMailAdr2b.Text)
            ReDim Preserve lTempEAddr(0 To CnfgExtrPrm.EMailAddress2b.Length - 1)
            CnfgExtrPrm.EMailAddress2b = lTempEAddr

            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_EMailAdr3a.Text)
            ReDim Preserve lTempEAddr(0 To CnfgExtrPrm.EMailAddress3a.Length - 1)
            CnfgExtrPrm.EMailAddress3a = lTempEAddr

            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_EMailAdr3b.Text)
            ReDim Preserve lTempEAddr(0 To CnfgExtrPrm.EMailAddress3b.Length - 1)
            CnfgExtrPrm.EMailAddress3b = lTempEAddr

            ' The server names, account name and password all land in CnfgElcPrm, with the same
            ' truncate-or-pad rule.
            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_EMailServer1.Text)
            ReDim Preserve lTempEAddr(0 To CnfgElcPrm.EMailServerName1.Length - 1)
            CnfgElcPrm.EMailServerName1 = lTempEAddr

            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_EMailServer2.Text)
            ReDim Preserve lTempEAddr(0 To CnfgElcPrm.EMailServerName2.Length - 1)
            CnfgElcPrm.EMailServerName2 = lTempEAddr


            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_EMailAccnt.Text)
            ReDim Preserve lTempEAddr(0 To CnfgElcPrm.EMailAccntName.Length - 1)
            CnfgElcPrm.EMailAccntName = lTempEAddr


            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_EMailPswrd.Text)
            ReDim Preserve lTempEAddr(0 To CnfgElcPrm.EMailPswrd.Length - 1)
            CnfgElcPrm.EMailPswrd = lTempEAddr


            ' The Wi-Fi name and password are stored in CnfgExtrPrm with the same fixed-length
            ' rule.
            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_SSID.Text)
            ReDim Preserve lTempEAddr(0 To CnfgExtrPrm.WifiSSID.Length - 1)
            CnfgExtrPrm.WifiSSID = lTempEAddr


            lTempEAddr = StrToChr(MskdTxtBx_Cnfg_WifiPass.Text)
            ReDim Preserve lTempEAddr(0 To CnfgExtrPrm.WifiPassword.Length - 1)
            CnfgExtrPrm.WifiPassword = lTempEAddr


            ' Each address octet is stored as one byte in control order from first to fourth.
            ' CByte rounds the spinner value and throws above 255, which would stop the copy at
            ' that octet.
            CnfgCommPrm.NetworkIP(0) = CByte(NumUpDwn_Cnfg_NtwIpOct1.Value)
            CnfgCommPrm.NetworkIP(1) = CByte(NumUpDwn_Cnfg_NtwIpOct2.Value)
            CnfgCommPrm.NetworkIP(2) = CByte(NumUpDwn_Cnfg_NtwIpOct3.Value)
            CnfgCommPrm.NetworkIP(3) = CByte(NumUpDwn_Cnfg_NtwIpOct4.Value)

            CnfgCommPrm.GatewayIP(0) = CByte(NumUpDwn_Cnfg_GwyIpOct1.Value)
            CnfgCommPrm.GatewayIP(1) = CByte(NumUpDwn_Cnfg_GwyIpOct2.Value)
            CnfgCommPrm.GatewayIP(2) = CByte(NumUpDwn_Cnfg_GwyIpOct3.Value)
            CnfgCommPrm.GatewayIP(3) = CByte(NumUpDwn_Cnfg_GwyIpOct4.Value)

            CnfgCommPrm.SubnetMask(0) = CByte(NumUpDwn_Cnfg_SubMskOct1.Value)
            CnfgCommPrm.SubnetMask(1) = CByte(NumUpDwn_Cnfg_SubMskOct2.Value)
            CnfgCommPrm.SubnetMask(2) = CByte(NumUpDwn_Cnfg_SubMskOct3.Value)
            CnfgCommPrm.SubnetMask(3) = CByte(NumUpDwn_Cnfg_SubMskOct4.Value)
        Catch ex As Exception
        End Try

    End Sub

    ''------------------------------------------------------------------------------------
    '' FUNCTION      : GetPageStdInConfig
    ''------------------------------------------------------------------------------------
    '' RETURNS       :	none
    ''
    Private Sub GetPageStdInConfig()
        Dim lTempSPrm As UInt16
        ' A single record is reused for all eight inputs. Every field is reassigned before each
        ' conversion, so no selection carries over from one input to the next.
        Dim lTempINDP As INDataPars
        Dim lTmpEAdr() As Byte
        Try
            With lTempINDP
                ' The seven combo boxes of an input fill the record's fields with their list
                ' positions, so their item order must match what RevParseInputData expects for
                ' each field.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN01.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN01.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN01.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN01.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN01.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN01.SelectedIndex

                ' RevParseInputData turns the record into the 16-bit word stored for this input.
                ' DigINParam(0) to DigINParam(7) correspond to inputs 01 to 08.
                lTempSPrm = RevParseInputData(lTempINDP)
                CnfgIOPrm.DigINParam(0) = lTempSPrm

                ' The label text is only copied when function selection 0 is chosen. For any other
                ' selection the label bytes already in CnfgInStr1Prm stay unchanged.
                If CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex = 0 Then
                    lTmpEAdr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN01.Text)
                    ' As on the communication page, the label bytes are truncated or zero-padded
                    ' to the fixed length of DigIN01Str.
                    ReDim Preserve lTmpEAdr(0 To CnfgInStr1Prm.DigIN01Str.Length - 1)
                    CnfgInStr1Prm.DigIN01Str = lTmpEAdr
                End If

                ' Input 02 repeats the same fill, convert and label steps, writing to
                ' DigINParam(1) and DigIN02Str.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN02.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN02.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN02.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN02.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN02.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN02.SelectedIndex

                lTempSPrm = RevParseInputData(lTempINDP)
                CnfgIOPrm.DigINParam(1) = lTempSPrm

                If CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex = 0 Then
                    lTmpEAdr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN02.Text)
                    ReDim Preserve lTmpEAdr(0 To CnfgInStr1Prm.DigIN02Str.Length - 1)
                    CnfgInStr1Prm.DigIN02Str = lTmpEAdr
                End If

                ' Input 03 follows the same pattern, storing its word in DigINParam(2) and its
                ' label, for function 0, in DigIN03Str.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN03.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN03.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN03.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN03.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN03.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN03.SelectedIndex

                lTempSPrm = RevParseInputData(lTempINDP)
                CnfgIOPrm.DigINParam(2) = lTempSPrm

                If CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex = 0 Then
                    lTmpEAdr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN03.Text)
                    ReDim Preserve lTmpEAdr(0 To CnfgInStr1Prm.DigIN03Str.Length - 1)
                    CnfgInStr1Prm.DigIN03Str = lTmpEAdr
                End If

                ' Input 04 uses DigINParam(3) and DigIN04Str.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN04.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN04.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN04.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN04.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN04.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN04.SelectedIndex

                lTempSPrm = RevParseInputData(lTempINDP)
                CnfgIOPrm.DigINParam(3) = lTempSPrm

                If CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex = 0 Then
                    lTmpEAdr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN04.Text)
                    ReDim Preserve lTmpEAdr(0 To CnfgInStr1Prm.DigIN04Str.Length - 1)
                    CnfgInStr1Prm.DigIN04Str = lTmpEAdr
                End If

                ' Input 05 uses DigINParam(4) and DigIN05Str.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN05.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN05.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN05.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN05.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN05.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN05.SelectedIndex

                lTempSPrm = RevParseInputData(lTempINDP)
                CnfgIOPrm.DigINParam(4) = lTempSPrm

                If CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex = 0 Then
                    lTmpEAdr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN05.Text)
                    ReDim Preserve lTmpEAdr(0 To CnfgInStr1Prm.DigIN05Str.Length - 1)
                    CnfgInStr1Prm.DigIN05Str = lTmpEAdr
                End If

                ' Input 06 uses DigINParam(5) and DigIN06Str.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN06.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN06.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN06.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN06.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN06.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN06.SelectedIndex

                lTempSPrm = RevParseInputData(lTempINDP)
                CnfgIOPrm.DigINParam(5) = lTempSPrm

                If CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex = 0 Then
                    lTmpEAdr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN06.Text)
                    ReDim Preserve lTmpEAdr(0 To CnfgInStr1Prm.DigIN06Str.Length - 1)
                    CnfgInStr1Prm.DigIN06Str = lTmpEAdr
                End If

                ' Input 07 uses DigINParam(6) and DigIN07Str.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN07.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN07.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN07.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN07.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN07.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN07.SelectedIndex

                lTempSPrm = RevParseInputData(lTempINDP)
                CnfgIOPrm.DigINParam(6) = lTempSPrm

                If CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex = 0 Then
                    lTmpEAdr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN07.Text)
                    ReDim Preserve lTmpEAdr(0 To CnfgInStr1Prm.DigIN07Str.Length - 1)
                    CnfgInStr1Prm.DigIN07Str = lTmpEAdr
                End If

                ' Input 08 is the last in the sequence; an exception in any earlier input leaves
                ' this one unwritten.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN08.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN08.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN08.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN08.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN08.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN08.SelectedIndex

                lTempSPrm = RevParseInputData(lTempINDP)
                CnfgIOPrm.DigINParam(7) = lTempSPrm

                ' As for the other inputs, a function selection other than 0 keeps the label
                ' already stored in DigIN08Str.
                If CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex = 0 Then
                    lTmpEAdr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN08.Text)
                    ReDim Preserve lTmpEAdr(0 To CnfgInStr1Prm.DigIN08Str.Length - 1)
                    CnfgInStr1Prm.DigIN08Str = lTmpEAdr
                End If

            End With

        Catch ex As Exception
        End Try

    End Sub
End Class
End Namespace
