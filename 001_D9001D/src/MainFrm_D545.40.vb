' Copies the stored configuration of six digital inputs onto the input configuration page of the
' form. For each input, SetPageStdInConfig reads one packed parameter word from
' CnfgIOPrm.DigINParam and splits it with ParseInputData into fields. SetCmbBxIndex then puts each
' field into its combo box: function, latch, alarm, sample, contact, switch and input delay. The
' input's name comes from CnfgInStr1Prm and goes into a masked text box through ComFunc.ChrToStr.
Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Helper instance used here only to turn each input's stored name characters into the string
    ''' shown in its masked text box.
    ''' </summary>
    Dim ComFunc As New CommonFunctions

    ''' <summary>
    ''' Declared WithEvents so any method with a Handles clause on these boxes receives their
    ''' events; each box's selected index shows one parsed field of one input's parameter word.
    ''' </summary>
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN01 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN01 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN01 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN06 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN01 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN05 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN04 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Swtc_DigIN01 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN02 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN03 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN04 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN05 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN06 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN03 As System.Windows.Forms.ComboBox

#Region "Setup Input Page NV to screen "


    ''' <summary>
    ''' Six identical blocks, one per input, where array index n feeds the controls suffixed n+1
    ''' (index 0 fills DigIN01, index 5 fills DigIN06). Adding an input means adding a block and its
    ''' controls with the same offset.
    ''' </summary>
    Private Sub SetPageStdInConfig()
        ' Holds one input's parameter word as an unsigned 16-bit value before parsing.
        Dim DigINVal As UShort
        Dim INDatParam As INDataPars

        DigINVal = CnfgIOPrm.DigINParam(0)

        ' INDatParam is overwritten in every block before any field is read, so no setting from
        ' the previous input carries into the next.
        INDatParam = ParseInputData(DigINVal)

        ' The function field is set before the six per-input option fields; each SetCmbBxIndex
        ' call is passed the box and the parsed value it should show.
        SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN01, INDatParam.InpFunc)

        SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN01, INDatParam.LatchTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN01, INDatParam.AlarmTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN01, INDatParam.SmplTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN01, INDatParam.ContcTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Swtc_DigIN01, INDatParam.SwtchTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN01, INDatParam.InpDly)

        ' The name comes from a separate structure, CnfgInStr1Prm, not from the parameter word, so
        ' names and settings are loaded from independent sources.
        Me.Mskd_TxtBx_Cnfg_DigIN01.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)

        DigINVal = CnfgIOPrm.DigINParam(1)

        INDatParam = ParseInputData(DigINVal)

        SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN02, INDatParam.InpFunc)

        SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN02, INDatParam.LatchTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN02, INDatParam.AlarmTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN02, INDatParam.SmplTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN02, INDatParam.ContcTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Swtc_DigIN02, INDatParam.SwtchTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN02, INDatParam.InpDly)

        Me.Mskd_TxtBx_Cnfg_DigIN02.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)

        DigINVal = CnfgIOPrm.DigINParam(2)

        INDatParam = ParseInputData(DigINVal)

        SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN03, INDatParam.InpFunc)

        SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN03, INDatParam.LatchTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN03, INDatParam.AlarmTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN03, INDatParam.SmplTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN03, INDatParam.ContcTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Swtc_DigIN03, INDatParam.SwtchTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN03, INDatParam.InpDly)

        Me.Mskd_TxtBx_Cnfg_DigIN03.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)

        ' Same steps as the first block, with DigINParam(3) feeding the DigIN04 controls.
        DigINVal = CnfgIOPrm.DigINParam(3)

        INDatParam = ParseInputData(DigINVal)

        SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN04, INDatParam.InpFunc)

        SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN04, INDatParam.LatchTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN04, INDatParam.AlarmTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN04, INDatParam.SmplTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN04, INDatParam.ContcTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Swtc_DigIN04, INDatParam.SwtchTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN04, INDatParam.InpDly)

        Me.Mskd_TxtBx_Cnfg_DigIN04.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)

        DigINVal = CnfgIOPrm.DigINParam(4)

        INDatParam = ParseInputData(DigINVal)

        SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN05, INDatParam.InpFunc)

        SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN05, INDatParam.LatchTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN05, INDatParam.AlarmTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN05, INDatParam.SmplTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN05, INDatParam.ContcTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Swtc_DigIN05, INDatParam.SwtchTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN05, INDatParam.InpDly)

        Me.Mskd_TxtBx_Cnfg_DigIN05.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)

        ' Last block: only DigINParam indices 0 through 5 are read, so any further entries in that
        ' array are not shown on this page.
        DigINVal = CnfgIOPrm.DigINParam(5)

        INDatParam = ParseInputData(DigINVal)

        SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN06, INDatParam.InpFunc)

        SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN06, INDatParam.LatchTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN06, INDatParam.AlarmTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN06, INDatParam.SmplTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN06, INDatParam.ContcTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_Swtc_DigIN06, INDatParam.SwtchTyp)
        SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN06, INDatParam.InpDly)

        ' The sixth name is read from DigIN06Str, which matches the combo boxes filled from
        ' DigINParam(5) just above.
        Me.Mskd_TxtBx_Cnfg_DigIN06.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)

    End Sub

#End Region

End Class
End Namespace
