' Copies the settings of inputs 13 through 44 from the page's combo boxes and masked text boxes
' into the shared configuration records. For each input, the selected indices are gathered into
' one INDataPars value. RevParseInputData turns that value into a UShort, which is stored in
' CnfgIOPrm.DigINParam at the input number minus one. When the input's function box is at index 0,
' the masked text is converted by StrToChr and sized to that input's existing string field, which
' lives in CnfgInStr2Prm for inputs 13–24, CnfgInStr3Prm for 25–36 and CnfgInStr4Prm for 37–44.
' The blocks run in input order inside one Try, so a failure stops the copy at that input.
Imports System.Math
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Management
Imports System.Drawing.Color
Imports System.Drawing.Image
Imports AxWMPLib

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form


#Region " Main Form Methods "

    ''' <summary>
    ''' The values land in CnfgIOPrm and the three string records. Code that reads those records
    ''' sees the page's current choices only after this method has run.
    ''' </summary>
    Private Sub GetPageExtInConfig()
        Try
            ' DigINParam holds the packed word for one input at a time. Each block overwrites it
            ' before storing it, so no word carries over from one input to the next.
            Dim DigINParam As UShort
            ' DigINData is reused for every input. Each block sets every field this method uses
            ' again, so none of them keeps a value from the input before.
            Dim DigINData As INDataPars

            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex
            ' Each field takes the box's SelectedIndex, so the stored value is the item's position
            ' in its list, not its text. Reordering or inserting list items in the designer
            ' changes the codes stored for every input that uses that list.
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN13.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN13.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN13.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN13.SelectedIndex
            ' SwtchTyp is set to 0 for every input on this page. No control feeds it, so a user
            ' cannot change it from here.
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN13.SelectedIndex
            ' RevParseInputData folds the filled fields into one word, and only that word is kept.
            ' DigINData is local and is reused for the next input.
            DigINParam = RevParseInputData(DigINData)
            ' The array slots are zero-based, so input 13 goes to index 12. Slots 0 to 11 are not
            ' touched by this method and keep whatever they held before.
            CnfgIOPrm.DigINParam(12) = DigINParam
            ' The name text is read only when the function box is at index 0. Any other choice,
            ' including -1 when nothing is selected, leaves DigIN13Str holding its earlier bytes.
            If CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                ' StrToChr turns the masked box text into a byte array whose length follows the
                ' text. The next line fits that array to the stored field.
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN13.Text)
                ' ReDim Preserve sizes the array to match the target field. If DigIN13Str holds 16
                ' bytes, a 5-byte result keeps its 5 bytes and gains 11 zero bytes, and a 20-byte
                ' result loses its last 4. The field must already be allocated, because its Length
                ' sets the new size.
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN13Str.Length - 1)
                ' This replaces the array reference in the record with the fitted copy. The
                ' record's old array is not written into.
                CnfgInStr2Prm.DigIN13Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex
            ' Input 14 repeats the pattern of input 13. Only the control names, the slot index and
            ' the string field differ.
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN14.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN14.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN14.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN14.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN14.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 14 is stored at index 13. In every block the index is the number in the
            ' control names minus one.
            CnfgIOPrm.DigINParam(13) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN14.Text)
                ' The length comes from DigIN14Str, not from the field of the input before. Each
                ' input's text is therefore cut or padded to its own field size, even if the
                ' fields differ.
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN14Str.Length - 1)
                CnfgInStr2Prm.DigIN14Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN15.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN15.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN15.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN15.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN15.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 15 is stored at index 14. The word is stored before the name is handled, so if
            ' the name step throws, this input's word is already saved and its name is not.
            CnfgIOPrm.DigINParam(14) = DigINParam
            ' This check reads the same function box that filled InpFunc above. The stored name
            ' and the packed word therefore agree on whether the input is in function 0.
            If CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN15.Text)
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN15Str.Length - 1)
                CnfgInStr2Prm.DigIN15Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN16.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN16.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN16.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN16.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN16.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 16 is stored at index 15, inside the same CnfgIOPrm.DigINParam array as every
            ' other input on this page.
            CnfgIOPrm.DigINParam(15) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN16.Text)
                ' The fit uses DigIN16Str's current length. Changing that field's size elsewhere
                ' changes how much of the typed text survives here.
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN16Str.Length - 1)
                CnfgInStr2Prm.DigIN16Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN17.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN17.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN17.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN17.SelectedIndex
            DigINData.SwtchTyp = 0
            ' InpDly takes the delay box's position like the other fields do. Nothing here checks
            ' the range, so any limit on the value has to come from the list contents or from
            ' RevParseInputData.
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN17.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 17 is stored at index 16.
            CnfgIOPrm.DigINParam(16) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN17.Text)
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN17Str.Length - 1)
                ' The name for input 17 also goes to CnfgInStr2Prm, the record used for inputs 13
                ' through 24.
                CnfgInStr2Prm.DigIN17Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN18.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN18.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN18.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN18.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN18.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 18 is stored at index 17. To copy a block for a new input, change this index,
            ' every control name and the string field together.
            CnfgIOPrm.DigINParam(17) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN18.Text)
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN18Str.Length - 1)
                CnfgInStr2Prm.DigIN18Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN19.SelectedIndex
            ' AlarmTyp is a list position like the others. Adding an item at the front of the
            ' alarm list would shift the stored code by one for every input.
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN19.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN19.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN19.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN19.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 19 is stored at index 18.
            CnfgIOPrm.DigINParam(18) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN19.Text)
                ' Input 19's text is sized to DigIN19Str. Bytes beyond that length in the masked
                ' box are dropped without any message.
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN19Str.Length - 1)
                CnfgInStr2Prm.DigIN19Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN20.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN20.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN20.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN20.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN20.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 20 is stored at index 19, which is 20 minus 1.
            CnfgIOPrm.DigINParam(19) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN20.Text)
                ' The length is read from the same record and field that the next line assigns. If
                ' the two were different, the copy would be sized for one field and stored in
                ' another.
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN20Str.Length - 1)
                CnfgInStr2Prm.DigIN20Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN21.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN21.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN21.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN21.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN21.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 21 is stored at index 20.
            CnfgIOPrm.DigINParam(20) = DigINParam
            ' Function index 0 is the only case that stores a name. Making another choice store it
            ' would mean changing this test in every block of the method.
            If CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN21.Text)
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN21Str.Length - 1)
                CnfgInStr2Prm.DigIN21Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN22.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN22.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN22.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN22.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN22.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 22 is stored at index 21.
            CnfgIOPrm.DigINParam(21) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN22.Text)
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN22Str.Length - 1)
                ' When the function box is not at 0, DigIN22Str is left as it was. A name typed
                ' earlier can stay in the record even after the input's function has changed.
                CnfgInStr2Prm.DigIN22Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN23.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN23.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN23.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN23.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN23.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 23 is stored at index 22.
            CnfgIOPrm.DigINParam(22) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN23.Text)
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN23Str.Length - 1)
                ' Input 23's name also goes to CnfgInStr2Prm.
                CnfgInStr2Prm.DigIN23Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN24.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN24.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN24.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN24.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN24.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 24 is stored at index 23.
            CnfgIOPrm.DigINParam(23) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN24.Text)
                ReDim Preserve TmpStr(CnfgInStr2Prm.DigIN24Str.Length - 1)
                ' Input 24 is the last input whose name is stored in CnfgInStr2Prm.
                CnfgInStr2Prm.DigIN24Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN25.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN25.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN25.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN25.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN25.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 25 is stored at index 24. The word array is the same single
            ' CnfgIOPrm.DigINParam even though the string record changes below.
            CnfgIOPrm.DigINParam(24) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN25.Text)
                ' From input 25 the target record changes to CnfgInStr3Prm. Both the length read
                ' and the assignment name that record, which must also be allocated before this
                ' runs.
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN25Str.Length - 1)
                CnfgInStr3Prm.DigIN25Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN26.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN26.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN26.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN26.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN26.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 26 is stored at index 25.
            CnfgIOPrm.DigINParam(25) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN26.Text)
                ' The name for input 26 is sized to DigIN26Str in CnfgInStr3Prm.
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN26Str.Length - 1)
                CnfgInStr3Prm.DigIN26Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN27.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN27.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN27.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN27.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN27.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 27 is stored at index 26.
            CnfgIOPrm.DigINParam(26) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN27.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN27Str.Length - 1)
                CnfgInStr3Prm.DigIN27Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN28.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN28.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN28.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN28.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN28.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 28 is stored at index 27.
            CnfgIOPrm.DigINParam(27) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN28.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN28Str.Length - 1)
                ' If CnfgInStr3Prm.DigIN28Str were Nothing, reading its Length would throw. The
                ' Catch would then leave inputs 29 to 44 unchanged.
                CnfgInStr3Prm.DigIN28Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN29.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN29.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN29.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN29.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN29.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 29 is stored at index 28.
            CnfgIOPrm.DigINParam(28) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN29.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN29Str.Length - 1)
                CnfgInStr3Prm.DigIN29Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN30.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN30.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN30.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN30.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN30.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 30 is stored at index 29.
            CnfgIOPrm.DigINParam(29) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN30.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN30Str.Length - 1)
                ' Input 30's text is padded with zero bytes or cut to the length of DigIN30Str.
                CnfgInStr3Prm.DigIN30Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN31.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN31.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN31.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN31.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN31.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 31 is stored at index 30.
            CnfgIOPrm.DigINParam(30) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN31.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN31Str.Length - 1)
                CnfgInStr3Prm.DigIN31Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN32.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN32.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN32.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN32.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN32.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 32 is stored at index 31.
            CnfgIOPrm.DigINParam(31) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN32.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN32Str.Length - 1)
                CnfgInStr3Prm.DigIN32Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN33.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN33.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN33.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN33.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN33.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 33 is stored at index 32.
            CnfgIOPrm.DigINParam(32) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN33.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN33Str.Length - 1)
                ' The name for input 33 goes to CnfgInStr3Prm like the other inputs from 25 to 36.
                CnfgInStr3Prm.DigIN33Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN34.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN34.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN34.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN34.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN34.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 34 is stored at index 33.
            CnfgIOPrm.DigINParam(33) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN34.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN34Str.Length - 1)
                CnfgInStr3Prm.DigIN34Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN35.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN35.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN35.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN35.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN35.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 35 is stored at index 34.
            CnfgIOPrm.DigINParam(34) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN35.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN35Str.Length - 1)
                CnfgInStr3Prm.DigIN35Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN36.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN36.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN36.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN36.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN36.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 36 is stored at index 35.
            CnfgIOPrm.DigINParam(35) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN36.Text)
                ReDim Preserve TmpStr(CnfgInStr3Prm.DigIN36Str.Length - 1)
                ' Input 36 is the last input whose name is stored in CnfgInStr3Prm.
                CnfgInStr3Prm.DigIN36Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN37.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN37.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN37.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN37.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN37.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 37 is stored at index 36.
            CnfgIOPrm.DigINParam(36) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN37.Text)
                ' From input 37 the target record changes to CnfgInStr4Prm. That record takes the
                ' eight inputs 37 to 44, while each of the two records before it takes twelve.
                ReDim Preserve TmpStr(CnfgInStr4Prm.DigIN37Str.Length - 1)
                CnfgInStr4Prm.DigIN37Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN38.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN38.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN38.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN38.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN38.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 38 is stored at index 37.
            CnfgIOPrm.DigINParam(37) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN38.Text)
                ReDim Preserve TmpStr(CnfgInStr4Prm.DigIN38Str.Length - 1)
                CnfgInStr4Prm.DigIN38Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN39.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN39.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN39.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN39.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN39.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN39.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 39 is stored at index 38.
            CnfgIOPrm.DigINParam(38) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN39.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN39.Text)
                ReDim Preserve TmpStr(CnfgInStr4Prm.DigIN39Str.Length - 1)
                ' Input 39's name is sized to DigIN39Str in CnfgInStr4Prm.
                CnfgInStr4Prm.DigIN39Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN40.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN40.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN40.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN40.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN40.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN40.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 40 is stored at index 39.
            CnfgIOPrm.DigINParam(39) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN40.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN40.Text)
                ReDim Preserve TmpStr(CnfgInStr4Prm.DigIN40Str.Length - 1)
                CnfgInStr4Prm.DigIN40Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN41.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN41.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN41.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN41.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN41.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN41.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 41 is stored at index 40.
            CnfgIOPrm.DigINParam(40) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN41.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN41.Text)
                ReDim Preserve TmpStr(CnfgInStr4Prm.DigIN41Str.Length - 1)
                CnfgInStr4Prm.DigIN41Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN42.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN42.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN42.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN42.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN42.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN42.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 42 is stored at index 41.
            CnfgIOPrm.DigINParam(41) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN42.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN42.Text)
                ReDim Preserve TmpStr(CnfgInStr4Prm.DigIN42Str.Length - 1)
                ' The name for input 42 keeps its old bytes unless function index 0 is selected.
                CnfgInStr4Prm.DigIN42Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN43.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN43.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN43.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN43.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN43.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN43.SelectedIndex
            DigINParam = RevParseInputData(DigINData)
            ' Input 43 is stored at index 42.
            CnfgIOPrm.DigINParam(42) = DigINParam
            If CmbBx_Cnfg_Fnc_DigIN43.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN43.Text)
                ReDim Preserve TmpStr(CnfgInStr4Prm.DigIN43Str.Length - 1)
                CnfgInStr4Prm.DigIN43Str = TmpStr
            End If
            '-------------------------------
            DigINData.InpFunc = CmbBx_Cnfg_Fnc_DigIN44.SelectedIndex
            DigINData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN44.SelectedIndex
            DigINData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN44.SelectedIndex
            DigINData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN44.SelectedIndex
            DigINData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN44.SelectedIndex
            DigINData.SwtchTyp = 0
            DigINData.InpDly = CmbBx_Cnfg_IDly_DigIN44.SelectedIndex
            ' This is the last packed word built. Inputs 1 to 12 are not read by this method at
            ' all.
            DigINParam = RevParseInputData(DigINData)
            ' Input 44 at index 43 is the highest slot written. DigINParam needs at least 44
            ' elements, or this assignment throws and the Catch below reports it.
            CnfgIOPrm.DigINParam(43) = DigINParam
            ' The last name check covers input 44, whose field sits in CnfgInStr4Prm.
            If CmbBx_Cnfg_Fnc_DigIN44.SelectedIndex = 0 Then
                Dim TmpStr() As Byte
                TmpStr = StrToChr(Mskd_TxtBx_Cnfg_DigIN44.Text)
                ' Input 44's text is fitted to DigIN44Str. When this line finishes without an
                ' exception, every input from 13 to 44 has been copied.
                ReDim Preserve TmpStr(CnfgInStr4Prm.DigIN44Str.Length - 1)
                CnfgInStr4Prm.DigIN44Str = TmpStr
            End If
        Catch ex As Exception
            ' An exception in any block skips all the inputs after it. Inputs already handled keep
            ' their new values and later ones keep their old values. The message tells that the
            ' read stopped part way.
            MsgBox("GetPageExtInConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

End Class
End Namespace
