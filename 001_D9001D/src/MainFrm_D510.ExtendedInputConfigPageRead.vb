' Copies the settings of digital inputs 13 to 44 from the form's combo boxes and masked text boxes
' into shared configuration structures. For each input, a block loads the selected indexes into a
' reused INDataPars value and passes it to RevParseInputData, which returns one UInt16 word. That
' word is stored in CnfgIOPrm.DigINParam at the input number minus one. Only when an input's
' function combo box is at index 0 is its text also turned into bytes. Those bytes are fitted to
' the length of the matching name array in CnfgInStr2Prm, CnfgInStr3Prm or CnfgInStr4Prm. The
' blocks run from input 13 upward, so an exception leaves the earlier inputs updated and the later
' ones untouched.
Option Explicit On

Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

Imports ComFunc
Imports DllRawInpForm
Imports DTUDwnLdWrnngFrm
Imports DTUForms
Imports DTUVBDLL
Imports DirectoryIOFunc
Imports MBFunctions
Imports MBVariable
Imports MeasureTypes
Imports MultiFunctions
Imports MVScaleFactor
Imports StringIOFunc
Imports GenCmpFunc
Imports RichTextBoxTableFunctions

Namespace D9001D

''' <summary>
''' Class for main form
''' </summary>
''' <remarks></remarks>
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the controls for inputs 13 to 44 and writes them into CnfgIOPrm, CnfgInStr2Prm,
    ''' CnfgInStr3Prm and CnfgInStr4Prm. It takes no arguments and reports no result or error, so
    ''' callers see its effect only through those shared values.
    ''' </summary>
    Private Sub GetPageExtInConfig()

        ' All 32 inputs run inside one Try, so the first exception ends the whole read. The inputs
        ' already handled keep their new values, and the rest keep whatever they held before the
        ' call.
        Try
            ' Receives the word from RevParseInputData for the current input and is overwritten in
            ' each block before it is stored.
            Dim ConvValUS As UInt16
            ' Reused for all 32 inputs. Each block assigns the same seven members before the
            ' conversion, so none of those members carries a value over from the previous input.
            Dim CnfgInPrm As INDataPars
            ' Starts as an empty array with upper bound -1. It is replaced by the StrToChr result
            ' and then resized, so this starting size never reaches a destination.
            Dim ChrByteTmp(-1) As Byte  'Byte temporary array

            'ExtPrm DigIn 13...20
            With CnfgInPrm
                ' Each member takes the raw SelectedIndex of its combo box, so the stored codes
                ' follow the order of the items in each list. Reordering or inserting items in a
                ' combo box changes the value written for that position.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN13.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN13.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN13.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN13.SelectedIndex
                ' Switch type is not read from any control here and is written as 0 for every
                ' input from 13 to 44.
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN13.SelectedIndex
            End With
            ' RevParseInputData combines the seven settings just assigned into a single UInt16 for
            ' this input.
            ConvValUS = RevParseInputData(CnfgInPrm)
            ' DigINParam is indexed from zero, so input 13 lands at index 12. The same offset of
            ' one holds in every block, down to input 44 at index 43.
            CnfgIOPrm.DigINParam(12) = ConvValUS
            ' Text is taken only when the function combo is at index 0. For any other selection,
            ' this input's stored name bytes are left as they were, not cleared.
            If CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN13.Text)
                ' ReDim Preserve makes the byte array exactly as long as the existing DigIN13Str
                ' array, cutting extra bytes and filling missing ones with 0. For example, if
                ' StrToChr gives 3 bytes and DigIN13Str holds 8, the result is those 3 bytes
                ' followed by five zero bytes. If StrToChr gives 10 bytes, the last two are
                ' dropped.
                ReDim Preserve ChrByteTmp(CnfgInStr2Prm.DigIN13Str.Length - 1)
                ' The destination gets an array of its own previous length. This relies on
                ' DigIN13Str already having its intended size, since its Length is the only source
                ' of the target size.
                CnfgInStr2Prm.DigIN13Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 14 repeats the same steps. All seven members are overwritten from its own
                ' combo boxes, and the packed word goes to DigINParam(13).
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN14.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN14.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN14.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN14.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN14.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(13) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN14.Text)
                ' Sized from DigIN14Str, not from the text, so an entry longer than that array is
                ' cut to its length without any message.
                ReDim Preserve ChrByteTmp(CnfgInStr2Prm.DigIN14Str.Length - 1)
                CnfgInStr2Prm.DigIN14Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 15 writes to DigINParam(14). Its function combo at index 0 still decides
                ' whether DigIN15Str is refreshed from its masked text box.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN15.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN15.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN15.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN15.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN15.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(14) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN15.Text)
                ' Bytes beyond the text's own length become 0 after this resize, padding the name
                ' to the full length of DigIN15Str.
                ReDim Preserve ChrByteTmp(CnfgInStr2Prm.DigIN15Str.Length - 1)
                CnfgInStr2Prm.DigIN15Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 16 stores its word at index 15. Because CnfgInPrm is shared, dropping any
                ' of these assignments would carry input 15's setting into this word.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN16.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN16.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN16.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN16.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN16.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(15) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN16.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr2Prm.DigIN16Str.Length - 1)
                CnfgInStr2Prm.DigIN16Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 17 goes to DigINParam(16). A name typed for it is kept only while its
                ' function combo is at index 0.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN17.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN17.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN17.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN17.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN17.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(16) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN17.Text)
                ' As for the previous inputs, the length of DigIN17Str and not the typed text
                ' decides how many bytes are stored.
                ReDim Preserve ChrByteTmp(CnfgInStr2Prm.DigIN17Str.Length - 1)
                CnfgInStr2Prm.DigIN17Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 18 writes index 17. SwtchTyp is again forced to 0 rather than read from
                ' the form.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN18.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN18.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN18.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN18.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN18.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(17) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN18.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr2Prm.DigIN18Str.Length - 1)
                CnfgInStr2Prm.DigIN18Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 19 writes index 18 and, under the same index-0 rule, refreshes DigIN19Str
                ' in CnfgInStr2Prm.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN19.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN19.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN19.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN19.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN19.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(18) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN19.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr2Prm.DigIN19Str.Length - 1)
                CnfgInStr2Prm.DigIN19Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 20 writes index 19 and closes the run that starts at input 13.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN20.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN20.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN20.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN20.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN20.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(19) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN20.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr2Prm.DigIN20Str.Length - 1)
                CnfgInStr2Prm.DigIN20Str = ChrByteTmp
            End If

            'ExtPrm DigIn 21...28
            With CnfgInPrm
                ' Inputs 21 to 24 still keep their names in CnfgInStr2Prm, so that structure holds
                ' the names of inputs 13 to 24 even though this group runs to 28.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN21.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN21.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN21.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN21.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN21.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            ' Input 21 maps to DigINParam(20), the same offset of one as before.
            CnfgIOPrm.DigINParam(20) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN21.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr2Prm.DigIN21Str.Length - 1)
                CnfgInStr2Prm.DigIN21Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 22 writes index 21. With its function combo at any index other than 0,
                ' only the packed word changes.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN22.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN22.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN22.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN22.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN22.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(21) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN22.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr2Prm.DigIN22Str.Length - 1)
                CnfgInStr2Prm.DigIN22Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 23 writes index 22 and, under the same index-0 rule, refreshes DigIN23Str
                ' in CnfgInStr2Prm.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN23.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN23.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN23.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN23.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN23.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(22) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN23.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr2Prm.DigIN23Str.Length - 1)
                CnfgInStr2Prm.DigIN23Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 24 writes index 23 and is the last input whose name goes into
                ' CnfgInStr2Prm.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN24.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN24.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN24.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN24.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN24.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(23) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN24.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr2Prm.DigIN24Str.Length - 1)
                CnfgInStr2Prm.DigIN24Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 25 writes index 24. Its settings are packed the same way, but its name
                ' goes into a different structure.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN25.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN25.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN25.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN25.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN25.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(24) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN25.Text)
                ' From input 25 on, the name arrays come from CnfgInStr3Prm, which covers inputs
                ' 25 to 36. The resize still follows the destination's own length.
                ReDim Preserve ChrByteTmp(CnfgInStr3Prm.DigIN25Str.Length - 1)
                CnfgInStr3Prm.DigIN25Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 26 writes index 25 and, under the same index-0 rule, refreshes DigIN26Str
                ' in CnfgInStr3Prm.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN26.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN26.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN26.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN26.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN26.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(25) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN26.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr3Prm.DigIN26Str.Length - 1)
                CnfgInStr3Prm.DigIN26Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 27 writes index 26, using the combo boxes that carry its own number.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN27.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN27.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN27.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN27.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN27.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(26) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN27.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr3Prm.DigIN27Str.Length - 1)
                CnfgInStr3Prm.DigIN27Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 28 writes index 27 and ends this group. Its name, when taken, goes to
                ' CnfgInStr3Prm.DigIN28Str.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN28.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN28.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN28.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN28.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN28.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(27) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN28.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr3Prm.DigIN28Str.Length - 1)
                CnfgInStr3Prm.DigIN28Str = ChrByteTmp
            End If

            'ExtPrm DigIn 29...36
            With CnfgInPrm
                ' Inputs 29 to 36 continue in CnfgInStr3Prm for their names, and input 29 writes
                ' DigINParam(28).
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN29.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN29.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN29.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN29.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN29.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(28) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN29.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr3Prm.DigIN29Str.Length - 1)
                CnfgInStr3Prm.DigIN29Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 30 writes index 29. The masked text is read only under the index-0
                ' function rule.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN30.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN30.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN30.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN30.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN30.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(29) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN30.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr3Prm.DigIN30Str.Length - 1)
                CnfgInStr3Prm.DigIN30Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 31 writes index 30. As in every block, CnfgInPrm is fully reloaded before
                ' RevParseInputData runs.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN31.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN31.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN31.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN31.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN31.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(30) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN31.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr3Prm.DigIN31Str.Length - 1)
                CnfgInStr3Prm.DigIN31Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 32 writes index 31 and, under the same index-0 rule, refreshes DigIN32Str
                ' in CnfgInStr3Prm.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN32.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN32.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN32.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN32.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN32.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(31) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN32.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr3Prm.DigIN32Str.Length - 1)
                CnfgInStr3Prm.DigIN32Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 33 writes index 32 under the same steps.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN33.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN33.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN33.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN33.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN33.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(32) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN33.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr3Prm.DigIN33Str.Length - 1)
                CnfgInStr3Prm.DigIN33Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 34 writes index 33. Zero padding or truncation again follows the length of
                ' DigIN34Str.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN34.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN34.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN34.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN34.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN34.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(33) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN34.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr3Prm.DigIN34Str.Length - 1)
                CnfgInStr3Prm.DigIN34Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 35 writes index 34 and, under the same index-0 rule, refreshes DigIN35Str
                ' in CnfgInStr3Prm.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN35.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN35.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN35.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN35.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN35.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(34) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN35.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr3Prm.DigIN35Str.Length - 1)
                CnfgInStr3Prm.DigIN35Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 36 writes index 35 and is the last input whose name goes into
                ' CnfgInStr3Prm.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN36.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN36.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN36.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN36.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN36.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(35) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN36.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr3Prm.DigIN36Str.Length - 1)
                CnfgInStr3Prm.DigIN36Str = ChrByteTmp
            End If

            'ExtPrm DigIn 37...44
            With CnfgInPrm
                ' Input 37 starts the final group and writes DigINParam(36).
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN37.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN37.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN37.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN37.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN37.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(36) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN37.Text)
                ' Inputs 37 to 44 keep their names in CnfgInStr4Prm. Each resize here uses the
                ' length of the matching member of that structure.
                ReDim Preserve ChrByteTmp(CnfgInStr4Prm.DigIN37Str.Length - 1)
                CnfgInStr4Prm.DigIN37Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 38 writes index 37 and, under the same index-0 rule, refreshes DigIN38Str
                ' in CnfgInStr4Prm.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN38.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN38.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN38.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN38.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN38.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(37) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN38.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr4Prm.DigIN38Str.Length - 1)
                CnfgInStr4Prm.DigIN38Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 39 writes index 38, following the same seven assignments and a forced
                ' SwtchTyp of 0.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN39.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN39.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN39.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN39.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN39.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN39.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(38) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN39.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN39.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr4Prm.DigIN39Str.Length - 1)
                CnfgInStr4Prm.DigIN39Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 40 writes index 39. Its name bytes, when taken, are fitted to DigIN40Str.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN40.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN40.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN40.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN40.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN40.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN40.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(39) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN40.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN40.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr4Prm.DigIN40Str.Length - 1)
                CnfgInStr4Prm.DigIN40Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 41 writes index 40 under the same steps.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN41.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN41.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN41.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN41.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN41.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN41.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(40) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN41.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN41.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr4Prm.DigIN41Str.Length - 1)
                CnfgInStr4Prm.DigIN41Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 42 writes index 41 and, under the same index-0 rule, refreshes DigIN42Str
                ' in CnfgInStr4Prm.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN42.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN42.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN42.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN42.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN42.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN42.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(41) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN42.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN42.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr4Prm.DigIN42Str.Length - 1)
                CnfgInStr4Prm.DigIN42Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 43 writes index 42, using only its own numbered controls.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN43.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN43.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN43.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN43.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN43.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN43.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(42) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN43.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN43.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr4Prm.DigIN43Str.Length - 1)
                CnfgInStr4Prm.DigIN43Str = ChrByteTmp
            End If

            With CnfgInPrm
                ' Input 44 is the last one read. Its word goes to DigINParam(43), the highest
                ' index written here, and its name to CnfgInStr4Prm.DigIN44Str.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN44.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN44.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN44.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN44.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN44.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN44.SelectedIndex
            End With
            ConvValUS = RevParseInputData(CnfgInPrm)
            CnfgIOPrm.DigINParam(43) = ConvValUS
            If CmbBx_Cnfg_Fnc_DigIN44.SelectedIndex = 0 Then
                'Convert the string into chars
                ChrByteTmp = StrToChr(Mskd_TxtBx_Cnfg_DigIN44.Text)
                ReDim Preserve ChrByteTmp(CnfgInStr4Prm.DigIN44Str.Length - 1)
                CnfgInStr4Prm.DigIN44Str = ChrByteTmp
            End If

        Catch ex As Exception
            ' DbgTrc is a local set to False just above its only test, so the message box is never
            ' shown and the exception is dropped without any report.
            Dim DbgTrc As Boolean = False

            ' With the flag set to True, the box would show the method name and the exception text
            ' under the title held in MsgBxPrgTitleStr.
            If DbgTrc = True Then MsgBox("GetPageExtInConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub  'GetPageExtInConfig

End Class 'MainFrm_D510

End Namespace 'D9001D
