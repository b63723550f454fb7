' Fills the standard-input configuration page of the main form with the stored settings of twelve
' digital inputs. For each input it takes one 16-bit parameter word from CnfgIOPrm.DigINParam,
' unpacks it with ParseInputData into an INDataPars record, and hands the record's seven fields to
' SetCmbBxIndex, one combo box per field. The input's label comes from a separate structure,
' CnfgInStr1Prm, and passes through ChrToStr into a masked text box. The parameter array and the
' label structure are only read here, so they must already hold the configuration before this
' runs.
Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs twelve identical blocks, DigIN01 to DigIN12 in order, with no loop, so adding or
    ''' renumbering an input means editing a block by hand and keeping its array index, control
    ''' names and label field in step.
    ''' </summary>
    Private Sub SetPageStdInConfig()

        'Digital inputs configuration

        ' DigIn01
        Dim DigInPrm As UInt16 = CnfgIOPrm.DigINParam(0)
        ' The word is decoded once per input, and every combo box below reads from that one
        ' record, so all seven settings shown for an input come from the same word.
        Dim INPrm As MainFrm_D510.INDataPars = ParseInputData(DigInPrm)
        ' Each block sets the same seven fields in the same order, each into the combo box whose
        ' name carries the matching field tag.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN01, INPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN01, INPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN01, INPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN01, INPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN01, INPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN01, INPrm.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN01, INPrm.InpDly)
        ' The label is not part of the parameter word; it comes from its own field in
        ' CnfgInStr1Prm and is converted by ChrToStr before being assigned as text.
        Mskd_TxtBx_Cnfg_DigIN01.Text = ChrToStr(CnfgInStr1Prm.DigIN01Str)

        ' DigIn02
        DigInPrm = CnfgIOPrm.DigINParam(1)
        ' DigInPrm and INPrm are declared only in the first block and reassigned from here on;
        ' each block must overwrite both before setting its controls, or the previous input's
        ' values would appear under this one.
        INPrm = ParseInputData(DigInPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN02, INPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN02, INPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN02, INPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN02, INPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN02, INPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN02, INPrm.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN02, INPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN02.Text = ChrToStr(CnfgInStr1Prm.DigIN02Str)
        ' DigIn03
        DigInPrm = CnfgIOPrm.DigINParam(2)
        ' Array indices start at zero while control names count from one, so DigIN03 reads
        ' DigINParam(2): the index is always one less than the number in the names.
        INPrm = ParseInputData(DigInPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN03, INPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN03, INPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN03, INPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN03, INPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN03, INPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN03, INPrm.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN03, INPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN03.Text = ChrToStr(CnfgInStr1Prm.DigIN03Str)
        ' DigIn04
        DigInPrm = CnfgIOPrm.DigINParam(3)
        ' DigIN04 reads index 3, and ParseInputData is called afresh, so nothing from DigIN03's
        ' record carries over.
        INPrm = ParseInputData(DigInPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN04, INPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN04, INPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN04, INPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN04, INPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN04, INPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN04, INPrm.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN04, INPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN04.Text = ChrToStr(CnfgInStr1Prm.DigIN04Str)
        ' DigIn05
        DigInPrm = CnfgIOPrm.DigINParam(4)
        INPrm = ParseInputData(DigInPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN05, INPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN05, INPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN05, INPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN05, INPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN05, INPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN05, INPrm.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN05, INPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN05.Text = ChrToStr(CnfgInStr1Prm.DigIN05Str)
        ' DigIn06
        DigInPrm = CnfgIOPrm.DigINParam(5)
        INPrm = ParseInputData(DigInPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN06, INPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN06, INPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN06, INPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN06, INPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN06, INPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN06, INPrm.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN06, INPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN06.Text = ChrToStr(CnfgInStr1Prm.DigIN06Str)
        ' DigIn07
        DigInPrm = CnfgIOPrm.DigINParam(6)
        INPrm = ParseInputData(DigInPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN07, INPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN07, INPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN07, INPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN07, INPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN07, INPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN07, INPrm.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN07, INPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN07.Text = ChrToStr(CnfgInStr1Prm.DigIN07Str)
        ' DigIn08
        DigInPrm = CnfgIOPrm.DigINParam(7)
        INPrm = ParseInputData(DigInPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN08, INPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN08, INPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN08, INPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN08, INPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN08, INPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN08, INPrm.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN08, INPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN08.Text = ChrToStr(CnfgInStr1Prm.DigIN08Str)
        ' DigIn09
        DigInPrm = CnfgIOPrm.DigINParam(8)
        ' For DigIN09 the index is 8, while the combo boxes, the masked text box and the label
        ' field all use the suffix 09.
        INPrm = ParseInputData(DigInPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN09, INPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN09, INPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN09, INPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN09, INPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN09, INPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN09, INPrm.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN09, INPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN09.Text = ChrToStr(CnfgInStr1Prm.DigIN09Str)
        ' DigIn10
        DigInPrm = CnfgIOPrm.DigINParam(9)
        ' DigIN10 reads DigINParam(9), so the one-less rule holds past the single-digit suffixes
        ' as well.
        INPrm = ParseInputData(DigInPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN10, INPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN10, INPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN10, INPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN10, INPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN10, INPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN10, INPrm.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN10, INPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN10.Text = ChrToStr(CnfgInStr1Prm.DigIN10Str)
        ' DigIn11
        DigInPrm = CnfgIOPrm.DigINParam(10)
        INPrm = ParseInputData(DigInPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN11, INPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN11, INPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN11, INPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN11, INPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN11, INPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN11, INPrm.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN11, INPrm.InpDly)
        Mskd_TxtBx_Cnfg_DigIN11.Text = ChrToStr(CnfgInStr1Prm.DigIN11Str)
        ' DigIn12
        DigInPrm = CnfgIOPrm.DigINParam(11)
        INPrm = ParseInputData(DigInPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN12, INPrm.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN12, INPrm.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN12, INPrm.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN12, INPrm.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN12, INPrm.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN12, INPrm.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN12, INPrm.InpDly)
        ' DigINParam(11) is the highest index read and DigIN12Str is the last label set, so twelve
        ' parameter entries and twelve label fields are expected.
        Mskd_TxtBx_Cnfg_DigIN12.Text = ChrToStr(CnfgInStr1Prm.DigIN12Str)

    End Sub

End Class
End Namespace
