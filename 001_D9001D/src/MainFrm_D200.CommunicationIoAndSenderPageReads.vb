' Copies what the user has entered on the configuration form's communication, digital input,
' digital output and two sender pages into the shared parameter structures (CnfgPrgPrm,
' CnfgCommPrm, CnfgIOPrm, CnfgSnd01Prm and others) that the rest of the form works from. Combo box
' indexes and spin box values are stored directly or scaled, and option sets are packed into
' 16-bit words through RevParseInputData and RevParseSndData. Single flags are set or cleared in
' BitParam(0) with BSET and BCLR. Text is turned into byte arrays with StrToChr and fitted to each
' field's fixed length, either by resizing or by overwriting a space-filled field. Each method
' catches every exception and returns quietly, so a failure part-way leaves the fields written
' before it updated and the later ones unchanged.
Imports AquaGauge._08_08_2008
Imports AquaGauge._03_29_2009
Imports System.ComponentModel.Component
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Xml.XPath

Imports System.IO.Ports
Imports System.Management
Imports System.Data.OleDb
Imports WMPLib

Namespace D9001D

Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form


#Region "COMM Page Configuration"
    '''<summary> GetPageCommConfig </summary>
    '''<remarks> </remarks>
    Private Sub GetPageCommConfig()
        ' Every assignment below runs in order inside one Try with an empty Catch, so an exception
        ' at any step skips all later fields without any message.
        Try
            Dim cValMask1, i As Integer
            Dim cAsciiStr1, cAsciiStr2 As Byte()
            Dim nval As Decimal
            Dim dval1, dval2 As UInteger

            ''---------------------------------------------------------------------------------------------
            '' Save the CnfgPrgPrm.SRegParam and CnfgPrgPrm.DRegParam values.
            ''---------------------------------------------------------------------------------------------
            CnfgPrgPrm.SRegParam(9) = CmbBx_Cnfg_MdmSlct.SelectedIndex
            ' Combo boxes store their SelectedIndex, which is -1 when nothing is selected, and
            ' that value is passed on unchanged.
            CnfgPrgPrm.SRegParam(10) = CmbBx_Cnfg_MdmBaud.SelectedIndex
            ' NumericUpDown.Value is a Decimal, so it is converted to the element type of
            ' SRegParam when it is assigned.
            CnfgPrgPrm.SRegParam(13) = NumUpDwn_Cnfg_ModBusAdr.Value
            CnfgPrgPrm.SRegParam(45) = NumUpDwn_Cnfg_RbwSrvrPort1.Value
            CnfgPrgPrm.SRegParam(46) = NumUpDwn_Cnfg_RbwSrvrPort2.Value
            CnfgPrgPrm.SRegParam(51) = NumUpDwn_Cnfg_RbwRfrsh.Value
            CnfgPrgPrm.SRegParam(53) = NumUpDwn_Cnfg_ModBusTcpPort.Value
            CnfgPrgPrm.SRegParam(54) = NumUpDwn_Cnfg_SmtpPort.Value
            ' Latitude is stored as a 32-bit word in millionths of a degree, and Convert rounds
            ' the scaled Decimal to the nearest integer, with ties going to even.
            nval = NmUpDown_Latitude.Value
            If nval < Decimal.Zero Then
                ' For a negative value the word holds the scaled value minus one in 32-bit two's
                ' complement, which is the bitwise complement of the magnitude. For example, -12.5
                ' gives -12500000, then -12500001, and the mask turns that into 4282467295, which
                ' equals NOT 12500000.
                dval1 = CUInt((-1L + Convert.ToInt32((nval * 1000000))) And &HFFFFFFFFL)
            Else
                ' Positive values are stored as is, so 45.123456 becomes 45123456.
                dval1 = Convert.ToUInt32((nval * 1000000))
            End If
            CnfgPrgPrm.DRegParam(0) = dval1

            ' Longitude uses the same encoding as latitude, and even 180 degrees scaled to
            ' 180000000 still fits in Int32 before the masking.
            nval = NmUpDown_Longitude.Value
            If nval < Decimal.Zero Then
                ' Same complement encoding as the latitude branch, so -0.000001 gives -1, then -2,
                ' which is stored as 4294967294.
                dval2 = CUInt((-1L + Convert.ToInt32((nval * 1000000))) And &HFFFFFFFFL)
            Else
                dval2 = Convert.ToUInt32((nval * 1000000))
            End If
            CnfgPrgPrm.DRegParam(1) = dval2

            ''-----------------------------------------------------------------------------------------------------
            '' Try to parse out and save the CnfgPrgPrm.BitParam structure.
            ''-----------------------------------------------------------------------------------------------------
            cValMask1 = CnfgPrgPrm.BitParam(0)
            ' BitParam(0) is read first and then changed, so any bits that these three masks do
            ' not touch keep the values they already had.
            If ChckBx_Cnfg_GprsEnb.Checked = True Then
                ' Each checkbox ORs in the BSET mask when it is checked and ANDs with the BCLR
                ' mask when it is not, so the bit always follows the checkbox state.
                cValMask1 = (cValMask1 Or BSET(6))
            Else
                cValMask1 = (cValMask1 And BCLR(6))
            End If
            If ChckBx_Cnfg_SmsEnb.Checked = True Then
                cValMask1 = (cValMask1 Or BSET(5))
            Else
                cValMask1 = (cValMask1 And BCLR(5))
            End If

            If ChckBx_Cnfg_SmsOnMnChng.Checked = True Then
                cValMask1 = (cValMask1 Or BSET(14))
            Else
                cValMask1 = (cValMask1 And BCLR(14))
            End If

            ' The updated mask is written back only after all three flags are applied.
            CnfgPrgPrm.BitParam(0) = cValMask1
            ''-----------------------------------------------------------------
            '' Try to parse out and save the CnfgCommPrm structure.
            ''-----------------------------------------------------------------
            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_EngSrlNum.Text)
            ' ReDim Preserve fits the text bytes to the structure field's fixed length. Longer
            ' text is cut off, and shorter text is padded with zero bytes, so an 8-byte field
            ' given "AB12" holds the 4 text bytes and then 4 zeros.
            ReDim Preserve cAsciiStr1(CnfgCommPrm.EngineSerialNo.Length - 1)
            ' Assigning the resized array replaces the field's array, and because of the ReDim
            ' above the field keeps its length.
            CnfgCommPrm.EngineSerialNo = cAsciiStr1

            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_SiteId.Text)
            ReDim Preserve cAsciiStr1(CnfgCommPrm.EngineSiteID.Length - 1)
            CnfgCommPrm.EngineSiteID = cAsciiStr1

            ' The four message phone numbers each go into their own fixed-length field, and each
            ' is cut or zero-padded the same way.
            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_MsgNum1.Text)
            ReDim Preserve cAsciiStr1(CnfgCommPrm.PhoneNumber1.Length - 1)
            CnfgCommPrm.PhoneNumber1 = cAsciiStr1
            ''----------------------------------------------------------------
            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_MsgNum2.Text)
            ReDim Preserve cAsciiStr1(CnfgCommPrm.PhoneNumber2.Length - 1)
            CnfgCommPrm.PhoneNumber2 = cAsciiStr1
            ''----------------------------------------------------------------
            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_MsgNum3.Text)
            ReDim Preserve cAsciiStr1(CnfgCommPrm.PhoneNumber3.Length - 1)
            CnfgCommPrm.PhoneNumber3 = cAsciiStr1
            ''----------------------------------------------------------------
            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_MsgNum4.Text)
            ReDim Preserve cAsciiStr1(CnfgCommPrm.PhoneNumber4.Length - 1)
            CnfgCommPrm.PhoneNumber4 = cAsciiStr1
            ''----------------------------------------------------------------
            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_MsgSrvcNum.Text)
            ' The service centre number follows the same cut-or-pad rule as the phone numbers.
            ReDim Preserve cAsciiStr1(CnfgCommPrm.SMSServCenterNo.Length - 1)
            CnfgCommPrm.SMSServCenterNo = cAsciiStr1
            ''----------------------------------------------------------------
            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_ApnNm.Text)
            ' One APN text is split across two fields in different structures: the first
            ' APNName.Length bytes go to CnfgCommPrm.APNName, and the bytes after that go to
            ' CnfgIOPrm.APNNameExtn.
            ReDim cAsciiStr2(CnfgCommPrm.APNName.Length - 1)
            ' This loop and the next one index cAsciiStr1 directly, so the bytes from StrToChr
            ' are first cut or padded with zero bytes to cover both field lengths together.
            ReDim Preserve cAsciiStr1(CnfgCommPrm.APNName.Length + CnfgIOPrm.APNNameExtn.Length - 1)
            ' Take a 16-byte APNName and a 20-character name: bytes 0 to 15 land here, and bytes
            ' 16 to 19 go to the extension in the next loop.
            For i = 0 To CnfgCommPrm.APNName.Length - 1
                cAsciiStr2(i) = cAsciiStr1(i)
            Next i
            ReDim Preserve cAsciiStr2(CnfgCommPrm.APNName.Length - 1)
            CnfgCommPrm.APNName = cAsciiStr2

            ReDim cAsciiStr2(CnfgIOPrm.APNNameExtn.Length - 1)
            ' The loop reads from offset APNName.Length, so the extension holds the overflow text
            ' followed by the zero padding added by the ReDim above.
            For i = 0 To CnfgIOPrm.APNNameExtn.Length - 1
                cAsciiStr2(i) = cAsciiStr1(CnfgCommPrm.APNName.Length + i)
            Next i
            ReDim Preserve cAsciiStr2(CnfgIOPrm.APNNameExtn.Length - 1)
            CnfgIOPrm.APNNameExtn = cAsciiStr2
            ''----------------------------------------------------------------
            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_ApnUsrNm.Text)
            ' The APN user name and password each fill a single field and are cut or zero-padded
            ' to that field's length.
            ReDim Preserve cAsciiStr1(CnfgCommPrm.APNUserName.Length - 1)
            CnfgCommPrm.APNUserName = cAsciiStr1
            ''----------------------------------------------------------------
            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_ApnUsrPsw.Text)
            ReDim Preserve cAsciiStr1(CnfgCommPrm.APNPassword.Length - 1)
            CnfgCommPrm.APNPassword = cAsciiStr1
            ''----------------------------------------------------------------
            cAsciiStr1 = CnfgInStr4Prm.DNSIpConfAddress
            ' Unlike the neighbouring fields, this one is not read from a control, so the DNS
            ' address bytes already in CnfgInStr4Prm are kept.
            ReDim Preserve cAsciiStr1(CnfgInStr4Prm.DNSIpConfAddress.Length - 1)
            CnfgInStr4Prm.DNSIpConfAddress = cAsciiStr1
            ''----------------------------------------------------------------
            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr1.Text)
            ' The two server addresses come from separate text boxes and go into CnfgPrgPrm, each
            ' fitted to its own field length.
            ReDim Preserve cAsciiStr1(CnfgPrgPrm.RbwSrvrAddr1.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr1 = cAsciiStr1
            ''----------------------------------------------------------------
            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr2.Text)
            ReDim Preserve cAsciiStr1(CnfgPrgPrm.RbwSrvrAddr2.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr2 = cAsciiStr1
            ''----------------------------------------------------------------
            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_EMailAdr1a.Text)
            ' Each e-mail address has an "a" box and a "b" box with separate fields. Address 1 is
            ' stored in CnfgIOPrm, and addresses 2 and 3 are stored in CnfgExtrPrm.
            ReDim Preserve cAsciiStr1(CnfgIOPrm.EMailAddress1a.Length - 1)
            CnfgIOPrm.EMailAddress1a = cAsciiStr1

            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_EMailAdr1b.Text)
            ReDim Preserve cAsciiStr1(CnfgIOPrm.EMailAddress1b.Length - 1)
            CnfgIOPrm.EMailAddress1b = cAsciiStr1
            ''----------------------------------------------------------------
            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_EMailAdr2a.Text)
            ' Address 2 goes into CnfgExtrPrm, and its two parts are cut or padded separately.
            ReDim Preserve cAsciiStr1(CnfgExtrPrm.EMailAddress2a.Length - 1)
            CnfgExtrPrm.EMailAddress2a = cAsciiStr1

            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_EMailAdr2b.Text)
            ReDim Preserve cAsciiStr1(CnfgExtrPrm.EMailAddress2b.Length - 1)
            CnfgExtrPrm.EMailAddress2b = cAsciiStr1
            ''----------------------------------------------------------------
            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_EMailAdr3a.Text)
            ReDim Preserve cAsciiStr1(CnfgExtrPrm.EMailAddress3a.Length - 1)
            CnfgExtrPrm.EMailAddress3a = cAsciiStr1

            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_EMailAdr3b.Text)
            ReDim Preserve cAsciiStr1(CnfgExtrPrm.EMailAddress3b.Length - 1)
            CnfgExtrPrm.EMailAddress3b = cAsciiStr1
            ''----------------------------------------------------------------
            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_EMailServer1.Text)
            ' The mail server names, account and password are stored in CnfgElcPrm, and each is
            ' fitted to its own field.
            ReDim Preserve cAsciiStr1(CnfgElcPrm.EMailServerName1.Length - 1)
            CnfgElcPrm.EMailServerName1 = cAsciiStr1

            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_EMailServer2.Text)
            ReDim Preserve cAsciiStr1(CnfgElcPrm.EMailServerName2.Length - 1)
            CnfgElcPrm.EMailServerName2 = cAsciiStr1
            ''----------------------------------------------------------------
            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_EMailAccnt.Text)
            ' The account and password follow the same cut-or-pad rule as the server names.
            ReDim Preserve cAsciiStr1(CnfgElcPrm.EMailAccntName.Length - 1)
            CnfgElcPrm.EMailAccntName = cAsciiStr1

            cAsciiStr1 = StrToChr(MskdTxtBx_Cnfg_EMailPswrd.Text)
            ReDim Preserve cAsciiStr1(CnfgElcPrm.EMailPswrd.Length - 1)
            CnfgElcPrm.EMailPswrd = cAsciiStr1

        Catch ex As Exception
        End Try
    End Sub
#End Region


#Region "Standard Input Cnfg"
    '''<summary> GetPageStdInConfig </summary>
    '''<remarks> </remarks>
    Private Sub GetPageStdInConfig()
        Dim cAsciiStr As Byte()
        ' One INDataPars value is reused for all six inputs, and the seven fields set in each With
        ' block are rewritten every time before it is packed.
        Dim InData As INDataPars
        Dim ValMask As UShort

        Try
            ''-----------------------------------------------------------------
            '' Save the CnfgIOPrm.DigINParam values.
            ''-----------------------------------------------------------------
            With InData
                ' The combo indexes for input 01 are collected here and then packed into a single
                ' 16-bit word below.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN01.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN01.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN01.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN01.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN01.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN01.SelectedIndex
            End With

            ' RevParseInputData turns the seven option indexes into the UShort that the parameter
            ' block stores, and DigINParam indexes 0 to 5 match inputs 01 to 06.
            ValMask = RevParseInputData(InData)
            CnfgIOPrm.DigINParam(0) = ValMask

            ' The label text is stored only when the function index is 0. For any other function,
            ' DigIN01Str keeps whatever bytes it already held.
            If (CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex = 0) Then
                cAsciiStr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN01.Text)
                ' The label is cut or zero-padded to the DigIN01Str length before it replaces the
                ' field.
                ReDim Preserve cAsciiStr(CnfgInStr1Prm.DigIN01Str.Length - 1)
                CnfgInStr1Prm.DigIN01Str = cAsciiStr
            End If
            ''-----------------------------------------------------------------

            With InData
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN02.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN02.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN02.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN02.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN02.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN02.SelectedIndex
            End With

            ' Input 02 is packed the same way and goes into DigINParam(1).
            ValMask = RevParseInputData(InData)
            CnfgIOPrm.DigINParam(1) = ValMask

            ' The label is stored only when the function index is 0, as for input 01.
            If (CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex = 0) Then
                cAsciiStr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN02.Text)
                ReDim Preserve cAsciiStr(CnfgInStr1Prm.DigIN02Str.Length - 1)
                CnfgInStr1Prm.DigIN02Str = cAsciiStr
            End If
            ''-----------------------------------------------------------------
            With InData
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN03.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN03.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN03.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN03.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN03.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN03.SelectedIndex
            End With

            ' Input 03 goes into DigINParam(2).
            ValMask = RevParseInputData(InData)
            CnfgIOPrm.DigINParam(2) = ValMask

            If (CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex = 0) Then
                cAsciiStr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN03.Text)
                ReDim Preserve cAsciiStr(CnfgInStr1Prm.DigIN03Str.Length - 1)
                CnfgInStr1Prm.DigIN03Str = cAsciiStr
            End If
            ''-----------------------------------------------------------------
            With InData
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN04.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN04.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN04.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN04.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN04.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN04.SelectedIndex
            End With

            ' Input 04 goes into DigINParam(3).
            ValMask = RevParseInputData(InData)
            CnfgIOPrm.DigINParam(3) = ValMask

            If (CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex = 0) Then
                cAsciiStr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN04.Text)
                ReDim Preserve cAsciiStr(CnfgInStr1Prm.DigIN04Str.Length - 1)
                CnfgInStr1Prm.DigIN04Str = cAsciiStr
            End If
            ''-----------------------------------------------------------------
            With InData
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN05.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN05.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN05.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN05.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN05.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN05.SelectedIndex
            End With

            ' Input 05 goes into DigINParam(4).
            ValMask = RevParseInputData(InData)
            CnfgIOPrm.DigINParam(4) = ValMask

            If (CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex = 0) Then
                cAsciiStr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN05.Text)
                ReDim Preserve cAsciiStr(CnfgInStr1Prm.DigIN05Str.Length - 1)
                CnfgInStr1Prm.DigIN05Str = cAsciiStr
            End If
            ''-----------------------------------------------------------------
            With InData
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN06.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN06.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN06.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN06.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN06.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN06.SelectedIndex
            End With

            ' Input 06 goes into DigINParam(5), the last of the six words.
            ValMask = RevParseInputData(InData)
            CnfgIOPrm.DigINParam(5) = ValMask

            ' Only function index 0 stores a label; otherwise DigIN06Str is left as it was.
            If (CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex = 0) Then
                cAsciiStr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN06.Text)
                ReDim Preserve cAsciiStr(CnfgInStr1Prm.DigIN06Str.Length - 1)
                CnfgInStr1Prm.DigIN06Str = cAsciiStr
            End If

        Catch ex As Exception
        End Try
    End Sub
#End Region


#Region "Standard Output Cnfg"
    '''<summary> GetPageStdOutConfig </summary>
    '''<remarks> </remarks>
    Private Sub GetPageStdOutConfig()
        Try
            ' Each output's function index is stored directly with no packing, and DigOUTParam
            ' indexes 0 to 2 match outputs 01 to 03.
            CnfgIOPrm.DigOUTParam(0) = CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex
            CnfgIOPrm.DigOUTParam(1) = CmbBx_Cnfg_Fnc_DigOUT02.SelectedIndex
            CnfgIOPrm.DigOUTParam(2) = CmbBx_Cnfg_Fnc_DigOUT03.SelectedIndex

        Catch ex As Exception
        End Try
    End Sub
#End Region


#Region "Snd1 Configuration"
    '''<summary>GetPageSnd1Config </summary>
    '''<remarks> </remarks>
    Private Sub GetPageSnd1Config()
        ' The Snd1 page writes the Snd0 fields of CnfgSnd01Prm and row 0 of SndTable, because
        ' storage is numbered from zero.
        Dim i As Integer
        Dim ValMask As UShort
        Dim SndData As SndTypDataPars
        Dim cAsciiStr As Byte()

        Try
            ' SndData collects the sender type, the alarm options and four enable flags, and
            ' RevParseSndData packs them into one word after the limits are set.
            With SndData
                .SndTyp = CmbBx_SndTyp_Snd1.SelectedIndex
                ' UnUsed is set to 0 explicitly so that the packed word gets a fixed value in that
                ' position.
                .UnUsed = 0
                .AlarmLvl = CmbBx_AlrmTyp_Snd1.SelectedIndex
                .AlarmHnd = CmbBx_AlrmHndl_Snd1.SelectedIndex
                .AlarmOpn = CmbBx_OpnAlrm_Snd1.SelectedIndex

                ' Limits are stored in tenths as Int16, so 12.3 becomes 123. Convert rounds ties
                ' to even, so 12.25 becomes 122 and 12.35 becomes 124.
                If (ChckBx_LowAlrmEnb_Snd1.Checked = True) Then
                    .LoAlrm = &H1
                    ' Values above 3276.7 or below -3276.8 overflow Int16. The exception that
                    ' follows ends the method, so the type word, table and strings are not
                    ' written.
                    CnfgSnd01Prm.Snd0LowAlrmLim = System.Convert.ToInt16(NumUpDwn_LowAlrm_Snd1.Value * 10)
                Else
                    '' skip for the default value.
                    .LoAlrm = &H0
                    ' When the limit is disabled, its flag is cleared and its limit is set to 0,
                    ' so an old limit does not remain.
                    CnfgSnd01Prm.Snd0LowAlrmLim = &H0
                End If

                If (ChckBx_LowWarnEnb_Snd1.Checked = True) Then
                    .LoWarn = &H1
                    ' The low warning limit uses the same tenths scaling and the same zeroing when
                    ' disabled.
                    CnfgSnd01Prm.Snd0LowWarnLim = System.Convert.ToInt16(NumUpDwn_LowWarn_Snd1.Value * 10)
                Else
                    .LoWarn = &H0
                    CnfgSnd01Prm.Snd0LowWarnLim = &H0
                End If

                If (ChckBx_HighAlrmEnb_Snd1.Checked = True) Then
                    .HiAlrm = &H1
                    ' The high alarm limit is scaled and cleared the same way as the low limits.
                    CnfgSnd01Prm.Snd0HighAlrmLim = System.Convert.ToInt16(NumUpDwn_HighAlrm_Snd1.Value * 10)
                Else
                    .HiAlrm = &H0
                    CnfgSnd01Prm.Snd0HighAlrmLim = &H0
                End If

                If (ChckBx_HighWarnEnb_Snd1.Checked = True) Then
                    .HiWarn = &H1
                    ' The high warning limit is the last of the four limits that follow the
                    ' enable/limit pattern.
                    CnfgSnd01Prm.Snd0HighWarnLim = System.Convert.ToInt16(NumUpDwn_HighWarn_Snd1.Value * 10)
                Else
                    .HiWarn = &H0
                    CnfgSnd01Prm.Snd0HighWarnLim = &H0
                End If
            End With

            ''-----------------------------------------------------------------
            '' Read the values of the control and object and save into 
            '' their appropriate locations.
            ''-----------------------------------------------------------------
            ValMask = RevParseSndData(SndData)
            ' The type word is stored only after all four limits have been written successfully.
            CnfgSnd01Prm.Snd0TypParam = ValMask

            ''-----------------------------------------------------------------
            ''Copy the Value Table for Snd01 into the parameters.
            ''-----------------------------------------------------------------
            For i = 0 To 15 ''do this for the sixteen table rows.
                ' The 16-row, 2-column table for sender 0 is flattened row by row, so row i goes
                ' to elements 2i and 2i+1; for example, row 5 fills elements 10 and 11.
                CnfgSnd01Prm.Snd0Table(2 * i) = SndTable(0, i, 0)
                CnfgSnd01Prm.Snd0Table((2 * i) + 1) = SndTable(0, i, 1)
            Next i

            ''---------------------------------------------------------------------------------------------
            ''Flush all string parameters with spaces.
            ''---------------------------------------------------------------------------------------------
            FlushToChr(CnfgSnd01Prm.Snd0NameStr, " "c)
            ' These fields are not resized. The space fill makes any part not covered by the text
            ' stay as spaces, unlike the zero padding on the communication page.
            FlushToChr(CnfgSnd01Prm.Snd0LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd0HighAlrmStr, " "c)

            ''---------------------------------------------------------------------------------------------
            ''Snd0NameStr.
            ''---------------------------------------------------------------------------------------------
            cAsciiStr = StrToChr(MskdTxtBx_SndName_Snd1.Text)
            ' The loop runs over the text's length, not the field's. Text longer than the field
            ' raises an index exception, which ends the method and leaves the remaining strings as
            ' flushed.
            For i = 0 To (cAsciiStr.Length - 1)
                CnfgSnd01Prm.Snd0NameStr(i) = cAsciiStr(i)
            Next i

            ''---------------------------------------------------------------------------------------------
            ''Snd0LowAlrmStr.
            ''---------------------------------------------------------------------------------------------
            cAsciiStr = StrToChr(MskdTxtBx_LowAlrm_Snd1.Text)
            ' The low alarm message overwrites the start of its space-filled field, byte by byte.
            For i = 0 To (cAsciiStr.Length - 1)
                CnfgSnd01Prm.Snd0LowAlrmStr(i) = cAsciiStr(i)
            Next i

            ''---------------------------------------------------------------------------------------------
            ''Snd0HighAlrmStr.
            ''---------------------------------------------------------------------------------------------
            cAsciiStr = StrToChr(MskdTxtBx_HighAlrm_Snd1.Text)
            ' The high alarm message is copied the same way and is the last field this method
            ' writes.
            For i = 0 To (cAsciiStr.Length - 1)
                CnfgSnd01Prm.Snd0HighAlrmStr(i) = cAsciiStr(i)
            Next i

        Catch ex As Exception
        End Try
    End Sub
#End Region


#Region "Snd2 Configuration"
    '''<summary>GetPageSnd2Config </summary>
    '''<remarks> </remarks>
    Private Sub GetPageSnd2Config()
        ' The Snd2 page writes the Snd1 fields of CnfgSnd01Prm and row 1 of SndTable.
        Dim i As Integer
        Dim ValMask As UShort
        Dim SndData As SndTypDataPars
        Dim cAsciiStr As Byte()

        Try
            ' The fields are filled the same way as for Snd1. Only the controls and the target
            ' fields differ.
            With SndData
                .SndTyp = CmbBx_SndTyp_Snd2.SelectedIndex
                .UnUsed = 0
                .AlarmLvl = CmbBx_AlrmTyp_Snd2.SelectedIndex
                .AlarmHnd = CmbBx_AlrmHndl_Snd2.SelectedIndex
                .AlarmOpn = CmbBx_OpnAlrm_Snd2.SelectedIndex

                ' This limit is stored in tenths as Int16 and set to 0 when disabled, and an Int16
                ' overflow ends the method before the type word is written.
                If (ChckBx_LowAlrmEnb_Snd2.Checked = True) Then
                    .LoAlrm = &H1
                    CnfgSnd01Prm.Snd1LowAlrmLim = System.Convert.ToInt16(NumUpDwn_LowAlrm_Snd2.Value * 10)
                Else
                    .LoAlrm = &H0
                    CnfgSnd01Prm.Snd1LowAlrmLim = &H0
                End If

                If (ChckBx_LowWarnEnb_Snd2.Checked = True) Then
                    .LoWarn = &H1
                    ' The low warning limit uses the same tenths scaling and zeroing rule.
                    CnfgSnd01Prm.Snd1LowWarnLim = System.Convert.ToInt16(NumUpDwn_LowWarn_Snd2.Value * 10)
                Else
                    .LoWarn = &H0
                    CnfgSnd01Prm.Snd1LowWarnLim = &H0
                End If

                If (ChckBx_HighAlrmEnb_Snd2.Checked = True) Then
                    .HiAlrm = &H1
                    ' The high alarm limit uses the same tenths scaling and zeroing rule.
                    CnfgSnd01Prm.Snd1HighAlrmLim = System.Convert.ToInt16(NumUpDwn_HighAlrm_Snd2.Value * 10)
                Else
                    .HiAlrm = &H0
                    CnfgSnd01Prm.Snd1HighAlrmLim = &H0
                End If

                If (ChckBx_HighWarnEnb_Snd2.Checked = True) Then
                    .HiWarn = &H1
                    ' The high warning limit uses the same tenths scaling and zeroing rule.
                    CnfgSnd01Prm.Snd1HighWarnLim = System.Convert.ToInt16(NumUpDwn_HighWarn_Snd2.Value * 10)
                Else
                    .HiWarn = &H0
                    CnfgSnd01Prm.Snd1HighWarnLim = &H0
                End If
            End With

            ''-----------------------------------------------------------------
            '' Read the values of the control and object and save into 
            '' their appropriate locations.
            ''-----------------------------------------------------------------
            ValMask = RevParseSndData(SndData)
            ' The type word is stored only after the four limits have been written.
            CnfgSnd01Prm.Snd1TypParam = ValMask

            ''-----------------------------------------------------------------
            ''Copy the Value Table for Snd02 into the parameters.
            ''-----------------------------------------------------------------
            For i = 0 To 15 ''do this for the sixteen table rows.
                ' First index 1 selects this sender's table, flattened the same way, with row i
                ' going to elements 2i and 2i+1.
                CnfgSnd01Prm.Snd1Table(2 * i) = SndTable(1, i, 0)
                CnfgSnd01Prm.Snd1Table((2 * i) + 1) = SndTable(1, i, 1)
            Next i

            ''---------------------------------------------------------------------------------------------
            ''Flush all string parameters with spaces.
            ''---------------------------------------------------------------------------------------------
            FlushToChr(CnfgSnd01Prm.Snd1NameStr, " "c)
            ' The strings are filled with spaces before the text bytes are copied over their
            ' start.
            FlushToChr(CnfgSnd01Prm.Snd1LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd1HighAlrmStr, " "c)

            ''---------------------------------------------------------------------------------------------
            ''Snd1NameStr.
            ''---------------------------------------------------------------------------------------------
            cAsciiStr = StrToChr(MskdTxtBx_SndName_Snd2.Text)
            ' The copy length comes from the text, so text longer than the field ends the method
            ' at this point.
            For i = 0 To (cAsciiStr.Length - 1)
                CnfgSnd01Prm.Snd1NameStr(i) = cAsciiStr(i)
            Next i

            ''---------------------------------------------------------------------------------------------
            ''Snd1LowAlrmStr.
            ''---------------------------------------------------------------------------------------------
            cAsciiStr = StrToChr(MskdTxtBx_LowAlrm_Snd2.Text)
            ' The low alarm message is copied into its space-filled field.
            For i = 0 To (cAsciiStr.Length - 1)
                CnfgSnd01Prm.Snd1LowAlrmStr(i) = cAsciiStr(i)
            Next i

            ''---------------------------------------------------------------------------------------------
            ''Snd1HighAlrmStr.
            ''---------------------------------------------------------------------------------------------
            cAsciiStr = StrToChr(MskdTxtBx_HighAlrm_Snd2.Text)
            ' The high alarm message is copied last, after which the method ends.
            For i = 0 To (cAsciiStr.Length - 1)
                CnfgSnd01Prm.Snd1HighAlrmStr(i) = cAsciiStr(i)
            Next i

        Catch ex As Exception
        End Try
    End Sub

#End Region


End Class
End Namespace
