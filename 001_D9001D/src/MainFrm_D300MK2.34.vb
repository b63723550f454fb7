' Fills the standard input group of the configuration page with the stored settings for eight
' digital inputs. For each input, the packed UShort word in CnfgIOPrm.DigINParam is decoded by
' ParseInputData into an INDataPars. Each of that record's seven fields is passed to SetCmbBxIndex
' together with the combo box for that property. The input's stored label is then converted by the
' shared ComFunc instance and written into the input's masked text box. The page therefore
' reflects whatever CnfgIOPrm and CnfgInStr1Prm hold when SetPageStdInConfig is called, so they
' must already contain the wanted configuration.
Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Single CommonFunctions instance created with the form; SetPageStdInConfig uses it to turn
    ''' each stored label into a string for its text box.
    ''' </summary>
    Private ComFunc As New CommonFunctions

#Region "Function Setup/Config Page"


    'Standard Input Group 
    Private Sub SetPageStdInConfig()
        ' Holds the raw configuration word of the input being handled. It and InParam are
        ' overwritten by every block below, so each block reads and decodes its own word before
        ' setting its own controls.
        Dim TmpINParam As UShort
        Dim InParam As INDataPars

        ' The array index is one less than the control suffix: DigINParam(0) feeds the DigIN01
        ' controls, and DigINParam(7) feeds the DigIN08 controls. A block copied for another input
        ' has to change the index and every control name together.
        TmpINParam = CnfgIOPrm.DigINParam(0)
        ' Decoding happens once per input, and the seven fields of the result are then routed to
        ' their combo boxes in the same order in every block.
        InParam = ParseInputData(TmpINParam)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN01, InParam.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN01, InParam.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN01, InParam.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN01, InParam.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN01, InParam.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN01, InParam.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN01, InParam.InpDly)
        ' Text set on a MaskedTextBox goes through its Mask, so characters of a stored label that
        ' do not fit the mask are not shown.
        Mskd_TxtBx_Cnfg_DigIN01.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)

        TmpINParam = CnfgIOPrm.DigINParam(1)
        InParam = ParseInputData(TmpINParam)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN02, InParam.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN02, InParam.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN02, InParam.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN02, InParam.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN02, InParam.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN02, InParam.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN02, InParam.InpDly)
        Mskd_TxtBx_Cnfg_DigIN02.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)

        TmpINParam = CnfgIOPrm.DigINParam(2)
        InParam = ParseInputData(TmpINParam)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN03, InParam.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN03, InParam.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN03, InParam.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN03, InParam.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN03, InParam.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN03, InParam.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN03, InParam.InpDly)
        Mskd_TxtBx_Cnfg_DigIN03.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)

        TmpINParam = CnfgIOPrm.DigINParam(3)
        InParam = ParseInputData(TmpINParam)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN04, InParam.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN04, InParam.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN04, InParam.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN04, InParam.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN04, InParam.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN04, InParam.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN04, InParam.InpDly)
        Mskd_TxtBx_Cnfg_DigIN04.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)

        TmpINParam = CnfgIOPrm.DigINParam(4)
        InParam = ParseInputData(TmpINParam)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN05, InParam.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN05, InParam.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN05, InParam.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN05, InParam.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN05, InParam.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN05, InParam.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN05, InParam.InpDly)
        Mskd_TxtBx_Cnfg_DigIN05.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)

        TmpINParam = CnfgIOPrm.DigINParam(5)
        InParam = ParseInputData(TmpINParam)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN06, InParam.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN06, InParam.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN06, InParam.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN06, InParam.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN06, InParam.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN06, InParam.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN06, InParam.InpDly)
        Mskd_TxtBx_Cnfg_DigIN06.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)

        TmpINParam = CnfgIOPrm.DigINParam(6)
        InParam = ParseInputData(TmpINParam)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN07, InParam.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN07, InParam.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN07, InParam.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN07, InParam.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN07, InParam.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN07, InParam.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN07, InParam.InpDly)
        Mskd_TxtBx_Cnfg_DigIN07.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)

        ' Last of the eight inputs. Nothing here loops over a count, so a further input would need
        ' its own block, its own array element and its own label field.
        TmpINParam = CnfgIOPrm.DigINParam(7)
        InParam = ParseInputData(TmpINParam)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN08, InParam.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN08, InParam.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN08, InParam.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN08, InParam.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN08, InParam.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN08, InParam.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN08, InParam.InpDly)
        ' Labels are read from named fields of CnfgInStr1Prm rather than by index, so this label
        ' is paired with DigINParam(7) only by its placement in this block.
        Mskd_TxtBx_Cnfg_DigIN08.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)

    End Sub


#End Region


End Class
End Namespace
