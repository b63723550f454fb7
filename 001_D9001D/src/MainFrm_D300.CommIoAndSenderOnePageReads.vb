Imports System.Math
Imports System.IO
Imports System.IO.Ports
Imports System.Diagnostics.Process
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text
Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits Form

#Region "INI : Parameter Pages Data Handling"

    '*****************************************************************************************
    '*              MODULE WHICH READ THE FIELDS DATA FROM FORM VISUAL ELEMENTS              *
    '*               AND UPDATE THE INIALISATION FILE PARAMETER BASED ON THE                 *
    '*                SELECTED FIELDS VALUES. IT IS EXECUTED JUST BEFORE SERIAL              *
    '*                      CONFIGURATION DOWNLOAD TO THE DATA LOGGER                        *
    '*****************************************************************************************

    ' PAGE 0 : COMM PAGE
    Private Sub GetPageCommConfig()

        ' READ FORM FIELDS AND UPDATE INIT FILE FROM THEM

        Dim tmpword As UShort ' CODES
        Dim idx As Integer
        Dim tmpcalcdata(), templon() As Byte
        Dim tmpdata1, tmpdata2 As Decimal
        Dim tmpang1, tmpang2 As UInt32

        Try

            ' SERIAL PORT AND NETWORK PORT SETTINGS VALUES

            CnfgPrgPrm.SRegParam(9) = CmbBx_Cnfg_MdmSlct.SelectedIndex
            ' Like the line above, this stores the combo list position, so the order of the items
            ' in each list defines the code that is stored. SelectedIndex is -1 when nothing is
            ' selected.
            CnfgPrgPrm.SRegParam(10) = CmbBx_Cnfg_MdmBaud.SelectedIndex
            CnfgPrgPrm.SRegParam(13) = NumUpDwn_Cnfg_ModBusAdr.Value
            ' CUShort rounds to the nearest integer and throws outside 0 to 65535, which ends the
            ' page here.
            CnfgPrgPrm.SRegParam(45) = CUShort(NumUpDwn_Cnfg_RbwSrvrPort1.Value)
            CnfgPrgPrm.SRegParam(46) = CUShort(NumUpDwn_Cnfg_RbwSrvrPort2.Value)
            CnfgPrgPrm.SRegParam(51) = CUShort(NumUpDwn_Cnfg_RbwRfrsh.Value)
            CnfgPrgPrm.SRegParam(53) = CUShort(NumUpDwn_Cnfg_ModBusTcpPort.Value)
            CnfgPrgPrm.SRegParam(54) = CUShort(NumUpDwn_Cnfg_SmtpPort.Value)

            tmpdata1 = NmUpDown_Latitude.Value
            If tmpdata1 < 0 Then
                tmpang1 = CUInt((-1L + Convert.ToInt32(tmpdata1 * 1000000)) And &HFFFFFFFFL)
            Else
                ' Degrees are stored as millionths in a 32-bit word, so 45.5 becomes 45500000.
                ' CUInt rounds to the nearest integer, with halves going to even.
                tmpang1 = CUInt(tmpdata1 * 1000000)
            End If
            CnfgPrgPrm.DRegParam(0) = tmpang1

            tmpdata2 = NmUpDown_Longitude.Value
            If tmpdata2 < 0 Then
                tmpang2 = CUInt((-1L + Convert.ToInt32(tmpdata2 * 1000000)) And &HFFFFFFFFL)
            Else
                tmpang2 = CUInt(tmpdata2 * 1000000)
            End If
            CnfgPrgPrm.DRegParam(1) = tmpang2

            ' COMMUNICATION PAGE BIT DATA

            tmpword = CnfgPrgPrm.BitParam(0)

            ' The word starts from the current BitParam(0) and only bits 6, 5, 14 and 1 are
            ' changed, so bits this page does not own keep their values.
            If ChckBx_Cnfg_GprsEnb.Checked Then
                tmpword = tmpword Or BSET(6)
            Else
                tmpword = tmpword And BCLR(6)
            End If

            If ChckBx_Cnfg_SmsEnb.Checked Then
                tmpword = tmpword Or BSET(5)
            Else
                tmpword = tmpword And BCLR(5)
            End If

            If ChckBx_Cnfg_SmsOnMnChng.Checked Then
                tmpword = tmpword Or BSET(14)
            Else
                tmpword = tmpword And BCLR(14)
            End If

            If ChckBx_Cnfg_AnctrMd.Checked Then
                tmpword = tmpword Or BSET(1)
            Else
                tmpword = tmpword And BCLR(1)
            End If

            CnfgPrgPrm.BitParam(0) = tmpword 'Update bit parameters

            '*** FACEPLATE PAGE

            ' ENGINE DATA SERIAL NUMBER

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_EngSrlNum.Text) ' Read text box
            ' ReDim Preserve forces the bytes to the field's fixed length. Longer text is cut off
            ' and shorter text is padded with zero bytes, so the size of the parameter field never
            ' changes. Every text field below follows the same pattern.
            ReDim Preserve tmpcalcdata(CnfgCommPrm.EngineSerialNo.Length - 1)
            CnfgCommPrm.EngineSerialNo = tmpcalcdata  ' Update init file param

            ' ENGINE DATA SITE CODE

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_SiteId.Text) ' Read text box
            ReDim Preserve tmpcalcdata(CnfgCommPrm.EngineSiteID.Length - 1)
            CnfgCommPrm.EngineSiteID = tmpcalcdata  ' Update init file param

            '*** COMMUNICATION PAGE 

            ' COMM PARAMETERS : MESSAGE PHONE NUMBERS

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_MsgNum1.Text) ' Read text box
            ReDim Preserve tmpcalcdata(CnfgCommPrm.PhoneNumber1.Length - 1)
            CnfgCommPrm.PhoneNumber1 = tmpcalcdata ' Update init file param

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_MsgNum2.Text) ' Read text box
            ReDim Preserve tmpcalcdata(CnfgCommPrm.PhoneNumber2.Length - 1)
            CnfgCommPrm.PhoneNumber2 = tmpcalcdata  ' Update init file param

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_MsgNum3.Text) ' Read text box
            ReDim Preserve tmpcalcdata(CnfgCommPrm.PhoneNumber3.Length - 1)
            CnfgCommPrm.PhoneNumber3 = tmpcalcdata ' Update init file param

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_MsgNum4.Text) ' Read text box
            ReDim Preserve tmpcalcdata(CnfgCommPrm.PhoneNumber4.Length - 1)
            CnfgCommPrm.PhoneNumber4 = tmpcalcdata ' Update init file param

            ' COMM PARAMETERS : GSM CENTER SERVICE PHONE NUMBER

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_MsgSrvcNum.Text) ' Read text box
            ReDim Preserve tmpcalcdata(CnfgCommPrm.SMSServCenterNo.Length - 1)
            CnfgCommPrm.SMSServCenterNo = tmpcalcdata ' Update init file param

            ' COMM PARAMETERS : GPRS SERVICE PROVIDER DATA

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_ApnNm.Text) ' Read text box
            ' The APN text is padded or cut to the combined length of APNName and APNNameExtn. The
            ' first APNName.Length bytes go to APNName and the rest go to APNNameExtn. For
            ' example, with a 4-byte APNName and a 4-byte extension, "abcdef" gives "abcd" in
            ' APNName and "ef" plus two zero bytes in the extension.
            ReDim Preserve tmpcalcdata(CnfgCommPrm.APNName.Length + CnfgIOPrm.APNNameExtn.Length - 1)

            ReDim templon(CnfgCommPrm.APNName.Length - 1)
            For idx = 0 To CnfgCommPrm.APNName.Length - 1

                templon(idx) = tmpcalcdata(idx)

            Next

            ReDim Preserve templon(CnfgCommPrm.APNName.Length - 1)
            CnfgCommPrm.APNName = templon  ' Update init file param

            ReDim templon(CnfgIOPrm.APNNameExtn.Length - 1)
            For idx = 0 To CnfgIOPrm.APNNameExtn.Length - 1

                templon(idx) = tmpcalcdata(CnfgCommPrm.APNName.Length + idx)

            Next

            ReDim Preserve templon(CnfgIOPrm.APNNameExtn.Length - 1)
            CnfgIOPrm.APNNameExtn = templon  ' Update init file param

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_ApnUsrNm.Text) ' Read text box
            ReDim Preserve tmpcalcdata(CnfgCommPrm.APNUserName.Length - 1)
            CnfgCommPrm.APNUserName = tmpcalcdata ' Update init file param

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_ApnUsrPsw.Text) ' Read text box
            ReDim Preserve tmpcalcdata(CnfgCommPrm.APNPassword.Length - 1)
            CnfgCommPrm.APNPassword = tmpcalcdata ' Update init file param

            ' COMM PARAMETERS : LOG FILE RBW SERVER ADDRESS

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr1.Text) ' Read text box
            ReDim Preserve tmpcalcdata(CnfgPrgPrm.RbwSrvrAddr1.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr1 = tmpcalcdata ' Update init file param

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr2.Text) ' Read text box
            ReDim Preserve tmpcalcdata(CnfgPrgPrm.RbwSrvrAddr2.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr2 = tmpcalcdata ' Update init file param

            ' COMM PARAMETERS : EMAIL ADDRESSES

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_EMailAdr1a.Text) ' Read text box
            ReDim Preserve tmpcalcdata(CnfgIOPrm.EMailAddress1a.Length - 1)
            CnfgIOPrm.EMailAddress1a = tmpcalcdata ' Update init file param

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_EMailAdr1b.Text) ' Read text box
            ReDim Preserve tmpcalcdata(CnfgIOPrm.EMailAddress1b.Length - 1)
            CnfgIOPrm.EMailAddress1b = tmpcalcdata ' Update init file param

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_EMailAdr2a.Text) ' Read text box
            ReDim Preserve tmpcalcdata(CnfgExtrPrm.EMailAddress2a.Length - 1)
            CnfgExtrPrm.EMailAddress2a = tmpcalcdata ' Update init file param

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_EMailAdr2b.Text) ' Read text box
            ReDim Preserve tmpcalcdata(CnfgExtrPrm.EMailAddress2b.Length - 1)
            CnfgExtrPrm.EMailAddress2b = tmpcalcdata ' Update init file param

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_EMailAdr3a.Text) ' Read text box
            ReDim Preserve tmpcalcdata(CnfgExtrPrm.EMailAddress3a.Length - 1)
            CnfgExtrPrm.EMailAddress3a = tmpcalcdata ' Update init file param

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_EMailAdr3b.Text) ' Read text box
            ReDim Preserve tmpcalcdata(CnfgExtrPrm.EMailAddress3b.Length - 1)
            CnfgExtrPrm.EMailAddress3b = tmpcalcdata ' Update init file param

            ' COMM PARAMETERS : ELECTRONIC MAIL HOST SERVER NAME

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_EMailServer1.Text) ' Read text box
            ReDim Preserve tmpcalcdata(CnfgElcPrm.EMailServerName1.Length - 1)
            CnfgElcPrm.EMailServerName1 = tmpcalcdata ' Update init file param

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_EMailServer2.Text) ' Read text box
            ReDim Preserve tmpcalcdata(CnfgElcPrm.EMailServerName2.Length - 1)
            CnfgElcPrm.EMailServerName2 = tmpcalcdata ' Update init file param

            ' COMM PARAMETERS : ELECTRONIC MAIL ACCOUNT NAME AND ASSOCIATED PASSWORD

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_EMailAccnt.Text) ' Read text box
            ReDim Preserve tmpcalcdata(CnfgElcPrm.EMailAccntName.Length - 1)
            CnfgElcPrm.EMailAccntName = tmpcalcdata ' Update init file param

            tmpcalcdata = StrToChr(MskdTxtBx_Cnfg_EMailPswrd.Text) ' Read text box
            ReDim Preserve tmpcalcdata(CnfgElcPrm.EMailPswrd.Length - 1)
            CnfgElcPrm.EMailPswrd = tmpcalcdata ' Update init file param


        Catch ex As Exception

            ' The message box reports any exception. Fields assigned before the failing line keep
            ' their new values and later fields keep their previous values.
            MsgBox("GetPageCommConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

        End Try

    End Sub

    ' PAGE 1 : STANDARD DIGITAL INPUT PAGE
    Private Sub GetPageStdInConfig()

        ' READ FORM FIELDS AND UPDATE INIT FILE FROM THEM

        Dim tmpword As UShort
        Dim tmpcalcdata() As Byte
        Dim tmpDigINData As INDataPars

        Try

            ' DIGITAL INPUT 1

            tmpDigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex
            tmpDigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN01.SelectedIndex
            tmpDigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN01.SelectedIndex
            tmpDigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN01.SelectedIndex
            tmpDigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN01.SelectedIndex
            tmpDigINData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN01.SelectedIndex
            tmpDigINData.InpDly = CmbBx_Cnfg_IDly_DigIN01.SelectedIndex

            ' tmpDigINData is reused for all eight inputs. Every field is reassigned before each
            ' RevParseInputData call, so no setting carries over from the previous input.
            tmpword = RevParseInputData(tmpDigINData)
            CnfgIOPrm.DigINParam(0) = tmpword

            ' The label text is taken only when function index 0 is selected. For any other
            ' function the stored label is left as it was.
            If (CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex = 0) Then

                tmpcalcdata = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN01.Text) ' Read text box
                ReDim Preserve tmpcalcdata(CnfgInStr1Prm.DigIN01Str.Length - 1)
                CnfgInStr1Prm.DigIN01Str = tmpcalcdata ' Update init file param

            End If

            ' DIGITAL INPUT 2

            tmpDigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex
            tmpDigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN02.SelectedIndex
            tmpDigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN02.SelectedIndex
            tmpDigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN02.SelectedIndex
            tmpDigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN02.SelectedIndex
            tmpDigINData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN02.SelectedIndex
            tmpDigINData.InpDly = CmbBx_Cnfg_IDly_DigIN02.SelectedIndex

            tmpword = RevParseInputData(tmpDigINData)
            CnfgIOPrm.DigINParam(1) = tmpword

            If (CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex = 0) Then

                tmpcalcdata = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN02.Text) ' Read text box
                ReDim Preserve tmpcalcdata(CnfgInStr1Prm.DigIN02Str.Length - 1)
                CnfgInStr1Prm.DigIN02Str = tmpcalcdata ' Update init file param

            End If

            ' DIGITAL INPUT 3

            tmpDigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex
            tmpDigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN03.SelectedIndex
            tmpDigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN03.SelectedIndex
            tmpDigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN03.SelectedIndex
            tmpDigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN03.SelectedIndex
            tmpDigINData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN03.SelectedIndex
            tmpDigINData.InpDly = CmbBx_Cnfg_IDly_DigIN03.SelectedIndex

            tmpword = RevParseInputData(tmpDigINData)
            CnfgIOPrm.DigINParam(2) = tmpword

            If (CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex = 0) Then

                tmpcalcdata = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN03.Text) ' Read text box
                ReDim Preserve tmpcalcdata(CnfgInStr1Prm.DigIN03Str.Length - 1)
                CnfgInStr1Prm.DigIN03Str = tmpcalcdata ' Update init file param

            End If

            ' DIGITAL INPUT 4

            tmpDigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex
            tmpDigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN04.SelectedIndex
            tmpDigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN04.SelectedIndex
            tmpDigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN04.SelectedIndex
            tmpDigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN04.SelectedIndex
            tmpDigINData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN04.SelectedIndex
            tmpDigINData.InpDly = CmbBx_Cnfg_IDly_DigIN04.SelectedIndex

            tmpword = RevParseInputData(tmpDigINData)
            CnfgIOPrm.DigINParam(3) = tmpword

            If (CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex = 0) Then

                tmpcalcdata = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN04.Text) ' Read text box
                ReDim Preserve tmpcalcdata(CnfgInStr1Prm.DigIN04Str.Length - 1)
                CnfgInStr1Prm.DigIN04Str = tmpcalcdata ' Update init file param

            End If

            ' DIGITAL INPUT 5 

            tmpDigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex
            tmpDigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN05.SelectedIndex
            tmpDigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN05.SelectedIndex
            tmpDigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN05.SelectedIndex
            tmpDigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN05.SelectedIndex
            tmpDigINData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN05.SelectedIndex
            tmpDigINData.InpDly = CmbBx_Cnfg_IDly_DigIN05.SelectedIndex

            tmpword = RevParseInputData(tmpDigINData)
            CnfgIOPrm.DigINParam(4) = tmpword

            If (CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex = 0) Then

                tmpcalcdata = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN05.Text) ' Read text box
                ReDim Preserve tmpcalcdata(CnfgInStr1Prm.DigIN05Str.Length - 1)
                CnfgInStr1Prm.DigIN05Str = tmpcalcdata ' Update init file param

            End If

            ' DIGITAL INPUT 6

            tmpDigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex
            tmpDigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN06.SelectedIndex
            tmpDigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN06.SelectedIndex
            tmpDigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN06.SelectedIndex
            tmpDigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN06.SelectedIndex
            tmpDigINData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN06.SelectedIndex
            tmpDigINData.InpDly = CmbBx_Cnfg_IDly_DigIN06.SelectedIndex

            tmpword = RevParseInputData(tmpDigINData)
            CnfgIOPrm.DigINParam(5) = tmpword

            If (CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex = 0) Then

                tmpcalcdata = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN06.Text) ' Read text box
                ReDim Preserve tmpcalcdata(CnfgInStr1Prm.DigIN06Str.Length - 1)
                CnfgInStr1Prm.DigIN06Str = tmpcalcdata ' Update init file param

            End If

            ' DIGITAL INPUT 7 

            tmpDigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex
            tmpDigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN07.SelectedIndex
            tmpDigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN07.SelectedIndex
            tmpDigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN07.SelectedIndex
            tmpDigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN07.SelectedIndex
            tmpDigINData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN07.SelectedIndex
            tmpDigINData.InpDly = CmbBx_Cnfg_IDly_DigIN07.SelectedIndex

            tmpword = RevParseInputData(tmpDigINData)
            CnfgIOPrm.DigINParam(6) = tmpword

            If (CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex = 0) Then

                tmpcalcdata = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN07.Text) ' Read text box
                ReDim Preserve tmpcalcdata(CnfgInStr1Prm.DigIN07Str.Length - 1)
                CnfgInStr1Prm.DigIN07Str = tmpcalcdata ' Update init file param

            End If

            ' DIGITAL INPUT 8

            tmpDigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex
            tmpDigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN08.SelectedIndex
            tmpDigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN08.SelectedIndex
            tmpDigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN08.SelectedIndex
            tmpDigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN08.SelectedIndex
            tmpDigINData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN08.SelectedIndex
            tmpDigINData.InpDly = CmbBx_Cnfg_IDly_DigIN08.SelectedIndex

            tmpword = RevParseInputData(tmpDigINData)
            CnfgIOPrm.DigINParam(7) = tmpword

            If (CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex = 0) Then

                tmpcalcdata = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN08.Text) ' Read text box
                ReDim Preserve tmpcalcdata(CnfgInStr1Prm.DigIN08Str.Length - 1)
                CnfgInStr1Prm.DigIN08Str = tmpcalcdata ' Update init file param

            End If

        Catch ex As Exception

            MsgBox("GetPageStdInConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

        End Try

    End Sub

    ' PAGE 2 : STANDARD DIGITAL OUTPUT PAGE
    Private Sub GetPageStdOutConfig()

        ' READ FORM FIELDS AND UPDATE INIT FILE FROM THEM

        Try

            ' OUTPUT SETTINGS VALUES

            CnfgIOPrm.DigOUTParam(0) = CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex
            ' Like the line above, the stored output function is the combo list position, so the
            ' list order defines the code.
            CnfgIOPrm.DigOUTParam(1) = CmbBx_Cnfg_Fnc_DigOUT02.SelectedIndex
            CnfgIOPrm.DigOUTParam(2) = CmbBx_Cnfg_Fnc_DigOUT03.SelectedIndex
            CnfgIOPrm.DigOUTParam(3) = CmbBx_Cnfg_Fnc_DigOUT04.SelectedIndex


        Catch ex As Exception

            MsgBox("GetPageStdOutConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

        End Try

    End Sub

    ' PAGES 3, 4, 5, 6 : STANDARDS SENSOR PAGES

    Private Sub GetPageSnd1Config()

        ' READ FORM FIELDS AND UPDATE INIT FILE FROM THEM

        Dim tmpword As UShort
        Dim tmpcalcdata() As Byte
        Dim tmpSndData As SndTypDataPars

        Try

            tmpSndData.SndTyp = CmbBx_SndTyp_Snd1.SelectedIndex
            ' The unused field is packed as zero.
            tmpSndData.UnUsed = &H0
            tmpSndData.AlarmLvl = CmbBx_AlrmTyp_Snd1.SelectedIndex
            tmpSndData.AlarmHnd = CmbBx_AlrmHndl_Snd1.SelectedIndex
            tmpSndData.AlarmOpn = CmbBx_OpnAlrm_Snd1.SelectedIndex

            If (ChckBx_LowAlrmEnb_Snd1.Checked) Then

                tmpSndData.LoAlrm = &H1
                ' Limits are stored in tenths as Int16, so 12.3 becomes 123. Convert.ToInt16
                ' rounds halves to even and throws if the scaled value falls outside -32768 to
                ' 32767, which ends the page here.
                CnfgSnd01Prm.Snd0LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd1.Value * 10)

            Else

                tmpSndData.LoAlrm = &H0
                ' A disabled limit is stored as zero next to its cleared flag.
                CnfgSnd01Prm.Snd0LowAlrmLim = &H0

            End If

            If (ChckBx_LowWarnEnb_Snd1.Checked) Then

                tmpSndData.LoWarn = &H1
                CnfgSnd01Prm.Snd0LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd1.Value * 10)

            Else

                tmpSndData.LoWarn = &H0
                CnfgSnd01Prm.Snd0LowWarnLim = &H0

            End If

            If (ChckBx_HighAlrmEnb_Snd1.Checked) Then

                tmpSndData.HiAlrm = &H1
                CnfgSnd01Prm.Snd0HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd1.Value * 10)

            Else

                tmpSndData.HiAlrm = &H0
                CnfgSnd01Prm.Snd0HighAlrmLim = &H0

            End If

            If (ChckBx_HighWarnEnb_Snd1.Checked) Then

                tmpSndData.HiWarn = &H1
                CnfgSnd01Prm.Snd0HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd1.Value * 10)

            Else

                tmpSndData.HiWarn = &H0
                CnfgSnd01Prm.Snd0HighWarnLim = &H0

            End If

            ' All seven fields of tmpSndData are assigned above, in both branches of each check,
            ' before they are packed into the type word.
            tmpword = RevParseSndData(tmpSndData)
            CnfgSnd01Prm.Snd0TypParam = tmpword

            ' Sixteen pairs are copied from SndTable sensor 0 and interleaved, so pair k fills
            ' entries 2k and 2k+1 and 32 entries are written.
            For idx2 As Integer = 0 To 15

                ' Index 0 in the first dimension of SndTable is used here because this page fills
                ' CnfgSnd01Prm.
                CnfgSnd01Prm.Snd0Table(idx2 * 2) = SndTable(0, idx2, 0)
                CnfgSnd01Prm.Snd0Table((idx2 * 2) + 1) = SndTable(0, idx2, 1)

            Next

            ' SENSOR NAME, ALARM LIMIT, VARIABLE ARE ALSO UPDATED FOR THE PARSED DISPLAY

            FlushToChr(CnfgSnd01Prm.Snd0NameStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd0LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd0HighAlrmStr, " "c)

            tmpcalcdata = StrToChr(MskdTxtBx_SndName_Snd1.Text) ' Read text box

            ' Text longer than the target array is cut to its length. Bytes past the end of the
            ' text keep whatever FlushToChr left in them.
            For idx1 As Int32 = 0 To Math.Min(tmpcalcdata.Length, CnfgSnd01Prm.Snd0NameStr.Length) - 1 Step 1

                CnfgSnd01Prm.Snd0NameStr(idx1) = tmpcalcdata(idx1)   '  Ascii String option.

            Next

            tmpcalcdata = StrToChr(MskdTxtBx_LowAlrm_Snd1.Text) ' Read text box

            For idx1 As Int32 = 0 To Math.Min(tmpcalcdata.Length, CnfgSnd01Prm.Snd0LowAlrmStr.Length) - 1 Step 1

                CnfgSnd01Prm.Snd0LowAlrmStr(idx1) = tmpcalcdata(idx1)   '  Ascii String option.

            Next

            tmpcalcdata = StrToChr(MskdTxtBx_HighAlrm_Snd1.Text) ' Read text box

            For idx1 As Int32 = 0 To Math.Min(tmpcalcdata.Length, CnfgSnd01Prm.Snd0HighAlrmStr.Length) - 1 Step 1

                CnfgSnd01Prm.Snd0HighAlrmStr(idx1) = tmpcalcdata(idx1)   '  Ascii String option.

            Next


        Catch ex As Exception

            MsgBox("GetPageSnd1Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

        End Try

    End Sub

#End Region

End Class
End Namespace
