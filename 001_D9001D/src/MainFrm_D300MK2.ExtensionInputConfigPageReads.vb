' Reads the settings of digital inputs 13 to 44 from this configuration page and writes them into
' shared configuration records. For each input, one block fills the reused INDataPars value from
' six combo boxes plus a fixed switch type. RevParseInputData packs that value into a UShort,
' which is stored in CnfgIOPrm.DigINParam at the input number minus one. When the input's function
' combo box is on index 0, the masked text box's text is also converted to bytes, sized to the
' target field and stored in CnfgInStr2Prm, CnfgInStr3Prm or CnfgInStr4Prm. One shared Try wraps
' every block, so a failure stops the blocks that follow it.
Option Strict Off
Option Explicit On

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the page state for inputs 13 to 44 into CnfgIOPrm.DigINParam entries 12 to 43 and
    ''' into the per-input byte fields of three string records. It takes no arguments and returns
    ''' nothing. Its only results are those shared records, so code that sends or saves them must
    ''' call it first. Inputs 1 to 12 are not read or written here. The blocks run in input order,
    ''' each complete before the next, so a partial run leaves a clean cut-off point.
    ''' </summary>
    Private Sub GetPageExtInConfig()

        ' Scratch value reused by every block. Each block sets the same seven fields before
        ' packing, so nothing from the previous input reaches the next packed value.
        Dim InpDts As INDataPars
        ' Holds the packed result of the current block only. It is overwritten before each store
        ' into DigINParam.
        Dim InpParam As UShort
        ' Byte buffer for the optional text. Each block reassigns it from StrToChr before
        ' resizing, so bytes from an earlier input never carry over.
        Dim StrTmp() As Byte

        ' One Try covers all 32 inputs. If any block throws, the empty handler ends the method
        ' silently. Inputs already processed keep their new values, and every later input keeps
        ' whatever it held before the call.
        Try

            ' Each field takes the combo box's SelectedIndex as its raw code, so the item order in
            ' each combo box is the encoding. Reordering or inserting items changes what gets
            ' stored. A combo box with no selection gives -1, and that value is passed on
            ' unchanged.
            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN13.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN13.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN13.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN13.SelectedIndex
                ' The switch type has no control on this page and is forced to 0 for every input
                ' handled here.
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN13.SelectedIndex
            End With
            ' Called only after all seven fields are set, because the packed UShort is built from
            ' the whole structure at once.
            InpParam = RevParseInputData(InpDts)
            ' The array index is the input number minus one. Input 13 goes to element 12, and the
            ' last block sends input 44 to element 43.
            CnfgIOPrm.DigINParam(12) = InpParam
            ' Text is taken only when function index 0 is selected. For any other function the If
            ' is skipped, and the input's stored byte field keeps its previous contents rather
            ' than being cleared.
            If CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex = 0 Then
                ' Converts the masked text box's Text to bytes. Text reflects the control's mask
                ' settings, so literals or prompt characters appear here only if those settings
                ' include them.
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN13.Text)
                ' Resizes the buffer to exactly the length of the destination field, keeping the
                ' leading bytes. If the field holds 16 bytes and the text gives 10, the result is
                ' 16 bytes ending in 6 zero bytes. If the text gives 20, the last 4 are dropped.
                ReDim Preserve StrTmp(CnfgInStr2Prm.DigIN13Str.Length - 1)
                ' After the resize the new array is exactly as long as the old one, so every later
                ' reader of the record can rely on a fixed size for this field.
                CnfgInStr2Prm.DigIN13Str = StrTmp
            End If

            ' Input 14 repeats the pattern. Copying a block means changing all seven control
            ' names, the DigINParam index, the text box name and the destination field together.
            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN14.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN14.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN14.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN14.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN14.SelectedIndex
            End With
            InpParam = RevParseInputData(InpDts)
            ' Input 14 is stored at element 13, one below its number, matching the rule used for
            ' input 13.
            CnfgIOPrm.DigINParam(13) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN14.Text)
                ' Sized from DigIN14Str, the same field assigned below. Pairing the resize and the
                ' assignment on one field is what keeps that field's length unchanged.
                ReDim Preserve StrTmp(CnfgInStr2Prm.DigIN14Str.Length - 1)
                CnfgInStr2Prm.DigIN14Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN15.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN15.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN15.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN15.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN15.SelectedIndex
            End With
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(14) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN15.Text)
                ReDim Preserve StrTmp(CnfgInStr2Prm.DigIN15Str.Length - 1)
                CnfgInStr2Prm.DigIN15Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN16.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN16.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN16.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN16.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN16.SelectedIndex
            End With
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(15) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN16.Text)
                ReDim Preserve StrTmp(CnfgInStr2Prm.DigIN16Str.Length - 1)
                CnfgInStr2Prm.DigIN16Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN17.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN17.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN17.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN17.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN17.SelectedIndex
            End With
            ' Each block writes its packed value before handling any text. If StrToChr throws for
            ' this input, DigINParam(16) is already updated, while the text field and all later
            ' inputs are not.
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(16) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN17.Text)
                ReDim Preserve StrTmp(CnfgInStr2Prm.DigIN17Str.Length - 1)
                CnfgInStr2Prm.DigIN17Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN18.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN18.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN18.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN18.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN18.SelectedIndex
            End With
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(17) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN18.Text)
                ReDim Preserve StrTmp(CnfgInStr2Prm.DigIN18Str.Length - 1)
                CnfgInStr2Prm.DigIN18Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN19.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN19.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN19.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN19.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN19.SelectedIndex
            End With
            ' Input 19 is element 18. The combo boxes are read again for each input, so a change
            ' made on the page after this method returns is seen only on the next call.
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(18) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN19.Text)
                ReDim Preserve StrTmp(CnfgInStr2Prm.DigIN19Str.Length - 1)
                CnfgInStr2Prm.DigIN19Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN20.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN20.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN20.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN20.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN20.SelectedIndex
            End With
            ' Worked case: if input 20's function box is on index 2, the If below is false. Only
            ' DigINParam(19) changes, and CnfgInStr2Prm.DigIN20Str keeps its earlier bytes.
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(19) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN20.Text)
                ReDim Preserve StrTmp(CnfgInStr2Prm.DigIN20Str.Length - 1)
                CnfgInStr2Prm.DigIN20Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN21.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN21.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN21.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN21.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN21.SelectedIndex
            End With
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(20) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN21.Text)
                ReDim Preserve StrTmp(CnfgInStr2Prm.DigIN21Str.Length - 1)
                CnfgInStr2Prm.DigIN21Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN22.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN22.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN22.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN22.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN22.SelectedIndex
            End With
            ' Input 22 is element 21. The packed value is written whatever the function index is.
            ' Only the text step depends on function index 0.
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(21) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN22.Text)
                ReDim Preserve StrTmp(CnfgInStr2Prm.DigIN22Str.Length - 1)
                CnfgInStr2Prm.DigIN22Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN23.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN23.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN23.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN23.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN23.SelectedIndex
            End With
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(22) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN23.Text)
                ReDim Preserve StrTmp(CnfgInStr2Prm.DigIN23Str.Length - 1)
                CnfgInStr2Prm.DigIN23Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN24.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN24.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN24.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN24.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN24.SelectedIndex
            End With
            ' Input 24 is element 23 and is the last input whose text goes into CnfgInStr2Prm.
            ' That record receives inputs 13 to 24, twelve fields in all.
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(23) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN24.Text)
                ' Last use of CnfgInStr2Prm in this method. The resize length comes from
                ' DigIN24Str, so it does not depend on the lengths of the other fields in the
                ' record.
                ReDim Preserve StrTmp(CnfgInStr2Prm.DigIN24Str.Length - 1)
                CnfgInStr2Prm.DigIN24Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN25.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN25.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN25.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN25.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN25.SelectedIndex
            End With
            ' Input 25 continues the DigINParam numbering at element 24, even though its text goes
            ' to a different record below.
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(24) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN25.Text)
                ' From input 25 on, the text is sized against and stored in CnfgInStr3Prm instead
                ' of CnfgInStr2Prm. The numeric parameter array stays the same.
                ReDim Preserve StrTmp(CnfgInStr3Prm.DigIN25Str.Length - 1)
                CnfgInStr3Prm.DigIN25Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN26.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN26.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN26.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN26.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN26.SelectedIndex
            End With
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(25) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN26.Text)
                ReDim Preserve StrTmp(CnfgInStr3Prm.DigIN26Str.Length - 1)
                CnfgInStr3Prm.DigIN26Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN27.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN27.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN27.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN27.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN27.SelectedIndex
            End With
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(26) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN27.Text)
                ReDim Preserve StrTmp(CnfgInStr3Prm.DigIN27Str.Length - 1)
                CnfgInStr3Prm.DigIN27Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN28.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN28.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN28.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN28.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN28.SelectedIndex
            End With
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(27) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN28.Text)
                ReDim Preserve StrTmp(CnfgInStr3Prm.DigIN28Str.Length - 1)
                CnfgInStr3Prm.DigIN28Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN29.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN29.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN29.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN29.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN29.SelectedIndex
            End With
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(28) = InpParam
            ' Worked case: with function index 0 on input 29, DigINParam(28) is written first. The
            ' text is then converted, resized to DigIN29Str's length and stored in CnfgInStr3Prm.
            If CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN29.Text)
                ReDim Preserve StrTmp(CnfgInStr3Prm.DigIN29Str.Length - 1)
                CnfgInStr3Prm.DigIN29Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN30.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN30.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN30.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN30.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN30.SelectedIndex
            End With
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(29) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN30.Text)
                ReDim Preserve StrTmp(CnfgInStr3Prm.DigIN30Str.Length - 1)
                CnfgInStr3Prm.DigIN30Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN31.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN31.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN31.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN31.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN31.SelectedIndex
            End With
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(30) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN31.Text)
                ReDim Preserve StrTmp(CnfgInStr3Prm.DigIN31Str.Length - 1)
                CnfgInStr3Prm.DigIN31Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN32.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN32.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN32.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN32.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN32.SelectedIndex
            End With
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(31) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN32.Text)
                ReDim Preserve StrTmp(CnfgInStr3Prm.DigIN32Str.Length - 1)
                CnfgInStr3Prm.DigIN32Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN33.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN33.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN33.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN33.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN33.SelectedIndex
            End With
            ' Input 33 is element 32. Like every block, it sets the same seven fields of the
            ' shared structure, which is why reusing the structure is harmless.
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(32) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN33.Text)
                ReDim Preserve StrTmp(CnfgInStr3Prm.DigIN33Str.Length - 1)
                CnfgInStr3Prm.DigIN33Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN34.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN34.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN34.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN34.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN34.SelectedIndex
            End With
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(33) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN34.Text)
                ReDim Preserve StrTmp(CnfgInStr3Prm.DigIN34Str.Length - 1)
                CnfgInStr3Prm.DigIN34Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN35.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN35.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN35.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN35.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN35.SelectedIndex
            End With
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(34) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN35.Text)
                ReDim Preserve StrTmp(CnfgInStr3Prm.DigIN35Str.Length - 1)
                CnfgInStr3Prm.DigIN35Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN36.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN36.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN36.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN36.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN36.SelectedIndex
            End With
            ' Input 36 is element 35 and is the last input stored in CnfgInStr3Prm. That record
            ' receives inputs 25 to 36, twelve fields.
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(35) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN36.Text)
                ' Last use of CnfgInStr3Prm in this method. The field keeps its original length
                ' for the same reason as the earlier ones.
                ReDim Preserve StrTmp(CnfgInStr3Prm.DigIN36Str.Length - 1)
                CnfgInStr3Prm.DigIN36Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN37.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN37.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN37.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN37.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN37.SelectedIndex
            End With
            ' Input 37 is element 36. Its text and the text of every input after it go to
            ' CnfgInStr4Prm.
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(36) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN37.Text)
                ' The third string record starts here. CnfgInStr4Prm receives inputs 37 to 44,
                ' eight fields in this method.
                ReDim Preserve StrTmp(CnfgInStr4Prm.DigIN37Str.Length - 1)
                CnfgInStr4Prm.DigIN37Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN38.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN38.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN38.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN38.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN38.SelectedIndex
            End With
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(37) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN38.Text)
                ReDim Preserve StrTmp(CnfgInStr4Prm.DigIN38Str.Length - 1)
                CnfgInStr4Prm.DigIN38Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN39.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN39.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN39.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN39.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN39.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN39.SelectedIndex
            End With
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(38) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN39.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN39.Text)
                ReDim Preserve StrTmp(CnfgInStr4Prm.DigIN39Str.Length - 1)
                CnfgInStr4Prm.DigIN39Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN40.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN40.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN40.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN40.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN40.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN40.SelectedIndex
            End With
            ' Input 40 is element 39. DigINParam must have at least 44 elements. A shorter array
            ' would throw at the first index past its end, and the handler would then skip every
            ' remaining block.
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(39) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN40.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN40.Text)
                ReDim Preserve StrTmp(CnfgInStr4Prm.DigIN40Str.Length - 1)
                CnfgInStr4Prm.DigIN40Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN41.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN41.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN41.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN41.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN41.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN41.SelectedIndex
            End With
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(40) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN41.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN41.Text)
                ReDim Preserve StrTmp(CnfgInStr4Prm.DigIN41Str.Length - 1)
                CnfgInStr4Prm.DigIN41Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN42.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN42.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN42.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN42.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN42.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN42.SelectedIndex
            End With
            ' Input 42 is element 41. The packed value depends only on the seven fields set just
            ' above, none of which come from the text box.
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(41) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN42.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN42.Text)
                ReDim Preserve StrTmp(CnfgInStr4Prm.DigIN42Str.Length - 1)
                CnfgInStr4Prm.DigIN42Str = StrTmp
            End If

            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN43.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN43.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN43.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN43.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN43.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN43.SelectedIndex
            End With
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(42) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN43.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN43.Text)
                ReDim Preserve StrTmp(CnfgInStr4Prm.DigIN43Str.Length - 1)
                CnfgInStr4Prm.DigIN43Str = StrTmp
            End If

            ' Last block: input 44 maps to element 43 and, when its function box is on index 0, to
            ' CnfgInStr4Prm.DigIN44Str.
            With InpDts
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN44.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN44.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN44.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN44.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN44.SelectedIndex
                .SwtchTyp = 0
                .InpDly = CmbBx_Cnfg_IDly_DigIN44.SelectedIndex
            End With
            ' Element 43 is the highest index this method writes. Any input added after 44 would
            ' need its own block, index and string field.
            InpParam = RevParseInputData(InpDts)
            CnfgIOPrm.DigINParam(43) = InpParam
            If CmbBx_Cnfg_Fnc_DigIN44.SelectedIndex = 0 Then
                StrTmp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN44.Text)
                ' The last text resize. When this block finishes without error, all 32 packed
                ' values and every selected text field have been written, and the empty handler is
                ' never reached.
                ReDim Preserve StrTmp(CnfgInStr4Prm.DigIN44Str.Length - 1)
                CnfgInStr4Prm.DigIN44Str = StrTmp
            End If

        Catch ex As Exception
        End Try

    End Sub

End Class
End Namespace
