' Fills the extended digital input section of the configuration page, inputs 13 through 38, from
' parameter data the form already holds. For each input, one UShort word taken from
' CnfgIOPrm.DigINParam is decoded by ParseInputData into an INDataPars value. That value's six
' fields are passed to SetCmbBxIndex together with the input's function, latch, alarm, sample,
' contact and delay combo boxes. The input's text label comes separately from one of three string
' structures and is converted by ChrToStr. The parameter structures must be loaded before this
' runs, because the page shows whatever they currently hold.
Option Strict Off
Option Explicit On

Imports System
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

#Region "Definitions"


#End Region

#Region "Methods"

    ''' <summary>
    ''' Runs the same decode-and-display step for 26 inputs in a fixed order. No block reads
    ''' anything another block wrote, apart from reusing the two locals. The array slot and the
    ''' control number differ by one: slot 12 feeds the DigIN13 controls and slot 37 feeds the
    ''' DigIN38 controls. The highest literal slot read is 37, so DigINParam must be able to serve
    ''' slots up to 37 or the final blocks fail.
    ''' </summary>
    Private Sub SetPageExtInConfig()
        ' Raw packed settings word for the input being handled. It is shared by every block, and
        ' each block overwrites it before using it.
        Dim DigINPrm As UShort
        ' Decoded form of DigINPrm. Every block reassigns the whole value from ParseInputData
        ' before reading any field, so no field carries over from one input to the next.
        Dim DigINUsd As INDataPars

        ' Slots 0 to 11 are not read by this method. The first slot used is 12, which is shown on
        ' the page as input 13.
        DigINPrm = CnfgIOPrm.DigINParam(12)
        ' ParseInputData splits the single word into the six settings read below. The combo boxes
        ' receive only the decoded fields, never the raw word.
        DigINUsd = ParseInputData(DigINPrm)

        ' The six fields go to their combo boxes in the same order in every block: function,
        ' latch, alarm, sample, contact, delay. When copying a block for another input, the
        ' control suffix and the DigINParam slot must be changed together, or one input's settings
        ' will appear under another's controls.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN13, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN13, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN13, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN13, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN13, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN13, DigINUsd.InpDly)
        ' Labels for inputs 13 to 24 come from CnfgInStr2Prm. ChrToStr turns the stored character
        ' field into the string that the masked text box displays.
        Mskd_TxtBx_Cnfg_DigIN13.Text = ChrToStr(CnfgInStr2Prm.DigIN13Str)

        ' Slot 13 feeds input 14. The slot number rises by one per block, always one below the
        ' control suffix.
        DigINPrm = CnfgIOPrm.DigINParam(13)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN14, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN14, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN14, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN14, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN14, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN14, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN14.Text = ChrToStr(CnfgInStr2Prm.DigIN14Str)

        ' Slot 14 feeds input 15. The decode and the six combo box assignments are identical to
        ' the blocks above; only the slot and the control suffix change.
        DigINPrm = CnfgIOPrm.DigINParam(14)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN15, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN15, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN15, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN15, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN15, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN15, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN15.Text = ChrToStr(CnfgInStr2Prm.DigIN15Str)

        DigINPrm = CnfgIOPrm.DigINParam(15)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN16, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN16, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN16, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN16, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN16, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN16, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN16.Text = ChrToStr(CnfgInStr2Prm.DigIN16Str)

        DigINPrm = CnfgIOPrm.DigINParam(16)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN17, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN17, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN17, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN17, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN17, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN17, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN17.Text = ChrToStr(CnfgInStr2Prm.DigIN17Str)

        DigINPrm = CnfgIOPrm.DigINParam(17)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN18, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN18, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN18, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN18, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN18, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN18, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN18.Text = ChrToStr(CnfgInStr2Prm.DigIN18Str)

        DigINPrm = CnfgIOPrm.DigINParam(18)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN19, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN19, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN19, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN19, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN19, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN19, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN19.Text = ChrToStr(CnfgInStr2Prm.DigIN19Str)

        ' This block reads its slot through HarmChnIxMax instead of a literal, while the
        ' neighbouring blocks use 17 and 20. The DigIN20 controls therefore show whichever slot
        ' that constant names, and any change to the constant also changes what this input
        ' displays.
        DigINPrm = CnfgIOPrm.DigINParam(HarmChnIxMax)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN20, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN20, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN20, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN20, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN20, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN20, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN20.Text = ChrToStr(CnfgInStr2Prm.DigIN20Str)

        ' Slot 20 feeds input 21, and literal indexing resumes from here to the end of the method.
        DigINPrm = CnfgIOPrm.DigINParam(20)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN21, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN21, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN21, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN21, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN21, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN21, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN21.Text = ChrToStr(CnfgInStr2Prm.DigIN21Str)

        DigINPrm = CnfgIOPrm.DigINParam(21)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN22, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN22, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN22, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN22, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN22, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN22, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN22.Text = ChrToStr(CnfgInStr2Prm.DigIN22Str)

        DigINPrm = CnfgIOPrm.DigINParam(22)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN23, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN23, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN23, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN23, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN23, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN23, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN23.Text = ChrToStr(CnfgInStr2Prm.DigIN23Str)

        ' Slot 23 feeds input 24, the last input whose label is read from CnfgInStr2Prm. That
        ' structure supplies twelve labels to this method, inputs 13 through 24.
        DigINPrm = CnfgIOPrm.DigINParam(23)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN24, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN24, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN24, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN24, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN24, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN24, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN24.Text = ChrToStr(CnfgInStr2Prm.DigIN24Str)

        DigINPrm = CnfgIOPrm.DigINParam(24)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN25, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN25, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN25, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN25, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN25, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN25, DigINUsd.InpDly)
        ' From input 25 the label source moves to CnfgInStr3Prm. The settings word still comes
        ' from the same DigINParam sequence, so only the label source changes at this boundary.
        Mskd_TxtBx_Cnfg_DigIN25.Text = ChrToStr(CnfgInStr3Prm.DigIN25Str)

        DigINPrm = CnfgIOPrm.DigINParam(25)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN26, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN26, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN26, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN26, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN26, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN26, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN26.Text = ChrToStr(CnfgInStr3Prm.DigIN26Str)

        DigINPrm = CnfgIOPrm.DigINParam(26)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN27, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN27, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN27, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN27, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN27, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN27, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN27.Text = ChrToStr(CnfgInStr3Prm.DigIN27Str)

        DigINPrm = CnfgIOPrm.DigINParam(27)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN28, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN28, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN28, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN28, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN28, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN28, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN28.Text = ChrToStr(CnfgInStr3Prm.DigIN28Str)

        DigINPrm = CnfgIOPrm.DigINParam(28)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN29, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN29, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN29, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN29, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN29, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN29, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN29.Text = ChrToStr(CnfgInStr3Prm.DigIN29Str)

        DigINPrm = CnfgIOPrm.DigINParam(29)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN30, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN30, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN30, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN30, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN30, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN30, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN30.Text = ChrToStr(CnfgInStr3Prm.DigIN30Str)

        DigINPrm = CnfgIOPrm.DigINParam(30)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN31, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN31, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN31, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN31, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN31, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN31, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN31.Text = ChrToStr(CnfgInStr3Prm.DigIN31Str)

        DigINPrm = CnfgIOPrm.DigINParam(31)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN32, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN32, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN32, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN32, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN32, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN32, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN32.Text = ChrToStr(CnfgInStr3Prm.DigIN32Str)

        ' Slot 32 feeds input 33, with the label still taken from CnfgInStr3Prm, which covers
        ' inputs 25 through 36.
        DigINPrm = CnfgIOPrm.DigINParam(32)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN33, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN33, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN33, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN33, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN33, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN33, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN33.Text = ChrToStr(CnfgInStr3Prm.DigIN33Str)

        DigINPrm = CnfgIOPrm.DigINParam(33)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN34, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN34, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN34, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN34, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN34, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN34, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN34.Text = ChrToStr(CnfgInStr3Prm.DigIN34Str)

        DigINPrm = CnfgIOPrm.DigINParam(34)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN35, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN35, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN35, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN35, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN35, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN35, DigINUsd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN35.Text = ChrToStr(CnfgInStr3Prm.DigIN35Str)

        DigINPrm = CnfgIOPrm.DigINParam(35)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN36, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN36, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN36, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN36, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN36, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN36, DigINUsd.InpDly)
        ' Input 36 is the last label read from CnfgInStr3Prm. That gives twelve labels from the
        ' second string structure, matching the twelve taken from CnfgInStr2Prm.
        Mskd_TxtBx_Cnfg_DigIN36.Text = ChrToStr(CnfgInStr3Prm.DigIN36Str)

        DigINPrm = CnfgIOPrm.DigINParam(36)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN37, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN37, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN37, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN37, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN37, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN37, DigINUsd.InpDly)
        ' Inputs 37 and 38 take their labels from CnfgInStr4Prm, which supplies only these two
        ' here. Their settings words are still read from DigINParam slots 36 and 37.
        Mskd_TxtBx_Cnfg_DigIN37.Text = ChrToStr(CnfgInStr4Prm.DigIN37Str)

        ' Slot 37 is the last settings word read, and it feeds input 38.
        DigINPrm = CnfgIOPrm.DigINParam(37)
        DigINUsd = ParseInputData(DigINPrm)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN38, DigINUsd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN38, DigINUsd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN38, DigINUsd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN38, DigINUsd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN38, DigINUsd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN38, DigINUsd.InpDly)
        ' In every block the label is written last, after the six combo boxes. When the method
        ' returns, each of the 26 inputs shows the decoded settings and label held at the time of
        ' the call.
        Mskd_TxtBx_Cnfg_DigIN38.Text = ChrToStr(CnfgInStr4Prm.DigIN38Str)

    End Sub

#End Region

End Class
End Namespace
