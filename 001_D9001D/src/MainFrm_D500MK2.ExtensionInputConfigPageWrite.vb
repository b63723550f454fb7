' Fills the external digital input configuration page of the main form from configuration data
' already held in memory, for inputs 13 through 44. The work is a single method that repeats one
' fixed pattern per input. First, the input's packed entry in CnfgIOPrm.DigINParam is parsed into
' an INDataPars record. Next, that record's six fields go to six combo boxes. Finally, the input's
' name text is taken from one of the CnfgInStr2Prm, CnfgInStr3Prm or CnfgInStr4Prm records. Data
' flows one way only, from the stored parameters into the controls. Nothing is written back,
' validated or sent anywhere.
Namespace D9001D
    Partial Public Class MainFrm_D500MK2
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Returns nothing and only changes control contents. The stored parameter arrays and
        ''' string records must already be loaded before it runs, or the page shows whatever those
        ''' fields currently hold. It touches form controls directly, so under Windows Forms rules
        ''' it has to run on the thread that created the form. One INDataPars variable serves all 32
        ''' inputs in turn, so each block depends on its own parse line running just before its
        ''' combo calls.
        ''' </summary>
        Private Sub SetPageExtInConfig()

            ' To Show the Setup Parameters

            Dim InpPrmPar As INDataPars

            '=========Digital Inputs 13 till 16 TAB: DigINCnfgTab1

            ' ********************************************************
            '**** DigInput  Z=13
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(12))
            ' The parameter index is the input number minus one, so input 13 reads DigINParam(12).
            ' The six calls below then pass the Fnc, Ltch, Alrm, Smpl, Cntc and IDly boxes of
            ' input 13 together with the matching fields of the freshly parsed record to
            ' SetCmbBxIndex. How each field value is mapped to a position in its box is decided
            ' there, not here.
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN13, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN13, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN13, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN13, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN13, InpPrmPar.ContcTyp)
            ' The delay field is the last of the six fields handled for each input. Adding a
            ' seventh setting per input would mean another call like this in every one of the 32
            ' blocks.
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN13, InpPrmPar.InpDly)

            ' The name text is not part of the packed DigINParam entry. It comes from a separate
            ' string record and passes through ChrToStr before it reaches the Text property.
            ' Inputs 13 to 24 take their names from CnfgInStr2Prm.
            Me.Mskd_TxtBx_Cnfg_DigIN13.Text = ChrToStr(CnfgInStr2Prm.DigIN13Str)

            '**** DigInput  Z=14
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(13))
            ' InpPrmPar now holds input 14's fields (from DigINParam(13)) and replaces input 13's.
            ' If the parse line above this block were dropped, these boxes would show input 13's
            ' settings without any error.
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN14, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN14, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN14, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN14, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN14, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN14, InpPrmPar.InpDly)

            ' The field name follows the input number (DigIN14Str), unlike the zero-based
            ' DigINParam index used for the combo values.
            Me.Mskd_TxtBx_Cnfg_DigIN14.Text = ChrToStr(CnfgInStr2Prm.DigIN14Str)

            '**** DigInput  Z=15
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(14))
            ' Input 15 reads DigINParam(14). Combo order inside a block has no dependency between
            ' calls, but all six must come after the parse.
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN15, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN15, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN15, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN15, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN15, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN15, InpPrmPar.InpDly)

            ' Still CnfgInStr2Prm, the same record used for inputs 13 to 24.
            Me.Mskd_TxtBx_Cnfg_DigIN15.Text = ChrToStr(CnfgInStr2Prm.DigIN15Str)

            '**** DigInput  Z=16
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(15))
            ' Input 16 reads DigINParam(15), the last entry for the first group of four.
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN16, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN16, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN16, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN16, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN16, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN16, InpPrmPar.InpDly)

            ' This ends the 13 to 16 group. The next group uses the same pattern with indexes 16
            ' to 19.
            Me.Mskd_TxtBx_Cnfg_DigIN16.Text = ChrToStr(CnfgInStr2Prm.DigIN16Str)

            ' ********************************************************
            ' Digital Inputs 17 till 20 processed here:   TAB: DigINCnfgTab2

            '**** DigInput  Z=17
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(16))
            ' Input 17 reads DigINParam(16). Its controls sit in the second group, but the method
            ' fills every group in one pass whatever tab is currently shown.
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN17, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN17, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN17, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN17, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN17, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN17, InpPrmPar.InpDly)

            ' Input 17's name still comes from CnfgInStr2Prm, so one string record spans more than
            ' one group of controls.
            Me.Mskd_TxtBx_Cnfg_DigIN17.Text = ChrToStr(CnfgInStr2Prm.DigIN17Str)

            '**** DigInput  Z=18
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(17))
            ' Input 18 reads DigINParam(17). The same six fields are applied in the same order as
            ' for every other input.
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN18, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN18, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN18, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN18, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN18, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN18, InpPrmPar.InpDly)

            Me.Mskd_TxtBx_Cnfg_DigIN18.Text = ChrToStr(CnfgInStr2Prm.DigIN18Str)

            '**** DigInput  Z=19
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(18))
            ' Input 19 reads DigINParam(18).
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN19, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN19, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN19, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN19, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN19, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN19, InpPrmPar.InpDly)

            Me.Mskd_TxtBx_Cnfg_DigIN19.Text = ChrToStr(CnfgInStr2Prm.DigIN19Str)

            '**** DigInput  Z=20
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(19))
            ' Input 20 reads DigINParam(19), which closes the second group of four.
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN20, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN20, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN20, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN20, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN20, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN20, InpPrmPar.InpDly)

            ' Each string field is read by its own named member rather than by index, so the Str
            ' record and field name must change together with the input number.
            Me.Mskd_TxtBx_Cnfg_DigIN20.Text = ChrToStr(CnfgInStr2Prm.DigIN20Str)


            '=========Digital Inputs 21 till 24 TAB: DigINCnfgTab3


            '**** DigInput  Z=21
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(20))
            ' Input 21 reads DigINParam(20), which starts the third group of four.
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN21, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN21, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN21, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN21, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN21, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN21, InpPrmPar.InpDly)

            ' Input 21's name is taken from CnfgInStr2Prm.DigIN21Str.
            Me.Mskd_TxtBx_Cnfg_DigIN21.Text = ChrToStr(CnfgInStr2Prm.DigIN21Str)

            '**** DigInput  Z=22
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(21))
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN22, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN22, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN22, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN22, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN22, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN22, InpPrmPar.InpDly)

            Me.Mskd_TxtBx_Cnfg_DigIN22.Text = ChrToStr(CnfgInStr2Prm.DigIN22Str)

            '**** DigInput  Z=23
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(22))
            ' Input 23 reads DigINParam(22). Only the digits in the control names and the index
            ' change from block to block.
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN23, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN23, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN23, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN23, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN23, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN23, InpPrmPar.InpDly)

            Me.Mskd_TxtBx_Cnfg_DigIN23.Text = ChrToStr(CnfgInStr2Prm.DigIN23Str)

            '**** DigInput  Z=24
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(23))
            ' Input 24 reads DigINParam(23), the last input whose name comes from CnfgInStr2Prm.
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN24, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN24, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN24, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN24, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN24, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN24, InpPrmPar.InpDly)

            ' This is the last read from CnfgInStr2Prm. Its twelve name fields, DigIN13Str to
            ' DigIN24Str, have all been used at this point.
            Me.Mskd_TxtBx_Cnfg_DigIN24.Text = ChrToStr(CnfgInStr2Prm.DigIN24Str)

            '=========Digital Inputs 25 till 28 TAB: DigINCnfgTab4    PgeDwn


            '**** DigInput  Z=25
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(24))
            ' Input 25 reads DigINParam(24). The packed parameters stay in the one CnfgIOPrm
            ' array, while the name source changes with this block.
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN25, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN25, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN25, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN25, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN25, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN25, InpPrmPar.InpDly)

            ' From input 25 onward, the names come from CnfgInStr3Prm instead of CnfgInStr2Prm. A
            ' block copied from the earlier groups without changing the record name would not find
            ' a DigIN25Str member there.
            Me.Mskd_TxtBx_Cnfg_DigIN25.Text = ChrToStr(CnfgInStr3Prm.DigIN25Str)

            '**** DigInput  Z=26
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(25))
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN26, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN26, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN26, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN26, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN26, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN26, InpPrmPar.InpDly)

            Me.Mskd_TxtBx_Cnfg_DigIN26.Text = ChrToStr(CnfgInStr3Prm.DigIN26Str)

            '**** DigInput  Z=27
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(26))
            ' Input 27 reads DigINParam(26).
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN27, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN27, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN27, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN27, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN27, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN27, InpPrmPar.InpDly)

            Me.Mskd_TxtBx_Cnfg_DigIN27.Text = ChrToStr(CnfgInStr3Prm.DigIN27Str)

            '**** DigInput  Z=28
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(27))
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN28, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN28, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN28, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN28, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN28, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN28, InpPrmPar.InpDly)

            ' Input 28's name comes from CnfgInStr3Prm.DigIN28Str.
            Me.Mskd_TxtBx_Cnfg_DigIN28.Text = ChrToStr(CnfgInStr3Prm.DigIN28Str)


            ' *******************************************************************
            '=========Digital Inputs 29 till 32 TAB: DigINCnfgTab4     PgeDwn


            '**** DigInput  Z=29
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(28))
            ' Input 29 reads DigINParam(28). Inputs 25 to 32 are grouped under the same tab label
            ' in the section comments, but each still has its own set of controls.
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN29, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN29, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN29, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN29, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN29, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN29, InpPrmPar.InpDly)

            ' Input 29's name is still taken from CnfgInStr3Prm.
            Me.Mskd_TxtBx_Cnfg_DigIN29.Text = ChrToStr(CnfgInStr3Prm.DigIN29Str)

            '**** DigInput  Z=30
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(29))
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN30, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN30, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN30, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN30, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN30, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN30, InpPrmPar.InpDly)

            Me.Mskd_TxtBx_Cnfg_DigIN30.Text = ChrToStr(CnfgInStr3Prm.DigIN30Str)

            '**** DigInput  Z=31
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(30))
            ' Input 31 reads DigINParam(30).
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN31, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN31, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN31, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN31, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN31, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN31, InpPrmPar.InpDly)

            Me.Mskd_TxtBx_Cnfg_DigIN31.Text = ChrToStr(CnfgInStr3Prm.DigIN31Str)

            '**** DigInput  Z=32
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(31))
            ' Input 32 reads DigINParam(31), which ends the 29 to 32 group.
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN32, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN32, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN32, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN32, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN32, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN32, InpPrmPar.InpDly)

            ' Input 32 is the eighth of the twelve inputs named from CnfgInStr3Prm.
            Me.Mskd_TxtBx_Cnfg_DigIN32.Text = ChrToStr(CnfgInStr3Prm.DigIN32Str)

            '  *****************************************************
            '=========Digital Inputs 33 till 36 TAB: DigINCnfgTab5     PgeDwn

            '**** DigInput  Z=33
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(32))
            ' Input 33 reads DigINParam(32). Inputs 33 to 44 are labelled with one tab name across
            ' three groups of four.
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN33, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN33, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN33, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN33, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN33, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN33, InpPrmPar.InpDly)

            ' Input 33's name comes from CnfgInStr3Prm.DigIN33Str.
            Me.Mskd_TxtBx_Cnfg_DigIN33.Text = ChrToStr(CnfgInStr3Prm.DigIN33Str)

            '**** DigInput  Z=34
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(33))
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN34, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN34, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN34, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN34, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN34, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN34, InpPrmPar.InpDly)

            Me.Mskd_TxtBx_Cnfg_DigIN34.Text = ChrToStr(CnfgInStr3Prm.DigIN34Str)

            '**** DigInput  Z=35
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(34))
            ' Input 35 reads DigINParam(34).
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN35, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN35, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN35, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN35, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN35, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN35, InpPrmPar.InpDly)

            Me.Mskd_TxtBx_Cnfg_DigIN35.Text = ChrToStr(CnfgInStr3Prm.DigIN35Str)

            '**** DigInput  Z=36
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(35))
            ' Input 36 reads DigINParam(35).
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN36, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN36, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN36, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN36, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN36, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN36, InpPrmPar.InpDly)

            ' This is the last read from CnfgInStr3Prm, which supplies the twelve names for inputs
            ' 25 to 36.
            Me.Mskd_TxtBx_Cnfg_DigIN36.Text = ChrToStr(CnfgInStr3Prm.DigIN36Str)

            ' ********************************************************
            '=========Digital Inputs 37 till 40 TAB: DigINCnfgTab5 PgeDwn

            '**** DigInput  Z=37
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(36))
            ' Input 37 reads DigINParam(36).
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN37, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN37, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN37, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN37, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN37, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN37, InpPrmPar.InpDly)

            ' From input 37 onward, the names come from CnfgInStr4Prm. This method reads eight of
            ' its fields, DigIN37Str to DigIN44Str.
            Me.Mskd_TxtBx_Cnfg_DigIN37.Text = ChrToStr(CnfgInStr4Prm.DigIN37Str)

            '**** DigInput  Z=38
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(37))
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN38, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN38, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN38, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN38, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN38, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN38, InpPrmPar.InpDly)

            Me.Mskd_TxtBx_Cnfg_DigIN38.Text = ChrToStr(CnfgInStr4Prm.DigIN38Str)

            '**** DigInput  Z=39
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(38))
            ' Input 39 reads DigINParam(38).
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN39, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN39, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN39, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN39, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN39, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN39, InpPrmPar.InpDly)

            Me.Mskd_TxtBx_Cnfg_DigIN39.Text = ChrToStr(CnfgInStr4Prm.DigIN39Str)

            '**** DigInput  Z=40
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(39))
            ' Input 40 reads DigINParam(39), which ends the 37 to 40 group.
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN40, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN40, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN40, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN40, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN40, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN40, InpPrmPar.InpDly)

            ' Input 40 is the fourth input named from CnfgInStr4Prm.
            Me.Mskd_TxtBx_Cnfg_DigIN40.Text = ChrToStr(CnfgInStr4Prm.DigIN40Str)

            ' ********************************************************
            '=========Digital Inputs 41 till 44 TAB: DigINCnfgTab5    PgeDwn

            '**** DigInput  Z=41
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(40))
            ' Input 41 reads DigINParam(40), which starts the last group of four.
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN41, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN41, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN41, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN41, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN41, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN41, InpPrmPar.InpDly)

            Me.Mskd_TxtBx_Cnfg_DigIN41.Text = ChrToStr(CnfgInStr4Prm.DigIN41Str)

            '**** DigInput  Z=42
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(41))
            ' Input 42 reads DigINParam(41).
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN42, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN42, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN42, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN42, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN42, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN42, InpPrmPar.InpDly)

            Me.Mskd_TxtBx_Cnfg_DigIN42.Text = ChrToStr(CnfgInStr4Prm.DigIN42Str)

            '**** DigInput  Z=43
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(42))
            ' Input 43 reads DigINParam(42).
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN43, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN43, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN43, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN43, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN43, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN43, InpPrmPar.InpDly)

            Me.Mskd_TxtBx_Cnfg_DigIN43.Text = ChrToStr(CnfgInStr4Prm.DigIN43Str)

            '**** DigInput  Z=44
            InpPrmPar = ParseInputData(CnfgIOPrm.DigINParam(43))
            ' Input 44 reads DigINParam(43), the highest index used here. DigINParam must
            ' therefore hold an entry at index 43, and indexes 0 to 11 are never read by this
            ' method.
            SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigIN44, InpPrmPar.InpFunc)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Ltch_DigIN44, InpPrmPar.LatchTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Alrm_DigIN44, InpPrmPar.AlarmTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Smpl_DigIN44, InpPrmPar.SmplTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_Cntc_DigIN44, InpPrmPar.ContcTyp)
            SetCmbBxIndex(Me.CmbBx_Cnfg_IDly_DigIN44, InpPrmPar.InpDly)

            ' This last assignment completes the page. No state other than the controls is
            ' changed, so calling the method again simply reloads every box from the current
            ' stored values.
            Me.Mskd_TxtBx_Cnfg_DigIN44.Text = ChrToStr(CnfgInStr4Prm.DigIN44Str)

        End Sub

    End Class
End Namespace
