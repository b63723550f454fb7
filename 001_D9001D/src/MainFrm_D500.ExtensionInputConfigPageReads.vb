' Reads the user's settings for digital inputs 13 through 44 from the form's combo boxes and
' masked text boxes and writes them into the shared configuration structures. For each input, six
' combo box selections and a fixed switch value are gathered into one INDataPars record.
' RevParseInputData packs that record into a single UShort, which is stored in
' CnfgIOPrm.DigINParam at the input number minus one. When the input's function selection is index
' 0, its text box content is converted by StrToChr, fitted to the length of the byte array already
' held in CnfgInStr2Prm, CnfgInStr3Prm or CnfgInStr4Prm, and written there. Inputs are processed
' in ascending order inside one Try block, so a failure part way leaves the earlier inputs updated
' and the later ones as they were.
Option Strict Off
Option Explicit On

Imports D9001D.CnfgFunc
Imports D9001D.Parser_Routine
Imports D9001D.ComFunc
Imports System.IO.Ports


Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the page's current control state into DigINParam slots 12 to 43 and into the
    ''' per-input name byte arrays. It returns nothing and reports a failure only through a debug
    ''' message box, so callers cannot tell whether every input was stored.
    ''' </summary>
    Private Sub GetPageExtInConfig()

        ' Packed configuration word for the input being handled. Each RevParseInputData call
        ' overwrites it before it is stored, so it never carries a value from one input to the
        ' next.
        Dim ParsedData As UShort
        ' Scratch record reused for all 32 inputs. Every block assigns the same seven fields
        ' before packing, so none of them keeps the previous input's value. If another field is
        ' ever packed, it must be set in every block; otherwise the value from the block before
        ' would be reused.
        Dim InputDatas As INDataPars
        ' Byte buffer for one input's text. Each block that needs it takes it fresh from StrToChr,
        ' then resizes it before handing it to the destination field.
        Dim Str As Byte()

        ' One handler covers all 32 inputs. An exception from a control read, an implicit
        ' conversion, RevParseInputData, StrToChr, or a Nothing destination array jumps straight
        ' to the Catch. That skips every later input but keeps the ones already written.
        Try
            '-----------------------------------------------------------
            ' D1 Page External In
            '-----------------------------------------------------------

            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex
            ' SelectedIndex is the zero-based position of the chosen item, or -1 when the box has
            ' no selection. Option Strict Off lets these Integer values go into the record's
            ' fields through implicit conversion, so a value the field's type cannot hold raises
            ' an exception into the Catch.
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN13.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN13.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN13.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN13.SelectedIndex
            ' The switch type is not read from the page; every input in this routine packs it as
            ' 0.
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN13.SelectedIndex

            ' The item index is packed, not the item text, so reordering the items in any of these
            ' combo boxes changes the value sent for that setting.
            ParsedData = RevParseInputData(InputDatas)
            ' DigINParam is indexed by input number minus one, so input 13 lands in slot 12, and
            ' input 44 will land in slot 43.
            CnfgIOPrm.DigINParam(12) = ParsedData

            ' The name text is taken only when the function selection is index 0. For any other
            ' function, or no selection (-1), DigIN13Str keeps its previous bytes.
            If CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex = 0 Then
                ' StrToChr yields a byte array whose length follows the text, not the destination
                ' field, which is why the resize below is needed.
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN13.Text)
                ' ReDim Preserve makes Str exactly as long as the existing DigIN13Str. If that
                ' holds 16 bytes and StrToChr returned 4, Str becomes 16 bytes with the last 12
                ' zero; a 20-byte result would be cut to its first 16. A zero-length destination
                ' gives an empty array, and a Nothing destination throws into the Catch.
                ReDim Preserve Str(CnfgInStr2Prm.DigIN13Str.Length - 1)
                ' The field now refers to the resized array, so its length is unchanged and any
                ' code depending on that fixed size still sees it.
                CnfgInStr2Prm.DigIN13Str = Str
            End If

            ' Input 14 repeats the same steps. Only the control suffix, the slot index 13 and the
            ' DigIN14Str field differ.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN14.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN14.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN14.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN14.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN14.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 13 holds input 14; the index is always the control suffix minus one.
            CnfgIOPrm.DigINParam(13) = ParsedData

            ' Same function-0 rule. Choosing any other function leaves DigIN14Str as it was, even
            ' if the text box was edited.
            If CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN14.Text)
                ' Each block sizes against its own destination field, so fields of different
                ' lengths each keep their own length.
                ReDim Preserve Str(CnfgInStr2Prm.DigIN14Str.Length - 1)
                CnfgInStr2Prm.DigIN14Str = Str
            End If

            ' Input 15. The order of these assignments does not matter, since only the completed
            ' record is packed.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN15.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN15.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN15.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN15.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN15.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Input 15 goes to slot 14.
            CnfgIOPrm.DigINParam(14) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN15.Text)
                ' Truncation or zero padding to the DigIN15Str length happens here as for input
                ' 13.
                ReDim Preserve Str(CnfgInStr2Prm.DigIN15Str.Length - 1)
                CnfgInStr2Prm.DigIN15Str = Str
            End If

            ' Input 16 follows the same pattern.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN16.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN16.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN16.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN16.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN16.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 15 for input 16.
            CnfgIOPrm.DigINParam(15) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN16.Text)
                ' The resized buffer always matches DigIN16Str's current length before it replaces
                ' that field.
                ReDim Preserve Str(CnfgInStr2Prm.DigIN16Str.Length - 1)
                CnfgInStr2Prm.DigIN16Str = Str
            End If

            ' Input 17. The record still holds input 16's values until each line here overwrites
            ' them.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN17.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN17.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN17.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN17.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN17.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 16 for input 17.
            CnfgIOPrm.DigINParam(16) = ParsedData

            ' The text of input 17 is stored only under function index 0.
            If CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN17.Text)
                ReDim Preserve Str(CnfgInStr2Prm.DigIN17Str.Length - 1)
                CnfgInStr2Prm.DigIN17Str = Str
            End If

            ' Input 18 follows the same steps.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN18.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN18.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN18.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN18.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN18.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 17 for input 18.
            CnfgIOPrm.DigINParam(17) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN18.Text)
                ' The buffer is sized to DigIN18Str before the assignment.
                ReDim Preserve Str(CnfgInStr2Prm.DigIN18Str.Length - 1)
                CnfgInStr2Prm.DigIN18Str = Str
            End If


            ' When editing any block, the suffix on all eight control names, the DigINParam index
            ' and the Str field must change together. The index is always the suffix minus one;
            ' input 19 gives 18.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN19.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN19.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN19.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN19.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN19.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 18 for input 19.
            CnfgIOPrm.DigINParam(18) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN19.Text)
                ' The length comes from DigIN19Str, so longer text is cut to that size.
                ReDim Preserve Str(CnfgInStr2Prm.DigIN19Str.Length - 1)
                CnfgInStr2Prm.DigIN19Str = Str
            End If

            ' Input 20 follows the same pattern.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN20.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN20.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN20.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN20.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN20.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 19 for input 20.
            CnfgIOPrm.DigINParam(19) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN20.Text)
                ' The buffer is fitted to DigIN20Str.
                ReDim Preserve Str(CnfgInStr2Prm.DigIN20Str.Length - 1)
                CnfgInStr2Prm.DigIN20Str = Str
            End If

            ' Input 21.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN21.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN21.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN21.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN21.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN21.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 20 for input 21.
            CnfgIOPrm.DigINParam(20) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN21.Text)
                ' The buffer is fitted to DigIN21Str; shorter text is padded with zero bytes.
                ReDim Preserve Str(CnfgInStr2Prm.DigIN21Str.Length - 1)
                CnfgInStr2Prm.DigIN21Str = Str
            End If

            ' Input 22.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN22.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN22.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN22.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN22.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN22.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 21 for input 22.
            CnfgIOPrm.DigINParam(21) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN22.Text)
                ' The buffer is fitted to DigIN22Str.
                ReDim Preserve Str(CnfgInStr2Prm.DigIN22Str.Length - 1)
                CnfgInStr2Prm.DigIN22Str = Str
            End If

            ' Input 23.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN23.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN23.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN23.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN23.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN23.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 22 for input 23.
            CnfgIOPrm.DigINParam(22) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN23.Text)
                ' The buffer is fitted to DigIN23Str.
                ReDim Preserve Str(CnfgInStr2Prm.DigIN23Str.Length - 1)
                CnfgInStr2Prm.DigIN23Str = Str
            End If

            ' Input 24 is the last input whose text goes into CnfgInStr2Prm.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN24.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN24.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN24.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN24.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN24.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 23 for input 24.
            CnfgIOPrm.DigINParam(23) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN24.Text)
                ' This is the final write into CnfgInStr2Prm in this routine; inputs 13 to 24 all
                ' use it.
                ReDim Preserve Str(CnfgInStr2Prm.DigIN24Str.Length - 1)
                CnfgInStr2Prm.DigIN24Str = Str
            End If

            ' Input 25. Its settings word still goes into the same DigINParam array, at slot 24.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN25.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN25.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN25.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN25.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN25.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' DigINParam stays one continuous array across all inputs, even though the text
            ' targets change.
            CnfgIOPrm.DigINParam(24) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN25.Text)
                ' From input 25 on, the text is sized against and stored in CnfgInStr3Prm. That
                ' structure holds inputs 25 to 36 here.
                ReDim Preserve Str(CnfgInStr3Prm.DigIN25Str.Length - 1)
                CnfgInStr3Prm.DigIN25Str = Str
            End If

            ' Input 26.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN26.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN26.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN26.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN26.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN26.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 25 for input 26.
            CnfgIOPrm.DigINParam(25) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN26.Text)
                ' The buffer is fitted to CnfgInStr3Prm.DigIN26Str.
                ReDim Preserve Str(CnfgInStr3Prm.DigIN26Str.Length - 1)
                CnfgInStr3Prm.DigIN26Str = Str
            End If

            ' Input 27.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN27.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN27.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN27.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN27.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN27.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 26 for input 27.
            CnfgIOPrm.DigINParam(26) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN27.Text)
                ' The buffer is fitted to DigIN27Str in CnfgInStr3Prm.
                ReDim Preserve Str(CnfgInStr3Prm.DigIN27Str.Length - 1)
                CnfgInStr3Prm.DigIN27Str = Str
            End If

            ' Input 28.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN28.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN28.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN28.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN28.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN28.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 27 for input 28.
            CnfgIOPrm.DigINParam(27) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN28.Text)
                ' The buffer is fitted to DigIN28Str.
                ReDim Preserve Str(CnfgInStr3Prm.DigIN28Str.Length - 1)
                CnfgInStr3Prm.DigIN28Str = Str
            End If
            ' Input 29 follows the same pattern.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN29.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN29.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN29.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN29.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN29.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 28 for input 29.
            CnfgIOPrm.DigINParam(28) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN29.Text)
                ' The buffer is fitted to DigIN29Str.
                ReDim Preserve Str(CnfgInStr3Prm.DigIN29Str.Length - 1)
                CnfgInStr3Prm.DigIN29Str = Str
            End If

            ' Input 30.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN30.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN30.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN30.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN30.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN30.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 29 for input 30.
            CnfgIOPrm.DigINParam(29) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN30.Text)
                ' The buffer is fitted to DigIN30Str.
                ReDim Preserve Str(CnfgInStr3Prm.DigIN30Str.Length - 1)
                CnfgInStr3Prm.DigIN30Str = Str
            End If

            ' Input 31.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN31.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN31.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN31.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN31.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN31.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 30 for input 31.
            CnfgIOPrm.DigINParam(30) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN31.Text)
                ' The buffer is fitted to DigIN31Str.
                ReDim Preserve Str(CnfgInStr3Prm.DigIN31Str.Length - 1)
                CnfgInStr3Prm.DigIN31Str = Str
            End If

            ' Input 32.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN32.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN32.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN32.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN32.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN32.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 31 for input 32.
            CnfgIOPrm.DigINParam(31) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN32.Text)
                ' The buffer is fitted to DigIN32Str.
                ReDim Preserve Str(CnfgInStr3Prm.DigIN32Str.Length - 1)
                CnfgInStr3Prm.DigIN32Str = Str
            End If

            ' Input 33.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN33.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN33.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN33.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN33.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN33.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 32 for input 33.
            CnfgIOPrm.DigINParam(32) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN33.Text)
                ' The buffer is fitted to DigIN33Str.
                ReDim Preserve Str(CnfgInStr3Prm.DigIN33Str.Length - 1)
                CnfgInStr3Prm.DigIN33Str = Str
            End If

            ' Input 34.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN34.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN34.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN34.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN34.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN34.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 33 for input 34.
            CnfgIOPrm.DigINParam(33) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN34.Text)
                ' The buffer is fitted to DigIN34Str.
                ReDim Preserve Str(CnfgInStr3Prm.DigIN34Str.Length - 1)
                CnfgInStr3Prm.DigIN34Str = Str
            End If

            ' Input 35.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN35.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN35.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN35.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN35.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN35.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 34 for input 35.
            CnfgIOPrm.DigINParam(34) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN35.Text)
                ' The buffer is fitted to DigIN35Str.
                ReDim Preserve Str(CnfgInStr3Prm.DigIN35Str.Length - 1)
                CnfgInStr3Prm.DigIN35Str = Str
            End If


            ' Input 36 is the last input whose text goes into CnfgInStr3Prm.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN36.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN36.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN36.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN36.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN36.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 35 for input 36.
            CnfgIOPrm.DigINParam(35) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN36.Text)
                ' This is the final write into CnfgInStr3Prm in this routine.
                ReDim Preserve Str(CnfgInStr3Prm.DigIN36Str.Length - 1)
                CnfgInStr3Prm.DigIN36Str = Str
            End If

            ' Input 37. Its settings word goes to slot 36 as usual.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN37.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN37.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN37.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN37.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN37.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 36 for input 37.
            CnfgIOPrm.DigINParam(36) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN37.Text)
                ' From input 37 on, the text is sized against and stored in CnfgInStr4Prm. That
                ' structure holds inputs 37 to 44 here.
                ReDim Preserve Str(CnfgInStr4Prm.DigIN37Str.Length - 1)
                CnfgInStr4Prm.DigIN37Str = Str
            End If

            ' Input 38.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN38.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN38.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN38.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN38.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN38.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 37 for input 38.
            CnfgIOPrm.DigINParam(37) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN38.Text)
                ' The buffer is fitted to CnfgInStr4Prm.DigIN38Str.
                ReDim Preserve Str(CnfgInStr4Prm.DigIN38Str.Length - 1)
                CnfgInStr4Prm.DigIN38Str = Str
            End If

            ' Input 39.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN39.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN39.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN39.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN39.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN39.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN39.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 38 for input 39.
            CnfgIOPrm.DigINParam(38) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN39.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN39.Text)
                ' The buffer is fitted to DigIN39Str.
                ReDim Preserve Str(CnfgInStr4Prm.DigIN39Str.Length - 1)
                CnfgInStr4Prm.DigIN39Str = Str
            End If

            ' Input 40.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN40.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN40.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN40.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN40.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN40.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN40.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 39 for input 40.
            CnfgIOPrm.DigINParam(39) = ParsedData


            If CmbBx_Cnfg_Fnc_DigIN40.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN40.Text)
                ' The buffer is fitted to DigIN40Str.
                ReDim Preserve Str(CnfgInStr4Prm.DigIN40Str.Length - 1)
                CnfgInStr4Prm.DigIN40Str = Str
            End If

            ' Input 41.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN41.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN41.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN41.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN41.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN41.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN41.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 40 for input 41.
            CnfgIOPrm.DigINParam(40) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN41.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN41.Text)
                ' The buffer is fitted to DigIN41Str.
                ReDim Preserve Str(CnfgInStr4Prm.DigIN41Str.Length - 1)
                CnfgInStr4Prm.DigIN41Str = Str
            End If

            ' Input 42.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN42.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN42.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN42.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN42.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN42.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN42.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 41 for input 42.
            CnfgIOPrm.DigINParam(41) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN42.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN42.Text)
                ' The buffer is fitted to DigIN42Str.
                ReDim Preserve Str(CnfgInStr4Prm.DigIN42Str.Length - 1)
                CnfgInStr4Prm.DigIN42Str = Str
            End If

            ' Input 43.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN43.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN43.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN43.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN43.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN43.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN43.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 42 for input 43.
            CnfgIOPrm.DigINParam(42) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN43.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN43.Text)
                ' The buffer is fitted to DigIN43Str.
                ReDim Preserve Str(CnfgInStr4Prm.DigIN43Str.Length - 1)
                CnfgInStr4Prm.DigIN43Str = Str
            End If


            ' Input 44 is the last input this routine reads.
            InputDatas.InpFunc = CmbBx_Cnfg_Fnc_DigIN44.SelectedIndex
            InputDatas.LatchTyp = CmbBx_Cnfg_Ltch_DigIN44.SelectedIndex
            InputDatas.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN44.SelectedIndex
            InputDatas.SmplTyp = CmbBx_Cnfg_Smpl_DigIN44.SelectedIndex
            InputDatas.ContcTyp = CmbBx_Cnfg_Cntc_DigIN44.SelectedIndex
            InputDatas.SwtchTyp = 0
            InputDatas.InpDly = CmbBx_Cnfg_IDly_DigIN44.SelectedIndex

            ParsedData = RevParseInputData(InputDatas)
            ' Slot 43 is the highest DigINParam index written here.
            CnfgIOPrm.DigINParam(43) = ParsedData

            If CmbBx_Cnfg_Fnc_DigIN44.SelectedIndex = 0 Then
                Str = StrToChr(Mskd_TxtBx_Cnfg_DigIN44.Text)
                ' The last text write, fitted to CnfgInStr4Prm.DigIN44Str under the same
                ' function-0 rule.
                ReDim Preserve Str(CnfgInStr4Prm.DigIN44Str.Length - 1)
                CnfgInStr4Prm.DigIN44Str = Str
            End If

        Catch ex As Exception
            ' The error is shown only when DebugMode is True. Otherwise the routine ends silently
            ' with whatever inputs were already written.
            If DebugMode = True Then
                ' The message starts with this routine's name, so it can be told apart from other
                ' messages that share the same box title.
                MsgBox("GetPageExtInConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            ' Leaves the Sub without a result or flag, so callers see no difference between a full
            ' update and one that stopped part way.
            Return

        End Try
    End Sub

End Class
End Namespace
