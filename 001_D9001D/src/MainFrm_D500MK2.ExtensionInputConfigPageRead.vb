' Copies the settings of extension digital inputs 13 through 44 from this form's controls into
' shared configuration structures. For each input, seven values go into InParam, and
' RevParseInputData packs them into one UInt16 word. That word is stored in CnfgIOPrm.DigINParam
' at the input number minus one. When an input's Fnc box is at index 0, its masked text is turned
' into bytes by ComFunc.StrToChr. Those bytes are fitted to the existing length of a label field
' in CnfgInStr2Prm, CnfgInStr3Prm or CnfgInStr4Prm. Inputs are processed in ascending order inside
' one Try block, so the label fields need their arrays in place before the method is called.
Option Explicit On
Imports D9001D.ErrorHandler
Imports DT_Logo
Imports D9001D.Constants



Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. Its only results are the writes to
    ''' CnfgIOPrm.DigINParam and to the three label structures, so code that reads those structures
    ''' sees this page's choices only after this method has run.
    ''' </summary>
    Private Sub GetPageExtInConfig()
        ' Packed word for the input being handled. It is overwritten for each of the 32 inputs and
        ' is only ever read on the line right after it is set.
        Dim PrmData As UInt16
        ' Scratch parameter set shared by all 32 inputs and never reset between them. Every block
        ' assigns all seven fields it uses before calling RevParseInputData, so none of those
        ' fields carries a value from one input into the next.
        Dim InParam As INDataPars
        ' Label bytes for the current input. Each label step rebinds it to the array that StrToChr
        ' returns and then resizes that array.
        Dim OutStrByte() As Byte

        ' Any exception ends the whole method and is shown in a message box. Inputs finished before the
        ' failing one keep their new words and labels. Inputs after it keep their earlier values.
        ' The failing input itself may have its word written but not its label.
        Try

            ' Input 13 is the first block. SelectedIndex is -1 when a box has no selection, and
            ' this code does no range check, so -1 can reach the field assignments and
            ' RevParseInputData.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN13.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN13.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN13.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN13.SelectedIndex
            ' SwtchTyp has no control on this page. It is fixed at 0 for every input, so
            ' RevParseInputData always receives the same value for it here.
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN13.SelectedIndex
            ' RevParseInputData runs only after all seven fields are set, so the order of the
            ' assignments above does not matter. Only the packed word it returns is kept.
            PrmData = RevParseInputData(InParam)
            ' The array index is the input number minus one, so input 13 lands at index 12. Across
            ' the whole method only indices 12 through 43 are written; the rest of DigINParam is
            ' left as it was.
            CnfgIOPrm.DigINParam(12) = PrmData
            ' The box's SelectedIndex is tested directly. Only index 0 causes the label to be
            ' saved. Any other index leaves CnfgInStr2Prm.DigIN13Str holding its earlier bytes.
            If (CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex = 0) Then
                ' The length of the returned array follows the text, not the label field, so the
                ' resize on the next line is what makes it fit.
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN13.Text)
                ' ReDim Preserve gives the array the field's current length. With a 16-byte field,
                ' 5 bytes from StrToChr become those 5 plus 11 zero bytes, and 20 bytes lose their
                ' last 4. A field of length 0 gives an empty array. A field that is Nothing makes
                ' Length throw, and the Catch reports it.
                ReDim Preserve OutStrByte(CnfgInStr2Prm.DigIN13Str.Length - 1)
                ' The field now refers to the resized array, so its length is the same after every
                ' save. The next save relies on that length.
                CnfgInStr2Prm.DigIN13Str = OutStrByte
            End If

            ' Input 14 repeats the same steps. It writes index 13, and its label field is
            ' CnfgInStr2Prm.DigIN14Str.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN14.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN14.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN14.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN14.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN14.SelectedIndex
            PrmData = RevParseInputData(InParam)
            ' This word is stored before the label step starts. Moving the label step above it
            ' would change which values survive an exception.
            CnfgIOPrm.DigINParam(13) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN14.Text)
                ReDim Preserve OutStrByte(CnfgInStr2Prm.DigIN14Str.Length - 1)
                CnfgInStr2Prm.DigIN14Str = OutStrByte
            End If

            ' Input 15 reuses the same InParam value. The seven assignments replace what input 14
            ' left in those fields.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN15.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN15.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN15.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN15.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN15.SelectedIndex
            PrmData = RevParseInputData(InParam)
            ' Index 14 holds input 15's word.
            CnfgIOPrm.DigINParam(14) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN15.Text)
                ReDim Preserve OutStrByte(CnfgInStr2Prm.DigIN15Str.Length - 1)
                CnfgInStr2Prm.DigIN15Str = OutStrByte
            End If

            ' Input 16. Only the Fnc box decides whether the label is saved; the Ltch, Alrm, Smpl,
            ' Cntc and IDly boxes have no effect on it.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN16.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN16.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN16.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN16.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN16.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(15) = PrmData
            ' The label text is read only when this condition holds, so editing the text box while
            ' Fnc is at another index changes nothing here.
            If (CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN16.Text)
                ReDim Preserve OutStrByte(CnfgInStr2Prm.DigIN16Str.Length - 1)
                CnfgInStr2Prm.DigIN16Str = OutStrByte
            End If

            ' Input 17. A MaskedTextBox's Text follows its TextMaskFormat setting, so literals or
            ' prompt characters may be part of what StrToChr receives. This code passes the text
            ' on unchanged.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN17.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN17.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN17.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN17.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN17.SelectedIndex
            PrmData = RevParseInputData(InParam)
            ' Input 17's word goes to index 16.
            CnfgIOPrm.DigINParam(16) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN17.Text)
                ReDim Preserve OutStrByte(CnfgInStr2Prm.DigIN17Str.Length - 1)
                CnfgInStr2Prm.DigIN17Str = OutStrByte
            End If

            ' Input 18 writes index 17, and its label field is CnfgInStr2Prm.DigIN18Str.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN18.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN18.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN18.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN18.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN18.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(17) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN18.Text)
                ' The length is read from the same field that is assigned on the next line. If one
                ' of the two names is changed without the other, the bytes get the wrong size.
                ReDim Preserve OutStrByte(CnfgInStr2Prm.DigIN18Str.Length - 1)
                CnfgInStr2Prm.DigIN18Str = OutStrByte
            End If

            ' Input 19 writes index 18 and follows the same gate on its Fnc box.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN19.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN19.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN19.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN19.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN19.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(18) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN19.Text)
                ReDim Preserve OutStrByte(CnfgInStr2Prm.DigIN19Str.Length - 1)
                CnfgInStr2Prm.DigIN19Str = OutStrByte
            End If

            ' Input 20. A copied block needs matching edits in four places: the control suffix in
            ' seven reads and the If, the DigINParam index, the label structure and the label
            ' field name.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN20.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN20.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN20.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN20.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN20.SelectedIndex
            PrmData = RevParseInputData(InParam)
            ' Input 20's word goes to index 19.
            CnfgIOPrm.DigINParam(19) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN20.Text)
                ReDim Preserve OutStrByte(CnfgInStr2Prm.DigIN20Str.Length - 1)
                CnfgInStr2Prm.DigIN20Str = OutStrByte
            End If

            ' Input 21 writes index 20. Its IDly box is read last, and like the others it feeds
            ' InpDly before the packing call.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN21.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN21.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN21.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN21.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN21.SelectedIndex
            PrmData = RevParseInputData(InParam)
            ' Index 20 is written even when the label step below fails.
            CnfgIOPrm.DigINParam(20) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN21.Text)
                ReDim Preserve OutStrByte(CnfgInStr2Prm.DigIN21Str.Length - 1)
                CnfgInStr2Prm.DigIN21Str = OutStrByte
            End If

            ' Input 22 writes index 21, and its label field is CnfgInStr2Prm.DigIN22Str.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN22.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN22.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN22.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN22.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN22.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(21) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN22.Text)
                ReDim Preserve OutStrByte(CnfgInStr2Prm.DigIN22Str.Length - 1)
                CnfgInStr2Prm.DigIN22Str = OutStrByte
            End If

            ' Input 23 writes index 22. Its label step is skipped unless its own Fnc box is at
            ' index 0.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN23.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN23.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN23.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN23.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN23.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(22) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN23.Text)
                ReDim Preserve OutStrByte(CnfgInStr2Prm.DigIN23Str.Length - 1)
                CnfgInStr2Prm.DigIN23Str = OutStrByte
            End If

            ' Input 24 writes index 23. It is the last input whose label is stored in
            ' CnfgInStr2Prm, which holds the labels of inputs 13 through 24.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN24.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN24.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN24.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN24.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN24.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(23) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN24.Text)
                ' The resize uses DigIN24Str's own length. This length can differ from the lengths
                ' of other label fields.
                ReDim Preserve OutStrByte(CnfgInStr2Prm.DigIN24Str.Length - 1)
                CnfgInStr2Prm.DigIN24Str = OutStrByte
            End If

            ' Input 25 writes index 24. From this input on, labels go to CnfgInStr3Prm, which
            ' holds inputs 25 through 36.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN25.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN25.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN25.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN25.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN25.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(24) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN25.Text)
                ' Both the length read and the assignment now name CnfgInStr3Prm. Leaving either
                ' one on CnfgInStr2Prm would size or store the label against the wrong structure.
                ReDim Preserve OutStrByte(CnfgInStr3Prm.DigIN25Str.Length - 1)
                CnfgInStr3Prm.DigIN25Str = OutStrByte
            End If

            ' Input 26 writes index 25, and its label field is CnfgInStr3Prm.DigIN26Str.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN26.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN26.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN26.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN26.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN26.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(25) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN26.Text)
                ReDim Preserve OutStrByte(CnfgInStr3Prm.DigIN26Str.Length - 1)
                CnfgInStr3Prm.DigIN26Str = OutStrByte
            End If

            ' Input 27 writes index 26 and has the same -1 case when a box is left empty.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN27.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN27.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN27.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN27.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN27.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(26) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN27.Text)
                ReDim Preserve OutStrByte(CnfgInStr3Prm.DigIN27Str.Length - 1)
                CnfgInStr3Prm.DigIN27Str = OutStrByte
            End If

            ' Input 28 writes index 27.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN28.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN28.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN28.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN28.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN28.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(27) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN28.Text)
                ' A text longer than this field is cut to fit without any message. A shorter one
                ' is padded with zero bytes.
                ReDim Preserve OutStrByte(CnfgInStr3Prm.DigIN28Str.Length - 1)
                CnfgInStr3Prm.DigIN28Str = OutStrByte
            End If

            ' Input 29 writes index 28, and its label field is CnfgInStr3Prm.DigIN29Str.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN29.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN29.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN29.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN29.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN29.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(28) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN29.Text)
                ReDim Preserve OutStrByte(CnfgInStr3Prm.DigIN29Str.Length - 1)
                CnfgInStr3Prm.DigIN29Str = OutStrByte
            End If

            ' Input 30 writes index 29. An exception in an earlier block means this block never
            ' runs, so index 29 keeps its earlier word.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN30.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN30.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN30.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN30.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN30.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(29) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN30.Text)
                ReDim Preserve OutStrByte(CnfgInStr3Prm.DigIN30Str.Length - 1)
                CnfgInStr3Prm.DigIN30Str = OutStrByte
            End If

            ' Input 31 writes index 30.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN31.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN31.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN31.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN31.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN31.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(30) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN31.Text)
                ReDim Preserve OutStrByte(CnfgInStr3Prm.DigIN31Str.Length - 1)
                CnfgInStr3Prm.DigIN31Str = OutStrByte
            End If

            ' Input 32 writes index 31, and its label field is CnfgInStr3Prm.DigIN32Str.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN32.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN32.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN32.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN32.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN32.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(31) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN32.Text)
                ReDim Preserve OutStrByte(CnfgInStr3Prm.DigIN32Str.Length - 1)
                CnfgInStr3Prm.DigIN32Str = OutStrByte
            End If

            ' Input 33 writes index 32.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN33.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN33.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN33.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN33.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN33.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(32) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN33.Text)
                ReDim Preserve OutStrByte(CnfgInStr3Prm.DigIN33Str.Length - 1)
                CnfgInStr3Prm.DigIN33Str = OutStrByte
            End If

            ' Input 34 writes index 33, and its label field is CnfgInStr3Prm.DigIN34Str.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN34.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN34.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN34.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN34.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN34.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(33) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN34.Text)
                ReDim Preserve OutStrByte(CnfgInStr3Prm.DigIN34Str.Length - 1)
                CnfgInStr3Prm.DigIN34Str = OutStrByte
            End If

            ' Input 35 writes index 34.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN35.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN35.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN35.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN35.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN35.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(34) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN35.Text)
                ReDim Preserve OutStrByte(CnfgInStr3Prm.DigIN35Str.Length - 1)
                CnfgInStr3Prm.DigIN35Str = OutStrByte
            End If

            ' Input 36 writes index 35. It is the last input whose label goes to CnfgInStr3Prm.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN36.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN36.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN36.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN36.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN36.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(35) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN36.Text)
                ReDim Preserve OutStrByte(CnfgInStr3Prm.DigIN36Str.Length - 1)
                CnfgInStr3Prm.DigIN36Str = OutStrByte
            End If

            ' Input 37 writes index 36. From here on, labels go to CnfgInStr4Prm, which this
            ' method fills for inputs 37 through 44, eight inputs in all.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN37.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN37.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN37.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN37.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN37.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(36) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN37.Text)
                ' The length check and the assignment both switch to CnfgInStr4Prm at this input.
                ReDim Preserve OutStrByte(CnfgInStr4Prm.DigIN37Str.Length - 1)
                CnfgInStr4Prm.DigIN37Str = OutStrByte
            End If

            ' Input 38 writes index 37.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN38.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN38.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN38.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN38.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN38.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(37) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN38.Text)
                ReDim Preserve OutStrByte(CnfgInStr4Prm.DigIN38Str.Length - 1)
                CnfgInStr4Prm.DigIN38Str = OutStrByte
            End If

            ' Input 39 writes index 38, and its label field is CnfgInStr4Prm.DigIN39Str.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN39.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN39.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN39.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN39.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN39.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN39.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(38) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN39.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN39.Text)
                ReDim Preserve OutStrByte(CnfgInStr4Prm.DigIN39Str.Length - 1)
                CnfgInStr4Prm.DigIN39Str = OutStrByte
            End If

            ' Input 40 writes index 39.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN40.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN40.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN40.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN40.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN40.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN40.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(39) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN40.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN40.Text)
                ReDim Preserve OutStrByte(CnfgInStr4Prm.DigIN40Str.Length - 1)
                CnfgInStr4Prm.DigIN40Str = OutStrByte
            End If

            ' Input 41 writes index 40.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN41.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN41.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN41.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN41.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN41.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN41.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(40) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN41.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN41.Text)
                ReDim Preserve OutStrByte(CnfgInStr4Prm.DigIN41Str.Length - 1)
                CnfgInStr4Prm.DigIN41Str = OutStrByte
            End If

            ' Input 42 writes index 41, and its label field is CnfgInStr4Prm.DigIN42Str.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN42.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN42.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN42.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN42.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN42.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN42.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(41) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN42.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN42.Text)
                ReDim Preserve OutStrByte(CnfgInStr4Prm.DigIN42Str.Length - 1)
                CnfgInStr4Prm.DigIN42Str = OutStrByte
            End If

            ' Input 43 writes index 42.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN43.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN43.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN43.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN43.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN43.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN43.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(42) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN43.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN43.Text)
                ReDim Preserve OutStrByte(CnfgInStr4Prm.DigIN43Str.Length - 1)
                CnfgInStr4Prm.DigIN43Str = OutStrByte
            End If

            ' Input 44 is the last block. It writes index 43, the highest DigINParam index this
            ' method touches.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN44.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN44.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN44.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN44.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN44.SelectedIndex
            InParam.SwtchTyp = 0
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN44.SelectedIndex
            PrmData = RevParseInputData(InParam)
            CnfgIOPrm.DigINParam(43) = PrmData
            If (CmbBx_Cnfg_Fnc_DigIN44.SelectedIndex = 0) Then
                OutStrByte = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN44.Text)
                ReDim Preserve OutStrByte(CnfgInStr4Prm.DigIN44Str.Length - 1)
                ' If this assignment completes, every input's word has been written, and every
                ' input with Fnc at index 0 has its label saved.
                CnfgInStr4Prm.DigIN44Str = OutStrByte
            End If

        Catch ex As Exception
            ' The message starts with the method name, adds the exception text, and uses the title
            ' from MBVariable.MsgBxPrgTitleStr. Nothing is rethrown or returned, so the caller
            ' cannot tell that the reading stopped partway.
            MsgBox("GetPageExtInConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

End Class
End Namespace
