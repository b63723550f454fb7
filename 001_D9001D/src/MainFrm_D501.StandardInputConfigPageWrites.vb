' Fills the standard input configuration page from device configuration already held in memory,
' for digital inputs 01 to 08. For each input it takes one UShort from CnfgIOPrm.DigINParam and
' splits it with ParseInputData into an INDataPars. It then passes each field of that result to
' its combo box through SetCmbBxIndex. The input's name comes separately from CnfgInStr1Prm and is
' shown in a masked text box after conversion by ComFunc.ChrToStr. CnfgIOPrm and CnfgInStr1Prm
' therefore need to hold the device values before SetPageStdInConfig runs, or the page shows
' whatever they currently contain.
Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Helper object used here only for ChrToStr, which turns stored character data into the
    ''' strings shown in the name boxes.
    ''' </summary>
    Dim ComFunc As CommonFunctions

    ''' <summary>
    ''' Only writes to the controls; nothing is sent to the device and the stored configuration is
    ''' not changed. All eight blocks below have the same shape, so a change to one input's handling
    ''' must be repeated in every block.
    ''' </summary>
    Private Sub SetPageStdInConfig()

        '****************************** Read configuration values from Device  **********************************

        ' Digital input01 configuration

        Dim DigInCfgVal As UShort
        ' Both locals are reused for every input; each block reassigns them before reading, so no
        ' value carries over from the previous input.
        Dim INParam As MainFrm_D501.INDataPars

        ' Array positions are zero-based while control names count from 01, so DigINParam(0)
        ' belongs to DigIN01 and DigINParam(7) to DigIN08.
        DigInCfgVal = CnfgIOPrm.DigINParam(0)
        ' The single 16-bit value carries all seven settings for the input; ParseInputData
        ' separates them into the fields read below.
        INParam = ParseInputData(DigInCfgVal)

        ' Fields InpFunc through InpDly each go to the combo box whose name carries the matching
        ' abbreviation, all through SetCmbBxIndex.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN01, INParam.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN01, INParam.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN01, INParam.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN01, INParam.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN01, INParam.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN01, INParam.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN01, INParam.InpDly)

        ' The name is kept in a separate parameter set, not in the packed value, so it is read
        ' without ParseInputData.
        Mskd_TxtBx_Cnfg_DigIN01.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)

        ' Digital input02 configuration

        DigInCfgVal = CnfgIOPrm.DigINParam(1)
        ' Second input: index 1 pairs with the DigIN02 controls.
        INParam = ParseInputData(DigInCfgVal)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN02, INParam.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN02, INParam.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN02, INParam.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN02, INParam.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN02, INParam.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN02, INParam.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN02, INParam.InpDly)

        Mskd_TxtBx_Cnfg_DigIN02.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)

        ' Digital input03 configuration

        DigInCfgVal = CnfgIOPrm.DigINParam(2)
        INParam = ParseInputData(DigInCfgVal)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN03, INParam.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN03, INParam.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN03, INParam.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN03, INParam.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN03, INParam.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN03, INParam.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN03, INParam.InpDly)

        Mskd_TxtBx_Cnfg_DigIN03.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)

        ' Digital input04 configuration

        DigInCfgVal = CnfgIOPrm.DigINParam(3)
        ' Index 3 maps to DigIN04, following the index-plus-one rule.
        INParam = ParseInputData(DigInCfgVal)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN04, INParam.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN04, INParam.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN04, INParam.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN04, INParam.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN04, INParam.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN04, INParam.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN04, INParam.InpDly)

        Mskd_TxtBx_Cnfg_DigIN04.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)

        ' Digital input05 configuration

        DigInCfgVal = CnfgIOPrm.DigINParam(4)
        INParam = ParseInputData(DigInCfgVal)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN05, INParam.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN05, INParam.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN05, INParam.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN05, INParam.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN05, INParam.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN05, INParam.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN05, INParam.InpDly)

        Mskd_TxtBx_Cnfg_DigIN05.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)

        ' Digital input06 configuration

        DigInCfgVal = CnfgIOPrm.DigINParam(5)
        INParam = ParseInputData(DigInCfgVal)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN06, INParam.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN06, INParam.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN06, INParam.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN06, INParam.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN06, INParam.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN06, INParam.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN06, INParam.InpDly)

        Mskd_TxtBx_Cnfg_DigIN06.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)

        ' Digital input07 configuration

        DigInCfgVal = CnfgIOPrm.DigINParam(6)
        INParam = ParseInputData(DigInCfgVal)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN07, INParam.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN07, INParam.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN07, INParam.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN07, INParam.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN07, INParam.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN07, INParam.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN07, INParam.InpDly)

        Mskd_TxtBx_Cnfg_DigIN07.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)

        ' Digital input08 configuration

        DigInCfgVal = CnfgIOPrm.DigINParam(7)
        ' Last input: index 7 is the highest position read and pairs with the DigIN08 controls;
        ' entries beyond it, if any, are not shown on this page.
        INParam = ParseInputData(DigInCfgVal)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN08, INParam.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN08, INParam.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN08, INParam.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN08, INParam.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN08, INParam.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN08, INParam.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN08, INParam.InpDly)

        ' After this line all eight name boxes and fifty-six combo boxes reflect the stored
        ' configuration.
        Mskd_TxtBx_Cnfg_DigIN08.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)

    End Sub


End Class
End Namespace
