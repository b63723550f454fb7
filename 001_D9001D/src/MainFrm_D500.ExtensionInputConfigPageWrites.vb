' Part of the main form that copies the stored input configuration onto the extension page for
' digital inputs 13 to 44. For every input, one 16-bit parameter word from CnfgIOPrm.DigINParam is
' handed to ParseInputData. The six fields of the result are pushed through SetCmbBxIndex into
' that input's combo boxes. A label string from one of three string structures is passed through
' ChrToStr into the input's masked text box. The only state shared between the blocks is the
' form's configuration fields and the two locals u16Value and DPrmT, which every block overwrites
' before using.
Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

#Region "Page EXT Config Mthd..."
    ''' <summary>
    ''' Fills the extension page for digital inputs 13 to 44 from the configuration held in this window.
    ''' It only writes to controls and reads nothing back from them, so it shows whatever the window
    ''' holds at the time of the call. If that data changes, call it again or the page keeps the old
    ''' values. Each input follows the same pattern: read one parameter word, parse it, set six
    ''' combo boxes, then set the text label.
    ''' </summary>
    Private Sub SetPageExtInConfig()
        ' The input number on the page is one higher than the array index: DigIN13 reads
        ' DigINParam(12). Its parsed fields and its label CnfgInStr2Prm.DigIN13Str must therefore
        ' come from the same input, so the index and the field name have to be changed together
        ' when a block is edited.
        Dim u16Value = CnfgIOPrm.DigINParam(12)
        ' DPrmT takes its type from ParseInputData by inference and is reused by every later
        ' block. Parsing has to happen before the six combo calls below, otherwise they would show
        ' the settings of the input parsed before.
        Dim DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN13, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN13, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN13, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN13, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN13, DPrmT.ContcTyp)
        ' The delay field is the last of the six combo values. Nothing further is read from DPrmT
        ' after this line, so the record can be overwritten safely by the next block's parse.
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN13, DPrmT.InpDly)
        ' Labels for inputs 13 to 24 come from CnfgInStr2Prm. The source moves to CnfgInStr3Prm at
        ' input 25 and to CnfgInStr4Prm at input 37. Text set on a MaskedTextBox is run through
        ' the control's mask, so the shown label can differ from the converted string if the
        ' string does not fit that mask.
        Mskd_TxtBx_Cnfg_DigIN13.Text = ChrToStr(CnfgInStr2Prm.DigIN13Str)
        'set digin13
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(13)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN14, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN14, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN14, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN14, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN14, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN14, DPrmT.InpDly)
        ' The same string structure as input 13 is used, at field DigIN14Str. A block copied to
        ' add another input needs seven control or field names changed, plus the array index, or
        ' it will silently overwrite a neighbouring input's controls.
        Mskd_TxtBx_Cnfg_DigIN14.Text = ChrToStr(CnfgInStr2Prm.DigIN14Str)
        'set digin14
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(14)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN15, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN15, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN15, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN15, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN15, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN15, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN15.Text = ChrToStr(CnfgInStr2Prm.DigIN15Str)
        'set digin15
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(15)
        ' Index 15 gives DigIN16 its word. Each block reads the array only once and keeps no
        ' result besides the controls, so the input blocks do not depend on each other's outcome.
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN16, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN16, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN16, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN16, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN16, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN16, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN16.Text = ChrToStr(CnfgInStr2Prm.DigIN16Str)
        'set digin16
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(16)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN17, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN17, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN17, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN17, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN17, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN17, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN17.Text = ChrToStr(CnfgInStr2Prm.DigIN17Str)
        'set digin17
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(17)
        ' Index 17 feeds DigIN18. The word is parsed fresh here, so no bit of the previous input's
        ' value carries over into this input's combo boxes.
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN18, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN18, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN18, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN18, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN18, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN18, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN18.Text = ChrToStr(CnfgInStr2Prm.DigIN18Str)
        'set digin18
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(18)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN19, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN19, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN19, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN19, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN19, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN19, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN19.Text = ChrToStr(CnfgInStr2Prm.DigIN19Str)
        'set digin19
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(HarmChnIxMax)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN20, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN20, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN20, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN20, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN20, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN20, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN20.Text = ChrToStr(CnfgInStr2Prm.DigIN20Str)
        'set digin20
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(20)
        ' DigIN21 reads index 20 and DigIN22 reads index 21. From here the index again equals the
        ' input number minus one, up to DigIN44 at index 43.
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN21, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN21, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN21, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN21, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN21, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN21, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN21.Text = ChrToStr(CnfgInStr2Prm.DigIN21Str)
        'set digin21
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(21)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN22, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN22, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN22, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN22, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN22, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN22, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN22.Text = ChrToStr(CnfgInStr2Prm.DigIN22Str)
        'set digin22
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(22)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN23, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN23, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN23, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN23, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN23, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN23, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN23.Text = ChrToStr(CnfgInStr2Prm.DigIN23Str)
        'set digin23
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(23)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN24, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN24, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN24, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN24, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN24, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN24, DPrmT.InpDly)
        ' DigIN24Str is the last label taken from CnfgInStr2Prm. The next block switches
        ' structures, so a new input placed between 24 and 25 would need its string field in
        ' whichever structure holds it.
        Mskd_TxtBx_Cnfg_DigIN24.Text = ChrToStr(CnfgInStr2Prm.DigIN24Str)
        'set digin24
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(24)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN25, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN25, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN25, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN25, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN25, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN25, DPrmT.InpDly)
        ' Input 25 is the first label read from CnfgInStr3Prm, which supplies 12 labels here, for
        ' inputs 25 to 36. Its parameter word still comes from the same DigINParam array at index
        ' 24.
        Mskd_TxtBx_Cnfg_DigIN25.Text = ChrToStr(CnfgInStr3Prm.DigIN25Str)
        'set digin25
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(25)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN26, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN26, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN26, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN26, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN26, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN26, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN26.Text = ChrToStr(CnfgInStr3Prm.DigIN26Str)
        'set digin26
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(26)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN27, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN27, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN27, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN27, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN27, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN27, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN27.Text = ChrToStr(CnfgInStr3Prm.DigIN27Str)
        'set digin27
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(27)
        ' Index 27 serves DigIN28. The parameter array is one flat sequence across all inputs,
        ' even though the labels are split over three structures.
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN28, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN28, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN28, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN28, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN28, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN28, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN28.Text = ChrToStr(CnfgInStr3Prm.DigIN28Str)
        'set digin28
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(28)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN29, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN29, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN29, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN29, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN29, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN29, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN29.Text = ChrToStr(CnfgInStr3Prm.DigIN29Str)
        'set digin29
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(29)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN30, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN30, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN30, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN30, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN30, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN30, DPrmT.InpDly)
        ' DigIN30Str comes from the middle of the CnfgInStr3Prm group. The text box receives only
        ' what ChrToStr returns; no check here trims or validates the label before it is shown.
        Mskd_TxtBx_Cnfg_DigIN30.Text = ChrToStr(CnfgInStr3Prm.DigIN30Str)
        'set digin30
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(30)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN31, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN31, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN31, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN31, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN31, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN31, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN31.Text = ChrToStr(CnfgInStr3Prm.DigIN31Str)
        'set digin31
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(31)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN32, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN32, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN32, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN32, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN32, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN32, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN32.Text = ChrToStr(CnfgInStr3Prm.DigIN32Str)
        'set digin32
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(32)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN33, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN33, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN33, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN33, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN33, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN33, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN33.Text = ChrToStr(CnfgInStr3Prm.DigIN33Str)
        'set digin33
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(33)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN34, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN34, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN34, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN34, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN34, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN34, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN34.Text = ChrToStr(CnfgInStr3Prm.DigIN34Str)
        'set digin34
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(34)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN35, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN35, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN35, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN35, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN35, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN35, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN35.Text = ChrToStr(CnfgInStr3Prm.DigIN35Str)
        'set digin35
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(35)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN36, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN36, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN36, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN36, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN36, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN36, DPrmT.InpDly)
        ' DigIN36Str is the last label read from CnfgInStr3Prm. The blank line after this block is
        ' only spacing and does not change the order of the calls.
        Mskd_TxtBx_Cnfg_DigIN36.Text = ChrToStr(CnfgInStr3Prm.DigIN36Str)
        'set digin36
        '.........................................................

        u16Value = CnfgIOPrm.DigINParam(36)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN37, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN37, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN37, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN37, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN37, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN37, DPrmT.InpDly)
        ' From input 37 the labels come from CnfgInStr4Prm, which supplies eight here, for inputs
        ' 37 to 44. For example, DigIN37 takes parameter index 36 and label field DigIN37Str.
        Mskd_TxtBx_Cnfg_DigIN37.Text = ChrToStr(CnfgInStr4Prm.DigIN37Str)
        'set digin37
        '.........................................................

        u16Value = CnfgIOPrm.DigINParam(37)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN38, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN38, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN38, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN38, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN38, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN38, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN38.Text = ChrToStr(CnfgInStr4Prm.DigIN38Str)
        'set digin38
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(38)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN39, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN39, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN39, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN39, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN39, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN39, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN39.Text = ChrToStr(CnfgInStr4Prm.DigIN39Str)
        'set digin39
        '.........................................................
        u16Value = CnfgIOPrm.DigINParam(39)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN40, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN40, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN40, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN40, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN40, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN40, DPrmT.InpDly)
        ' DigIN40 sits at index 39. From this block on, the dotted separator before the next read
        ' is left out, but the read, parse, combos, text sequence is unchanged.
        Mskd_TxtBx_Cnfg_DigIN40.Text = ChrToStr(CnfgInStr4Prm.DigIN40Str)
        'set digin40

        u16Value = CnfgIOPrm.DigINParam(40)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN41, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN41, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN41, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN41, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN41, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN41, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN41.Text = ChrToStr(CnfgInStr4Prm.DigIN41Str)
        'set digin41

        u16Value = CnfgIOPrm.DigINParam(41)
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN42, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN42, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN42, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN42, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN42, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN42, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN42.Text = ChrToStr(CnfgInStr4Prm.DigIN42Str)
        'set digin42

        u16Value = CnfgIOPrm.DigINParam(42)
        ' Index 42 belongs to DigIN43. Like every block here, it relies on DigINParam holding that
        ' many entries already; this method does not check the length.
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN43, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN43, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN43, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN43, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN43, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN43, DPrmT.InpDly)
        Mskd_TxtBx_Cnfg_DigIN43.Text = ChrToStr(CnfgInStr4Prm.DigIN43Str)
        'set digin43

        u16Value = CnfgIOPrm.DigINParam(43)
        ' Index 43 is the highest literal index read, so DigINParam must have at least 44 entries
        ' for this last block to run.
        DPrmT = ParseInputData(u16Value)
        '.........................................................
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN44, DPrmT.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN44, DPrmT.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN44, DPrmT.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN44, DPrmT.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN44, DPrmT.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN44, DPrmT.InpDly)
        ' This is the last control the method writes. It returns nothing, so callers learn of the
        ' refresh only from the page controls themselves.
        Mskd_TxtBx_Cnfg_DigIN44.Text = ChrToStr(CnfgInStr4Prm.DigIN44Str)
        'set digin44

    End Sub


#End Region 'Page EXT Config Mthd...

End Class
End Namespace
