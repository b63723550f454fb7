' Loads eight digital-input settings from stored configuration data into this form's controls. For
' each input, SetPageStdInConfig reads a single UShort from CnfgIOPrm.DigINParam and hands it to
' ParseInputData. The fields of the result then select entries in seven combo boxes. A name kept
' separately in CnfgInStr1Prm goes into a masked text box. Both structures must be filled before
' the method runs, because it only reads them and writes to controls.
Option Strict On
Imports System.Xml.Serialization

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One helper instance is created with each form, and this file uses it only to turn the stored
    ''' input names into text.
    ''' </summary>
    Dim ComFunc As New CommonFunctions

#Region "Unhandled Functions"
    ''' <summary>
    ''' Works through inputs in a fixed order: DigINParam indexes 0 to 7 feed controls DigIN01 to
    ''' DigIN08. An index past the end of DigINParam throws, and no later input is shown.
    ''' </summary>
    Private Sub SetPageStdInConfig()
        ' Both locals are overwritten at the start of each block, so no value from one input leaks
        ' into the next.
        Dim InpPrm As UShort
        Dim Parse As INDataPars

        ' Indexes start at zero while control names start at 01, so index 0 goes to the DigIN01
        ' controls.
        InpPrm = CnfgIOPrm.DigINParam(0)
        Parse = ParseInputData(InpPrm)
        ' Each field of the parsed result picks the item in its own combo box. The items in each
        ' box must follow the order of the values ParseInputData returns.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN01, Parse.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN01, Parse.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN01, Parse.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN01, Parse.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN01, Parse.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN01, Parse.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN01, Parse.InpDly)
        ' The name comes from CnfgInStr1Prm, not from the parameter word, so an input's settings
        ' and its name are read from two separate structures.
        Mskd_TxtBx_Cnfg_DigIN01.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)

        ' Same steps as above; index 1 feeds the DigIN02 controls.
        InpPrm = CnfgIOPrm.DigINParam(1)
        Parse = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN02, Parse.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN02, Parse.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN02, Parse.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN02, Parse.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN02, Parse.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN02, Parse.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN02, Parse.InpDly)
        Mskd_TxtBx_Cnfg_DigIN02.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)

        ' Index 2 feeds the DigIN03 controls.
        InpPrm = CnfgIOPrm.DigINParam(2)
        Parse = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN03, Parse.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN03, Parse.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN03, Parse.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN03, Parse.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN03, Parse.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN03, Parse.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN03, Parse.InpDly)
        Mskd_TxtBx_Cnfg_DigIN03.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)

        InpPrm = CnfgIOPrm.DigINParam(3)
        Parse = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN04, Parse.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN04, Parse.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN04, Parse.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN04, Parse.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN04, Parse.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN04, Parse.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN04, Parse.InpDly)
        Mskd_TxtBx_Cnfg_DigIN04.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)

        ' Index 4 feeds the DigIN05 controls.
        InpPrm = CnfgIOPrm.DigINParam(4)
        Parse = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN05, Parse.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN05, Parse.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN05, Parse.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN05, Parse.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN05, Parse.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN05, Parse.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN05, Parse.InpDly)
        Mskd_TxtBx_Cnfg_DigIN05.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)

        InpPrm = CnfgIOPrm.DigINParam(5)
        Parse = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN06, Parse.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN06, Parse.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN06, Parse.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN06, Parse.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN06, Parse.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN06, Parse.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN06, Parse.InpDly)
        Mskd_TxtBx_Cnfg_DigIN06.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)

        InpPrm = CnfgIOPrm.DigINParam(6)
        Parse = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN07, Parse.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN07, Parse.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN07, Parse.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN07, Parse.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN07, Parse.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN07, Parse.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN07, Parse.InpDly)
        Mskd_TxtBx_Cnfg_DigIN07.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)

        ' Last block: index 7 feeds DigIN08. A ninth input would need its own block and its own
        ' set of controls.
        InpPrm = CnfgIOPrm.DigINParam(7)
        Parse = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN08, Parse.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN08, Parse.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN08, Parse.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN08, Parse.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN08, Parse.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN08, Parse.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN08, Parse.InpDly)
        ' This name field is the last control written, and the method returns with all eight
        ' inputs loaded.
        Mskd_TxtBx_Cnfg_DigIN08.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)

    End Sub
#End Region
End Class
End Namespace
