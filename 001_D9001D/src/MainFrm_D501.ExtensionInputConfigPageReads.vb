' Copies the operator's choices for digital inputs 13 through 44 from the configuration page into
' shared configuration structures. For each input, the settings chosen in its row of combo boxes
' go into one INDataPars value. RevParseInputData turns that value into a single number, which is
' written to CnfgIOPrm.DigINParam at the input number minus one. When an input's function box is
' on its first entry, the text of its masked box is also converted to bytes. Those bytes are
' stored, fitted to the length of the matching field in CnfgInStr2Prm, CnfgInStr3Prm or
' CnfgInStr4Prm. The results stay in those shared fields and nothing is returned.
Imports System.Data.OleDb
Imports DK_MultiControls


Namespace D9001D
Partial Public Class MainFrm_D501
#Region "Config Application structurres functions "
    ''' <summary>
    ''' Handles inputs 13 to 44 in a fixed order, giving each the same steps: read seven settings,
    ''' combine them, store the result, then store the name bytes when the condition holds. The rows
    ''' do not depend on one another, so the order only matters when something fails. The whole body
    ''' sits in one Try whose Catch discards the exception. An error partway through therefore
    ''' leaves the earlier inputs fully updated and the later inputs as they were, and the caller
    ''' gets no message.
    ''' </summary>
    Private Sub GetPageExtInConfig()

        ' Receives the combined settings value from RevParseInputData; it is UInt16 despite the
        ' Byte in its name.
        Dim LocalRetByte As UInt16

        ' One parameter set reused for every input. Each block assigns all seven fields before
        ' combining them, so no value from the previous input reaches RevParseInputData.
        Dim LocalDigInPrm As INDataPars

        ' Holds the name bytes of the current input. Each StrToChr result replaces it, and it is
        ' resized before being handed to the target field.
        Dim Local_StrByte() As Byte


        ' Any exception from here to the end is caught and ignored, so a partial update cannot be
        ' told apart from a complete one by the caller.
        Try
            ' Combo box positions are stored as raw indices. What each index means is settled by
            ' RevParseInputData and by the order of items in each box, so reordering a box's items
            ' changes the stored value.
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN13.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN13.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN13.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN13.SelectedIndex
            ' The switch type is set to zero for every input on this page instead of being read
            ' from a control.
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN13.SelectedIndex
            ' Combines the seven settings into the one value kept for this input.
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' DigINParam is zero-based, so input 13 goes to index 12. Every block below keeps this
            ' offset of one, ending with input 44 at index 43.
            CnfgIOPrm.DigINParam(12) = LocalRetByte

            ' Name text is captured only when the function box is on its first item. For any other
            ' selection, the name bytes already in the structure stay as they were.
            If CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex = 0 Then
                ' Converts the masked box text to a byte array using ComFunc's conversion.
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN13.Text)
                ' Resizes the bytes to exactly the length of the target field and keeps the
                ' existing bytes. For a 16-byte field, 5 bytes from StrToChr become those 5 bytes
                ' followed by 11 zero bytes, and 20 bytes are cut to the first 16. The stored
                ' field therefore keeps its size whatever the operator typed.
                ReDim Preserve Local_StrByte(CnfgInStr2Prm.DigIN13Str.Length - 1)
                ' The field now refers to the resized array. Because its Length is read before
                ' this assignment, the field keeps the same size across repeated calls.
                CnfgInStr2Prm.DigIN13Str = Local_StrByte
            End If

            ' Input 14 repeats the same steps, using its own row of controls.
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN14.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN14.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN14.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN14.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN14.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 14 lands at index 13. The index is written as a literal in each block, so a
            ' copied block needs both its control names and this index changed together.
            CnfgIOPrm.DigINParam(13) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN14.Text)
                ' Sized from DigIN14Str rather than a shared constant, so each name field may have
                ' its own length and the resize follows whichever field is the target.
                ReDim Preserve Local_StrByte(CnfgInStr2Prm.DigIN14Str.Length - 1)
                CnfgInStr2Prm.DigIN14Str = Local_StrByte
            End If

            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN15.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN15.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN15.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN15.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN15.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 15 is stored at index 14. As in every block, this value is written whatever
            ' the function box shows; only the name step depends on it.
            CnfgIOPrm.DigINParam(14) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN15.Text)
                ' The target length comes from DigIN15Str as it stands before the assignment
                ' below, so whatever length that field was given elsewhere governs every later
                ' save.
                ReDim Preserve Local_StrByte(CnfgInStr2Prm.DigIN15Str.Length - 1)
                CnfgInStr2Prm.DigIN15Str = Local_StrByte
            End If

            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN16.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN16.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN16.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN16.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN16.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 16 is stored at index 15. This slot is overwritten on every call, unlike the
            ' name bytes, which change only under the condition below.
            CnfgIOPrm.DigINParam(15) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN16.Text)
                ' If StrToChr returns an empty array for a blank box, the resize still yields a
                ' full-length field made entirely of zero bytes.
                ReDim Preserve Local_StrByte(CnfgInStr2Prm.DigIN16Str.Length - 1)
                CnfgInStr2Prm.DigIN16Str = Local_StrByte
            End If

            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN17.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN17.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN17.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN17.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN17.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 17 is stored at index 16.
            CnfgIOPrm.DigINParam(16) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN17.Text)
                ' Only the bytes StrToChr produced up to the field length are kept; any bytes
                ' beyond that are dropped without notice.
                ReDim Preserve Local_StrByte(CnfgInStr2Prm.DigIN17Str.Length - 1)
                CnfgInStr2Prm.DigIN17Str = Local_StrByte
            End If

            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN18.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN18.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN18.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN18.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN18.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 18 is stored at index 17.
            CnfgIOPrm.DigINParam(17) = LocalRetByte

            ' Choosing any function other than the first for input 18 leaves DigIN18Str untouched.
            ' A name saved on an earlier call therefore stays in the structure even though the box
            ' is no longer read.
            If CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN18.Text)
                ReDim Preserve Local_StrByte(CnfgInStr2Prm.DigIN18Str.Length - 1)
                CnfgInStr2Prm.DigIN18Str = Local_StrByte
            End If

            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN19.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN19.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN19.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN19.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN19.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 19 is stored at index 18. RevParseInputData is called once per input, which
            ' makes 32 calls for inputs 13 to 44.
            CnfgIOPrm.DigINParam(18) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN19.Text)
                ReDim Preserve Local_StrByte(CnfgInStr2Prm.DigIN19Str.Length - 1)
                CnfgInStr2Prm.DigIN19Str = Local_StrByte
            End If

            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN20.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN20.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN20.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN20.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN20.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 20 is stored at index 19.
            CnfgIOPrm.DigINParam(19) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN20.Text)
                ' Truncation keeps the leading bytes: if StrToChr gives 20 bytes and DigIN20Str
                ' holds 12, only the first 12 are stored.
                ReDim Preserve Local_StrByte(CnfgInStr2Prm.DigIN20Str.Length - 1)
                CnfgInStr2Prm.DigIN20Str = Local_StrByte
            End If

            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN21.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN21.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN21.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN21.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN21.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 21 is stored at index 20.
            CnfgIOPrm.DigINParam(20) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN21.Text)
                ' As with every name field, a shorter text is padded with zero bytes up to the
                ' field length, never left short.
                ReDim Preserve Local_StrByte(CnfgInStr2Prm.DigIN21Str.Length - 1)
                CnfgInStr2Prm.DigIN21Str = Local_StrByte
            End If

            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN22.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN22.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN22.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN22.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN22.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 22 is stored at index 21.
            CnfgIOPrm.DigINParam(21) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN22.Text)
                ReDim Preserve Local_StrByte(CnfgInStr2Prm.DigIN22Str.Length - 1)
                CnfgInStr2Prm.DigIN22Str = Local_StrByte
            End If

            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN23.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN23.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN23.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN23.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN23.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 23 is stored at index 22.
            CnfgIOPrm.DigINParam(22) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN23.Text)
                ReDim Preserve Local_StrByte(CnfgInStr2Prm.DigIN23Str.Length - 1)
                CnfgInStr2Prm.DigIN23Str = Local_StrByte
            End If

            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN24.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN24.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN24.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN24.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN24.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 24 is stored at index 23.
            CnfgIOPrm.DigINParam(23) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN24.Text)
                ' Input 24 is the last name stored in CnfgInStr2Prm, which holds the names of
                ' inputs 13 through 24, twelve in all.
                ReDim Preserve Local_StrByte(CnfgInStr2Prm.DigIN24Str.Length - 1)
                CnfgInStr2Prm.DigIN24Str = Local_StrByte
            End If

            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN25.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN25.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN25.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN25.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN25.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 25 is stored at index 24.
            CnfgIOPrm.DigINParam(24) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN25.Text)
                ' From input 25 onward, names go to CnfgInStr3Prm, which takes inputs 25 through
                ' 36. The combined values still go to the single DigINParam array.
                ReDim Preserve Local_StrByte(CnfgInStr3Prm.DigIN25Str.Length - 1)
                CnfgInStr3Prm.DigIN25Str = Local_StrByte
            End If
            ' -----------------------------------------------------------------------------------------------------------
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN26.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN26.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN26.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN26.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN26.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 26 is stored at index 25.
            CnfgIOPrm.DigINParam(25) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN26.Text)
                ' The length now comes from a field of CnfgInStr3Prm, so its size, not that of the
                ' CnfgInStr2Prm fields, sets how many bytes are kept.
                ReDim Preserve Local_StrByte(CnfgInStr3Prm.DigIN26Str.Length - 1)
                CnfgInStr3Prm.DigIN26Str = Local_StrByte
            End If
            '-----------------------------------------------------------------------------------------------------------
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN27.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN27.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN27.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN27.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN27.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 27 is stored at index 26.
            CnfgIOPrm.DigINParam(26) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN27.Text)
                ReDim Preserve Local_StrByte(CnfgInStr3Prm.DigIN27Str.Length - 1)
                CnfgInStr3Prm.DigIN27Str = Local_StrByte
            End If

            '-----------------------------------------------------------------------------------------------------------
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN28.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN28.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN28.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN28.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN28.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 28 is stored at index 27.
            CnfgIOPrm.DigINParam(27) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN28.Text)
                ' The same rule as above applies: text longer than the field is cut, and shorter
                ' text is padded with zero bytes.
                ReDim Preserve Local_StrByte(CnfgInStr3Prm.DigIN28Str.Length - 1)
                CnfgInStr3Prm.DigIN28Str = Local_StrByte
            End If

            '-----------------------------------------------------------------------------------------------------------
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN29.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN29.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN29.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN29.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN29.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 29 is stored at index 28.
            CnfgIOPrm.DigINParam(28) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN29.Text)
                ReDim Preserve Local_StrByte(CnfgInStr3Prm.DigIN29Str.Length - 1)
                CnfgInStr3Prm.DigIN29Str = Local_StrByte
            End If

            '-----------------------------------------------------------------------------------------------------------
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN30.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN30.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN30.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN30.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN30.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 30 is stored at index 29.
            CnfgIOPrm.DigINParam(29) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN30.Text)
                ' The condition above reads the function box of input 30 itself, so each input's
                ' name is governed only by its own row.
                ReDim Preserve Local_StrByte(CnfgInStr3Prm.DigIN30Str.Length - 1)
                CnfgInStr3Prm.DigIN30Str = Local_StrByte
            End If

            '-----------------------------------------------------------------------------------------------------------
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN31.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN31.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN31.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN31.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN31.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 31 is stored at index 30.
            CnfgIOPrm.DigINParam(30) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN31.Text)
                ReDim Preserve Local_StrByte(CnfgInStr3Prm.DigIN31Str.Length - 1)
                CnfgInStr3Prm.DigIN31Str = Local_StrByte
            End If

            '-----------------------------------------------------------------------------------------------------------
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN32.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN32.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN32.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN32.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN32.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 32 is stored at index 31.
            CnfgIOPrm.DigINParam(31) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN32.Text)
                ReDim Preserve Local_StrByte(CnfgInStr3Prm.DigIN32Str.Length - 1)
                CnfgInStr3Prm.DigIN32Str = Local_StrByte
            End If

            '-----------------------------------------------------------------------------------------------------------
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN33.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN33.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN33.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN33.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN33.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 33 is stored at index 32.
            CnfgIOPrm.DigINParam(32) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN33.Text)
                ReDim Preserve Local_StrByte(CnfgInStr3Prm.DigIN33Str.Length - 1)
                CnfgInStr3Prm.DigIN33Str = Local_StrByte
            End If

            '-----------------------------------------------------------------------------------------------------------
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN34.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN34.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN34.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN34.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN34.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 34 is stored at index 33.
            CnfgIOPrm.DigINParam(33) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN34.Text)
                ReDim Preserve Local_StrByte(CnfgInStr3Prm.DigIN34Str.Length - 1)
                CnfgInStr3Prm.DigIN34Str = Local_StrByte
            End If

            '-----------------------------------------------------------------------------------------------------------
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN35.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN35.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN35.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN35.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN35.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 35 is stored at index 34.
            CnfgIOPrm.DigINParam(34) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN35.Text)
                ReDim Preserve Local_StrByte(CnfgInStr3Prm.DigIN35Str.Length - 1)
                CnfgInStr3Prm.DigIN35Str = Local_StrByte
            End If

            '-----------------------------------------------------------------------------------------------------------
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN36.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN36.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN36.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN36.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN36.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 36 is stored at index 35.
            CnfgIOPrm.DigINParam(35) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN36.Text)
                ' Input 36 closes the CnfgInStr3Prm group of twelve names.
                ReDim Preserve Local_StrByte(CnfgInStr3Prm.DigIN36Str.Length - 1)
                CnfgInStr3Prm.DigIN36Str = Local_StrByte
            End If

            '-----------------------------------------------------------------------------------------------------------
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN37.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN37.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN37.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN37.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN37.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 37 is stored at index 36.
            CnfgIOPrm.DigINParam(36) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN37.Text)
                ' Names for inputs 37 through 44 go to CnfgInStr4Prm, which receives eight fields
                ' from this method.
                ReDim Preserve Local_StrByte(CnfgInStr4Prm.DigIN37Str.Length - 1)
                CnfgInStr4Prm.DigIN37Str = Local_StrByte
            End If

            '-----------------------------------------------------------------------------------------------------------
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN38.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN38.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN38.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN38.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN38.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 38 is stored at index 37.
            CnfgIOPrm.DigINParam(37) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN38.Text)
                ReDim Preserve Local_StrByte(CnfgInStr4Prm.DigIN38Str.Length - 1)
                CnfgInStr4Prm.DigIN38Str = Local_StrByte
            End If

            '-----------------------------------------------------------------------------------------------------------
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN39.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN39.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN39.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN39.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN39.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN39.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 39 is stored at index 38.
            CnfgIOPrm.DigINParam(38) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN39.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN39.Text)
                ReDim Preserve Local_StrByte(CnfgInStr4Prm.DigIN39Str.Length - 1)
                CnfgInStr4Prm.DigIN39Str = Local_StrByte
            End If

            '-----------------------------------------------------------------------------------------------------------
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN40.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN40.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN40.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN40.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN40.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN40.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 40 is stored at index 39.
            CnfgIOPrm.DigINParam(39) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN40.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN40.Text)
                ReDim Preserve Local_StrByte(CnfgInStr4Prm.DigIN40Str.Length - 1)
                CnfgInStr4Prm.DigIN40Str = Local_StrByte
            End If

            '-----------------------------------------------------------------------------------------------------------
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN41.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN41.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN41.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN41.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN41.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN41.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 41 is stored at index 40.
            CnfgIOPrm.DigINParam(40) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN41.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN41.Text)
                ReDim Preserve Local_StrByte(CnfgInStr4Prm.DigIN41Str.Length - 1)
                CnfgInStr4Prm.DigIN41Str = Local_StrByte
            End If

            '-----------------------------------------------------------------------------------------------------------
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN42.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN42.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN42.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN42.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN42.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN42.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 42 is stored at index 41.
            CnfgIOPrm.DigINParam(41) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN42.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN42.Text)
                ReDim Preserve Local_StrByte(CnfgInStr4Prm.DigIN42Str.Length - 1)
                CnfgInStr4Prm.DigIN42Str = Local_StrByte
            End If

            '-----------------------------------------------------------------------------------------------------------
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN43.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN43.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN43.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN43.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN43.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN43.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 43 is stored at index 42.
            CnfgIOPrm.DigINParam(42) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN43.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN43.Text)
                ReDim Preserve Local_StrByte(CnfgInStr4Prm.DigIN43Str.Length - 1)
                CnfgInStr4Prm.DigIN43Str = Local_StrByte
            End If

            '-----------------------------------------------------------------------------------------------------------
            LocalDigInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN44.SelectedIndex
            LocalDigInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN44.SelectedIndex
            LocalDigInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN44.SelectedIndex
            LocalDigInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN44.SelectedIndex
            LocalDigInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN44.SelectedIndex
            LocalDigInPrm.SwtchTyp = 0
            LocalDigInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN44.SelectedIndex
            LocalRetByte = RevParseInputData(LocalDigInPrm)
            ' Input 44 is the last one read. Index 43 is therefore the highest DigINParam slot
            ' written, and this method does not touch slots 0 to 11.
            CnfgIOPrm.DigINParam(43) = LocalRetByte

            If CmbBx_Cnfg_Fnc_DigIN44.SelectedIndex = 0 Then
                Local_StrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN44.Text)
                ' After this last name, control reaches the end of the Try. The gathered values
                ' are left in the shared structures for other code to use.
                ReDim Preserve Local_StrByte(CnfgInStr4Prm.DigIN44Str.Length - 1)
                CnfgInStr4Prm.DigIN44Str = Local_StrByte
            End If

        Catch ex As Exception
        End Try
    End Sub

#End Region


End Class
End Namespace
