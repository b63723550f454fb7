' Loads the saved settings of twelve digital inputs into the configuration page's controls.
' SetPageStdInConfig reads one UShort per input from CnfgIOPrm.DigINParam and hands it to
' ParseInputData, which returns an INDataPars. The seven fields of that INDataPars are passed to
' SetCmbBxIndex, one per combo box. The input's text comes from the separate CnfgInStr1Prm
' structure through ChrToStr. Data flows only from the configuration structures into the controls;
' nothing here writes back to them.
Option Explicit On
Option Strict On

Imports System.IO.IsolatedStorage
Imports System.Runtime.CompilerServices
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Threading.Thread
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

    ' ******************************************************************************************************
    '   MAIN SETUP PAGE OBJECTS

    Private Sub SetPageStdInConfig()
        ' Holds the raw configuration word for the input being loaded. Each of the twelve blocks
        ' reassigns it before reading it, so no input's value carries over into the next block.
        Dim Intgr As UShort
        ' Holds the decoded settings for the current input. Each block refills it from Intgr
        ' before any combo box reads it, so the twelve blocks can share one variable.
        Dim Prms As INDataPars

        ' The array index is zero-based but the control suffixes start at 01, so index 0 feeds the
        ' DigIN01 controls and index 11 feeds DigIN12. A mismatch between the index and the suffix
        ' would show one input's settings on another input's row. DigINParam must therefore hold
        ' at least twelve entries.
        Intgr = CnfgIOPrm.DigINParam(0)
        ' ParseInputData is the only step that turns the raw word into separate settings. The
        ' combo boxes below see only its result, never the raw UShort.
        Prms = ParseInputData(Intgr)
        ' The seven calls map the INDataPars fields to the combo boxes in the same order for every
        ' input: function, latch, alarm, sample, contact, switch and input delay. When a field is
        ' added to INDataPars, each of the twelve blocks needs a matching call.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN01, Prms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN01, Prms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN01, Prms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN01, Prms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN01, Prms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN01, Prms.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN01, Prms.InpDly)
        ' The text does not come from the packed word but from the separate CnfgInStr1Prm
        ' structure, one named field per input. ChrToStr converts that field into the string the
        ' masked text box expects.
        Mskd_TxtBx_Cnfg_DigIN01.Text = ChrToStr(CnfgInStr1Prm.DigIN01Str)

        ' This block follows the same pattern as the first, with index 1 feeding the DigIN02
        ' controls and the DigIN02Str text field.
        Intgr = CnfgIOPrm.DigINParam(1)
        Prms = ParseInputData(Intgr)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN02, Prms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN02, Prms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN02, Prms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN02, Prms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN02, Prms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN02, Prms.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN02, Prms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN02.Text = ChrToStr(CnfgInStr1Prm.DigIN02Str)

        Intgr = CnfgIOPrm.DigINParam(2)
        Prms = ParseInputData(Intgr)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN03, Prms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN03, Prms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN03, Prms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN03, Prms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN03, Prms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN03, Prms.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN03, Prms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN03.Text = ChrToStr(CnfgInStr1Prm.DigIN03Str)

        Intgr = CnfgIOPrm.DigINParam(3)
        Prms = ParseInputData(Intgr)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN04, Prms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN04, Prms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN04, Prms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN04, Prms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN04, Prms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN04, Prms.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN04, Prms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN04.Text = ChrToStr(CnfgInStr1Prm.DigIN04Str)

        ' Index 4 feeds input 05. The offset of one between the index and the suffix holds in
        ' every block.
        Intgr = CnfgIOPrm.DigINParam(4)
        Prms = ParseInputData(Intgr)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN05, Prms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN05, Prms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN05, Prms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN05, Prms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN05, Prms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN05, Prms.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN05, Prms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN05.Text = ChrToStr(CnfgInStr1Prm.DigIN05Str)

        Intgr = CnfgIOPrm.DigINParam(5)
        Prms = ParseInputData(Intgr)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN06, Prms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN06, Prms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN06, Prms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN06, Prms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN06, Prms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN06, Prms.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN06, Prms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN06.Text = ChrToStr(CnfgInStr1Prm.DigIN06Str)

        Intgr = CnfgIOPrm.DigINParam(6)
        Prms = ParseInputData(Intgr)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN07, Prms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN07, Prms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN07, Prms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN07, Prms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN07, Prms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN07, Prms.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN07, Prms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN07.Text = ChrToStr(CnfgInStr1Prm.DigIN07Str)

        Intgr = CnfgIOPrm.DigINParam(7)
        Prms = ParseInputData(Intgr)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN08, Prms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN08, Prms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN08, Prms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN08, Prms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN08, Prms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN08, Prms.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN08, Prms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN08.Text = ChrToStr(CnfgInStr1Prm.DigIN08Str)

        ' Index 8 feeds input 09. Its text comes from CnfgInStr1Prm, as for every input here.
        Intgr = CnfgIOPrm.DigINParam(8)
        Prms = ParseInputData(Intgr)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN09, Prms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN09, Prms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN09, Prms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN09, Prms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN09, Prms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN09, Prms.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN09, Prms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN09.Text = ChrToStr(CnfgInStr1Prm.DigIN09Str)

        Intgr = CnfgIOPrm.DigINParam(9)
        Prms = ParseInputData(Intgr)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN10, Prms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN10, Prms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN10, Prms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN10, Prms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN10, Prms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN10, Prms.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN10, Prms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN10.Text = ChrToStr(CnfgInStr1Prm.DigIN10Str)

        Intgr = CnfgIOPrm.DigINParam(10)
        Prms = ParseInputData(Intgr)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN11, Prms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN11, Prms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN11, Prms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN11, Prms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN11, Prms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN11, Prms.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN11, Prms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN11.Text = ChrToStr(CnfgInStr1Prm.DigIN11Str)

        ' This is the last block: index 11 feeds input 12. To support more inputs, a new block is
        ' needed with the next index, its own named controls and a new string field, because
        ' nothing here loops.
        Intgr = CnfgIOPrm.DigINParam(11)
        Prms = ParseInputData(Intgr)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN12, Prms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN12, Prms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN12, Prms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN12, Prms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN12, Prms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN12, Prms.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN12, Prms.InpDly)
        ' The text box is set last in each block. The shown code sets no order between it and the
        ' combo boxes.
        Mskd_TxtBx_Cnfg_DigIN12.Text = ChrToStr(CnfgInStr1Prm.DigIN12Str)

    End Sub

End Class
End Namespace
