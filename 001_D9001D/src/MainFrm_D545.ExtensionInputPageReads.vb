' Copies the settings for digital inputs 13 through 38 from the form's controls into shared
' configuration structures. For each input, six combo-box indexes and a fixed zero are placed in
' one INDataPars value, which RevParseInputData turns into a single UShort stored in
' CnfgIOPrm.DigINParam. When an input's function combo box is at index 0, the text from its masked
' text box is also converted to bytes and fitted to a fixed-length string field. Inputs 13–24 use
' CnfgInStr2Prm, 25–36 use CnfgInStr3Prm, and 37–38 use CnfgInStr4Prm. One Try block covers all
' inputs, so an exception stops the copy partway and leaves later inputs unchanged.
#Region " Imports "

Imports System
Imports System.Math
Imports System.IO.Ports
Imports System.Runtime.InteropServices

#End Region

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

#Region " User_1 Function for DgtlInp_1 "

    ''' <summary>
    ''' Returns nothing and works only through side effects. Callers read CnfgIOPrm.DigINParam
    ''' entries 12 to 37 and the DigIN13Str…DigIN38Str byte fields afterwards. Every input follows
    ''' the same pattern: DigINParam slot = input number − 1. For example, DigIN13 goes to slot 12
    ''' and DigIN38 to slot 37. The blocks run in ascending input order, which matters only when an
    ''' exception interrupts the sequence.
    ''' </summary>
    Private Sub GetPageExtInConfig()

        ' A single Try surrounds all 26 input blocks. If block k throws (for example because a
        ' string field is Nothing), blocks before k have already written their values and blocks
        ' after k are skipped. The structures then hold a mix of new and old settings.
        Try

            ' Reused for every input. It holds the packed value from RevParseInputData just long
            ' enough to store it in the matching DigINParam slot.
            Dim Result As UShort

            ' One scratch value is shared by all inputs. The seven fields set in each block are
            ' all reassigned before every RevParseInputData call, so a selection for one input
            ' does not carry over to the next.
            Dim tmp_InPar As INDataPars

            ' Receives the converted text of whichever input is being processed. It is reassigned
            ' from StrToChr before each resize, so an earlier input's bytes are never reused.
            Dim ByteArray() As Byte

            ' SelectedIndex is the zero-based position in each combo box, or −1 when nothing is
            ' selected. That raw index is passed on unchanged; no range check is done here.
            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN13.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN13.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN13.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN13.SelectedIndex
            ' The switch type is not read from any control on this page. It is forced to 0 for
            ' every one of the 26 inputs.
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN13.SelectedIndex

            ' Combines the seven fields into the one UShort value kept per input. That value, not
            ' the structure, is what gets stored.
            Result = RevParseInputData(tmp_InPar)
            ' Slot 12 is the first input on this page (DigIN13). Slots 0–11 are not touched here.
            CnfgIOPrm.DigINParam(12) = Result
            ' Text is copied only when the function selection is index 0. For any other function
            ' the stored string field keeps whatever bytes it already held; it is not cleared.
            If (CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex = 0) Then
                ' Converts the masked text box contents into a byte array whose length depends on
                ' the text, not on the destination field.
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN13.Text))
                ' Resizes the converted bytes to exactly the destination field's length, keeping
                ' the leading bytes. If StrToChr returns 5 bytes and the field holds 16, indexes 5
                ' to 15 become zero bytes. If it returns 20, only the first 16 are kept. This
                ' needs DigIN13Str to be an existing array; if it were Nothing, reading .Length
                ' would throw and end the whole method through the Catch.
                ReDim Preserve ByteArray(CnfgInStr2Prm.DigIN13Str.Length - 1)
                ' Swaps in the newly sized array. Its length equals the old field's length, so the
                ' field size stays fixed across saves.
                CnfgInStr2Prm.DigIN13Str = ByteArray
            End If

            ' Same pattern for input 14. All seven structure fields are overwritten again before
            ' packing, replacing input 13's selections.
            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN14.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN14.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN14.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN14.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN14.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            ' Slot 13 matches input 14, following slot = input number − 1.
            CnfgIOPrm.DigINParam(13) = Result
            If (CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN14.Text))
                ' The target length again comes from the existing field, so each text field keeps
                ' its own fixed size even if the fields differ in length.
                ReDim Preserve ByteArray(CnfgInStr2Prm.DigIN14Str.Length - 1)
                CnfgInStr2Prm.DigIN14Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN15.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN15.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN15.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN15.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN15.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            CnfgIOPrm.DigINParam(14) = Result
            If (CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN15.Text))
                ReDim Preserve ByteArray(CnfgInStr2Prm.DigIN15Str.Length - 1)
                CnfgInStr2Prm.DigIN15Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN16.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN16.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN16.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN16.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN16.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            CnfgIOPrm.DigINParam(15) = Result
            If (CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN16.Text))
                ReDim Preserve ByteArray(CnfgInStr2Prm.DigIN16Str.Length - 1)
                CnfgInStr2Prm.DigIN16Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN17.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN17.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN17.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN17.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN17.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            CnfgIOPrm.DigINParam(16) = Result
            If (CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN17.Text))
                ReDim Preserve ByteArray(CnfgInStr2Prm.DigIN17Str.Length - 1)
                CnfgInStr2Prm.DigIN17Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN18.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN18.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN18.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN18.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN18.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            ' Input 18 is written to slot 17. Earlier slots already hold this call's results, even
            ' if a later block fails.
            CnfgIOPrm.DigINParam(17) = Result
            If (CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN18.Text))
                ReDim Preserve ByteArray(CnfgInStr2Prm.DigIN18Str.Length - 1)
                CnfgInStr2Prm.DigIN18Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN19.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN19.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN19.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN19.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN19.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            CnfgIOPrm.DigINParam(18) = Result
            If (CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN19.Text))
                ReDim Preserve ByteArray(CnfgInStr2Prm.DigIN19Str.Length - 1)
                CnfgInStr2Prm.DigIN19Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN20.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN20.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN20.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN20.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN20.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            CnfgIOPrm.DigINParam(19) = Result
            If (CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN20.Text))
                ReDim Preserve ByteArray(CnfgInStr2Prm.DigIN20Str.Length - 1)
                CnfgInStr2Prm.DigIN20Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN21.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN21.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN21.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN21.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN21.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            CnfgIOPrm.DigINParam(20) = Result
            If (CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN21.Text))
                ReDim Preserve ByteArray(CnfgInStr2Prm.DigIN21Str.Length - 1)
                CnfgInStr2Prm.DigIN21Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN22.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN22.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN22.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN22.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN22.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            CnfgIOPrm.DigINParam(21) = Result
            If (CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN22.Text))
                ReDim Preserve ByteArray(CnfgInStr2Prm.DigIN22Str.Length - 1)
                CnfgInStr2Prm.DigIN22Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN23.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN23.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN23.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN23.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN23.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            CnfgIOPrm.DigINParam(22) = Result
            If (CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN23.Text))
                ' The text for input 23 is still fitted to a field of CnfgInStr2Prm.
                ReDim Preserve ByteArray(CnfgInStr2Prm.DigIN23Str.Length - 1)
                CnfgInStr2Prm.DigIN23Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN24.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN24.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN24.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN24.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN24.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            ' Input 24 is the last one whose text goes into CnfgInStr2Prm; from input 25 on, text
            ' goes to a different structure.
            CnfgIOPrm.DigINParam(23) = Result
            If (CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN24.Text))
                ReDim Preserve ByteArray(CnfgInStr2Prm.DigIN24Str.Length - 1)
                CnfgInStr2Prm.DigIN24Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN25.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN25.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN25.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN25.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN25.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            ' The packed value for input 25 still goes into the same DigINParam array. Only the
            ' text destination changes for this group.
            CnfgIOPrm.DigINParam(24) = Result
            If (CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN25.Text))
                ' Text for inputs 25 through 36 is sized to and stored in CnfgInStr3Prm fields
                ' instead of CnfgInStr2Prm.
                ReDim Preserve ByteArray(CnfgInStr3Prm.DigIN25Str.Length - 1)
                CnfgInStr3Prm.DigIN25Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN26.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN26.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN26.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN26.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN26.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            CnfgIOPrm.DigINParam(25) = Result
            If (CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN26.Text))
                ReDim Preserve ByteArray(CnfgInStr3Prm.DigIN26Str.Length - 1)
                CnfgInStr3Prm.DigIN26Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN27.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN27.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN27.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN27.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN27.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            CnfgIOPrm.DigINParam(26) = Result
            If (CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN27.Text))
                ReDim Preserve ByteArray(CnfgInStr3Prm.DigIN27Str.Length - 1)
                CnfgInStr3Prm.DigIN27Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN28.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN28.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN28.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN28.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN28.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            CnfgIOPrm.DigINParam(27) = Result
            If (CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN28.Text))
                ReDim Preserve ByteArray(CnfgInStr3Prm.DigIN28Str.Length - 1)
                CnfgInStr3Prm.DigIN28Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN29.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN29.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN29.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN29.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN29.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            ' Input 29 uses slot 28. The numeric part continues in one array while text is split
            ' across several structures.
            CnfgIOPrm.DigINParam(28) = Result
            If (CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN29.Text))
                ReDim Preserve ByteArray(CnfgInStr3Prm.DigIN29Str.Length - 1)
                CnfgInStr3Prm.DigIN29Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN30.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN30.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN30.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN30.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN30.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            CnfgIOPrm.DigINParam(29) = Result
            If (CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN30.Text))
                ReDim Preserve ByteArray(CnfgInStr3Prm.DigIN30Str.Length - 1)
                CnfgInStr3Prm.DigIN30Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN31.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN31.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN31.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN31.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN31.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            CnfgIOPrm.DigINParam(30) = Result
            If (CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN31.Text))
                ReDim Preserve ByteArray(CnfgInStr3Prm.DigIN31Str.Length - 1)
                CnfgInStr3Prm.DigIN31Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN32.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN32.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN32.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN32.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN32.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            ' Input 32 is written to slot 31. This value is set whether or not its text is copied
            ' below.
            CnfgIOPrm.DigINParam(31) = Result
            If (CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN32.Text))
                ReDim Preserve ByteArray(CnfgInStr3Prm.DigIN32Str.Length - 1)
                CnfgInStr3Prm.DigIN32Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN33.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN33.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN33.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN33.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN33.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            CnfgIOPrm.DigINParam(32) = Result
            If (CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN33.Text))
                ReDim Preserve ByteArray(CnfgInStr3Prm.DigIN33Str.Length - 1)
                CnfgInStr3Prm.DigIN33Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN34.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN34.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN34.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN34.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN34.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            CnfgIOPrm.DigINParam(33) = Result
            If (CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN34.Text))
                ' Input 34's text, when copied, is padded or cut to the CnfgInStr3Prm.DigIN34Str
                ' length.
                ReDim Preserve ByteArray(CnfgInStr3Prm.DigIN34Str.Length - 1)
                CnfgInStr3Prm.DigIN34Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN35.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN35.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN35.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN35.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN35.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            CnfgIOPrm.DigINParam(34) = Result
            If (CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN35.Text))
                ReDim Preserve ByteArray(CnfgInStr3Prm.DigIN35Str.Length - 1)
                CnfgInStr3Prm.DigIN35Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN36.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN36.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN36.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN36.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN36.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            CnfgIOPrm.DigINParam(35) = Result
            If (CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN36.Text))
                ' Input 36 is the last one whose text is stored in CnfgInStr3Prm.
                ReDim Preserve ByteArray(CnfgInStr3Prm.DigIN36Str.Length - 1)
                CnfgInStr3Prm.DigIN36Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN37.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN37.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN37.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN37.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN37.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            ' Input 37 uses slot 36, the second-to-last slot this method writes.
            CnfgIOPrm.DigINParam(36) = Result
            If (CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN37.Text))
                ' Inputs 37 and 38 keep their text in CnfgInStr4Prm, the third structure used on
                ' this page.
                ReDim Preserve ByteArray(CnfgInStr4Prm.DigIN37Str.Length - 1)
                CnfgInStr4Prm.DigIN37Str = ByteArray
            End If

            tmp_InPar.InpFunc = CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex
            tmp_InPar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN38.SelectedIndex
            tmp_InPar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN38.SelectedIndex
            tmp_InPar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN38.SelectedIndex
            tmp_InPar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN38.SelectedIndex
            tmp_InPar.SwtchTyp = 0
            tmp_InPar.InpDly = CmbBx_Cnfg_IDly_DigIN38.SelectedIndex

            Result = RevParseInputData(tmp_InPar)
            ' Slot 37, for input 38, is the highest DigINParam index written here.
            CnfgIOPrm.DigINParam(37) = Result
            If (CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex = 0) Then
                ByteArray = (ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN38.Text))
                ' The final resize follows the same padding and truncation rule as every other
                ' input, using the DigIN38Str field length.
                ReDim Preserve ByteArray(CnfgInStr4Prm.DigIN38Str.Length - 1)
                CnfgInStr4Prm.DigIN38Str = ByteArray
            End If

        Catch ex As Exception

            ' An exception is shown to the user only when Is_DebugMsg is set. Otherwise it is
            ' swallowed silently and the caller gets no sign that some inputs were not copied.
            If Is_DebugMsg Then
                ' The message starts with the method name so the failing routine can be
                ' identified, followed by the exception text. It is shown with the program title
                ' from MBVariable.
                MsgBox("GetPageExtInConfig() : ---> " + ex.Message, _
                       MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

        End Try

    End Sub

#End Region

End Class
End Namespace
