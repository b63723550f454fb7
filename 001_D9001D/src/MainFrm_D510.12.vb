' Copies the standard digital-input page of the form into the configuration data held for the
' device. GetPageStdInConfig walks twelve input rows in a fixed order. For each row it reads seven
' combo-box indexes into one INDataPars value and packs them with RevParseInputData into a UShort,
' which goes into CnfgIOPrm.DigINParam at the row number minus one. When a row's function combo is
' at index 0, the row's masked-text label is also turned into bytes, fitted to the length of that
' row's label array in CnfgInStr1Prm, and stored there. Any exception stops the walk and is
' reported in a message box.
Imports System
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Drawing.Bitmap
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.Management
Imports System.Net.NetworkInformation
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Text.ASCIIEncoding
Imports System.Text.UnicodeEncoding
Imports Microsoft.VisualBasic
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations"
    ''' <summary>
    ''' Helper instance; on this page it is used only for StrToChr, which turns a label's text into
    ''' a byte array.
    ''' </summary>
    Private ComFunc As New CommonFunctions
    ''' <summary>
    ''' Holds one byte array per digital input label, DigIN01Str to DigIN12Str. GetPageStdInConfig
    ''' replaces an array only when that input's function index is 0; otherwise the previous bytes
    ''' stay as they were.
    ''' </summary>
    Public CnfgInStr1Prm As ConfigStrctr.InStrPrm1Strctr

#End Region

#Region "Input Page Config Procedures"

#Region "Std Input Page"

    ''' <summary>
    ''' Reads the twelve input rows from first to last and writes them into the shared configuration
    ''' before returning. Nothing is returned, and no value is checked against a range. The combo
    ''' indexes are stored exactly as selected, so an empty selection passes through as -1. If a
    ''' step throws, the rows already handled keep their new values and the later rows keep their
    ''' old ones.
    ''' </summary>
    Private Sub GetPageStdInConfig()

        Dim lclInARegPrmRev As UShort
        Dim lclInPrm2 As INDataPars
        Dim lclLabelTxtByte() As Byte

        Dim ErrorTest As Boolean

        Try

            ' The same local structure is reused for every row. Each block sets these seven fields
            ' again before packing, so none of them carries a value over from the row before. The
            ' order of combos per row is function, latch, alarm, sampling, contact, switch and
            ' delay.
            With lclInPrm2

                'INPUT 1

                .InpFunc = CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN01.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN01.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN01.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN01.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN01.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN01.SelectedIndex

            End With

            ' RevParseInputData packs the seven indexes into one 16-bit register word. Packing
            ' must come after the With block so the word reflects this row's selections.
            lclInARegPrmRev = RevParseInputData(lclInPrm2)

            ' Row n is stored at DigINParam(n - 1). For example, input 1 goes to slot 0 and input
            ' 12 to slot 11.
            CnfgIOPrm.DigINParam(0) = lclInARegPrmRev

            ' ErrorTest is reused here as a plain flag that is True when the function combo sits
            ' on its first entry.
            ErrorTest = (CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex = 0)
            'This is a 'Static Text' so transfer the text data to string array
            If ErrorTest Then
                ' The label is converted only for that first-entry function. Other functions leave
                ' the stored label bytes untouched.
                lclLabelTxtByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN01.Text)
                ' ReDim Preserve fits the bytes to the destination's current length. If DigIN01Str
                ' holds 16 bytes, a 5-byte text becomes 16 bytes with 11 trailing zeros, and a
                ' 20-byte text is cut to its first 16. The destination array must already exist,
                ' or reading Length throws and the catch reports it.
                ReDim Preserve lclLabelTxtByte(CnfgInStr1Prm.DigIN01Str.Length - 1)
                ' The fitted array replaces the stored reference, so the label array keeps its
                ' size from one save to the next.
                CnfgInStr1Prm.DigIN01Str = lclLabelTxtByte
            End If


            ' Input 2 follows the same three steps as input 1: read the combos, pack them, then
            ' copy the label if the function is at index 0.
            With lclInPrm2

                'INPUT 2

                .InpFunc = CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN02.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN02.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN02.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN02.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN02.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN02.SelectedIndex

            End With

            lclInARegPrmRev = RevParseInputData(lclInPrm2)

            ' Slot 1 holds input 2's packed word.
            CnfgIOPrm.DigINParam(1) = lclInARegPrmRev

            ErrorTest = (CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex = 0)
            'This is a 'Static Text' so transfer the text data to string array
            If ErrorTest Then
                lclLabelTxtByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN02.Text)
                ' Fitted to DigIN02Str's length, with the same padding or truncation as input 1.
                ReDim Preserve lclLabelTxtByte(CnfgInStr1Prm.DigIN02Str.Length - 1)
                CnfgInStr1Prm.DigIN02Str = lclLabelTxtByte
            End If


            ' Input 3 uses the DigIN03 controls.
            With lclInPrm2

                'INPUT 3

                .InpFunc = CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN03.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN03.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN03.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN03.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN03.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN03.SelectedIndex

            End With

            lclInARegPrmRev = RevParseInputData(lclInPrm2)

            ' Slot 2.
            CnfgIOPrm.DigINParam(2) = lclInARegPrmRev

            ErrorTest = (CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex = 0)
            'This is a 'Static Text' so transfer the text data to string array
            If ErrorTest Then
                lclLabelTxtByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN03.Text)
                ReDim Preserve lclLabelTxtByte(CnfgInStr1Prm.DigIN03Str.Length - 1)
                CnfgInStr1Prm.DigIN03Str = lclLabelTxtByte
            End If


            ' Input 4 uses the DigIN04 controls.
            With lclInPrm2

                'INPUT 4

                .InpFunc = CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN04.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN04.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN04.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN04.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN04.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN04.SelectedIndex

            End With

            lclInARegPrmRev = RevParseInputData(lclInPrm2)

            ' Slot 3.
            CnfgIOPrm.DigINParam(3) = lclInARegPrmRev

            ErrorTest = (CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex = 0)
            'This is a 'Static Text' so transfer the text data to string array
            If ErrorTest Then
                lclLabelTxtByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN04.Text)
                ReDim Preserve lclLabelTxtByte(CnfgInStr1Prm.DigIN04Str.Length - 1)
                CnfgInStr1Prm.DigIN04Str = lclLabelTxtByte
            End If


            ' Input 5 uses the DigIN05 controls.
            With lclInPrm2

                'INPUT 5

                .InpFunc = CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN05.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN05.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN05.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN05.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN05.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN05.SelectedIndex

            End With

            lclInARegPrmRev = RevParseInputData(lclInPrm2)

            ' Slot 4.
            CnfgIOPrm.DigINParam(4) = lclInARegPrmRev

            ErrorTest = (CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex = 0)
            'This is a 'Static Text' so transfer the text data to string array
            If ErrorTest Then
                lclLabelTxtByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN05.Text)
                ReDim Preserve lclLabelTxtByte(CnfgInStr1Prm.DigIN05Str.Length - 1)
                CnfgInStr1Prm.DigIN05Str = lclLabelTxtByte
            End If


            ' Input 6 uses the DigIN06 controls.
            With lclInPrm2

                'INPUT 6

                .InpFunc = CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN06.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN06.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN06.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN06.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN06.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN06.SelectedIndex

            End With

            lclInARegPrmRev = RevParseInputData(lclInPrm2)

            ' Slot 5.
            CnfgIOPrm.DigINParam(5) = lclInARegPrmRev

            ErrorTest = (CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex = 0)
            'This is a 'Static Text' so transfer the text data to string array
            If ErrorTest Then
                lclLabelTxtByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN06.Text)
                ReDim Preserve lclLabelTxtByte(CnfgInStr1Prm.DigIN06Str.Length - 1)
                CnfgInStr1Prm.DigIN06Str = lclLabelTxtByte
            End If


            ' Input 7 uses the DigIN07 controls.
            With lclInPrm2

                'INPUT 7

                .InpFunc = CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN07.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN07.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN07.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN07.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN07.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN07.SelectedIndex

            End With

            lclInARegPrmRev = RevParseInputData(lclInPrm2)

            ' Slot 6.
            CnfgIOPrm.DigINParam(6) = lclInARegPrmRev

            ErrorTest = (CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex = 0)
            'This is a 'Static Text' so transfer the text data to string array
            If ErrorTest Then
                lclLabelTxtByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN07.Text)
                ReDim Preserve lclLabelTxtByte(CnfgInStr1Prm.DigIN07Str.Length - 1)
                CnfgInStr1Prm.DigIN07Str = lclLabelTxtByte
            End If


            ' Input 8 uses the DigIN08 controls.
            With lclInPrm2

                'INPUT 8

                .InpFunc = CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN08.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN08.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN08.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN08.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN08.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN08.SelectedIndex

            End With

            lclInARegPrmRev = RevParseInputData(lclInPrm2)

            ' Slot 7.
            CnfgIOPrm.DigINParam(7) = lclInARegPrmRev

            ErrorTest = (CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex = 0)
            'This is a 'Static Text' so transfer the text data to string array
            If ErrorTest Then
                lclLabelTxtByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN08.Text)
                ReDim Preserve lclLabelTxtByte(CnfgInStr1Prm.DigIN08Str.Length - 1)
                CnfgInStr1Prm.DigIN08Str = lclLabelTxtByte
            End If


            ' Input 9 uses the DigIN09 controls.
            With lclInPrm2

                'INPUT 9

                .InpFunc = CmbBx_Cnfg_Fnc_DigIN09.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN09.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN09.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN09.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN09.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN09.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN09.SelectedIndex

            End With

            lclInARegPrmRev = RevParseInputData(lclInPrm2)

            ' Slot 8.
            CnfgIOPrm.DigINParam(8) = lclInARegPrmRev

            ErrorTest = (CmbBx_Cnfg_Fnc_DigIN09.SelectedIndex = 0)
            'This is a 'Static Text' so transfer the text data to string array
            If ErrorTest Then
                lclLabelTxtByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN09.Text)
                ReDim Preserve lclLabelTxtByte(CnfgInStr1Prm.DigIN09Str.Length - 1)
                CnfgInStr1Prm.DigIN09Str = lclLabelTxtByte
            End If


            ' Input 10 uses the DigIN10 controls.
            With lclInPrm2

                'INPUT 10

                .InpFunc = CmbBx_Cnfg_Fnc_DigIN10.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN10.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN10.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN10.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN10.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN10.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN10.SelectedIndex

            End With

            lclInARegPrmRev = RevParseInputData(lclInPrm2)

            ' Slot 9.
            CnfgIOPrm.DigINParam(9) = lclInARegPrmRev

            ErrorTest = (CmbBx_Cnfg_Fnc_DigIN10.SelectedIndex = 0)
            'This is a 'Static Text' so transfer the text data to string array
            If ErrorTest Then
                lclLabelTxtByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN10.Text)
                ReDim Preserve lclLabelTxtByte(CnfgInStr1Prm.DigIN10Str.Length - 1)
                CnfgInStr1Prm.DigIN10Str = lclLabelTxtByte
            End If


            ' Input 11 uses the DigIN11 controls.
            With lclInPrm2

                'INPUT 11

                .InpFunc = CmbBx_Cnfg_Fnc_DigIN11.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN11.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN11.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN11.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN11.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN11.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN11.SelectedIndex

            End With

            lclInARegPrmRev = RevParseInputData(lclInPrm2)

            ' Slot 10.
            CnfgIOPrm.DigINParam(10) = lclInARegPrmRev

            ErrorTest = (CmbBx_Cnfg_Fnc_DigIN11.SelectedIndex = 0)
            'This is a 'Static Text' so transfer the text data to string array
            If ErrorTest Then
                lclLabelTxtByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN11.Text)
                ReDim Preserve lclLabelTxtByte(CnfgInStr1Prm.DigIN11Str.Length - 1)
                CnfgInStr1Prm.DigIN11Str = lclLabelTxtByte
            End If


            ' Input 12, the last row, uses the DigIN12 controls. A new row would need its own
            ' block with the next slot index and its own label array.
            With lclInPrm2

                'INPUT 12

                .InpFunc = CmbBx_Cnfg_Fnc_DigIN12.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN12.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN12.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN12.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN12.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN12.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN12.SelectedIndex

            End With

            lclInARegPrmRev = RevParseInputData(lclInPrm2)

            ' Slot 11 is the highest index written here.
            CnfgIOPrm.DigINParam(11) = lclInARegPrmRev

            ErrorTest = (CmbBx_Cnfg_Fnc_DigIN12.SelectedIndex = 0)
            'This is a 'Static Text' so transfer the text data to string array
            If ErrorTest Then
                ' After this label copy the method ends normally, with all twelve rows handled.
                lclLabelTxtByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN12.Text)
                ReDim Preserve lclLabelTxtByte(CnfgInStr1Prm.DigIN12Str.Length - 1)
                CnfgInStr1Prm.DigIN12Str = lclLabelTxtByte
            End If


        Catch ex As Exception
            ' The flag is set to True before the test, so every exception caught here is shown to
            ' the user. The text names the method and the exception message, under the program
            ' title from MBVariable. The exception is not thrown on, so the caller cannot tell
            ' that the save stopped partway.
            ErrorTest = True
            If ErrorTest = True Then _
            MsgBox("GetPageStdInConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

        End Try

    End Sub


#End Region

#End Region

End Class
End Namespace
