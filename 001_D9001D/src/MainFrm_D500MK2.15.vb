' Copies the standard digital input settings from the configuration page into the form's public
' configuration structures. For each of twelve inputs, the seven combo box selections are gathered
' into one INDataPars value. RevParseInputData packs that value into a UShort, which is stored at
' the input's slot in CnfgIOPrm.DigINParam. When an input's function selection is index 0, the
' text of its masked text box is also converted through ComFunc.StrToChr, resized, and stored in
' the matching byte array of CnfgInStr1Prm. The method only writes these fields and sends nothing
' to a device itself.
Imports System.IO.File
Imports System.IO.FileStream
Imports System.Management
Imports Microsoft.Win32
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports System.Char
Imports DTSkinOBJ

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ' Root Of A Defined Communication Protocol, This Strcuture Contains All The Information And Functions
    ' Required For Device Handling And Managemnt
    Dim ComFunc As New CommonFunctions

#Region "Config [Class Objects(Variables\Arrays)]"

    ' IO parameters object 
    Public CnfgIOPrm As ConfigStrctr.DIOPrmStrctr

    ' INSTR1
    Public CnfgInStr1Prm As ConfigStrctr.InStrPrm1Strctr

#End Region

#Region "Page Standard Input Configuration - Get\Set The Values From\To UI"

    ''' <summary>
    ''' Reads the controls in a fixed order, DigIN01 through DigIN12, so it must run on the UI
    ''' thread that owns them. SelectedIndex is -1 when a combo box has no selection, and no check
    ''' is made before that value is handed on.
    ''' </summary>
    Private Sub GetPageStdInConfig()

        ' One structure is reused for all twelve inputs. Each block assigns all seven of its
        ' fields, so no setting from an earlier input carries into the next.
        Dim StdInPars As INDataPars
        ' Packed 16-bit word for the current input, written straight into CnfgIOPrm.DigINParam.
        Dim ParseDat As UShort
        ' Byte form of an input's text, as produced by StrToChr, before and after it is fitted to
        ' the length of the destination array.
        Dim StrASCIIArr As Byte()
        Dim Ex As Exception

        ' Writes go into the shared structures as each input is handled. An exception at input N
        ' therefore leaves inputs before N updated and inputs from N onward holding their earlier
        ' values.
        Try

            ' ***** Start - Copy The Values From The UI

            StdInPars.InpFunc = CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex
            StdInPars.LatchTyp = CmbBx_Cnfg_Ltch_DigIN01.SelectedIndex
            StdInPars.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN01.SelectedIndex
            StdInPars.SmplTyp = CmbBx_Cnfg_Smpl_DigIN01.SelectedIndex
            StdInPars.ContcTyp = CmbBx_Cnfg_Cntc_DigIN01.SelectedIndex
            StdInPars.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN01.SelectedIndex
            StdInPars.InpDly = CmbBx_Cnfg_IDly_DigIN01.SelectedIndex

            ' RevParseInputData combines the seven selection indexes into a single UShort. Only
            ' the field values matter here, not the order in which they were assigned above.
            ParseDat = RevParseInputData(StdInPars)
            ' DigINParam is zero-based, so DigIN01 lands in slot 0 and DigIN12 in slot 11.
            CnfgIOPrm.DigINParam(0) = ParseDat

            ' Only function index 0 uses the label text. For any other function the stored byte
            ' array is left as it was, not cleared.
            If (CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex = 0) Then

                StrASCIIArr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN01.Text)
                ' ReDim Preserve makes the array exactly as long as the destination and keeps its
                ' leading bytes. If DigIN01Str holds 16 bytes and the text gives 5, the result is
                ' those 5 followed by 11 zero bytes. If the text gives 20 bytes, it is cut to the
                ' first 16.
                ReDim Preserve StrASCIIArr(CnfgInStr1Prm.DigIN01Str.Length - 1)
                ' The resized array is assigned whole, so the destination's length is unchanged
                ' after each update. This keeps the resize target the same on the next call.
                CnfgInStr1Prm.DigIN01Str = StrASCIIArr
            End If

            ' DigIN02 repeats the DigIN01 sequence with its own controls. Each later block differs
            ' only in control names, slot index and destination array.
            StdInPars.InpFunc = CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex
            StdInPars.LatchTyp = CmbBx_Cnfg_Ltch_DigIN02.SelectedIndex
            StdInPars.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN02.SelectedIndex
            StdInPars.SmplTyp = CmbBx_Cnfg_Smpl_DigIN02.SelectedIndex
            StdInPars.ContcTyp = CmbBx_Cnfg_Cntc_DigIN02.SelectedIndex
            StdInPars.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN02.SelectedIndex
            StdInPars.InpDly = CmbBx_Cnfg_IDly_DigIN02.SelectedIndex

            ParseDat = RevParseInputData(StdInPars)
            ' Slot 1 holds DigIN02, keeping the one-below-the-input-number rule.
            CnfgIOPrm.DigINParam(1) = ParseDat

            If (CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex = 0) Then

                StrASCIIArr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN02.Text)
                ' The array is fitted to DigIN02Str's own length, which need not equal
                ' DigIN01Str's, because each input is sized against its own array.
                ReDim Preserve StrASCIIArr(CnfgInStr1Prm.DigIN02Str.Length - 1)
                CnfgInStr1Prm.DigIN02Str = StrASCIIArr
            End If

            StdInPars.InpFunc = CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex
            StdInPars.LatchTyp = CmbBx_Cnfg_Ltch_DigIN03.SelectedIndex
            StdInPars.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN03.SelectedIndex
            StdInPars.SmplTyp = CmbBx_Cnfg_Smpl_DigIN03.SelectedIndex
            StdInPars.ContcTyp = CmbBx_Cnfg_Cntc_DigIN03.SelectedIndex
            StdInPars.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN03.SelectedIndex
            StdInPars.InpDly = CmbBx_Cnfg_IDly_DigIN03.SelectedIndex

            ParseDat = RevParseInputData(StdInPars)
            ' DigIN03 goes to slot 2.
            CnfgIOPrm.DigINParam(2) = ParseDat

            If (CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex = 0) Then

                StrASCIIArr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN03.Text)
                ReDim Preserve StrASCIIArr(CnfgInStr1Prm.DigIN03Str.Length - 1)
                CnfgInStr1Prm.DigIN03Str = StrASCIIArr
            End If

            StdInPars.InpFunc = CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex
            StdInPars.LatchTyp = CmbBx_Cnfg_Ltch_DigIN04.SelectedIndex
            StdInPars.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN04.SelectedIndex
            StdInPars.SmplTyp = CmbBx_Cnfg_Smpl_DigIN04.SelectedIndex
            StdInPars.ContcTyp = CmbBx_Cnfg_Cntc_DigIN04.SelectedIndex
            StdInPars.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN04.SelectedIndex
            StdInPars.InpDly = CmbBx_Cnfg_IDly_DigIN04.SelectedIndex

            ParseDat = RevParseInputData(StdInPars)
            ' DigIN04 goes to slot 3. As with every block, the packed word is written whether or
            ' not the function index is 0.
            CnfgIOPrm.DigINParam(3) = ParseDat

            If (CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex = 0) Then

                StrASCIIArr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN04.Text)
                ReDim Preserve StrASCIIArr(CnfgInStr1Prm.DigIN04Str.Length - 1)
                CnfgInStr1Prm.DigIN04Str = StrASCIIArr
            End If

            StdInPars.InpFunc = CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex
            StdInPars.LatchTyp = CmbBx_Cnfg_Ltch_DigIN05.SelectedIndex
            StdInPars.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN05.SelectedIndex
            StdInPars.SmplTyp = CmbBx_Cnfg_Smpl_DigIN05.SelectedIndex
            StdInPars.ContcTyp = CmbBx_Cnfg_Cntc_DigIN05.SelectedIndex
            StdInPars.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN05.SelectedIndex
            StdInPars.InpDly = CmbBx_Cnfg_IDly_DigIN05.SelectedIndex

            ParseDat = RevParseInputData(StdInPars)
            CnfgIOPrm.DigINParam(4) = ParseDat

            If (CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex = 0) Then

                StrASCIIArr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN05.Text)
                ' If StrToChr yields nothing for an empty label, the resize still produces a
                ' destination-length array, here filled with zero bytes.
                ReDim Preserve StrASCIIArr(CnfgInStr1Prm.DigIN05Str.Length - 1)
                CnfgInStr1Prm.DigIN05Str = StrASCIIArr
            End If

            StdInPars.InpFunc = CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex
            StdInPars.LatchTyp = CmbBx_Cnfg_Ltch_DigIN06.SelectedIndex
            StdInPars.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN06.SelectedIndex
            StdInPars.SmplTyp = CmbBx_Cnfg_Smpl_DigIN06.SelectedIndex
            StdInPars.ContcTyp = CmbBx_Cnfg_Cntc_DigIN06.SelectedIndex
            StdInPars.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN06.SelectedIndex
            StdInPars.InpDly = CmbBx_Cnfg_IDly_DigIN06.SelectedIndex

            ParseDat = RevParseInputData(StdInPars)
            CnfgIOPrm.DigINParam(5) = ParseDat

            If (CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex = 0) Then

                StrASCIIArr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN06.Text)
                ReDim Preserve StrASCIIArr(CnfgInStr1Prm.DigIN06Str.Length - 1)
                CnfgInStr1Prm.DigIN06Str = StrASCIIArr
            End If

            StdInPars.InpFunc = CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex
            StdInPars.LatchTyp = CmbBx_Cnfg_Ltch_DigIN07.SelectedIndex
            StdInPars.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN07.SelectedIndex
            StdInPars.SmplTyp = CmbBx_Cnfg_Smpl_DigIN07.SelectedIndex
            StdInPars.ContcTyp = CmbBx_Cnfg_Cntc_DigIN07.SelectedIndex
            StdInPars.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN07.SelectedIndex
            StdInPars.InpDly = CmbBx_Cnfg_IDly_DigIN07.SelectedIndex

            ParseDat = RevParseInputData(StdInPars)
            ' DigIN07 goes to slot 6.
            CnfgIOPrm.DigINParam(6) = ParseDat

            If (CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex = 0) Then

                StrASCIIArr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN07.Text)
                ReDim Preserve StrASCIIArr(CnfgInStr1Prm.DigIN07Str.Length - 1)
                CnfgInStr1Prm.DigIN07Str = StrASCIIArr
            End If

            StdInPars.InpFunc = CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex
            StdInPars.LatchTyp = CmbBx_Cnfg_Ltch_DigIN08.SelectedIndex
            StdInPars.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN08.SelectedIndex
            StdInPars.SmplTyp = CmbBx_Cnfg_Smpl_DigIN08.SelectedIndex
            StdInPars.ContcTyp = CmbBx_Cnfg_Cntc_DigIN08.SelectedIndex
            StdInPars.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN08.SelectedIndex
            StdInPars.InpDly = CmbBx_Cnfg_IDly_DigIN08.SelectedIndex

            ParseDat = RevParseInputData(StdInPars)
            CnfgIOPrm.DigINParam(7) = ParseDat

            If (CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex = 0) Then

                StrASCIIArr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN08.Text)
                ReDim Preserve StrASCIIArr(CnfgInStr1Prm.DigIN08Str.Length - 1)
                CnfgInStr1Prm.DigIN08Str = StrASCIIArr
            End If

            StdInPars.InpFunc = CmbBx_Cnfg_Fnc_DigIN09.SelectedIndex
            StdInPars.LatchTyp = CmbBx_Cnfg_Ltch_DigIN09.SelectedIndex
            StdInPars.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN09.SelectedIndex
            StdInPars.SmplTyp = CmbBx_Cnfg_Smpl_DigIN09.SelectedIndex
            StdInPars.ContcTyp = CmbBx_Cnfg_Cntc_DigIN09.SelectedIndex
            StdInPars.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN09.SelectedIndex
            StdInPars.InpDly = CmbBx_Cnfg_IDly_DigIN09.SelectedIndex

            ParseDat = RevParseInputData(StdInPars)
            ' DigIN09 goes to slot 8.
            CnfgIOPrm.DigINParam(8) = ParseDat

            If (CmbBx_Cnfg_Fnc_DigIN09.SelectedIndex = 0) Then

                StrASCIIArr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN09.Text)
                ReDim Preserve StrASCIIArr(CnfgInStr1Prm.DigIN09Str.Length - 1)
                CnfgInStr1Prm.DigIN09Str = StrASCIIArr
            End If

            StdInPars.InpFunc = CmbBx_Cnfg_Fnc_DigIN10.SelectedIndex
            StdInPars.LatchTyp = CmbBx_Cnfg_Ltch_DigIN10.SelectedIndex
            StdInPars.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN10.SelectedIndex
            StdInPars.SmplTyp = CmbBx_Cnfg_Smpl_DigIN10.SelectedIndex
            StdInPars.ContcTyp = CmbBx_Cnfg_Cntc_DigIN10.SelectedIndex
            StdInPars.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN10.SelectedIndex
            StdInPars.InpDly = CmbBx_Cnfg_IDly_DigIN10.SelectedIndex

            ParseDat = RevParseInputData(StdInPars)
            ' DigIN10 goes to slot 9. From here the two-digit control suffix and the slot index
            ' still differ by one.
            CnfgIOPrm.DigINParam(9) = ParseDat

            If (CmbBx_Cnfg_Fnc_DigIN10.SelectedIndex = 0) Then

                StrASCIIArr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN10.Text)
                ReDim Preserve StrASCIIArr(CnfgInStr1Prm.DigIN10Str.Length - 1)
                CnfgInStr1Prm.DigIN10Str = StrASCIIArr
            End If

            StdInPars.InpFunc = CmbBx_Cnfg_Fnc_DigIN11.SelectedIndex
            StdInPars.LatchTyp = CmbBx_Cnfg_Ltch_DigIN11.SelectedIndex
            StdInPars.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN11.SelectedIndex
            StdInPars.SmplTyp = CmbBx_Cnfg_Smpl_DigIN11.SelectedIndex
            StdInPars.ContcTyp = CmbBx_Cnfg_Cntc_DigIN11.SelectedIndex
            StdInPars.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN11.SelectedIndex
            StdInPars.InpDly = CmbBx_Cnfg_IDly_DigIN11.SelectedIndex

            ParseDat = RevParseInputData(StdInPars)
            CnfgIOPrm.DigINParam(10) = ParseDat

            If (CmbBx_Cnfg_Fnc_DigIN11.SelectedIndex = 0) Then

                StrASCIIArr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN11.Text)
                ReDim Preserve StrASCIIArr(CnfgInStr1Prm.DigIN11Str.Length - 1)
                CnfgInStr1Prm.DigIN11Str = StrASCIIArr
            End If

            ' Last of the twelve inputs. Nothing here loops, so another input would need its own
            ' controls, a DigINParam slot 12 and a string field in CnfgInStr1Prm.
            StdInPars.InpFunc = CmbBx_Cnfg_Fnc_DigIN12.SelectedIndex
            StdInPars.LatchTyp = CmbBx_Cnfg_Ltch_DigIN12.SelectedIndex
            StdInPars.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN12.SelectedIndex
            StdInPars.SmplTyp = CmbBx_Cnfg_Smpl_DigIN12.SelectedIndex
            StdInPars.ContcTyp = CmbBx_Cnfg_Cntc_DigIN12.SelectedIndex
            StdInPars.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN12.SelectedIndex
            StdInPars.InpDly = CmbBx_Cnfg_IDly_DigIN12.SelectedIndex

            ParseDat = RevParseInputData(StdInPars)
            ' Slot 11 is the highest index written, so DigINParam needs at least twelve elements.
            ' Otherwise this line throws and the catch ends the method with DigIN12's string
            ' untouched.
            CnfgIOPrm.DigINParam(11) = ParseDat

            If (CmbBx_Cnfg_Fnc_DigIN12.SelectedIndex = 0) Then

                StrASCIIArr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN12.Text)
                ' Resized against DigIN12Str, the final destination. After this line every input
                ' whose function index is 0 has its label bytes stored.
                ReDim Preserve StrASCIIArr(CnfgInStr1Prm.DigIN12Str.Length - 1)
                CnfgInStr1Prm.DigIN12Str = StrASCIIArr
            End If

            ' End Of Copying The Values From The UI



        Catch Ex

            ' Any exception from the blocks above lands here and ends the method. Values already
            ' written stay in CnfgIOPrm and CnfgInStr1Prm.
            If (False) Then
                MsgBox("GetPageStdInConfig() : ---> " & Ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

        End Try

    End Sub

#End Region

End Class
End Namespace
