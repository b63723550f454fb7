' Fills the digital-input section of the configuration page from configuration data the form
' already holds. For each of eight inputs it reads one UShort register from CnfgIOPrm.DigINParam
' and turns it into an INDataPars record with ParseInputData. It then pushes that record's seven
' fields into the input's combo boxes through SetCmbBxIndex. Each input's string is taken
' separately from CnfgInStr1Prm and converted by ComFunc.ChrToStr into a masked text box. The code
' only writes to controls, so CnfgIOPrm and CnfgInStr1Prm must be filled before SetPageStdInConfig
' runs, or the page shows whatever they currently hold.
Imports System.IO.Ports
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Windows.Forms.ComboBox

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Helper instance created with the form; here it only turns the stored character data of each
    ''' input string into text for the masked text boxes.
    ''' </summary>
    Dim ComFunc As New CommonFunctions

#Region "   SetPageStdInConfig   "
    ''' <summary>
    ''' Repeats the same read, parse and display steps eight times, once per input 01 to 08. Control
    ''' names and the OLD_ENUM constant differ only by the two-digit suffix, so a change to one
    ''' input's handling must be copied into every block.
    ''' </summary>
    Private Sub SetPageStdInConfig()
        ' The OLD_ENUM constant picks the DigINParam element for input 01. That single UShort
        ' carries all of the input's settings that ParseInputData splits into seven fields.
        Dim RegVal As UShort = CnfgIOPrm.DigINParam(OLD_ENUM.Const_DigIn01)
        Dim TmpStrct As INDataPars = ParseInputData(RegVal)

        ' Each decoded field goes to SetCmbBxIndex unchanged, with no range check here. The item
        ' list of each combo box must therefore line up with the values ParseInputData yields for
        ' that field.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN01, TmpStrct.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN01, TmpStrct.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN01, TmpStrct.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN01, TmpStrct.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN01, TmpStrct.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN01, TmpStrct.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN01, TmpStrct.InpDly)
        ' The text comes from CnfgInStr1Prm rather than from the register, so it is independent of
        ' the combo-box values above.
        Mskd_TxtBx_Cnfg_DigIN01.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)

        ' RegVal and TmpStrct are reused for every input, but each is fully reassigned, so no
        ' field from input 01 carries over into input 02.
        RegVal = CnfgIOPrm.DigINParam(OLD_ENUM.Const_DigIn02)
        TmpStrct = ParseInputData(RegVal)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN02, TmpStrct.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN02, TmpStrct.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN02, TmpStrct.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN02, TmpStrct.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN02, TmpStrct.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN02, TmpStrct.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN02, TmpStrct.InpDly)
        Mskd_TxtBx_Cnfg_DigIN02.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)

        RegVal = CnfgIOPrm.DigINParam(OLD_ENUM.Const_DigIn03)
        TmpStrct = ParseInputData(RegVal)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN03, TmpStrct.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN03, TmpStrct.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN03, TmpStrct.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN03, TmpStrct.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN03, TmpStrct.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN03, TmpStrct.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN03, TmpStrct.InpDly)
        Mskd_TxtBx_Cnfg_DigIN03.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)

        RegVal = CnfgIOPrm.DigINParam(OLD_ENUM.Const_DigIn04)
        TmpStrct = ParseInputData(RegVal)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN04, TmpStrct.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN04, TmpStrct.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN04, TmpStrct.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN04, TmpStrct.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN04, TmpStrct.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN04, TmpStrct.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN04, TmpStrct.InpDly)
        Mskd_TxtBx_Cnfg_DigIN04.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)

        RegVal = CnfgIOPrm.DigINParam(OLD_ENUM.Const_DigIn05)
        TmpStrct = ParseInputData(RegVal)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN05, TmpStrct.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN05, TmpStrct.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN05, TmpStrct.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN05, TmpStrct.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN05, TmpStrct.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN05, TmpStrct.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN05, TmpStrct.InpDly)
        Mskd_TxtBx_Cnfg_DigIN05.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)

        RegVal = CnfgIOPrm.DigINParam(OLD_ENUM.Const_DigIn06)
        TmpStrct = ParseInputData(RegVal)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN06, TmpStrct.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN06, TmpStrct.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN06, TmpStrct.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN06, TmpStrct.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN06, TmpStrct.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN06, TmpStrct.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN06, TmpStrct.InpDly)
        Mskd_TxtBx_Cnfg_DigIN06.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)

        RegVal = CnfgIOPrm.DigINParam(OLD_ENUM.Const_DigIn07)
        TmpStrct = ParseInputData(RegVal)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN07, TmpStrct.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN07, TmpStrct.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN07, TmpStrct.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN07, TmpStrct.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN07, TmpStrct.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN07, TmpStrct.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN07, TmpStrct.InpDly)
        Mskd_TxtBx_Cnfg_DigIN07.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)

        ' Input 08 is the last one handled. Nothing here touches inputs beyond it, even if
        ' DigINParam holds more elements.
        RegVal = CnfgIOPrm.DigINParam(OLD_ENUM.Const_DigIn08)
        TmpStrct = ParseInputData(RegVal)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN08, TmpStrct.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN08, TmpStrct.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN08, TmpStrct.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN08, TmpStrct.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN08, TmpStrct.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN08, TmpStrct.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN08, TmpStrct.InpDly)
        Mskd_TxtBx_Cnfg_DigIN08.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)

    End Sub

#End Region

End Class
End Namespace
