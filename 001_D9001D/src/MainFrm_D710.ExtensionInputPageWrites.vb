' Copies the saved settings of extended digital inputs 13 to 44 into the controls of one
' configuration page of the partial class MainFrm_D710. Data flows one way only, from the class's
' parameter structures CnfgIOPrm, CnfgInStr2Prm, CnfgInStr3Prm and CnfgInStr4Prm into combo boxes
' and masked text boxes. There is no loop: thirty-two blocks, one per input, are written out in
' full, so any change to the per-input pattern has to be repeated in every block. Callers must
' fill those structures before calling, because the page shows whatever they hold when the method
' runs.
Option Strict On

Imports System.Xml.Serialization
Imports Microsoft.VisualBasic



Namespace D9001D
Partial Public Class MainFrm_D710


#Region "Functional procedures"
    ''' <summary>
    ''' Fills the configuration page for digital inputs 13 to 44 from the stored parameters. Every
    ''' input follows the same pattern: read the packed word at DigINParam(N - 1), unpack it with
    ''' ParseInputData, set six combo boxes from its fields, then show the saved name. Reading index
    ''' 43 for input 44 means DigINParam must hold at least 44 entries, or the last block fails.
    ''' Only controls change here; the stored values are not written.
    ''' </summary>
    Private Sub SetPageExtInConfig()

        ' Holds the packed settings word of one input. Option Strict On means DigINParam elements
        ' must widen to UInt16 without a cast for these assignments to compile.
        Dim locVarToWrite As UInt16
        ' Reused by every block. Each block assigns it afresh from ParseInputData before any combo
        ' box reads it.
        Dim locWrRd As INDataPars

        ' DigINParam is zero-based while input numbers start at 1, so input 13 reads index 12 and
        ' input 44 reads index 43. When adding or moving a block, keep the index one below the
        ' input number. An off-by-one here shows another input's settings without any error.
        locVarToWrite = CnfgIOPrm.DigINParam(12)
        ' ParseInputData is the only place the packed word is taken apart, since no bits are
        ' selected in this method. A change to the layout of the word therefore belongs in
        ' ParseInputData, and every block here picks it up unchanged.
        locWrRd = ParseInputData(locVarToWrite)

        ' All six combo boxes of one input take fields from the same parsed word. Each field is
        ' passed to SetCmbBxIndex as an index, so the item order in each combo box must match the
        ' values ParseInputData returns.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN13, locWrRd.InpFunc)
        ' The control names carry the input number (DigIN13) while the array index above is one
        ' lower (12). Both must be edited together when a block is copied. A copied block that
        ' keeps the old suffix overwrites the controls of the earlier input and leaves the new
        ' input's controls untouched.
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN13, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN13, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN13, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN13, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN13, locWrRd.InpDly)
        ' The names of inputs 13 to 24 come from CnfgInStr2Prm. Inputs 25 to 36 use CnfgInStr3Prm
        ' and inputs 37 to 44 use CnfgInStr4Prm. The index into DigINParam runs on without a break
        ' across these groups, but the name source does not.
        Mskd_TxtBx_Cnfg_DigIN13.Text = ChrToStr(CnfgInStr2Prm.DigIN13Str)

        ' Index 13 belongs to input 14. The rule of index = input number - 1 holds for every block
        ' below.
        locVarToWrite = CnfgIOPrm.DigINParam(13)
        ' The value returned here replaces everything locWrRd held from input 13, so no field of
        ' the previous input can reach the controls of input 14.
        locWrRd = ParseInputData(locVarToWrite)

        ' Every combo-box call reads locWrRd, so it must stay below the ParseInputData line of its
        ' own block. Placed above that line, it would show the values left by the block before.
        ' The field-to-box pairing (InpFunc to Fnc, LatchTyp to Ltch, AlarmTyp to Alrm, SmplTyp to
        ' Smpl, ContcTyp to Cntc, InpDly to IDly) is the same in every block.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN14, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN14, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN14, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN14, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN14, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN14, locWrRd.InpDly)
        ' The name field follows the control suffix exactly (DigIN14Str for DigIN14), while the
        ' settings index trails it by one. A block can be checked by confirming that the name
        ' field, the control suffix and the index plus one all give the same number.
        Mskd_TxtBx_Cnfg_DigIN14.Text = ChrToStr(CnfgInStr2Prm.DigIN14Str)

        locVarToWrite = CnfgIOPrm.DigINParam(14)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN15, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN15, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN15, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN15, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN15, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN15, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN15.Text = ChrToStr(CnfgInStr2Prm.DigIN15Str)

        ' The method has no Try block, so an exception from the array indexer, ParseInputData or
        ' SetCmbBxIndex ends it at once. Inputs already handled then show their new values, and
        ' all later inputs keep whatever their controls held before the call.
        locVarToWrite = CnfgIOPrm.DigINParam(15)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN16, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN16, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN16, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN16, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN16, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN16, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN16.Text = ChrToStr(CnfgInStr2Prm.DigIN16Str)

        locVarToWrite = CnfgIOPrm.DigINParam(16)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN17, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN17, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN17, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN17, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN17, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN17, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN17.Text = ChrToStr(CnfgInStr2Prm.DigIN17Str)

        locVarToWrite = CnfgIOPrm.DigINParam(17)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN18, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN18, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN18, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN18, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN18, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN18, locWrRd.InpDly)
        ' ChrToStr turns the stored name field into the string shown in the masked text box. The
        ' name is kept apart from the packed settings word, and this method writes neither of
        ' them.
        Mskd_TxtBx_Cnfg_DigIN18.Text = ChrToStr(CnfgInStr2Prm.DigIN18Str)

        locVarToWrite = CnfgIOPrm.DigINParam(18)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN19, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN19, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN19, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN19, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN19, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN19, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN19.Text = ChrToStr(CnfgInStr2Prm.DigIN19Str)

        locVarToWrite = CnfgIOPrm.DigINParam(19)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN20, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN20, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN20, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN20, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN20, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN20, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN20.Text = ChrToStr(CnfgInStr2Prm.DigIN20Str)

        locVarToWrite = CnfgIOPrm.DigINParam(20)
        ' Worked mapping for input N from 13 to 44: settings at DigINParam(N - 1), controls
        ' suffixed DigINN, and the name field DigINNStr. For N = 21 that gives index 20,
        ' CmbBx_Cnfg_Fnc_DigIN21 and CnfgInStr2Prm.DigIN21Str.
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN21, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN21, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN21, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN21, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN21, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN21, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN21.Text = ChrToStr(CnfgInStr2Prm.DigIN21Str)


        locVarToWrite = CnfgIOPrm.DigINParam(21)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN22, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN22, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN22, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN22, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN22, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN22, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN22.Text = ChrToStr(CnfgInStr2Prm.DigIN22Str)

        locVarToWrite = CnfgIOPrm.DigINParam(22)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN23, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN23, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN23, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN23, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN23, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN23, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN23.Text = ChrToStr(CnfgInStr2Prm.DigIN23Str)

        ' Input 24 reads index 23. It is the twelfth and last input named from CnfgInStr2Prm (24 -
        ' 13 + 1 = 12).
        locVarToWrite = CnfgIOPrm.DigINParam(23)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN24, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN24, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN24, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN24, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN24, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN24, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN24.Text = ChrToStr(CnfgInStr2Prm.DigIN24Str)

        ' The settings of input 25 sit at index 24, directly after those of input 24, even though
        ' its name comes from a different structure a few lines below.
        locVarToWrite = CnfgIOPrm.DigINParam(24)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN25, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN25, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN25, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN25, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN25, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN25, locWrRd.InpDly)
        ' From input 25 on, the name is read from CnfgInStr3Prm instead of CnfgInStr2Prm. A block
        ' moved across this boundary must also change which structure supplies its name. The
        ' settings word still comes from CnfgIOPrm.DigINParam as before.
        Mskd_TxtBx_Cnfg_DigIN25.Text = ChrToStr(CnfgInStr3Prm.DigIN25Str)

        ' Input 26 reads index 25, and its name is the second taken from CnfgInStr3Prm. From here
        ' to input 36 the blocks differ only in their numbers. A text replace of the suffix must
        ' also lower the array index by one, or the block will show another input's settings.
        locVarToWrite = CnfgIOPrm.DigINParam(25)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN26, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN26, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN26, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN26, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN26, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN26, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN26.Text = ChrToStr(CnfgInStr3Prm.DigIN26Str)

        locVarToWrite = CnfgIOPrm.DigINParam(26)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN27, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN27, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN27, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN27, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN27, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN27, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN27.Text = ChrToStr(CnfgInStr3Prm.DigIN27Str)

        locVarToWrite = CnfgIOPrm.DigINParam(27)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN28, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN28, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN28, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN28, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN28, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN28, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN28.Text = ChrToStr(CnfgInStr3Prm.DigIN28Str)

        locVarToWrite = CnfgIOPrm.DigINParam(28)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN29, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN29, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN29, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN29, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN29, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN29, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN29.Text = ChrToStr(CnfgInStr3Prm.DigIN29Str)

        locVarToWrite = CnfgIOPrm.DigINParam(29)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN30, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN30, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN30, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN30, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN30, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN30, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN30.Text = ChrToStr(CnfgInStr3Prm.DigIN30Str)

        ' Input 31 reads index 30. Counting within the CnfgInStr3Prm group it is the seventh name
        ' (31 - 25 + 1 = 7). The code never computes that offset and names each field directly, so
        ' the fields can only be reached this way.
        locVarToWrite = CnfgIOPrm.DigINParam(30)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN31, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN31, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN31, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN31, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN31, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN31, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN31.Text = ChrToStr(CnfgInStr3Prm.DigIN31Str)

        locVarToWrite = CnfgIOPrm.DigINParam(31)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN32, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN32, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN32, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN32, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN32, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN32, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN32.Text = ChrToStr(CnfgInStr3Prm.DigIN32Str)

        locVarToWrite = CnfgIOPrm.DigINParam(32)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN33, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN33, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN33, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN33, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN33, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN33, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN33.Text = ChrToStr(CnfgInStr3Prm.DigIN33Str)

        locVarToWrite = CnfgIOPrm.DigINParam(33)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN34, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN34, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN34, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN34, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN34, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN34, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN34.Text = ChrToStr(CnfgInStr3Prm.DigIN34Str)

        locVarToWrite = CnfgIOPrm.DigINParam(34)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN35, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN35, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN35, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN35, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN35, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN35, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN35.Text = ChrToStr(CnfgInStr3Prm.DigIN35Str)

        ' Input 36 reads index 35 and closes the CnfgInStr3Prm group, whose twelfth name is read
        ' at the end of this block (36 - 25 + 1 = 12).
        locVarToWrite = CnfgIOPrm.DigINParam(35)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN36, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN36, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN36, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN36, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN36, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN36, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN36.Text = ChrToStr(CnfgInStr3Prm.DigIN36Str)

        ' Input 37 reads index 36 from the same DigINParam array as all earlier inputs. Only its
        ' name switches structure, further down in this block.
        locVarToWrite = CnfgIOPrm.DigINParam(36)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN37, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN37, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN37, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN37, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN37, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN37, locWrRd.InpDly)
        ' From input 37 on, the name is read from CnfgInStr4Prm. That structure supplies inputs 37
        ' to 44, so it covers eight inputs where the two earlier groups each cover twelve.
        Mskd_TxtBx_Cnfg_DigIN37.Text = ChrToStr(CnfgInStr4Prm.DigIN37Str)

        locVarToWrite = CnfgIOPrm.DigINParam(37)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN38, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN38, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN38, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN38, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN38, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN38, locWrRd.InpDly)
        ' Name for input 38 is the second field read from CnfgInStr4Prm. A wrong structure here
        ' would still compile only if that structure happens to have a DigIN38Str field, so the
        ' structure name has to be checked by eye.
        Mskd_TxtBx_Cnfg_DigIN38.Text = ChrToStr(CnfgInStr4Prm.DigIN38Str)

        locVarToWrite = CnfgIOPrm.DigINParam(38)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN39, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN39, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN39, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN39, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN39, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN39, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN39.Text = ChrToStr(CnfgInStr4Prm.DigIN39Str)

        locVarToWrite = CnfgIOPrm.DigINParam(39)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN40, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN40, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN40, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN40, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN40, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN40, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN40.Text = ChrToStr(CnfgInStr4Prm.DigIN40Str)

        ' Input 41 reads index 40. Three blocks remain, and all of them keep the same six-box
        ' pattern and take their names from CnfgInStr4Prm.
        locVarToWrite = CnfgIOPrm.DigINParam(40)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN41, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN41, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN41, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN41, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN41, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN41, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN41.Text = ChrToStr(CnfgInStr4Prm.DigIN41Str)

        locVarToWrite = CnfgIOPrm.DigINParam(41)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN42, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN42, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN42, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN42, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN42, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN42, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN42.Text = ChrToStr(CnfgInStr4Prm.DigIN42Str)

        ' Input 43 reads index 42, the second-highest DigINParam entry used here.
        locVarToWrite = CnfgIOPrm.DigINParam(42)
        locWrRd = ParseInputData(locVarToWrite)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN43, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN43, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN43, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN43, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN43, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN43, locWrRd.InpDly)
        Mskd_TxtBx_Cnfg_DigIN43.Text = ChrToStr(CnfgInStr4Prm.DigIN43Str)

        ' Last input handled here. Input 44 reads index 43, the highest DigINParam index this
        ' method uses.
        locVarToWrite = CnfgIOPrm.DigINParam(43)
        locWrRd = ParseInputData(locVarToWrite)

        ' These are the last combo boxes the method sets. Once this block and the name line below
        ' finish without an exception, the page shows the stored values of all thirty-two inputs
        ' from 13 to 44.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN44, locWrRd.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN44, locWrRd.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN44, locWrRd.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN44, locWrRd.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN44, locWrRd.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN44, locWrRd.InpDly)
        ' Last use of CnfgInStr4Prm in this method. DigIN44Str is the final name field read.
        Mskd_TxtBx_Cnfg_DigIN44.Text = ChrToStr(CnfgInStr4Prm.DigIN44Str)

    End Sub
#End Region

End Class

End Namespace
