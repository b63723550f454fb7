' Copies the digital-input settings for inputs 13 to 44 from the configuration page into the
' form's shared configuration records. For each input, the selected index of each of its combo
' boxes goes into one INDataPars record. RevParseInputData packs that record into a single UShort,
' which is stored in CnfgIOPrm.DigINParam. When an input's function combo is on index 0, the text
' in its masked text box also becomes a byte array. That array is fitted to the length of the
' matching field in CnfgInStr2Prm, CnfgInStr3Prm or CnfgInStr4Prm. The inputs are handled one
' after another inside a single Try, so an exception partway through stops the pass at that input.
Imports System.IO.Ports
Imports ExtensionMethods
Imports System.Data.SqlClient

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits Form

#Region " Methods : ONLY Page Scr"

    ''' <summary>
    ''' Reads the page controls and writes them into the shared records; it returns nothing and
    ''' shows nothing. Code that later reads CnfgIOPrm.DigINParam(12) onward or the DigIN13Str to
    ''' DigIN44Str fields sees the page contents only after this has run. Inputs 13 to 44 are
    ''' processed strictly in ascending order with identical steps. Only the target slot and the
    ''' string record differ, so a new input needs its own copy of the block with both of those
    ''' adjusted.
    ''' </summary>
    Private Sub GetPageExtInConfig()

        ' Holds the packed settings word for the input being handled; it is overwritten by every
        ' RevParseInputData call, so it never carries anything from one input to the next.
        Dim N As UShort
        ' One record is reused for all thirty-two inputs. The seven fields assigned in each block
        ' are all overwritten before every pack, so no selection from an earlier input can leak
        ' into a later one through these fields.
        Dim ExtInPrm As INDataPars
        ' Scratch buffer for label bytes; it is assigned only on the text path, and each
        ' assignment replaces the whole array.
        Dim T() As Byte

        ' Any exception ends the whole pass at the input where it occurred. Inputs already handled
        ' keep their new values, and the remaining inputs keep whatever the records held before.
        ' For example, a failure on input 30 leaves 13 to 29 updated and 30 to 44 unchanged, and
        ' no caller is told.
        Try
            ' Input 13 goes to slot 12: apart from input 20, the slot index is the input number
            ' minus one. Each field takes the combo's SelectedIndex, which is -1 when nothing is
            ' selected; that -1 is passed on to the record like any other index.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN13.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN13.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN13.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN13.SelectedIndex
            ' The switch type is not read from any control; it is set to 0 for every input on this
            ' page, so the packed word always carries 0 in that position.
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN13.SelectedIndex
            ' RevParseInputData turns the seven record fields into one UShort, so how the indices
            ' are combined, and what limits they must fit, is set by that function and not here.
            N = RevParseInputData(ExtInPrm)
            ' Stored at index 12, so DigINParam must hold at least 44 entries (indices 0 to 43)
            ' for the later blocks to succeed.
            CnfgIOPrm.DigINParam(12) = N
            ' Label text is captured only when the function combo is on index 0. On any other
            ' function, including -1 for no selection, the stored text field is left exactly as it
            ' was.
            If CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex = 0 Then
                ' StrToChr turns the masked text into a byte array. Its length follows the text,
                ' so it can be shorter or longer than the stored field.
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN13.Text)
                ' Fits the bytes to the existing field's length so that the record's string size
                ' stays fixed. If that field is 8 bytes long and the text gives 5 bytes, T grows
                ' to 8 with the last 3 bytes zero. If the text gives 10 bytes, T keeps only the
                ' first 8. If the field has length 0, T becomes an empty array.
                ReDim Preserve T(CnfgInStr2Prm.DigIN13Str.Length - 1)
                ' Replaces the field with the new array. Because T was sized from this same field,
                ' the field's length is unchanged after the assignment.
                CnfgInStr2Prm.DigIN13Str = T
            End If

            ' Input 14 follows the same steps as input 13 and writes slot 13 and DigIN14Str in
            ' CnfgInStr2Prm.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN14.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN14.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN14.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN14.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN14.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(13) = N
            ' This text step reads the function combo a second time, not ExtInPrm.InpFunc, so it
            ' follows the control's current selection.
            If CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN14.Text)
                ReDim Preserve T(CnfgInStr2Prm.DigIN14Str.Length - 1)
                CnfgInStr2Prm.DigIN14Str = T
            End If

            ' Input 15 goes to slot 14, with its label in CnfgInStr2Prm.DigIN15Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN15.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN15.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN15.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN15.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN15.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(14) = N
            If CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN15.Text)
                ReDim Preserve T(CnfgInStr2Prm.DigIN15Str.Length - 1)
                CnfgInStr2Prm.DigIN15Str = T
            End If

            ' Input 16 goes to slot 15; its label is still kept in CnfgInStr2Prm.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN16.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN16.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN16.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN16.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN16.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(15) = N
            If CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN16.Text)
                ReDim Preserve T(CnfgInStr2Prm.DigIN16Str.Length - 1)
                CnfgInStr2Prm.DigIN16Str = T
            End If

            ' Input 17 goes to slot 16 and CnfgInStr2Prm.DigIN17Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN17.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN17.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN17.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN17.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN17.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(16) = N
            If CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN17.Text)
                ReDim Preserve T(CnfgInStr2Prm.DigIN17Str.Length - 1)
                CnfgInStr2Prm.DigIN17Str = T
            End If

            ' Input 18 goes to slot 17 and CnfgInStr2Prm.DigIN18Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN18.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN18.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN18.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN18.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN18.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(17) = N
            If CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN18.Text)
                ReDim Preserve T(CnfgInStr2Prm.DigIN18Str.Length - 1)
                CnfgInStr2Prm.DigIN18Str = T
            End If

            ' Input 19 goes to slot 18 and CnfgInStr2Prm.DigIN19Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN19.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN19.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN19.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN19.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN19.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(18) = N
            If CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN19.Text)
                ReDim Preserve T(CnfgInStr2Prm.DigIN19Str.Length - 1)
                CnfgInStr2Prm.DigIN19Str = T
            End If

            ' Input 20 keeps the same combo and text handling as its neighbours; only its slot
            ' index below is written differently.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN20.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN20.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN20.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN20.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN20.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            ' Unlike every other block, the slot is given by HarmChnIxMax rather than a literal.
            ' Where input 20's word lands therefore depends on that constant's value, and changing
            ' HarmChnIxMax elsewhere moves this write as well.
            CnfgIOPrm.DigINParam(HarmChnIxMax) = N
            If CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN20.Text)
                ReDim Preserve T(CnfgInStr2Prm.DigIN20Str.Length - 1)
                CnfgInStr2Prm.DigIN20Str = T
            End If

            ' Input 21 goes back to a literal index and writes slot 20.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN21.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN21.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN21.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN21.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN21.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(20) = N
            If CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN21.Text)
                ReDim Preserve T(CnfgInStr2Prm.DigIN21Str.Length - 1)
                CnfgInStr2Prm.DigIN21Str = T
            End If

            ' Input 22 goes to slot 21 and CnfgInStr2Prm.DigIN22Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN22.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN22.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN22.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN22.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN22.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(21) = N
            If CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN22.Text)
                ReDim Preserve T(CnfgInStr2Prm.DigIN22Str.Length - 1)
                CnfgInStr2Prm.DigIN22Str = T
            End If

            ' Input 23 goes to slot 22 and CnfgInStr2Prm.DigIN23Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN23.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN23.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN23.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN23.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN23.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(22) = N
            If CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN23.Text)
                ReDim Preserve T(CnfgInStr2Prm.DigIN23Str.Length - 1)
                CnfgInStr2Prm.DigIN23Str = T
            End If

            ' Input 24 is the last one whose label goes into CnfgInStr2Prm; it writes slot 23.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN24.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN24.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN24.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN24.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN24.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(23) = N
            If CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN24.Text)
                ReDim Preserve T(CnfgInStr2Prm.DigIN24Str.Length - 1)
                CnfgInStr2Prm.DigIN24Str = T
            End If

            ' From input 25 the label strings move to a second record. The packed words still go
            ' into the same CnfgIOPrm.DigINParam array, here at slot 24.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN25.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN25.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN25.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN25.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN25.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(24) = N
            If CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN25.Text)
                ' The length now comes from CnfgInStr3Prm.DigIN25Str. Each input's buffer is sized
                ' from the same record it is written back to, so a field's length never changes
                ' here.
                ReDim Preserve T(CnfgInStr3Prm.DigIN25Str.Length - 1)
                CnfgInStr3Prm.DigIN25Str = T
            End If

            ' Input 26 goes to slot 25 and CnfgInStr3Prm.DigIN26Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN26.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN26.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN26.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN26.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN26.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(25) = N
            If CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN26.Text)
                ReDim Preserve T(CnfgInStr3Prm.DigIN26Str.Length - 1)
                CnfgInStr3Prm.DigIN26Str = T
            End If

            ' Input 27 goes to slot 26 and CnfgInStr3Prm.DigIN27Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN27.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN27.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN27.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN27.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN27.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(26) = N
            If CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN27.Text)
                ReDim Preserve T(CnfgInStr3Prm.DigIN27Str.Length - 1)
                CnfgInStr3Prm.DigIN27Str = T
            End If

            ' Input 28 goes to slot 27 and CnfgInStr3Prm.DigIN28Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN28.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN28.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN28.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN28.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN28.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(27) = N
            If CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN28.Text)
                ReDim Preserve T(CnfgInStr3Prm.DigIN28Str.Length - 1)
                CnfgInStr3Prm.DigIN28Str = T
            End If

            ' Input 29 goes to slot 28 and CnfgInStr3Prm.DigIN29Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN29.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN29.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN29.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN29.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN29.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(28) = N
            If CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN29.Text)
                ReDim Preserve T(CnfgInStr3Prm.DigIN29Str.Length - 1)
                CnfgInStr3Prm.DigIN29Str = T
            End If

            ' Input 30 goes to slot 29 and CnfgInStr3Prm.DigIN30Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN30.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN30.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN30.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN30.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN30.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(29) = N
            If CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN30.Text)
                ReDim Preserve T(CnfgInStr3Prm.DigIN30Str.Length - 1)
                CnfgInStr3Prm.DigIN30Str = T
            End If

            ' Input 31 goes to slot 30 and CnfgInStr3Prm.DigIN31Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN31.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN31.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN31.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN31.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN31.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(30) = N
            If CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN31.Text)
                ReDim Preserve T(CnfgInStr3Prm.DigIN31Str.Length - 1)
                CnfgInStr3Prm.DigIN31Str = T
            End If

            ' Input 32 goes to slot 31 and CnfgInStr3Prm.DigIN32Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN32.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN32.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN32.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN32.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN32.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(31) = N
            If CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN32.Text)
                ReDim Preserve T(CnfgInStr3Prm.DigIN32Str.Length - 1)
                CnfgInStr3Prm.DigIN32Str = T
            End If

            ' Input 33 goes to slot 32 and CnfgInStr3Prm.DigIN33Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN33.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN33.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN33.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN33.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN33.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(32) = N
            If CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN33.Text)
                ReDim Preserve T(CnfgInStr3Prm.DigIN33Str.Length - 1)
                CnfgInStr3Prm.DigIN33Str = T
            End If

            ' Input 34 goes to slot 33 and CnfgInStr3Prm.DigIN34Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN34.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN34.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN34.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN34.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN34.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(33) = N
            If CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN34.Text)
                ReDim Preserve T(CnfgInStr3Prm.DigIN34Str.Length - 1)
                CnfgInStr3Prm.DigIN34Str = T
            End If

            ' Input 35 goes to slot 34 and CnfgInStr3Prm.DigIN35Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN35.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN35.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN35.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN35.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN35.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(34) = N
            If CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN35.Text)
                ReDim Preserve T(CnfgInStr3Prm.DigIN35Str.Length - 1)
                CnfgInStr3Prm.DigIN35Str = T
            End If

            ' Input 36 is the last label held in CnfgInStr3Prm, which takes inputs 25 to 36,
            ' twelve in all; it writes slot 35.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN36.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN36.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN36.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN36.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN36.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(35) = N
            If CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN36.Text)
                ReDim Preserve T(CnfgInStr3Prm.DigIN36Str.Length - 1)
                CnfgInStr3Prm.DigIN36Str = T
            End If

            ' From input 37 the labels go to a third record, CnfgInStr4Prm, which on this page
            ' takes inputs 37 to 44; input 37 writes slot 36.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN37.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN37.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN37.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN37.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN37.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(36) = N
            If CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN37.Text)
                ' Sized from CnfgInStr4Prm.DigIN37Str, so a label longer than that field is cut
                ' and a shorter one is padded with zero bytes.
                ReDim Preserve T(CnfgInStr4Prm.DigIN37Str.Length - 1)
                CnfgInStr4Prm.DigIN37Str = T
            End If

            ' Input 38 goes to slot 37 and CnfgInStr4Prm.DigIN38Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN38.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN38.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN38.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN38.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN38.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(37) = N
            If CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN38.Text)
                ReDim Preserve T(CnfgInStr4Prm.DigIN38Str.Length - 1)
                CnfgInStr4Prm.DigIN38Str = T
            End If

            ' Input 39 goes to slot 38 and CnfgInStr4Prm.DigIN39Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN39.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN39.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN39.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN39.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN39.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN39.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(38) = N
            If CmbBx_Cnfg_Fnc_DigIN39.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN39.Text)
                ReDim Preserve T(CnfgInStr4Prm.DigIN39Str.Length - 1)
                CnfgInStr4Prm.DigIN39Str = T
            End If

            ' Input 40 goes to slot 39 and CnfgInStr4Prm.DigIN40Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN40.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN40.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN40.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN40.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN40.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN40.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(39) = N
            If CmbBx_Cnfg_Fnc_DigIN40.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN40.Text)
                ReDim Preserve T(CnfgInStr4Prm.DigIN40Str.Length - 1)
                CnfgInStr4Prm.DigIN40Str = T
            End If

            ' Input 41 goes to slot 40 and CnfgInStr4Prm.DigIN41Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN41.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN41.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN41.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN41.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN41.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN41.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(40) = N
            If CmbBx_Cnfg_Fnc_DigIN41.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN41.Text)
                ReDim Preserve T(CnfgInStr4Prm.DigIN41Str.Length - 1)
                CnfgInStr4Prm.DigIN41Str = T
            End If

            ' Input 42 goes to slot 41 and CnfgInStr4Prm.DigIN42Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN42.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN42.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN42.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN42.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN42.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN42.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(41) = N
            If CmbBx_Cnfg_Fnc_DigIN42.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN42.Text)
                ReDim Preserve T(CnfgInStr4Prm.DigIN42Str.Length - 1)
                CnfgInStr4Prm.DigIN42Str = T
            End If

            ' Input 43 goes to slot 42 and CnfgInStr4Prm.DigIN43Str.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN43.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN43.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN43.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN43.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN43.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN43.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(42) = N
            If CmbBx_Cnfg_Fnc_DigIN43.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN43.Text)
                ReDim Preserve T(CnfgInStr4Prm.DigIN43Str.Length - 1)
                CnfgInStr4Prm.DigIN43Str = T
            End If

            ' Input 44 is the last input on this page and writes slot 43, the highest index used
            ' here.
            ExtInPrm.InpFunc = CmbBx_Cnfg_Fnc_DigIN44.SelectedIndex
            ExtInPrm.LatchTyp = CmbBx_Cnfg_Ltch_DigIN44.SelectedIndex
            ExtInPrm.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN44.SelectedIndex
            ExtInPrm.SmplTyp = CmbBx_Cnfg_Smpl_DigIN44.SelectedIndex
            ExtInPrm.ContcTyp = CmbBx_Cnfg_Cntc_DigIN44.SelectedIndex
            ExtInPrm.SwtchTyp = 0
            ExtInPrm.InpDly = CmbBx_Cnfg_IDly_DigIN44.SelectedIndex
            N = RevParseInputData(ExtInPrm)
            CnfgIOPrm.DigINParam(43) = N
            If CmbBx_Cnfg_Fnc_DigIN44.SelectedIndex = 0 Then
                T = StrToChr(Mskd_TxtBx_Cnfg_DigIN44.Text)
                ReDim Preserve T(CnfgInStr4Prm.DigIN44Str.Length - 1)
                ' After this assignment the pass is complete; only a run that reaches this point
                ' has updated every input from 13 to 44.
                CnfgInStr4Prm.DigIN44Str = T
            End If

        Catch ex As Exception
        End Try

    End Sub

#End Region


End Class
End Namespace
