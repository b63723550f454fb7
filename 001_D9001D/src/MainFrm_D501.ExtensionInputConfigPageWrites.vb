' Loads the stored settings of digital inputs 13 through 44 into the extension input configuration
' page of the main form. SetPageExtInConfig walks the inputs in ascending order, and for each one
' reads a packed UInt16 word from CnfgIOPrm.DigINParam. It hands that word to ParseInputData,
' which returns six fields, and pushes each field into its matching combo box through
' SetCmbBxIndex. The input's text label comes separately from one of three string parameter
' structures and is converted by ComFunc.ChrToStr into a masked text box. The method pulls values
' from those structures into the controls, so they must already hold the configuration before it
' runs, or the page shows whatever they held at that moment.
Imports System.Management
Imports System.Runtime.Serialization.Formatters.Binary
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits Form

#Region "Methods and FUnctions"

#Region "Config, IO"

    ''' <summary>
    ''' Fills 32 identical groups of controls, one group per digital input from 13 to 44, with seven
    ''' writes per group: six combo boxes plus one masked text box, 224 control updates in total.
    ''' The blocks differ only in the DigINParam index, the control name suffix and which string
    ''' structure supplies the label. Adding or moving an input means copying a whole block and
    ''' changing all three consistently, because nothing here checks that they match.
    ''' </summary>
    Private Sub SetPageExtInConfig()

        ' Holds one input's packed configuration word at a time; every block overwrites it before
        ' parsing, so its value never carries from one input to the next.
        Dim ItmCnfg As UInt16

        ' DigINParam is zero based relative to the input numbers on the page: input 13 reads
        ' element 12. In general input N reads element N - 1, so a block that reads element 12 but
        ' writes the DigIN14 controls would silently show another input's settings.
        ItmCnfg = CnfgIOPrm.DigINParam(12)
        ' rData is declared once and reassigned in every later block. Each block reads all six
        ' fields right after its own ParseInputData call, so the controls of one input are always
        ' filled from that input's word only.
        Dim rData As MainFrm_D501.INDataPars = ParseInputData(ItmCnfg)
        ' The six fields are applied in the same order in every block: function, latch, alarm,
        ' sampling, contact, input delay. Each field goes to the combo box with the matching
        ' abbreviation (InpFunc to Fnc, LatchTyp to Ltch, AlarmTyp to Alrm, SmplTyp to Smpl,
        ' ContcTyp to Cntc, InpDly to IDly).
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN13, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN13, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN13, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN13, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN13, rData.ContcTyp)
        ' The delay field is treated like the other five: its parsed value is handed to
        ' SetCmbBxIndex as a selection for the combo box, not written as free text.
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN13, rData.InpDly)
        ' The label is stored separately from the packed word. For inputs 13 through 24 it comes
        ' from CnfgInStr2Prm, and ChrToStr converts the stored field into the string shown in the
        ' masked text box.
        Mskd_TxtBx_Cnfg_DigIN13.Text = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN13Str)

        ' Second block: element 13 maps to input 14, keeping the offset of one between array index
        ' and input number.
        ItmCnfg = CnfgIOPrm.DigINParam(13)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN14, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN14, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN14, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN14, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN14, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN14, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN14.Text = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN14Str)

        ItmCnfg = CnfgIOPrm.DigINParam(14)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN15, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN15, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN15, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN15, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN15, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN15, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN15.Text = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN15Str)

        ' Element 15 maps to input 16; the same parse-then-apply sequence repeats unchanged.
        ItmCnfg = CnfgIOPrm.DigINParam(15)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN16, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN16, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN16, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN16, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN16, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN16, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN16.Text = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN16Str)

        ItmCnfg = CnfgIOPrm.DigINParam(16)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN17, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN17, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN17, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN17, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN17, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN17, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN17.Text = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN17Str)

        ItmCnfg = CnfgIOPrm.DigINParam(17)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN18, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN18, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN18, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN18, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN18, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN18, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN18.Text = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN18Str)

        ' Element 18 maps to input 19; as in every block, the packed word is read before
        ' ParseInputData so the six fields below belong to this input.
        ItmCnfg = CnfgIOPrm.DigINParam(18)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN19, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN19, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN19, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN19, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN19, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN19, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN19.Text = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN19Str)

        ItmCnfg = CnfgIOPrm.DigINParam(19)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN20, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN20, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN20, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN20, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN20, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN20, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN20.Text = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN20Str)

        ItmCnfg = CnfgIOPrm.DigINParam(20)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN21, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN21, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN21, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN21, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN21, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN21, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN21.Text = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN21Str)

        ' Element 21 maps to input 22.
        ItmCnfg = CnfgIOPrm.DigINParam(21)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN22, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN22, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN22, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN22, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN22, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN22, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN22.Text = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN22Str)

        ItmCnfg = CnfgIOPrm.DigINParam(22)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN23, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN23, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN23, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN23, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN23, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN23, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN23.Text = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN23Str)

        ItmCnfg = CnfgIOPrm.DigINParam(23)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN24, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN24, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN24, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN24, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN24, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN24, rData.InpDly)
        ' Input 24 is the last label taken from CnfgInStr2Prm; the next block switches structures,
        ' so a label placed in the wrong one would show another input's text or stay blank.
        Mskd_TxtBx_Cnfg_DigIN24.Text = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN24Str)

        ' Element 24 maps to input 25, the first input whose label is held in CnfgInStr3Prm rather
        ' than CnfgInStr2Prm.
        ItmCnfg = CnfgIOPrm.DigINParam(24)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN25, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN25, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN25, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN25, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN25, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN25, rData.InpDly)
        ' CnfgInStr3Prm supplies the labels for inputs 25 through 36, twelve inputs, the same
        ' count CnfgInStr2Prm covers for inputs 13 through 24.
        Mskd_TxtBx_Cnfg_DigIN25.Text = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN25Str)

        ItmCnfg = CnfgIOPrm.DigINParam(25)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN26, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN26, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN26, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN26, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN26, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN26, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN26.Text = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN26Str)

        ItmCnfg = CnfgIOPrm.DigINParam(26)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN27, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN27, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN27, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN27, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN27, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN27, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN27.Text = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN27Str)

        ' Element 27 maps to input 28; the packed settings for all inputs still come from the
        ' single CnfgIOPrm.DigINParam, even though the labels are split across structures.
        ItmCnfg = CnfgIOPrm.DigINParam(27)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN28, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN28, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN28, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN28, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN28, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN28, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN28.Text = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN28Str)

        ItmCnfg = CnfgIOPrm.DigINParam(28)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN29, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN29, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN29, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN29, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN29, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN29, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN29.Text = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN29Str)

        ItmCnfg = CnfgIOPrm.DigINParam(29)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN30, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN30, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN30, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN30, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN30, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN30, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN30.Text = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN30Str)

        ' Element 30 maps to input 31.
        ItmCnfg = CnfgIOPrm.DigINParam(30)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN31, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN31, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN31, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN31, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN31, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN31, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN31.Text = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN31Str)

        ItmCnfg = CnfgIOPrm.DigINParam(31)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN32, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN32, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN32, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN32, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN32, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN32, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN32.Text = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN32Str)

        ItmCnfg = CnfgIOPrm.DigINParam(32)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN33, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN33, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN33, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN33, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN33, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN33, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN33.Text = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN33Str)

        ' Element 33 maps to input 34; the six combo boxes are set before the label in every
        ' block, as here.
        ItmCnfg = CnfgIOPrm.DigINParam(33)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN34, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN34, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN34, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN34, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN34, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN34, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN34.Text = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN34Str)

        ItmCnfg = CnfgIOPrm.DigINParam(34)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN35, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN35, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN35, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN35, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN35, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN35, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN35.Text = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN35Str)

        ItmCnfg = CnfgIOPrm.DigINParam(35)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN36, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN36, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN36, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN36, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN36, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN36, rData.InpDly)
        ' Input 36 is the last label read from CnfgInStr3Prm.
        Mskd_TxtBx_Cnfg_DigIN36.Text = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN36Str)

        ' Element 36 maps to input 37, the first input labelled from CnfgInStr4Prm.
        ItmCnfg = CnfgIOPrm.DigINParam(36)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN37, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN37, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN37, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN37, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN37, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN37, rData.InpDly)
        ' CnfgInStr4Prm supplies labels for inputs 37 through 44, eight inputs, fewer than the
        ' twelve held by each of the two earlier string structures.
        Mskd_TxtBx_Cnfg_DigIN37.Text = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN37Str)

        ItmCnfg = CnfgIOPrm.DigINParam(37)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN38, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN38, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN38, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN38, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN38, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN38, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN38.Text = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN38Str)

        ItmCnfg = CnfgIOPrm.DigINParam(38)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN39, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN39, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN39, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN39, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN39, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN39, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN39.Text = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN39Str)

        ' Element 39 maps to input 40.
        ItmCnfg = CnfgIOPrm.DigINParam(39)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN40, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN40, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN40, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN40, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN40, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN40, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN40.Text = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN40Str)

        ItmCnfg = CnfgIOPrm.DigINParam(40)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN41, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN41, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN41, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN41, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN41, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN41, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN41.Text = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN41Str)

        ItmCnfg = CnfgIOPrm.DigINParam(41)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN42, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN42, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN42, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN42, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN42, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN42, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN42.Text = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN42Str)

        ' Element 42 maps to input 43.
        ItmCnfg = CnfgIOPrm.DigINParam(42)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN43, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN43, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN43, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN43, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN43, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN43, rData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN43.Text = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN43Str)

        ' Last block: element 43 maps to input 44, so DigINParam must provide entries up to index
        ' 43 for this method to complete. Indexes 12 to 43 are the only ones read here; lower
        ' entries are not touched by this page.
        ItmCnfg = CnfgIOPrm.DigINParam(43)
        rData = ParseInputData(ItmCnfg)
        Call SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN44, rData.InpFunc)
        Call SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN44, rData.LatchTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN44, rData.AlarmTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN44, rData.SmplTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN44, rData.ContcTyp)
        Call SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN44, rData.InpDly)
        ' The final label also comes from CnfgInStr4Prm; after this write every control on the
        ' page reflects the stored configuration for inputs 13 through 44.
        Mskd_TxtBx_Cnfg_DigIN44.Text = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN44Str)

    End Sub

#End Region

#End Region

End Class
End Namespace
