' Loads the stored settings of digital inputs 13 through 44 into the controls of an input
' configuration page. For each input, one UInt16 parameter word is read from CnfgIOPrm.DigINParam
' and split by ParseInputData into an INDataPars value. That value's six fields go to
' SetCmbBxIndex for the input's six combo boxes, and the input's label goes through ChrToStr into
' its text box. Labels come from three structures, CnfgInStr2Prm, CnfgInStr3Prm and CnfgInStr4Prm,
' split by input range. The method only copies stored data onto the form, so the page shows
' whatever those structures hold when it runs and they must be loaded before it is called.
Imports D9001D.MainFrm_GB500.INDataPars
Imports AquaGauge
Imports System.Management
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Net.Sockets
Imports System.Text.UTF8Encoding
Imports D9001D.My.Resources

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles 32 inputs as 32 blocks of identical shape, in ascending input order. No block reads
    ''' anything a previous block wrote, so one input's display can be changed by editing its block
    ''' alone. Within a block, the array index, the control name suffix and the label field must all
    ''' refer to the same input.
    ''' </summary>
    Private Sub SetPageExtInConfig()

        ' DigINParam is indexed from zero while the controls are numbered from one, so input N
        ' reads element N - 1. Here element 12 feeds the DigIN13 controls, and the final block
        ' reads element 43 for DigIN44. If an index drifts out of step, one input's settings
        ' appear under its neighbour's controls.
        Dim argInpPrms As UInt16 = CnfgIOPrm.DigINParam(12)
        ' ParseInputData does all the bit splitting. This method never masks or shifts the word
        ' itself, so any change to how a parameter word is laid out belongs in ParseInputData
        ' rather than here.
        Dim inpPrms As INDataPars = ParseInputData(argInpPrms)
        ' Every block makes its six calls in the same field order: InpFunc, LatchTyp, AlarmTyp,
        ' SmplTyp, ContcTyp, then InpDly. Each field is passed to SetCmbBxIndex unchanged, with no
        ' offset or translation at this level, so any mapping from a field value to a list entry
        ' has to happen inside SetCmbBxIndex.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN13, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN13, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN13, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN13, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN13, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN13, inpPrms.InpDly)
        ' Labels for inputs 13 through 24 come from CnfgInStr2Prm, one named field per input
        ' rather than an indexed array. ChrToStr converts the stored field to the String that is
        ' assigned to Text.
        Mskd_TxtBx_Cnfg_DigIN13.Text = ChrToStr(CnfgInStr2Prm.DigIN13Str)

        ' From here on each block reuses argInpPrms and inpPrms and overwrites their previous
        ' contents. Each block must therefore read and parse its own word before setting its
        ' controls. Input 14 reads element 13.
        argInpPrms = CnfgIOPrm.DigINParam(13)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN14, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN14, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN14, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN14, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN14, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN14, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN14.Text = ChrToStr(CnfgInStr2Prm.DigIN14Str)

        ' Input 15 reads element 14, following the same input minus one rule.
        argInpPrms = CnfgIOPrm.DigINParam(14)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN15, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN15, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN15, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN15, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN15, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN15, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN15.Text = ChrToStr(CnfgInStr2Prm.DigIN15Str)

        argInpPrms = CnfgIOPrm.DigINParam(15)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN16, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN16, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN16, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN16, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN16, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN16, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN16.Text = ChrToStr(CnfgInStr2Prm.DigIN16Str)

        argInpPrms = CnfgIOPrm.DigINParam(16)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN17, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN17, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN17, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN17, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN17, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN17, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN17.Text = ChrToStr(CnfgInStr2Prm.DigIN17Str)

        argInpPrms = CnfgIOPrm.DigINParam(17)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN18, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN18, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN18, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN18, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN18, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN18, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN18.Text = ChrToStr(CnfgInStr2Prm.DigIN18Str)

        argInpPrms = CnfgIOPrm.DigINParam(18)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN19, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN19, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN19, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN19, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN19, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN19, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN19.Text = ChrToStr(CnfgInStr2Prm.DigIN19Str)

        ' Input 20 reads element 19. Its label field DigIN20Str sits in the same CnfgInStr2Prm
        ' structure as inputs 13 to 19.
        argInpPrms = CnfgIOPrm.DigINParam(19)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN20, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN20, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN20, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN20, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN20, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN20, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN20.Text = ChrToStr(CnfgInStr2Prm.DigIN20Str)

        argInpPrms = CnfgIOPrm.DigINParam(20)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN21, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN21, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN21, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN21, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN21, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN21, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN21.Text = ChrToStr(CnfgInStr2Prm.DigIN21Str)

        argInpPrms = CnfgIOPrm.DigINParam(21)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN22, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN22, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN22, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN22, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN22, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN22, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN22.Text = ChrToStr(CnfgInStr2Prm.DigIN22Str)

        argInpPrms = CnfgIOPrm.DigINParam(22)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN23, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN23, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN23, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN23, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN23, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN23, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN23.Text = ChrToStr(CnfgInStr2Prm.DigIN23Str)

        argInpPrms = CnfgIOPrm.DigINParam(23)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN24, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN24, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN24, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN24, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN24, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN24, inpPrms.InpDly)
        ' DigIN24Str is the last label read from CnfgInStr2Prm. The next block switches
        ' structures.
        Mskd_TxtBx_Cnfg_DigIN24.Text = ChrToStr(CnfgInStr2Prm.DigIN24Str)

        argInpPrms = CnfgIOPrm.DigINParam(24)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN25, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN25, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN25, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN25, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN25, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN25, inpPrms.InpDly)
        ' The label source changes to CnfgInStr3Prm at input 25, although the parameter words
        ' still come from the single DigINParam array, whose index simply continues at 24. Editing
        ' a block near this boundary means checking both the structure name and the field name.
        Mskd_TxtBx_Cnfg_DigIN25.Text = ChrToStr(CnfgInStr3Prm.DigIN25Str)

        ' Input 26 reads element 25. Its label still comes from CnfgInStr3Prm, which in this
        ' method supplies inputs 25 through 36.
        argInpPrms = CnfgIOPrm.DigINParam(25)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN26, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN26, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN26, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN26, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN26, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN26, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN26.Text = ChrToStr(CnfgInStr3Prm.DigIN26Str)

        argInpPrms = CnfgIOPrm.DigINParam(26)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN27, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN27, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN27, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN27, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN27, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN27, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN27.Text = ChrToStr(CnfgInStr3Prm.DigIN27Str)

        argInpPrms = CnfgIOPrm.DigINParam(27)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN28, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN28, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN28, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN28, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN28, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN28, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN28.Text = ChrToStr(CnfgInStr3Prm.DigIN28Str)

        argInpPrms = CnfgIOPrm.DigINParam(28)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN29, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN29, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN29, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN29, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN29, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN29, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN29.Text = ChrToStr(CnfgInStr3Prm.DigIN29Str)

        argInpPrms = CnfgIOPrm.DigINParam(29)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN30, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN30, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN30, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN30, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN30, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN30, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN30.Text = ChrToStr(CnfgInStr3Prm.DigIN30Str)

        argInpPrms = CnfgIOPrm.DigINParam(30)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN31, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN31, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN31, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN31, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN31, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN31, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN31.Text = ChrToStr(CnfgInStr3Prm.DigIN31Str)

        ' Input 32 reads element 31, and CnfgInStr3Prm.DigIN32Str supplies its label.
        argInpPrms = CnfgIOPrm.DigINParam(31)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN32, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN32, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN32, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN32, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN32, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN32, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN32.Text = ChrToStr(CnfgInStr3Prm.DigIN32Str)

        argInpPrms = CnfgIOPrm.DigINParam(32)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN33, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN33, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN33, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN33, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN33, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN33, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN33.Text = ChrToStr(CnfgInStr3Prm.DigIN33Str)

        argInpPrms = CnfgIOPrm.DigINParam(33)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN34, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN34, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN34, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN34, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN34, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN34, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN34.Text = ChrToStr(CnfgInStr3Prm.DigIN34Str)

        argInpPrms = CnfgIOPrm.DigINParam(34)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN35, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN35, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN35, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN35, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN35, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN35, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN35.Text = ChrToStr(CnfgInStr3Prm.DigIN35Str)

        argInpPrms = CnfgIOPrm.DigINParam(35)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN36, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN36, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN36, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN36, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN36, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN36, inpPrms.InpDly)
        ' DigIN36Str is the last label read from CnfgInStr3Prm, covering the twelve inputs 25
        ' through 36.
        Mskd_TxtBx_Cnfg_DigIN36.Text = ChrToStr(CnfgInStr3Prm.DigIN36Str)

        argInpPrms = CnfgIOPrm.DigINParam(36)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN37, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN37, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN37, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN37, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN37, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN37, inpPrms.InpDly)
        ' The label source changes again, to CnfgInStr4Prm, at input 37. This is the second
        ' structure change while the DigINParam index keeps counting, here at element 36.
        Mskd_TxtBx_Cnfg_DigIN37.Text = ChrToStr(CnfgInStr4Prm.DigIN37Str)

        ' Input 38 reads element 37. CnfgInStr4Prm supplies labels from 37 up to the last input
        ' this method fills, 44.
        argInpPrms = CnfgIOPrm.DigINParam(37)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN38, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN38, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN38, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN38, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN38, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN38, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN38.Text = ChrToStr(CnfgInStr4Prm.DigIN38Str)

        argInpPrms = CnfgIOPrm.DigINParam(38)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN39, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN39, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN39, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN39, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN39, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN39, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN39.Text = ChrToStr(CnfgInStr4Prm.DigIN39Str)

        argInpPrms = CnfgIOPrm.DigINParam(39)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN40, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN40, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN40, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN40, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN40, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN40, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN40.Text = ChrToStr(CnfgInStr4Prm.DigIN40Str)

        argInpPrms = CnfgIOPrm.DigINParam(40)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN41, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN41, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN41, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN41, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN41, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN41, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN41.Text = ChrToStr(CnfgInStr4Prm.DigIN41Str)

        argInpPrms = CnfgIOPrm.DigINParam(41)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN42, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN42, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN42, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN42, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN42, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN42, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN42.Text = ChrToStr(CnfgInStr4Prm.DigIN42Str)

        ' Input 43 reads element 42, second to last of the range this method covers.
        argInpPrms = CnfgIOPrm.DigINParam(42)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN43, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN43, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN43, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN43, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN43, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN43, inpPrms.InpDly)
        Mskd_TxtBx_Cnfg_DigIN43.Text = ChrToStr(CnfgInStr4Prm.DigIN43Str)

        ' Element 43 is the highest DigINParam entry read anywhere in this method. DigINParam
        ' therefore needs at least 44 entries for the method to reach its end, and elements 0
        ' through 11 are never read here.
        argInpPrms = CnfgIOPrm.DigINParam(43)
        inpPrms = ParseInputData(argInpPrms)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN44, inpPrms.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN44, inpPrms.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN44, inpPrms.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN44, inpPrms.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN44, inpPrms.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN44, inpPrms.InpDly)
        ' This is the last write the method makes. No control for an input above 44, and none for
        ' inputs 1 through 12, is touched here.
        Mskd_TxtBx_Cnfg_DigIN44.Text = ChrToStr(CnfgInStr4Prm.DigIN44Str)

    End Sub

End Class
End Namespace
