Imports System
Imports System.Convert
Imports System.IO.Ports
Imports System.Management
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Windows.Forms
Imports D9001D.DMS
Imports DKU.Types
Imports D9001D.MainFrm_D500LiteMK2

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

#Region "Procedures used in code"

#Region "GetPageExtInConfig() : Extracts Data from Console to structure "

    ' Purpose : Extracts Data from Console to structure.
    ' Input(s) : None
    ' Output(s) : memory structure, CnfgIOPrm
    '-----------------------------------------------------------------------------------------------
    Private Sub GetPageExtInConfig()

        ' All 32 inputs are handled inside one Try, so an exception in any block stops every block
        ' after it. Inputs already processed keep their new parameter word and label. Later inputs
        ' keep whatever CnfgIOPrm and the label structures held before the call. Within one input
        ' the parameter word is stored before the label, so a failure in the label step leaves
        ' that input's word updated but its label unchanged.
        Try
            ' This holds only the packed word of the input currently being handled, and each call
            ' to RevParseInputData overwrites it before use. Each input writes its word to a
            ' different IOPrm member as the DigINParam index. The member names do not run in one
            ' sequence across inputs 13 to 44, so every block names its own member rather than
            ' stepping from input 13.
            Dim CnvtTmpVar16Bit As UInt16                       ' Variable to store parsed data for operational Params. (2-byte)
            ' One variable serves all 32 inputs. Each block sets all seven fields before packing,
            ' and that is what keeps a value chosen for one input from carrying into the next. Any
            ' field added to INDataPars has to be set in every block for the same reason, or it
            ' will pack the previous input's value.
            Dim CnvtPrmIOVar As INDataPars                      ' Structure, Digital Input Data (Pars)
            ' StrToChr gives this a fresh array in every label step, and ReDim Preserve then
            ' replaces it with a new array of the target length. The array stored for one input is
            ' never written to again when the next input is handled.
            Dim DigInVar As Byte()

            ' --------------------------------------------------------------------------------------
            ' Configuration Page Digital Inputs.
            ' *** Params. Sheet Digital-Inputs.
            ' --------------------------------------------------------------------------------------

            ' 9001A038 : Extracts Config. - Discrete Input #13 Setup.
            ' -------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex           ' Input Selector.
            ' These fields, like InpFunc above, take each combo box's SelectedIndex, which is
            ' zero-based in list order. The order of the items in each list is therefore the
            ' encoding that gets packed, and reordering or inserting items changes the packed
            ' value for every input using that list. With nothing selected, SelectedIndex is -1.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN13.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN13.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN13.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN13.SelectedIndex         ' Contact Type.
            ' Switch type has no control on this page. It is packed as 0 for every input from 13
            ' to 44.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            ' The order of these assignments does not matter. The whole structure is passed to
            ' RevParseInputData at once, and that call decides where each field lands in the
            ' 16-bit word.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN13.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A038) = CnvtTmpVar16Bit

            ' 1. 9001A200 :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex = 0) Then
                ' A label is converted and stored only when function index 0 is selected for this
                ' input. With any other function the stored label field is left holding its
                ' previous bytes. MaskedTextBox.Text follows the box's TextMaskFormat setting, so
                ' whether literals and prompt characters reach StrToChr depends on how each box is
                ' configured.
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN13.Text)                              ' Convert Chars. to Void. bytes
                ' ReDim Preserve sizes the converted label to exactly the length the stored field
                ' already has, so that field keeps a fixed size from one save to the next. Text
                ' that converts to more bytes is cut off at that length. Shorter text is padded
                ' with zero bytes. For example, with a 16-byte field, 10 converted bytes become
                ' bytes 0 to 9 followed by six zeros, and 20 converted bytes keep only the first
                ' 16. The target length has to be read here, before the assignment below replaces
                ' the field. If that field were Nothing, .Length would throw and the Catch would
                ' end the whole pass.
                ReDim Preserve DigInVar(CnfgInStr2Prm.DigIN13Str.Length - 1)
                ' Inputs 13 to 24 keep their labels in CnfgInStr2Prm. The ReDim above must name
                ' the same field that is assigned here. Otherwise the label is sized for one field
                ' and stored in another. This pairing has to hold in every block when blocks are
                ' copied or edited.
                CnfgInStr2Prm.DigIN13Str = DigInVar
            End If

            ' 9001A039 : Extract Config. - Discrete Input #14 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN14.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN14.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN14.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN14.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN14.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A039) = CnvtTmpVar16Bit

            ' 2. 9001A202 :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN14.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr2Prm.DigIN14Str.Length - 1)
                CnfgInStr2Prm.DigIN14Str = DigInVar
            End If

            '9001A03A : Extract Config. - Discrete Input #15 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN15.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN15.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN15.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN15.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN15.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A03A) = CnvtTmpVar16Bit

            ' 3. 9001A204 :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN15.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr2Prm.DigIN15Str.Length - 1)
                CnfgInStr2Prm.DigIN15Str = DigInVar
            End If

            '9001A03B : Extract Config. - Discrete Input #16 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN16.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN16.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN16.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN16.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN16.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A03B) = CnvtTmpVar16Bit

            ' 4. 9001A206 :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN16.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr2Prm.DigIN16Str.Length - 1)
                CnfgInStr2Prm.DigIN16Str = DigInVar
            End If

            '9001A03C : Extract Config. - Discrete Input #17 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN17.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN17.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN17.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN17.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN17.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A03C) = CnvtTmpVar16Bit

            ' 5. 9001A208 :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN17.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr2Prm.DigIN17Str.Length - 1)
                CnfgInStr2Prm.DigIN17Str = DigInVar
            End If

            '9001A03D : Extract Config. - Discrete Input #18 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN18.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN18.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN18.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN18.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN18.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A03D) = CnvtTmpVar16Bit

            ' 6. 9001A20A :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN18.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr2Prm.DigIN18Str.Length - 1)
                CnfgInStr2Prm.DigIN18Str = DigInVar
            End If

            ' 9001A03E : Extract Config. - Discrete Input #19 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN19.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN19.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN19.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN19.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN19.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A03E) = CnvtTmpVar16Bit

            ' 7. 9001A20C :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN19.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr2Prm.DigIN19Str.Length - 1)
                CnfgInStr2Prm.DigIN19Str = DigInVar
            End If

            ' 9001A03F : Extract Config. - Discrete Input #20 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN20.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN20.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN20.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN20.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN20.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A03F) = CnvtTmpVar16Bit

            ' 8. 9001A20E :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN20.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr2Prm.DigIN20Str.Length - 1)
                CnfgInStr2Prm.DigIN20Str = DigInVar
            End If

            ' 9001A040 : Extract Config. - Discrete Input #21 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN21.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN21.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN21.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN21.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN21.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A040) = CnvtTmpVar16Bit

            ' 9. 9001A210 :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN21.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr2Prm.DigIN21Str.Length - 1)
                CnfgInStr2Prm.DigIN21Str = DigInVar
            End If

            ' 9001A041 : Extract Config. - Discrete Input #22 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN22.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN22.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN22.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN22.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN22.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A041) = CnvtTmpVar16Bit

            ' 10. 9001A212 :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN22.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr2Prm.DigIN22Str.Length - 1)
                CnfgInStr2Prm.DigIN22Str = DigInVar
            End If

            ' 9001A042 : Extract Config. - Discrete Input #23 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN23.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN23.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN23.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN23.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN23.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A042) = CnvtTmpVar16Bit

            ' 11. 9001A214 :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN23.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr2Prm.DigIN23Str.Length - 1)
                CnfgInStr2Prm.DigIN23Str = DigInVar
            End If

            ' 9001A043 : Extract Config. - Discrete Input #24 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN24.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN24.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN24.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN24.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN24.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A043) = CnvtTmpVar16Bit

            ' 12. 9001A216 :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN24.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr2Prm.DigIN24Str.Length - 1)
                ' This is the last label kept in CnfgInStr2Prm. The next block uses CnfgInStr3Prm.
                CnfgInStr2Prm.DigIN24Str = DigInVar
            End If

            ' 9001A0D3 : Extract Config. - Discrete Input #25 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN25.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN25.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN25.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN25.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN25.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A0D3) = CnvtTmpVar16Bit

            ' 13. 9001A2A6 :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN25.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr3Prm.DigIN25Str.Length - 1)
                ' From input 25 the labels move to CnfgInStr3Prm, which holds inputs 25 to 36. The
                ' ReDim and this assignment switch structure together; switching only one of them
                ' sizes the label against the wrong field.
                CnfgInStr3Prm.DigIN25Str = DigInVar
            End If

            ' 9001A0D4 : Extract Config. - Discrete Input #26 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN26.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN26.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN26.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN26.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN26.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A0D4) = CnvtTmpVar16Bit

            ' 14. 9001A2A8 :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN26.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr3Prm.DigIN26Str.Length - 1)
                CnfgInStr3Prm.DigIN26Str = DigInVar
            End If

            ' 9001A0D5 : Extract Config. - Discrete Input #27 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN27.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN27.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN27.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN27.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN27.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A0D5) = CnvtTmpVar16Bit

            ' 15. 9001A2AA :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN27.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr3Prm.DigIN27Str.Length - 1)
                CnfgInStr3Prm.DigIN27Str = DigInVar
            End If

            ' 9001A0D6 : Extract Config. - Discrete Input #28 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN28.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN28.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN28.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN28.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN28.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A0D6) = CnvtTmpVar16Bit

            ' 16. 9001A2AC :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN28.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr3Prm.DigIN28Str.Length - 1)
                CnfgInStr3Prm.DigIN28Str = DigInVar
            End If

            ' 9001A0D7 : Extract Config. - Discrete Input #29 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN29.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN29.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN29.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN29.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN29.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A0D7) = CnvtTmpVar16Bit

            ' 17. 9001A2AE :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN29.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr3Prm.DigIN29Str.Length - 1)
                CnfgInStr3Prm.DigIN29Str = DigInVar
            End If

            ' 9001A0D8: Extract Config. - Discrete Input #30 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN30.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN30.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN30.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN30.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN30.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A0D8) = CnvtTmpVar16Bit

            ' 18. 9001A2B0 :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN30.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr3Prm.DigIN30Str.Length - 1)
                CnfgInStr3Prm.DigIN30Str = DigInVar
            End If

            ' 9001A0D9: Extract Config. - Discrete Input #31 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN31.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN31.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN31.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN31.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN31.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A0D9) = CnvtTmpVar16Bit

            ' 19. 9001A2B2 :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN31.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr3Prm.DigIN31Str.Length - 1)
                CnfgInStr3Prm.DigIN31Str = DigInVar
            End If

            ' 9001A0DF: Extract Config. - Discrete Input #32 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN32.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN32.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN32.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN32.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN32.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A0DF) = CnvtTmpVar16Bit

            ' 20. 9001A2B8 :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN32.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr3Prm.DigIN32Str.Length - 1)
                CnfgInStr3Prm.DigIN32Str = DigInVar
            End If

            ' 9001A0E0: Extract Config. - Discrete Input #33 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN33.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN33.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN33.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN33.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN33.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A0E0) = CnvtTmpVar16Bit

            ' 21. 9001A2BA :  Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN33.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr3Prm.DigIN33Str.Length - 1)
                CnfgInStr3Prm.DigIN33Str = DigInVar
            End If

            ' 9001A0E1: Extract Config. - Discrete Input #34 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN34.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN34.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN34.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN34.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN34.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A0E1) = CnvtTmpVar16Bit

            ' 22. 9001A2BC: Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN34.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr3Prm.DigIN34Str.Length - 1)
                CnfgInStr3Prm.DigIN34Str = DigInVar
            End If

            ' 9001A222: Extract Config. - Discrete Input #35 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN35.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN35.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN35.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN35.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN35.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A222) = CnvtTmpVar16Bit

            ' 23. 9001A5BE: Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN35.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr3Prm.DigIN35Str.Length - 1)
                CnfgInStr3Prm.DigIN35Str = DigInVar
            End If

            ' 9001A232: Extract Config. - Discrete Input #36 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN36.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN36.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN36.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN36.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN36.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A232) = CnvtTmpVar16Bit

            ' 24. 9001A5C8 : Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN36.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr3Prm.DigIN36Str.Length - 1)
                ' This is the last label kept in CnfgInStr3Prm. The next block uses CnfgInStr4Prm.
                CnfgInStr3Prm.DigIN36Str = DigInVar
            End If

            ' 9001A23C : Extract Config. - Discrete Input #37 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN37.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN37.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN37.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN37.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN37.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A23C) = CnvtTmpVar16Bit

            ' 25. 9001A5D2 : Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN37.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr4Prm.DigIN37Str.Length - 1)
                ' From input 37 the labels move to CnfgInStr4Prm, which holds inputs 37 to 44. As
                ' before, the ReDim and the assignment must refer to the same field.
                CnfgInStr4Prm.DigIN37Str = DigInVar
            End If

            ' 9001A23D : Extract Config. - Discrete Input #38 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN38.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN38.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN38.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN38.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN38.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A23D) = CnvtTmpVar16Bit

            ' 26. 9001A5D4 : Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN38.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr4Prm.DigIN38Str.Length - 1)
                CnfgInStr4Prm.DigIN38Str = DigInVar
            End If

            ' 9001A23E : Extract Config. - Discrete Input #39 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN39.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN39.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN39.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN39.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN39.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN39.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A23E) = CnvtTmpVar16Bit

            ' 27. 9001A5D6 : Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN39.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN39.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr4Prm.DigIN39Str.Length - 1)
                CnfgInStr4Prm.DigIN39Str = DigInVar
            End If

            ' 9001A23F : Extract Config. - Discrete Input #40 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN40.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN40.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN40.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN40.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN40.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN40.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A23F) = CnvtTmpVar16Bit

            ' 28. 9001A5D8 : Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN40.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN40.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr4Prm.DigIN40Str.Length - 1)
                CnfgInStr4Prm.DigIN40Str = DigInVar
            End If

            ' 9001A240 : Extract Config. - Discrete Input #41 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN41.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN41.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN41.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN41.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN41.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN41.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A240) = CnvtTmpVar16Bit

            ' 29. 9001A5DA : Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN41.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN41.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr4Prm.DigIN41Str.Length - 1)
                CnfgInStr4Prm.DigIN41Str = DigInVar
            End If

            ' 9001A241 : Extract Config. - Discrete Input #42 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN42.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN42.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN42.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN42.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN42.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN42.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A241) = CnvtTmpVar16Bit

            ' 30. 9001A5DC : Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN42.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN42.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr4Prm.DigIN42Str.Length - 1)
                CnfgInStr4Prm.DigIN42Str = DigInVar
            End If

            ' 9001A242 : Extract Config. - Discrete Input #43 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN43.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN43.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN43.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN43.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN43.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN43.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A242) = CnvtTmpVar16Bit

            ' 31. 9001A5DE : Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN43.SelectedIndex = 0) Then
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN43.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr4Prm.DigIN43Str.Length - 1)
                CnfgInStr4Prm.DigIN43Str = DigInVar
            End If

            ' 9001A243 : Extract Config. - Discrete Input #44 Setup.
            ' --------------------------------------------------------

            CnvtPrmIOVar.InpFunc = CmbBx_Cnfg_Fnc_DigIN44.SelectedIndex           ' Input Selector.
            CnvtPrmIOVar.LatchTyp = CmbBx_Cnfg_Ltch_DigIN44.SelectedIndex         ' Latch Selector.
            CnvtPrmIOVar.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN44.SelectedIndex         ' Alarm Type.
            CnvtPrmIOVar.SmplTyp = CmbBx_Cnfg_Smpl_DigIN44.SelectedIndex          ' Sample Type.
            CnvtPrmIOVar.ContcTyp = CmbBx_Cnfg_Cntc_DigIN44.SelectedIndex         ' Contact Type.
            CnvtPrmIOVar.SwtchTyp = 0                                             ' Switch Type.
            CnvtPrmIOVar.InpDly = CmbBx_Cnfg_IDly_DigIN44.SelectedIndex           ' Input Delay.

            ' Convert Digital input params. 
            CnvtTmpVar16Bit = RevParseInputData(CnvtPrmIOVar)

            ' Assign 2-byte (16-bit) variable to CnfgIOPrm variable array for transmission to Target.
            CnfgIOPrm.DigINParam(IOPrm.DinInp9001A243) = CnvtTmpVar16Bit

            ' 32. 9001A5E0 : Copy the String Data to the Array of Conv. Char.
            ' ----------------------------------------------------------------

            If (CmbBx_Cnfg_Fnc_DigIN44.SelectedIndex = 0) Then
                ' This is the last input on the page. If this step throws, every input before it
                ' has already been fully written.
                DigInVar = StrToChr(Mskd_TxtBx_Cnfg_DigIN44.Text)                              ' Convert Chars. to Void. bytes
                ReDim Preserve DigInVar(CnfgInStr4Prm.DigIN44Str.Length - 1)
                CnfgInStr4Prm.DigIN44Str = DigInVar
            End If

        Catch ex As Exception

            ' With BlnErrShow set to True the message box below tells the user that a failure
            ' happened, though the caller still cannot tell how many inputs were updated before it.
            Dim BlnErrShow As Boolean = True

            If (BlnErrShow) Then
                ' MsgBox is modal, so it holds this method until dismissed. The remaining inputs
                ' are still skipped, because control has already left the Try.
                MsgBox("GetPageExtInConfig() : ---> " & ex.Message, _
                MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub         ' End Of Sub GetPageExtInConfig

#End Region

#End Region

End Class

End Namespace
