' Copies the stored configuration of twelve digital inputs into the controls of the standard input
' configuration page. SetPageStdInConfig walks the inputs in order. For each input it takes a
' UShort from CnfgIOPrm.DigINParam, passes it to ParseInputData to get an INDataPars, and pushes
' seven of its fields into seven combo boxes through SetCmbBxIndex. The input's label comes
' separately from CnfgInStr1Prm and goes through ChrToStr into the matching masked text box. Both
' parameter stores must already hold the values to show before this method is called.
Imports System.Xml.XPath
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization
Imports System.Runtime.Serialization.Json
Imports System.Math
Imports Microsoft.Win32


Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

#Region "Private Member Functions"

    ''' <summary>
    ''' Each of the twelve blocks below has the same shape. Array index n-1 feeds the controls named
    ''' DigINnn, so DigIN01 reads DigINParam(0) and DigIN12 reads DigINParam(11). Adding or
    ''' reordering an input means keeping that offset and the control suffix in step, because
    ''' nothing here checks that they match.
    ''' </summary>
    Private Sub SetPageStdInConfig()

        ' Reused for every input; it holds the raw word of the current input only until
        ' ParseInputData has run on it.
        Dim parseValue As UShort
        ' Overwritten by each ParseInputData call, so every block must finish setting its combo
        ' boxes before the next block parses.
        Dim parsedValue As INDataPars

        'DigitalIN_01
        parseValue = CnfgIOPrm.DigINParam(0)
        ' The whole per-input setting arrives in this one UShort, and all seven combo boxes below
        ' are driven from the fields ParseInputData returns for it.
        parsedValue = ParseInputData(parseValue)
        ' Every block keeps the same field order: function, latch, alarm, sample, contact, switch,
        ' input delay.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN01, parsedValue.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN01, parsedValue.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN01, parsedValue.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN01, parsedValue.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN01, parsedValue.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN01, parsedValue.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN01, parsedValue.InpDly)
        ' The label does not come from the parameter word but from its own per-input field in
        ' CnfgInStr1Prm, so settings and labels are read from two different stores.
        Mskd_TxtBx_Cnfg_DigIN01.Text = ChrToStr(CnfgInStr1Prm.DigIN01Str)

        'DigitalIN_02
        parseValue = CnfgIOPrm.DigINParam(1)
        ' Second input: index 1 pairs with the DigIN02 controls, following the n-1 rule.
        parsedValue = ParseInputData(parseValue)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN02, parsedValue.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN02, parsedValue.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN02, parsedValue.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN02, parsedValue.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN02, parsedValue.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN02, parsedValue.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN02, parsedValue.InpDly)
        ' As for the first input, the text is converted by ChrToStr before it reaches the masked
        ' text box, and the box's mask then applies to whatever string comes back.
        Mskd_TxtBx_Cnfg_DigIN02.Text = ChrToStr(CnfgInStr1Prm.DigIN02Str)

        'DigitalIN_03
        parseValue = CnfgIOPrm.DigINParam(2)
        parsedValue = ParseInputData(parseValue)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN03, parsedValue.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN03, parsedValue.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN03, parsedValue.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN03, parsedValue.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN03, parsedValue.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN03, parsedValue.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN03, parsedValue.InpDly)
        Mskd_TxtBx_Cnfg_DigIN03.Text = ChrToStr(CnfgInStr1Prm.DigIN03Str)

        'DigitalIN_04
        parseValue = CnfgIOPrm.DigINParam(3)
        parsedValue = ParseInputData(parseValue)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN04, parsedValue.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN04, parsedValue.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN04, parsedValue.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN04, parsedValue.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN04, parsedValue.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN04, parsedValue.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN04, parsedValue.InpDly)
        Mskd_TxtBx_Cnfg_DigIN04.Text = ChrToStr(CnfgInStr1Prm.DigIN04Str)

        'DigitalIN_05
        parseValue = CnfgIOPrm.DigINParam(4)
        ' Worked case of the offset: DigIN05 is the fifth input and reads DigINParam(4).
        parsedValue = ParseInputData(parseValue)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN05, parsedValue.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN05, parsedValue.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN05, parsedValue.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN05, parsedValue.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN05, parsedValue.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN05, parsedValue.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN05, parsedValue.InpDly)
        Mskd_TxtBx_Cnfg_DigIN05.Text = ChrToStr(CnfgInStr1Prm.DigIN05Str)

        'DigitalIN_06
        parseValue = CnfgIOPrm.DigINParam(5)
        parsedValue = ParseInputData(parseValue)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN06, parsedValue.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN06, parsedValue.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN06, parsedValue.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN06, parsedValue.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN06, parsedValue.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN06, parsedValue.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN06, parsedValue.InpDly)
        Mskd_TxtBx_Cnfg_DigIN06.Text = ChrToStr(CnfgInStr1Prm.DigIN06Str)

        'DigitalIN_07
        parseValue = CnfgIOPrm.DigINParam(6)
        parsedValue = ParseInputData(parseValue)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN07, parsedValue.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN07, parsedValue.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN07, parsedValue.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN07, parsedValue.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN07, parsedValue.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN07, parsedValue.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN07, parsedValue.InpDly)
        Mskd_TxtBx_Cnfg_DigIN07.Text = ChrToStr(CnfgInStr1Prm.DigIN07Str)

        'DigitalIN_08
        parseValue = CnfgIOPrm.DigINParam(7)
        ' DigIN08 reads DigINParam(7), while its label field DigIN08Str carries the input number
        ' directly. A copied block therefore needs both the index and the field name edited.
        parsedValue = ParseInputData(parseValue)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN08, parsedValue.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN08, parsedValue.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN08, parsedValue.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN08, parsedValue.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN08, parsedValue.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN08, parsedValue.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN08, parsedValue.InpDly)
        Mskd_TxtBx_Cnfg_DigIN08.Text = ChrToStr(CnfgInStr1Prm.DigIN08Str)

        'DigitalIN_09
        parseValue = CnfgIOPrm.DigINParam(8)
        parsedValue = ParseInputData(parseValue)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN09, parsedValue.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN09, parsedValue.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN09, parsedValue.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN09, parsedValue.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN09, parsedValue.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN09, parsedValue.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN09, parsedValue.InpDly)
        Mskd_TxtBx_Cnfg_DigIN09.Text = ChrToStr(CnfgInStr1Prm.DigIN09Str)

        'DigitalIN_10
        parseValue = CnfgIOPrm.DigINParam(9)
        parsedValue = ParseInputData(parseValue)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN10, parsedValue.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN10, parsedValue.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN10, parsedValue.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN10, parsedValue.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN10, parsedValue.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN10, parsedValue.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN10, parsedValue.InpDly)
        Mskd_TxtBx_Cnfg_DigIN10.Text = ChrToStr(CnfgInStr1Prm.DigIN10Str)

        'DigitalIN_11
        parseValue = CnfgIOPrm.DigINParam(10)
        parsedValue = ParseInputData(parseValue)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN11, parsedValue.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN11, parsedValue.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN11, parsedValue.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN11, parsedValue.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN11, parsedValue.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN11, parsedValue.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN11, parsedValue.InpDly)
        Mskd_TxtBx_Cnfg_DigIN11.Text = ChrToStr(CnfgInStr1Prm.DigIN11Str)

        'DigitalIN_12
        parseValue = CnfgIOPrm.DigINParam(11)
        ' Last input: DigINParam(11) is the highest index this method reads, so any entries beyond
        ' it are not shown on this page.
        parsedValue = ParseInputData(parseValue)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN12, parsedValue.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN12, parsedValue.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN12, parsedValue.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN12, parsedValue.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN12, parsedValue.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN12, parsedValue.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN12, parsedValue.InpDly)
        ' This ends the page refresh. Nothing after this point checks the values that were set, so
        ' a field that does not fit a combo box's items is handled, if at all, inside
        ' SetCmbBxIndex.
        Mskd_TxtBx_Cnfg_DigIN12.Text = ChrToStr(CnfgInStr1Prm.DigIN12Str)
    End Sub

#End Region

End Class
End Namespace
