' Fills the standard digital-input page of the configuration form from parameter data already held
' in memory. SetPageStdInConfig walks twelve inputs in a fixed order. For each input it takes one
' 16-bit word from CnfgIOPrm.DigINParam, decodes it with ParseInputData into an INDataPars, and
' hands the seven decoded fields to SetCmbBxIndex for that input's combo boxes. Each input's text
' comes separately from a character field in CnfgInStr1Prm, converted by ChrToStr. Data only flows
' from the parameter structures into the controls, so CnfgIOPrm and CnfgInStr1Prm must be filled
' before this is called.
Imports D9001D.ComTypes
Imports D9001D.ComEnums
Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads CnfgIOPrm and CnfgInStr1Prm without changing them, so calling it again simply repaints
    ''' the page from the current structures. The array index is zero-based while the control
    ''' suffixes start at 01, so DigINParam(n) always feeds the controls ending in n+1.
    ''' </summary>
    Private Sub SetPageStdInConfig()
        ' tmpDigIN holds the packed word for one input; the combo-box values come from decoding
        ' it, not from the raw number.
        Dim tmpDigIN As UInt16 = CnfgIOPrm.DigINParam(0)
        ' The single DigInPars and tmpDigIN are reused by every block, but each block reassigns
        ' both before use, so no input's settings leak into the next.
        Dim DigInPars As INDataPars = ParseInputData(tmpDigIN)
        ' Each INDataPars field goes to the combo box of the same kind (function, latch, alarm,
        ' sample, contact, switch, delay) for this input; swapping a field and a control here
        ' would show one setting in another's box without any error.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN01, DigInPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN01, DigInPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN01, DigInPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN01, DigInPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN01, DigInPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN01, DigInPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN01, DigInPars.InpDly)
        ' The input's label is not part of the packed word; it is read from its own DigINxxStr
        ' field of CnfgInStr1Prm and turned into a string by ChrToStr before going into the masked
        ' text box.
        Mskd_TxtBx_Cnfg_DigIN01.Text = ChrToStr(CnfgInStr1Prm.DigIN01Str)
        ' Second input: index 1 goes to the DigIN02 controls, following the n to n+1 pairing.
        tmpDigIN = CnfgIOPrm.DigINParam(1)
        DigInPars = ParseInputData(tmpDigIN)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN02, DigInPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN02, DigInPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN02, DigInPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN02, DigInPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN02, DigInPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN02, DigInPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN02, DigInPars.InpDly)
        Mskd_TxtBx_Cnfg_DigIN02.Text = ChrToStr(CnfgInStr1Prm.DigIN02Str)
        tmpDigIN = CnfgIOPrm.DigINParam(2)
        ' Each block repeats the same decode-then-apply pattern, so a change to one block's
        ' control set usually needs the same change in all twelve.
        DigInPars = ParseInputData(tmpDigIN)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN03, DigInPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN03, DigInPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN03, DigInPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN03, DigInPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN03, DigInPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN03, DigInPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN03, DigInPars.InpDly)
        Mskd_TxtBx_Cnfg_DigIN03.Text = ChrToStr(CnfgInStr1Prm.DigIN03Str)
        tmpDigIN = CnfgIOPrm.DigINParam(3)
        DigInPars = ParseInputData(tmpDigIN)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN04, DigInPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN04, DigInPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN04, DigInPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN04, DigInPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN04, DigInPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN04, DigInPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN04, DigInPars.InpDly)
        Mskd_TxtBx_Cnfg_DigIN04.Text = ChrToStr(CnfgInStr1Prm.DigIN04Str)
        tmpDigIN = CnfgIOPrm.DigINParam(4)
        DigInPars = ParseInputData(tmpDigIN)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN05, DigInPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN05, DigInPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN05, DigInPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN05, DigInPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN05, DigInPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN05, DigInPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN05, DigInPars.InpDly)
        Mskd_TxtBx_Cnfg_DigIN05.Text = ChrToStr(CnfgInStr1Prm.DigIN05Str)
        tmpDigIN = CnfgIOPrm.DigINParam(5)
        DigInPars = ParseInputData(tmpDigIN)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN06, DigInPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN06, DigInPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN06, DigInPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN06, DigInPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN06, DigInPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN06, DigInPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN06, DigInPars.InpDly)
        Mskd_TxtBx_Cnfg_DigIN06.Text = ChrToStr(CnfgInStr1Prm.DigIN06Str)
        ' For example, input 7 reads DigINParam(6) and fills CmbBx_Cnfg_Fnc_DigIN07 through
        ' CmbBx_Cnfg_IDly_DigIN07 plus Mskd_TxtBx_Cnfg_DigIN07.
        tmpDigIN = CnfgIOPrm.DigINParam(6)
        DigInPars = ParseInputData(tmpDigIN)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN07, DigInPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN07, DigInPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN07, DigInPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN07, DigInPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN07, DigInPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN07, DigInPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN07, DigInPars.InpDly)
        Mskd_TxtBx_Cnfg_DigIN07.Text = ChrToStr(CnfgInStr1Prm.DigIN07Str)
        tmpDigIN = CnfgIOPrm.DigINParam(7)
        DigInPars = ParseInputData(tmpDigIN)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN08, DigInPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN08, DigInPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN08, DigInPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN08, DigInPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN08, DigInPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN08, DigInPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN08, DigInPars.InpDly)
        Mskd_TxtBx_Cnfg_DigIN08.Text = ChrToStr(CnfgInStr1Prm.DigIN08Str)
        tmpDigIN = CnfgIOPrm.DigINParam(8)
        DigInPars = ParseInputData(tmpDigIN)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN09, DigInPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN09, DigInPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN09, DigInPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN09, DigInPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN09, DigInPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN09, DigInPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN09, DigInPars.InpDly)
        Mskd_TxtBx_Cnfg_DigIN09.Text = ChrToStr(CnfgInStr1Prm.DigIN09Str)
        tmpDigIN = CnfgIOPrm.DigINParam(9)
        DigInPars = ParseInputData(tmpDigIN)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN10, DigInPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN10, DigInPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN10, DigInPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN10, DigInPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN10, DigInPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN10, DigInPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN10, DigInPars.InpDly)
        ' Label fields are named individually rather than indexed, so each block must name the
        ' string that matches its suffix by hand.
        Mskd_TxtBx_Cnfg_DigIN10.Text = ChrToStr(CnfgInStr1Prm.DigIN10Str)
        tmpDigIN = CnfgIOPrm.DigINParam(10)
        DigInPars = ParseInputData(tmpDigIN)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN11, DigInPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN11, DigInPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN11, DigInPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN11, DigInPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN11, DigInPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN11, DigInPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN11, DigInPars.InpDly)
        Mskd_TxtBx_Cnfg_DigIN11.Text = ChrToStr(CnfgInStr1Prm.DigIN11Str)
        ' Last input: index 11 fills the DigIN12 controls; adding an input would need a new block
        ' with both the array index and the control suffix advanced together.
        tmpDigIN = CnfgIOPrm.DigINParam(11)
        DigInPars = ParseInputData(tmpDigIN)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN12, DigInPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN12, DigInPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN12, DigInPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN12, DigInPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN12, DigInPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN12, DigInPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN12, DigInPars.InpDly)
        ' The twelfth label is the final write; nothing after it depends on the order of the
        ' blocks, as each input is handled independently.
        Mskd_TxtBx_Cnfg_DigIN12.Text = ChrToStr(CnfgInStr1Prm.DigIN12Str)

    End Sub

End Class
End Namespace
