' Fills the extension-input configuration page from the configuration held in memory. Each digital
' input from 13 through 44 has one packed UShort word in CnfgIOPrm.DigINParam. ParseInputData
' splits that word into six setting fields, SetCmbBxIndex selects each field's entry in that
' input's six combo boxes, and the label text is converted by ChrToStr into the input's masked
' text box. Labels come from CnfgInStr2Prm for inputs 13–24, CnfgInStr3Prm for 25–36 and
' CnfgInStr4Prm for 37–44. The method only reads these structures and writes control properties,
' so they must be loaded before it runs.
Imports System.Math
Imports D9001D.ComFunc
Imports AquaGauge


Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Input N always reads DigINParam(N - 1), because the array index is zero-based while the
    ''' control names count from one. This method reads indexes 12 through 43, so DigINParam must
    ''' reach at least index 43. Every block runs the same seven steps in the same order: read the
    ''' word, parse it, set six combo boxes, then set the label. That keeps each input's row of
    ''' controls matching its own stored word.
    ''' </summary>
    Private Sub SetPageExtInConfig()

        'cmbin13
        Dim cmbIX As UShort = CnfgIOPrm.DigINParam(12)
        ' ParseInputData is called once per input. The six fields of the INDataPars it returns are
        ' handed straight to the combo boxes as indexes. The raw word in cmbIX is not used after
        ' this point.
        Dim prs As INDataPars = ParseInputData(cmbIX)
        ' SetCmbBxIndex takes the target combo box and the parsed value. Each field must go to the
        ' combo box of the same kind. Swapping two arguments would still compile and run, but
        ' would show one setting in another setting's box.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN13, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN13, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN13, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN13, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN13, prs.ContcTyp)
        ' InpDly is the last of the six parsed fields, and it is set in the same position in every
        ' block.
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN13, prs.InpDly)
        ' ChrToStr turns the stored character field into a String for the masked text box. Input
        ' 13 takes the first label used from CnfgInStr2Prm, which supplies the labels for inputs
        ' 13 through 24.
        Mskd_TxtBx_Cnfg_DigIN13.Text = ChrToStr(CnfgInStr2Prm.DigIN13Str)

        'cmbin14
        cmbIX = CnfgIOPrm.DigINParam(13)
        ' cmbIX and prs are reused for every input. Each block overwrites both before it reads
        ' them, so no value from input 13 can leak into input 14. Here element 13 feeds input 14.
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN14, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN14, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN14, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN14, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN14, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN14, prs.InpDly)
        ' The label field name follows the input number, DigIN14Str for input 14, and not the
        ' array index 13 used above.
        Mskd_TxtBx_Cnfg_DigIN14.Text = ChrToStr(CnfgInStr2Prm.DigIN14Str)

        'cmbin15
        cmbIX = CnfgIOPrm.DigINParam(14)
        ' Worked mapping: input 15 reads DigINParam(14), which is 15 - 1.
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN15, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN15, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN15, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN15, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN15, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN15, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN15.Text = ChrToStr(CnfgInStr2Prm.DigIN15Str)

        'cmbin16
        cmbIX = CnfgIOPrm.DigINParam(15)
        ' Input 16 reads element 15. The same offset of one holds in every block down to input 44.
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN16, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN16, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN16, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN16, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN16, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN16, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN16.Text = ChrToStr(CnfgInStr2Prm.DigIN16Str)

        'cmbin17
        cmbIX = CnfgIOPrm.DigINParam(16)
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN17, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN17, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN17, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN17, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN17, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN17, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN17.Text = ChrToStr(CnfgInStr2Prm.DigIN17Str)

        'cmbin18
        cmbIX = CnfgIOPrm.DigINParam(17)
        ' Input 18 reads element 17. Its six combo boxes are filled from the parsed fields in the
        ' same order as input 13's.
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN18, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN18, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN18, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN18, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN18, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN18, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN18.Text = ChrToStr(CnfgInStr2Prm.DigIN18Str)

        'cmbin19
        cmbIX = CnfgIOPrm.DigINParam(18)
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN19, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN19, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN19, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN19, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN19, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN19, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN19.Text = ChrToStr(CnfgInStr2Prm.DigIN19Str)

        'cmbin20
        cmbIX = CnfgIOPrm.DigINParam(19)
        ' Input 20 reads element 19.
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN20, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN20, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN20, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN20, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN20, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN20, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN20.Text = ChrToStr(CnfgInStr2Prm.DigIN20Str)

        'cmbin21
        cmbIX = CnfgIOPrm.DigINParam(20)
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN21, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN21, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN21, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN21, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN21, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN21, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN21.Text = ChrToStr(CnfgInStr2Prm.DigIN21Str)

        'cmbin22
        cmbIX = CnfgIOPrm.DigINParam(21)
        ' Input 22 reads element 21. Its label still comes from CnfgInStr2Prm.
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN22, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN22, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN22, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN22, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN22, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN22, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN22.Text = ChrToStr(CnfgInStr2Prm.DigIN22Str)

        'cmbin23
        cmbIX = CnfgIOPrm.DigINParam(22)
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN23, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN23, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN23, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN23, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN23, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN23, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN23.Text = ChrToStr(CnfgInStr2Prm.DigIN23Str)

        'cmbin24
        cmbIX = CnfgIOPrm.DigINParam(23)
        ' Input 24 reads element 23. This is the last input whose label is taken from
        ' CnfgInStr2Prm.
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN24, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN24, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN24, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN24, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN24, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN24, prs.InpDly)
        ' This is the last CnfgInStr2Prm label used here. From input 25 on, labels come from a
        ' different structure, while the settings word still comes from DigINParam.
        Mskd_TxtBx_Cnfg_DigIN24.Text = ChrToStr(CnfgInStr2Prm.DigIN24Str)

        'cmbin25
        cmbIX = CnfgIOPrm.DigINParam(24)
        ' Input 25 reads element 24. The word source does not change at this boundary; only the
        ' label source does.
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN25, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN25, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN25, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN25, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN25, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN25, prs.InpDly)
        ' The label source switches to CnfgInStr3Prm at input 25. When a block is copied to add or
        ' move an input, the label structure has to be chosen from the input number, because
        ' copying the previous block's structure would read the wrong string group.
        Mskd_TxtBx_Cnfg_DigIN25.Text = ChrToStr(CnfgInStr3Prm.DigIN25Str)

        'cmbin26
        cmbIX = CnfgIOPrm.DigINParam(25)
        ' Input 26 reads element 25.
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN26, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN26, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN26, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN26, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN26, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN26, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN26.Text = ChrToStr(CnfgInStr3Prm.DigIN26Str)

        'cmbin27
        cmbIX = CnfgIOPrm.DigINParam(26)
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN27, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN27, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN27, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN27, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN27, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN27, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN27.Text = ChrToStr(CnfgInStr3Prm.DigIN27Str)

        'cmbin28
        cmbIX = CnfgIOPrm.DigINParam(27)
        ' Input 28 reads element 27.
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN28, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN28, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN28, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN28, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN28, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN28, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN28.Text = ChrToStr(CnfgInStr3Prm.DigIN28Str)

        'cmbin29
        cmbIX = CnfgIOPrm.DigINParam(28)
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN29, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN29, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN29, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN29, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN29, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN29, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN29.Text = ChrToStr(CnfgInStr3Prm.DigIN29Str)

        'cmbin30
        cmbIX = CnfgIOPrm.DigINParam(29)
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN30, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN30, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN30, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN30, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN30, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN30, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN30.Text = ChrToStr(CnfgInStr3Prm.DigIN30Str)

        'cmbin31
        cmbIX = CnfgIOPrm.DigINParam(30)
        ' Input 31 reads element 30.
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN31, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN31, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN31, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN31, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN31, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN31, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN31.Text = ChrToStr(CnfgInStr3Prm.DigIN31Str)

        'cmbin32
        cmbIX = CnfgIOPrm.DigINParam(31)
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN32, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN32, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN32, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN32, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN32, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN32, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN32.Text = ChrToStr(CnfgInStr3Prm.DigIN32Str)

        'cmbin33
        cmbIX = CnfgIOPrm.DigINParam(32)
        ' Input 33 reads element 32. Its label is taken from CnfgInStr3Prm.
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN33, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN33, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN33, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN33, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN33, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN33, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN33.Text = ChrToStr(CnfgInStr3Prm.DigIN33Str)

        'cmbin34
        cmbIX = CnfgIOPrm.DigINParam(33)
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN34, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN34, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN34, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN34, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN34, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN34, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN34.Text = ChrToStr(CnfgInStr3Prm.DigIN34Str)

        'cmbin35
        cmbIX = CnfgIOPrm.DigINParam(34)
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN35, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN35, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN35, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN35, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN35, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN35, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN35.Text = ChrToStr(CnfgInStr3Prm.DigIN35Str)

        'cmbin36
        cmbIX = CnfgIOPrm.DigINParam(35)
        ' Input 36 reads element 35. This is the last input whose label comes from CnfgInStr3Prm.
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN36, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN36, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN36, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN36, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN36, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN36, prs.InpDly)
        ' This is the last CnfgInStr3Prm label used here. CnfgInStr3Prm supplies twelve labels,
        ' for inputs 25 through 36.
        Mskd_TxtBx_Cnfg_DigIN36.Text = ChrToStr(CnfgInStr3Prm.DigIN36Str)

        'cmbin37
        cmbIX = CnfgIOPrm.DigINParam(36)
        ' Input 37 reads element 36. The parsing and combo box steps are unchanged across the
        ' label-group boundary.
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN37, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN37, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN37, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN37, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN37, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN37, prs.InpDly)
        ' CnfgInStr4Prm supplies the labels from input 37 on. Only eight of its fields are read
        ' here, for inputs 37 through 44.
        Mskd_TxtBx_Cnfg_DigIN37.Text = ChrToStr(CnfgInStr4Prm.DigIN37Str)

        'cmbin38
        cmbIX = CnfgIOPrm.DigINParam(37)
        ' Input 38 reads element 37.
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN38, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN38, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN38, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN38, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN38, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN38, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN38.Text = ChrToStr(CnfgInStr4Prm.DigIN38Str)

        'cmbin39
        cmbIX = CnfgIOPrm.DigINParam(38)
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN39, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN39, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN39, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN39, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN39, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN39, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN39.Text = ChrToStr(CnfgInStr4Prm.DigIN39Str)

        'cmbin40
        cmbIX = CnfgIOPrm.DigINParam(39)
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN40, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN40, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN40, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN40, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN40, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN40, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN40.Text = ChrToStr(CnfgInStr4Prm.DigIN40Str)

        'cmbin41
        cmbIX = CnfgIOPrm.DigINParam(40)
        ' Input 41 reads element 40.
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN41, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN41, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN41, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN41, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN41, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN41, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN41.Text = ChrToStr(CnfgInStr4Prm.DigIN41Str)

        'cmbin42
        cmbIX = CnfgIOPrm.DigINParam(41)
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN42, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN42, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN42, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN42, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN42, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN42, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN42.Text = ChrToStr(CnfgInStr4Prm.DigIN42Str)

        'cmbin43
        cmbIX = CnfgIOPrm.DigINParam(42)
        ' Input 43 reads element 42.
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN43, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN43, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN43, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN43, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN43, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN43, prs.InpDly)
        Mskd_TxtBx_Cnfg_DigIN43.Text = ChrToStr(CnfgInStr4Prm.DigIN43Str)

        'cmbin44
        cmbIX = CnfgIOPrm.DigINParam(43)
        ' Input 44 is the final block and reads DigINParam(43). That is the highest index this
        ' method uses.
        prs = ParseInputData(cmbIX)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN44, prs.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN44, prs.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN44, prs.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN44, prs.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN44, prs.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN44, prs.InpDly)
        ' Setting this label is the method's last step. Every control for inputs 13 through 44 has
        ' been written once, in ascending input order.
        Mskd_TxtBx_Cnfg_DigIN44.Text = ChrToStr(CnfgInStr4Prm.DigIN44Str)
    End Sub

End Class
End Namespace
