' Loads the stored settings of digital inputs 13 through 44 into the extended configuration page's
' combo boxes and masked text boxes. Each input gets its own fixed block. The block reads the
' 16-bit word at DigINParam(N-1), lets ParseInputData split it into six fields, and passes each
' field with its combo box to SetCmbBxIndex. The input's text comes from ChrToStr on that input's
' field in CnfgInStr2Prm, CnfgInStr3Prm or CnfgInStr4Prm. CnfgIOPrm and those three string
' structures must be filled before the call, because the method only reads them and writes control
' state. No block depends on another, so the order of inputs does not change the result.
Imports System.IO.Ports
Imports Microsoft.VisualBasic.Devices
Imports System.Net.Sockets

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

#Region "CONFIGURATION FORM : EXTENSION OF PAGE"
    ''' <summary>
    ''' Copies configuration into the page and never the other way; nothing here writes back into
    ''' CnfgIOPrm or the string structures. The work is 32 hand-written blocks rather than a loop,
    ''' because each input has its own named controls and its own named string field. A change to
    ''' the per-input pattern has to be repeated in every block down to input 44.
    ''' </summary>
    Private Sub SetPageExtInConfig()
        '********************************* DIGITAL INPUTS : DIGITAL INPUTS : DIGITAL INPUTS : DIGITAL INPUTS PARAMETERS  ********************
        '********************************* DigitalInput 13 Parameters ********************
        Dim lDigInPrm As INDataPars
        '********************************* DigitalInput 13 Parameters ********************
        Dim lDigInWord As UInt16 = CnfgIOPrm.DigINParam(12)
        ' Input 13 reads DigINParam(12). The one-based input number is always one more than the
        ' zero-based array index, down to input 44 reading index 43. ParseInputData turns the raw
        ' word into an INDataPars, and lDigInPrm is replaced whole in every block, so no field
        ' from one input carries into the next.
        lDigInPrm = ParseInputData(lDigInWord)
        ' Every block hands the six decoded fields to SetCmbBxIndex in the same order: InpFunc,
        ' LatchTyp, AlarmTyp, SmplTyp, ContcTyp, InpDly. Each goes to the combo box whose name
        ' carries the same abbreviation (Fnc, Ltch, Alrm, Smpl, Cntc, IDly). A new field needs a
        ' matching control and call in all 32 blocks.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN13, lDigInPrm.InpFunc)
        ' The latch setting comes from the same word as the function above, so both always reflect
        ' one stored value of DigINParam(12).
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN13, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN13, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN13, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN13, lDigInPrm.ContcTyp)
        ' InpDly is the last decoded field used; the word has no further part shown on this page.
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN13, lDigInPrm.InpDly)
        ' The text does not come from the parameter word but from a separate structure. For inputs
        ' 13 through 24 that structure is CnfgInStr2Prm, with one field per input (DigIN13Str
        ' here). If that structure has not been loaded, the box shows whatever ChrToStr makes of
        ' its current contents.
        Mskd_TxtBx_Cnfg_DigIN13.Text = ChrToStr(CnfgInStr2Prm.DigIN13Str)
        '********************************* DigitalInput 14 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(13)
        ' Input 14 reads DigINParam(13), following the offset of one, and reuses lDigInPrm after
        ' input 13's values have already been pushed to their controls.
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN14, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN14, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN14, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN14, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN14, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN14, lDigInPrm.InpDly)
        ' Still within CnfgInStr2Prm, which serves the twelve inputs 13 to 24.
        Mskd_TxtBx_Cnfg_DigIN14.Text = ChrToStr(CnfgInStr2Prm.DigIN14Str)
        '********************************* DigitalInput 15 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(14)
        ' Input 15 reads DigINParam(14).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN15, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN15, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN15, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN15, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN15, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN15, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN15.Text = ChrToStr(CnfgInStr2Prm.DigIN15Str)
        '********************************* DigitalInput 16 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(15)
        ' Input 16 reads DigINParam(15).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN16, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN16, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN16, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN16, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN16, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN16, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN16.Text = ChrToStr(CnfgInStr2Prm.DigIN16Str)
        '********************************* DigitalInput 17 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(16)
        ' Input 17 reads DigINParam(16). As in every block, all six combo boxes are set before the
        ' text box.
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN17, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN17, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN17, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN17, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN17, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN17, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN17.Text = ChrToStr(CnfgInStr2Prm.DigIN17Str)
        '********************************* DigitalInput 18 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(17)
        ' Input 18 reads DigINParam(17).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN18, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN18, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN18, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN18, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN18, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN18, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN18.Text = ChrToStr(CnfgInStr2Prm.DigIN18Str)
        '********************************* DigitalInput 19 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(18)
        ' Input 19 reads DigINParam(18).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN19, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN19, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN19, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN19, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN19, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN19, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN19.Text = ChrToStr(CnfgInStr2Prm.DigIN19Str)
        '********************************* DigitalInput 20 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(19)
        ' Input 20 reads DigINParam(19).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN20, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN20, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN20, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN20, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN20, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN20, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN20.Text = ChrToStr(CnfgInStr2Prm.DigIN20Str)
        '********************************* DigitalInput 21 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(20)
        ' Input 21 reads DigINParam(20).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN21, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN21, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN21, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN21, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN21, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN21, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN21.Text = ChrToStr(CnfgInStr2Prm.DigIN21Str)
        '********************************* DigitalInput 22 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(21)
        ' Input 22 reads DigINParam(21).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN22, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN22, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN22, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN22, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN22, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN22, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN22.Text = ChrToStr(CnfgInStr2Prm.DigIN22Str)
        '********************************* DigitalInput 23 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(22)
        ' Input 23 reads DigINParam(22).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN23, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN23, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN23, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN23, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN23, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN23, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN23.Text = ChrToStr(CnfgInStr2Prm.DigIN23Str)
        '********************************* DigitalInput 24 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(23)
        ' Input 24 reads DigINParam(23), the last input whose text comes from CnfgInStr2Prm.
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN24, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN24, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN24, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN24, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN24, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN24, lDigInPrm.InpDly)
        ' Final field taken from CnfgInStr2Prm; the next block moves to a different string
        ' structure.
        Mskd_TxtBx_Cnfg_DigIN24.Text = ChrToStr(CnfgInStr2Prm.DigIN24Str)
        '********************************* DigitalInput 25 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(24)
        ' Input 25 reads DigINParam(24). The parameter array is the same one for all inputs, so
        ' only the text source changes at this boundary.
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN25, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN25, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN25, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN25, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN25, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN25, lDigInPrm.InpDly)
        ' From input 25 the text comes from CnfgInStr3Prm instead of CnfgInStr2Prm. That structure
        ' covers twelve inputs, 25 through 36. A block moved across this boundary must also switch
        ' its string structure, or it will read a field name that does not exist on the other
        ' structure.
        Mskd_TxtBx_Cnfg_DigIN25.Text = ChrToStr(CnfgInStr3Prm.DigIN25Str)
        '********************************* DigitalInput 26 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(25)
        ' Input 26 reads DigINParam(25).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN26, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN26, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN26, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN26, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN26, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN26, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN26.Text = ChrToStr(CnfgInStr3Prm.DigIN26Str)
        '********************************* DigitalInput 27 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(26)
        ' Input 27 reads DigINParam(26).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN27, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN27, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN27, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN27, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN27, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN27, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN27.Text = ChrToStr(CnfgInStr3Prm.DigIN27Str)
        '********************************* DigitalInput 28 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(27)
        ' Input 28 reads DigINParam(27).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN28, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN28, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN28, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN28, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN28, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN28, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN28.Text = ChrToStr(CnfgInStr3Prm.DigIN28Str)
        '********************************* DigitalInput 29 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(28)
        ' Input 29 reads DigINParam(28).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN29, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN29, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN29, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN29, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN29, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN29, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN29.Text = ChrToStr(CnfgInStr3Prm.DigIN29Str)
        '********************************* DigitalInput 30 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(29)
        ' Input 30 reads DigINParam(29).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN30, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN30, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN30, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN30, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN30, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN30, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN30.Text = ChrToStr(CnfgInStr3Prm.DigIN30Str)
        '********************************* DigitalInput 31 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(30)
        ' Input 31 reads DigINParam(30).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN31, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN31, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN31, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN31, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN31, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN31, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN31.Text = ChrToStr(CnfgInStr3Prm.DigIN31Str)
        '********************************* DigitalInput 32 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(31)
        ' Input 32 reads DigINParam(31).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN32, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN32, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN32, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN32, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN32, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN32, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN32.Text = ChrToStr(CnfgInStr3Prm.DigIN32Str)
        '********************************* DigitalInput 33 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(32)
        ' Input 33 reads DigINParam(32).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN33, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN33, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN33, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN33, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN33, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN33, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN33.Text = ChrToStr(CnfgInStr3Prm.DigIN33Str)
        '********************************* DigitalInput 34 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(33)
        ' Input 34 reads DigINParam(33).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN34, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN34, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN34, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN34, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN34, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN34, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN34.Text = ChrToStr(CnfgInStr3Prm.DigIN34Str)
        '********************************* DigitalInput 35 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(34)
        ' Input 35 reads DigINParam(34).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN35, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN35, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN35, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN35, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN35, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN35, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN35.Text = ChrToStr(CnfgInStr3Prm.DigIN35Str)
        '********************************* DigitalInput 36 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(35)
        ' Input 36 reads DigINParam(35), the last input served by CnfgInStr3Prm.
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN36, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN36, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN36, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN36, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN36, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN36, lDigInPrm.InpDly)
        ' Last field read from CnfgInStr3Prm, closing its range of 25 to 36 (36 - 25 + 1 = 12
        ' inputs).
        Mskd_TxtBx_Cnfg_DigIN36.Text = ChrToStr(CnfgInStr3Prm.DigIN36Str)
        '********************************* DigitalInput 37 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(36)
        ' Input 37 reads DigINParam(36); the parameter array continues unbroken across the change
        ' of string structure.
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN37, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN37, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN37, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN37, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN37, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN37, lDigInPrm.InpDly)
        ' From input 37 the text comes from CnfgInStr4Prm, which covers only eight inputs, 37
        ' through 44. So this method reads all three string structures: 12 + 12 + 8 = 32 text
        ' fields, one per block.
        Mskd_TxtBx_Cnfg_DigIN37.Text = ChrToStr(CnfgInStr4Prm.DigIN37Str)
        '********************************* DigitalInput 38 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(37)
        ' Input 38 reads DigINParam(37).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN38, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN38, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN38, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN38, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN38, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN38, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN38.Text = ChrToStr(CnfgInStr4Prm.DigIN38Str)
        '********************************* DigitalInput 39 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(38)
        ' Input 39 reads DigINParam(38).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN39, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN39, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN39, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN39, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN39, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN39, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN39.Text = ChrToStr(CnfgInStr4Prm.DigIN39Str)
        '********************************* DigitalInput 40 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(39)
        ' Input 40 reads DigINParam(39).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN40, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN40, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN40, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN40, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN40, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN40, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN40.Text = ChrToStr(CnfgInStr4Prm.DigIN40Str)
        '********************************* DigitalInput 41 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(40)
        ' Input 41 reads DigINParam(40).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN41, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN41, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN41, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN41, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN41, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN41, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN41.Text = ChrToStr(CnfgInStr4Prm.DigIN41Str)
        '********************************* DigitalInput 42 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(41)
        ' Input 42 reads DigINParam(41).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN42, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN42, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN42, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN42, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN42, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN42, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN42.Text = ChrToStr(CnfgInStr4Prm.DigIN42Str)
        '********************************* DigitalInput 43 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(42)
        ' Input 43 reads DigINParam(42).
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN43, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN43, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN43, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN43, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN43, lDigInPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN43, lDigInPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN43.Text = ChrToStr(CnfgInStr4Prm.DigIN43Str)
        '********************************* DigitalInput 44 Parameters ********************
        lDigInWord = CnfgIOPrm.DigINParam(43)
        ' Input 44 reads DigINParam(43), the highest index used, so DigINParam must hold at least
        ' 44 elements. With fewer, the first out-of-range read throws IndexOutOfRangeException.
        ' Every input before it has then already been shown, and the rest stay as they were.
        lDigInPrm = ParseInputData(lDigInWord)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN44, lDigInPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN44, lDigInPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN44, lDigInPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN44, lDigInPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN44, lDigInPrm.ContcTyp)
        ' The delay of the last input is set like all the others. No step after this block depends
        ' on the values it writes.
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN44, lDigInPrm.InpDly)
        ' Last text box filled; DigIN44Str is the final field read from CnfgInStr4Prm, and the
        ' method ends without further checks.
        Mskd_TxtBx_Cnfg_DigIN44.Text = ChrToStr(CnfgInStr4Prm.DigIN44Str)
    End Sub
#End Region

End Class
End Namespace
