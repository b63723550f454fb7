' Fills the standard-input configuration page with the settings already held in memory for eight
' digital inputs. Each input's settings arrive as one 16-bit word in CnfgIOPrm.DigINParam.
' ParseInputData splits that word into an INDataPars record, and each field of the record then
' picks the entry in one combo box through SetCmbBxIndex. Each input's text comes separately from
' CnfgInStr1Prm and goes through ComFunc.ChrToStr into its masked text box. CnfgIOPrm and
' CnfgInStr1Prm must be filled before SetPageStdInConfig runs, or the page shows whatever those
' structures held before.
Imports System.Windows
Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    Private Sub SetPageStdInConfig()
        'Set control values to those read from the D550
        'On Read **************************************************************************************************
        Dim DigInPars As INDataPars
        ' Holds the raw packed word for the current input until it is parsed.
        Dim tmpInDta As UInt16

        'Get Digital Inputs Params from the parsed string   
        tmpInDta = CnfgIOPrm.DigINParam(0)
        DigInPars = ParseInputData(tmpInDta)

        ' Each input's seven combo boxes receive InpFunc, LatchTyp, AlarmTyp, SmplTyp, ContcTyp,
        ' SwtchTyp and InpDly in that order. Each field value is passed as the selection for its
        ' box.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN01, DigInPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN01, DigInPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN01, DigInPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN01, DigInPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN01, DigInPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN01, DigInPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN01, DigInPars.InpDly)
        ' The input's text is kept in CnfgInStr1Prm rather than in the packed word, and is turned
        ' from characters into a string before display.
        Mskd_TxtBx_Cnfg_DigIN01.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)

        ' Same steps for the second input. Any new or changed setting must be made in all eight
        ' blocks alike, since each block names its own controls.
        tmpInDta = CnfgIOPrm.DigINParam(1)
        DigInPars = ParseInputData(tmpInDta)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN02, DigInPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN02, DigInPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN02, DigInPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN02, DigInPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN02, DigInPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN02, DigInPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN02, DigInPars.InpDly)
        Mskd_TxtBx_Cnfg_DigIN02.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)

        tmpInDta = CnfgIOPrm.DigINParam(2)
        DigInPars = ParseInputData(tmpInDta)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN03, DigInPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN03, DigInPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN03, DigInPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN03, DigInPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN03, DigInPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN03, DigInPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN03, DigInPars.InpDly)
        Mskd_TxtBx_Cnfg_DigIN03.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)

        tmpInDta = CnfgIOPrm.DigINParam(3)
        DigInPars = ParseInputData(tmpInDta)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN04, DigInPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN04, DigInPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN04, DigInPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN04, DigInPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN04, DigInPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN04, DigInPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN04, DigInPars.InpDly)
        Mskd_TxtBx_Cnfg_DigIN04.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)

        ' For example, DigINParam(4) is the fifth word, so it drives the DigIN05 controls.
        tmpInDta = CnfgIOPrm.DigINParam(4)
        DigInPars = ParseInputData(tmpInDta)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN05, DigInPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN05, DigInPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN05, DigInPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN05, DigInPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN05, DigInPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN05, DigInPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN05, DigInPars.InpDly)
        Mskd_TxtBx_Cnfg_DigIN05.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)

        tmpInDta = CnfgIOPrm.DigINParam(5)
        DigInPars = ParseInputData(tmpInDta)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN06, DigInPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN06, DigInPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN06, DigInPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN06, DigInPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN06, DigInPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN06, DigInPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN06, DigInPars.InpDly)
        Mskd_TxtBx_Cnfg_DigIN06.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)

        tmpInDta = CnfgIOPrm.DigINParam(6)
        DigInPars = ParseInputData(tmpInDta)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN07, DigInPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN07, DigInPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN07, DigInPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN07, DigInPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN07, DigInPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN07, DigInPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN07, DigInPars.InpDly)
        Mskd_TxtBx_Cnfg_DigIN07.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)

        ' Element 7 is the highest index read, so DigINParam must hold at least eight entries.
        tmpInDta = CnfgIOPrm.DigINParam(7)
        DigInPars = ParseInputData(tmpInDta)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN08, DigInPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN08, DigInPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN08, DigInPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN08, DigInPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN08, DigInPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN08, DigInPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN08, DigInPars.InpDly)
        ' Once this line runs, every input's controls show the stored values; nothing on the page
        ' is written back to the structures here.
        Mskd_TxtBx_Cnfg_DigIN08.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)

    End Sub

End Class
End Namespace
