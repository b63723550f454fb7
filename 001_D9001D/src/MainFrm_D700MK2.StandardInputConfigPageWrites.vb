' Copies the stored settings of twelve digital inputs into the controls of the form's standard
' input configuration page. For each input, one packed UShort word is read from
' CnfgIOPrm.DigINParam and unpacked by ParseInputData into an INDataPars value. Each of its seven
' fields is passed to SetCmbBxIndex with the combo box for that input and setting. The input's
' text label comes separately from CnfgInStr1Prm through ChrToStr. Nothing in the method writes
' back to those structures, so they must already hold the values to show before it is called.
Imports System.Text
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlClient
Imports System.ServiceProcess
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports AxWMPLib
Imports DotNetProject
Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The same decode-and-show block runs once per input with fixed control names rather than in a
    ''' loop. Adding or renaming an input therefore means editing a whole block and keeping the
    ''' zero-based array index one below the two-digit control suffix, so DigINParam(0) feeds the
    ''' DigIN01 controls.
    ''' </summary>
    Private Sub SetPageStdInConfig()

#Region "INPUT SIGNAL FUNCTION CONFIG 1 DECODER"

        ' Holds the raw packed word for the current input; every block reuses it and overwrites it
        ' first.
        Dim TmpInp As UShort
        ' Each block replaces this with a fresh ParseInputData result before any control is set,
        ' so no field value carries over from one input to the next.
        Dim InData As INDataPars

        ' Input 1 is read from index 0 of DigINParam.
        TmpInp = CnfgIOPrm.DigINParam(0)
        ' The word is decoded once per input, and the seven fields below are all read from this
        ' one result instead of parsing the word again.
        InData = ParseInputData(TmpInp)
        ' Fields and controls pair up by name: InpFunc with Fnc, LatchTyp with Ltch, AlarmTyp with
        ' Alrm, SmplTyp with Smpl, ContcTyp with Cntc, SwtchTyp with Swtc and InpDly with IDly.
        ' Swapping a pair would show one setting in another's box without any error.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN01, InData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN01, InData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN01, InData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN01, InData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN01, InData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN01, InData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN01, InData.InpDly)
        ' The label is not part of the packed word. It is kept per input in its own field of
        ' CnfgInStr1Prm and turned into a string by ChrToStr before it goes into the masked text
        ' box.
        Mskd_TxtBx_Cnfg_DigIN01.Text = ChrToStr(CnfgInStr1Prm.DigIN01Str)

        ' These are the same steps for input 2, taken from index 1; the remaining blocks repeat
        ' the pattern up to index 11.
        TmpInp = CnfgIOPrm.DigINParam(1)
        InData = ParseInputData(TmpInp)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN02, InData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN02, InData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN02, InData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN02, InData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN02, InData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN02, InData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN02, InData.InpDly)
        ' Each text box reads a named field of CnfgInStr1Prm rather than an indexed array. When a
        ' block is copied, that field name must change along with the control names and the index.
        Mskd_TxtBx_Cnfg_DigIN02.Text = ChrToStr(CnfgInStr1Prm.DigIN02Str)

        TmpInp = CnfgIOPrm.DigINParam(2)
        InData = ParseInputData(TmpInp)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN03, InData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN03, InData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN03, InData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN03, InData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN03, InData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN03, InData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN03, InData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN03.Text = ChrToStr(CnfgInStr1Prm.DigIN03Str)

        TmpInp = CnfgIOPrm.DigINParam(3)
        InData = ParseInputData(TmpInp)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN04, InData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN04, InData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN04, InData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN04, InData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN04, InData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN04, InData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN04, InData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN04.Text = ChrToStr(CnfgInStr1Prm.DigIN04Str)

        ' Index 4 feeds the DigIN05 controls, keeping the one-below offset.
        TmpInp = CnfgIOPrm.DigINParam(4)
        InData = ParseInputData(TmpInp)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN05, InData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN05, InData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN05, InData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN05, InData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN05, InData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN05, InData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN05, InData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN05.Text = ChrToStr(CnfgInStr1Prm.DigIN05Str)

        TmpInp = CnfgIOPrm.DigINParam(5)
        InData = ParseInputData(TmpInp)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN06, InData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN06, InData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN06, InData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN06, InData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN06, InData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN06, InData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN06, InData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN06.Text = ChrToStr(CnfgInStr1Prm.DigIN06Str)

        TmpInp = CnfgIOPrm.DigINParam(6)
        InData = ParseInputData(TmpInp)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN07, InData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN07, InData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN07, InData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN07, InData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN07, InData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN07, InData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN07, InData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN07.Text = ChrToStr(CnfgInStr1Prm.DigIN07Str)

        TmpInp = CnfgIOPrm.DigINParam(7)
        InData = ParseInputData(TmpInp)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN08, InData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN08, InData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN08, InData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN08, InData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN08, InData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN08, InData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN08, InData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN08.Text = ChrToStr(CnfgInStr1Prm.DigIN08Str)

        TmpInp = CnfgIOPrm.DigINParam(8)
        InData = ParseInputData(TmpInp)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN09, InData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN09, InData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN09, InData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN09, InData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN09, InData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN09, InData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN09, InData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN09.Text = ChrToStr(CnfgInStr1Prm.DigIN09Str)

        ' The offset still holds where the suffix reaches two digits: index 9 goes to the DigIN10
        ' controls.
        TmpInp = CnfgIOPrm.DigINParam(9)
        InData = ParseInputData(TmpInp)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN10, InData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN10, InData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN10, InData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN10, InData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN10, InData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN10, InData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN10, InData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN10.Text = ChrToStr(CnfgInStr1Prm.DigIN10Str)

        TmpInp = CnfgIOPrm.DigINParam(10)
        InData = ParseInputData(TmpInp)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN11, InData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN11, InData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN11, InData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN11, InData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN11, InData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN11, InData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN11, InData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN11.Text = ChrToStr(CnfgInStr1Prm.DigIN11Str)

        ' This is the last block, taking index 11 into the DigIN12 controls. Any DigINParam
        ' entries past index 11 are not shown on this page.
        TmpInp = CnfgIOPrm.DigINParam(11)
        InData = ParseInputData(TmpInp)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN12, InData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN12, InData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN12, InData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN12, InData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN12, InData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN12, InData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN12, InData.InpDly)
        ' Once this label is set, all twelve inputs are shown; the method neither validates the
        ' values nor stores anything back.
        Mskd_TxtBx_Cnfg_DigIN12.Text = ChrToStr(CnfgInStr1Prm.DigIN12Str)


#End Region


    End Sub

End Class
End Namespace
