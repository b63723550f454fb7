' Loads the stored settings of digital inputs 13 to 44 into the controls of the form's
' extended-input page, as one part of the partial class. Data moves one way only. A packed UShort
' from CnfgIOPrm.DigINParam is split by ParseInputData into an INDataPars. Its six fields are then
' handed one by one to SetCmbBxIndex for the matching drop-down lists, while each label's text
' comes from one of three label structures through ChrToStr. The page shows whatever those
' structures hold when SetPageExtInConfig runs, so they must be filled before it is called.
#Region "Imports"

Imports System.IO.Ports
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Xml.Serialization
Imports System.Management
Imports System.Windows.Forms.DataVisualization.Charting
Imports D9001D

#End Region

#Region "Structures"

#End Region

#Region "Global Variables"

#End Region

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

#Region "Constants"



#End Region

    ''' <summary>
    ''' Fills the extended-input configuration page for digital inputs 13 to 44 from the stored
    ''' settings already held in CnfgIOPrm and the three label structures. Every input follows the
    ''' same three steps. First it takes the input's packed UShort from DigINParam, then splits it
    ''' with ParseInputData, then sets the six drop-down lists and the label box. Apart from the two
    ''' locals, the only assignments in this method are to the label boxes' Text.
    ''' </summary>
    Private Sub SetPageExtInConfig()

        'Input Parameters
        Dim InpPrm As UShort = 0
        ' InpData is reused for all 32 inputs. Each block must call ParseInputData before reading
        ' its fields, or the lists would show the previous input's settings.
        Dim InpData As INDataPars

        ' DigINParam is zero-based, so input N is read from index N - 1. Input 13 reads index 12
        ' and input 44 reads index 43. Indexes below 12 are not read on this page.
        InpPrm = CnfgIOPrm.DigINParam(12)
        ' All six settings of one input come out of this single UShort. Their layout is decided
        ' inside ParseInputData, so any change there changes every input on this page at once.
        InpData = ParseInputData(InpPrm)
        ' When a block is copied or edited, four things must move together: the control suffix,
        ' the DigINParam index, the label structure and the label field. A missed one shows
        ' another input's setting without any error.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN13, InpData.InpFunc)
        ' The six lists of a block are always fed in the same order, Fnc, Ltch, Alrm, Smpl, Cntc
        ' and IDly, each from its own field of InpData. Nothing but the text keeps list and field
        ' paired: passing LatchTyp to an Alrm list would still build and run, so check the field
        ' name against the list prefix when editing.
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN13, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN13, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN13, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN13, InpData.ContcTyp)
        ' This method makes no range check on InpDly or on any other field. Whatever value
        ' ParseInputData returns goes straight to SetCmbBxIndex, so how a value outside a list's
        ' items is handled is decided there.
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN13, InpData.InpDly)
        ' Labels are not kept in CnfgIOPrm. They are split by input range across three label
        ' structures: CnfgInStr2Prm for inputs 13 to 24, CnfgInStr3Prm for 25 to 36 and
        ' CnfgInStr4Prm for 37 to 44. Picking the wrong structure for an input number shows
        ' another input's label, or fails to build if that field does not exist there.
        Mskd_TxtBx_Cnfg_DigIN13.Text = ChrToStr(CnfgInStr2Prm.DigIN13Str)

        ' Input 14 reads index 13, one past the previous block. Each block moves the index and the
        ' control suffix up by exactly one, so the index is always the suffix minus one.
        InpPrm = CnfgIOPrm.DigINParam(13)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN14, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN14, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN14, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN14, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN14, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN14, InpData.InpDly)
        ' The label line uses neither InpPrm nor InpData, so its place inside the block does not
        ' change the result; it only has to name the same input as the lists above. DigIN14Str is
        ' the second label this page reads from CnfgInStr2Prm.
        Mskd_TxtBx_Cnfg_DigIN14.Text = ChrToStr(CnfgInStr2Prm.DigIN14Str)

        ' Input 15 reads index 14. InpPrm is overwritten before ParseInputData runs, so input 14's
        ' value is never split here.
        InpPrm = CnfgIOPrm.DigINParam(14)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN15, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN15, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN15, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN15, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN15, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN15, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN15.Text = ChrToStr(CnfgInStr2Prm.DigIN15Str)

        InpPrm = CnfgIOPrm.DigINParam(15)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN16, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN16, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN16, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN16, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN16, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN16, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN16.Text = ChrToStr(CnfgInStr2Prm.DigIN16Str)

        ' Input 17: 17 - 1 = 16 is the DigINParam index, and 17 - 12 = 5 makes its label the fifth
        ' one taken from CnfgInStr2Prm on this page.
        InpPrm = CnfgIOPrm.DigINParam(16)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN17, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN17, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN17, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN17, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN17, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN17, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN17.Text = ChrToStr(CnfgInStr2Prm.DigIN17Str)

        ' Input 18 reads index 17. The six calls below read six different fields of the one
        ' InpData just returned, so none of them feeds another.
        InpPrm = CnfgIOPrm.DigINParam(17)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN18, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN18, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN18, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN18, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN18, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN18, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN18.Text = ChrToStr(CnfgInStr2Prm.DigIN18Str)

        InpPrm = CnfgIOPrm.DigINParam(18)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN19, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN19, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN19, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN19, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN19, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN19, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN19.Text = ChrToStr(CnfgInStr2Prm.DigIN19Str)

        ' Input 20 reads index 19. Every block uses its own fixed index, so adding or removing a
        ' block here shifts no other block in the method.
        InpPrm = CnfgIOPrm.DigINParam(19)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN20, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN20, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN20, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN20, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN20, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN20, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN20.Text = ChrToStr(CnfgInStr2Prm.DigIN20Str)

        ' Input 21 reads index 20; its label, the ninth from CnfgInStr2Prm (21 - 12), is set at
        ' the end of the block.
        InpPrm = CnfgIOPrm.DigINParam(20)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN21, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN21, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN21, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN21, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN21, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN21, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN21.Text = ChrToStr(CnfgInStr2Prm.DigIN21Str)

        ' Input 22 reads index 21. As in every block, the value read from DigINParam is passed to
        ' ParseInputData without a check.
        InpPrm = CnfgIOPrm.DigINParam(21)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN22, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN22, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN22, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN22, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN22, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN22, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN22.Text = ChrToStr(CnfgInStr2Prm.DigIN22Str)

        InpPrm = CnfgIOPrm.DigINParam(22)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN23, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN23, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN23, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN23, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN23, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN23, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN23.Text = ChrToStr(CnfgInStr2Prm.DigIN23Str)

        ' Input 24 reads index 23, the last parameter whose label still comes from CnfgInStr2Prm;
        ' the twelve inputs 13 to 24 use indexes 12 to 23.
        InpPrm = CnfgIOPrm.DigINParam(23)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN24, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN24, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN24, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN24, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN24, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN24, InpData.InpDly)
        ' Input 24 is the last label read from CnfgInStr2Prm. The next block switches to
        ' CnfgInStr3Prm.
        Mskd_TxtBx_Cnfg_DigIN24.Text = ChrToStr(CnfgInStr2Prm.DigIN24Str)

        ' The switch of label structure at input 25 leaves the parameters alone. DigINParam
        ' continues without a gap at index 24, and CnfgIOPrm stays the only source for the six
        ' lists of every input.
        InpPrm = CnfgIOPrm.DigINParam(24)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN25, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN25, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN25, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN25, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN25, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN25, InpData.InpDly)
        ' From input 25 the label comes from CnfgInStr3Prm, which supplies 12 labels here, inputs
        ' 25 to 36.
        Mskd_TxtBx_Cnfg_DigIN25.Text = ChrToStr(CnfgInStr3Prm.DigIN25Str)

        InpPrm = CnfgIOPrm.DigINParam(25)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN26, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN26, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN26, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN26, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN26, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN26, InpData.InpDly)
        ' DigIN26Str is the second label taken from CnfgInStr3Prm, since 26 - 24 = 2; the
        ' parameter for the same input came from index 25.
        Mskd_TxtBx_Cnfg_DigIN26.Text = ChrToStr(CnfgInStr3Prm.DigIN26Str)

        InpPrm = CnfgIOPrm.DigINParam(26)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN27, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN27, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN27, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN27, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN27, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN27, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN27.Text = ChrToStr(CnfgInStr3Prm.DigIN27Str)

        ' Input 28 reads index 27, the sixteenth of the 32 entries read here, counting from index
        ' 12.
        InpPrm = CnfgIOPrm.DigINParam(27)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN28, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN28, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN28, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN28, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN28, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN28, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN28.Text = ChrToStr(CnfgInStr3Prm.DigIN28Str)

        ' Input 29 reads index 28. For any input N from 25 to 36 the index is N - 1 and the label
        ' is the (N - 24)th one from CnfgInStr3Prm, here 28 and 5.
        InpPrm = CnfgIOPrm.DigINParam(28)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN29, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN29, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN29, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN29, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN29, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN29, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN29.Text = ChrToStr(CnfgInStr3Prm.DigIN29Str)

        InpPrm = CnfgIOPrm.DigINParam(29)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN30, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN30, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN30, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN30, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN30, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN30, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN30.Text = ChrToStr(CnfgInStr3Prm.DigIN30Str)

        ' Input 31 reads index 30; its label is the seventh from CnfgInStr3Prm (31 - 24).
        InpPrm = CnfgIOPrm.DigINParam(30)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN31, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN31, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN31, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN31, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN31, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN31, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN31.Text = ChrToStr(CnfgInStr3Prm.DigIN31Str)

        ' Input 32 reads index 31. It lies inside the CnfgInStr3Prm range, so its label below
        ' still comes from that structure.
        InpPrm = CnfgIOPrm.DigINParam(31)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN32, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN32, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN32, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN32, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN32, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN32, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN32.Text = ChrToStr(CnfgInStr3Prm.DigIN32Str)

        InpPrm = CnfgIOPrm.DigINParam(32)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN33, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN33, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN33, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN33, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN33, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN33, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN33.Text = ChrToStr(CnfgInStr3Prm.DigIN33Str)

        ' Input 34 reads index 33; this is the twenty-second block of the 32, counting input 13 as
        ' the first.
        InpPrm = CnfgIOPrm.DigINParam(33)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN34, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN34, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN34, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN34, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN34, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN34, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN34.Text = ChrToStr(CnfgInStr3Prm.DigIN34Str)

        InpPrm = CnfgIOPrm.DigINParam(34)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN35, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN35, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN35, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN35, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN35, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN35, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN35.Text = ChrToStr(CnfgInStr3Prm.DigIN35Str)

        ' Input 36 reads index 35 and is the last input whose label comes from CnfgInStr3Prm: 36 -
        ' 24 = 12, the twelfth label of that range.
        InpPrm = CnfgIOPrm.DigINParam(35)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN36, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN36, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN36, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN36, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN36, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN36, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN36.Text = ChrToStr(CnfgInStr3Prm.DigIN36Str)

        ' Input 37 reads index 36. Only the label source changes in this block; the parameter path
        ' through ParseInputData and SetCmbBxIndex is the same as for every earlier input.
        InpPrm = CnfgIOPrm.DigINParam(36)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN37, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN37, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN37, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN37, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN37, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN37, InpData.InpDly)
        ' From input 37 the label comes from CnfgInStr4Prm. Only inputs 37 to 44 are read from it
        ' on this page, 8 labels in all.
        Mskd_TxtBx_Cnfg_DigIN37.Text = ChrToStr(CnfgInStr4Prm.DigIN37Str)

        InpPrm = CnfgIOPrm.DigINParam(37)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN38, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN38, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN38, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN38, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN38, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN38, InpData.InpDly)
        ' DigIN38Str is the second label from CnfgInStr4Prm, since 38 - 36 = 2.
        Mskd_TxtBx_Cnfg_DigIN38.Text = ChrToStr(CnfgInStr4Prm.DigIN38Str)

        InpPrm = CnfgIOPrm.DigINParam(38)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN39, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN39, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN39, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN39, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN39, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN39, InpData.InpDly)
        ' Input 39 reads index 38; its label, the third of CnfgInStr4Prm (39 - 36), is set below.
        Mskd_TxtBx_Cnfg_DigIN39.Text = ChrToStr(CnfgInStr4Prm.DigIN39Str)

        InpPrm = CnfgIOPrm.DigINParam(39)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN40, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN40, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN40, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN40, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN40, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN40, InpData.InpDly)
        ' For input N from 37 to 44 the label is the (N - 36)th one from CnfgInStr4Prm, so
        ' DigIN40Str is the fourth.
        Mskd_TxtBx_Cnfg_DigIN40.Text = ChrToStr(CnfgInStr4Prm.DigIN40Str)

        InpPrm = CnfgIOPrm.DigINParam(40)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN41, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN41, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN41, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN41, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN41, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN41, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN41.Text = ChrToStr(CnfgInStr4Prm.DigIN41Str)

        InpPrm = CnfgIOPrm.DigINParam(41)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN42, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN42, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN42, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN42, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN42, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN42, InpData.InpDly)
        ' Input 42 took its parameter from index 41, and its label, the sixth of CnfgInStr4Prm,
        ' comes from DigIN42Str.
        Mskd_TxtBx_Cnfg_DigIN42.Text = ChrToStr(CnfgInStr4Prm.DigIN42Str)

        ' Input 43 reads index 42, the last but one entry read by this method.
        InpPrm = CnfgIOPrm.DigINParam(42)
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN43, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN43, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN43, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN43, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN43, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN43, InpData.InpDly)
        Mskd_TxtBx_Cnfg_DigIN43.Text = ChrToStr(CnfgInStr4Prm.DigIN43Str)

        ' Input 44 is the last input on this page, at DigINParam index 43. In total this method
        ' reads indexes 12 to 43, which is 32 entries.
        InpPrm = CnfgIOPrm.DigINParam(43)
        ' The read at index 43 needs DigINParam to hold at least 44 entries. The parsing and list
        ' steps that follow are the same as in every block.
        InpData = ParseInputData(InpPrm)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN44, InpData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN44, InpData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN44, InpData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN44, InpData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN44, InpData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN44, InpData.InpDly)
        ' After this last label the method simply ends. It returns nothing and sets no flag, so a
        ' caller that needs the page filled can only rely on the call having returned.
        Mskd_TxtBx_Cnfg_DigIN44.Text = ChrToStr(CnfgInStr4Prm.DigIN44Str)

    End Sub

End Class
End Namespace
