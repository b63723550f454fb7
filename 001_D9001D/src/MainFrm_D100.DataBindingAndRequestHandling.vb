' Fills the main form's combo boxes with their option lists and default selections, disables the
' exercise-schedule controls at load, and runs the queued work selected by RequestType.
' DataBndConfig first calls SetRelatedDataBind to load the unit-function list for the current
' DeviceType, then sets the general defaults and ends with RfrshDisplydVal. The other binding
' methods each cover one area: digital inputs, digital outputs, analog senders, the harmonics
' channel and the user-page parameters. Each runs in its own Try block, so an exception ends that
' method's remaining steps without affecting the others. HandleRequest clears FastRqstRspns, runs
' the selected action, clears RequestPending, and for most request types restarts PollingTimer.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports D9001D.ModBusRam
Imports D9001D.MBVariable
Imports D9001D.GnrlCnst

Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form

#Region "DataBind Functions"

    ''' <summary>
    ''' Sets the default state of the configuration page. The unit-function list is loaded before
    ''' the other defaults are applied, and the displayed values are refreshed only at the end. If
    ''' any step throws, the steps after it are skipped.
    ''' </summary>
    Private Sub DataBndConfig()
        Try
            CmbBx_Cnfg_GDefDsply.SelectedIndex = 0
            CmbBx_Cnfg_Lng.SelectedIndex = 0
            ' Depends on DeviceType, so DeviceType must already hold its final value when this
            ' runs.
            SetRelatedDataBind()

            'M.1.a.i.1.1 Master-Slave Mode & Hardware Related Combo Boxes on Device Settings (M.1.a.i.1)
            'M.1.a.i.1.1.2 Exercise Mode
            ChckBx_Cnfg_MdExrOnLd.Enabled = False
            ' Seven exercise slots follow, each with a week combo, a day combo and start-time and
            ' duration pickers. Every slot is reset to its first entry and disabled until enabled
            ' elsewhere.
            CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            CmbBx_Cnfg_MdExrPrd.Enabled = False
            CmbBx_Cnfg_MdExrWk1.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk1.Enabled = False
            CmbBx_Cnfg_MdExrDay1.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay1.Enabled = False
            DtTmPckr_ExrStrTm1.Enabled = False
            DtTmPckr_ExrDrtTm1.Enabled = False
            CmbBx_Cnfg_MdExrWk2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk2.Enabled = False
            CmbBx_Cnfg_MdExrDay2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay2.Enabled = False
            DtTmPckr_ExrStrTm2.Enabled = False
            DtTmPckr_ExrDrtTm2.Enabled = False
            CmbBx_Cnfg_MdExrWk3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk3.Enabled = False
            CmbBx_Cnfg_MdExrDay3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay3.Enabled = False
            DtTmPckr_ExrStrTm3.Enabled = False
            DtTmPckr_ExrDrtTm3.Enabled = False
            CmbBx_Cnfg_MdExrWk4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk4.Enabled = False
            CmbBx_Cnfg_MdExrDay4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay4.Enabled = False
            DtTmPckr_ExrStrTm4.Enabled = False
            DtTmPckr_ExrDrtTm4.Enabled = False
            CmbBx_Cnfg_MdExrWk5.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk5.Enabled = False
            DtTmPckr_ExrStrTm5.Enabled = False
            DtTmPckr_ExrDrtTm5.Enabled = False
            CmbBx_Cnfg_MdExrDay5.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay5.Enabled = False
            CmbBx_Cnfg_MdExrWk6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk6.Enabled = False
            CmbBx_Cnfg_MdExrDay6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay6.Enabled = False
            DtTmPckr_ExrStrTm6.Enabled = False
            DtTmPckr_ExrDrtTm6.Enabled = False
            CmbBx_Cnfg_MdExrWk7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk7.Enabled = False
            CmbBx_Cnfg_MdExrDay7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay7.Enabled = False
            DtTmPckr_ExrStrTm7.Enabled = False
            DtTmPckr_ExrDrtTm7.Enabled = False
            'M.1.a.i.1.1.3 Mains Connection Type Selection
            CmbBx_Cnfg_Mains_ConTyp.SelectedIndex = 0
            ' Shows a fixed picture that matches selection index 0. Changing the default index
            ' above without changing this image leaves the picture and the selection out of step.
            PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
            'M.1.a.i.1.1.4 Generator Connection Type Selection
            CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 0
            PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
            'M.1.a.i.1.1.6 Unbalance Voltage Action
            CmbBx_Cnfg_GnUnBlAct.SelectedIndex = 0
            'M.1.a.i.1.1.7 OverCurrent Action
            CmbBx_Cnfg_GnOvrCurAct.SelectedIndex = 0
            'M.1.a.i.1.1.8 UnBalance Current Action
            CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex = 0
            'M.1.a.i.1.1.10 Modem Selection
            CmbBx_Cnfg_MdmSlct.SelectedIndex = 0
            'M.1.a.i.1.1.11 Modem Baud
            CmbBx_Cnfg_MdmBaud.SelectedIndex = 0

            'M.1.a.i.2 Device Settings Data Bind
            'M.1.a.i.2.1 Mains Fault Settings (GB_OptTyp)
            'M.1.a.i.2.1.6 Pol. Num for Rpm Calc
            CmbBx_PolNum_Rpm.SelectedIndex = 0

            'M.1.a.i.2.3 Load Shedding
            CmbBx_LosSgnl_AlrmLvl.SelectedIndex = 0

            'M.1.a.i.2.6 Maintenance Settings
            CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex = 0

            'M.1.a.i.2.8 CAN-BUS Settings
            CmbBx_EngBrnd_J1939.Items.Clear()
            ' The J1939 brand and ECU-type lists are cleared before they are filled, so calling
            ' this again replaces them instead of appending duplicates.
            CmbBx_EngBrnd_J1939.Items.AddRange(J1939EngineBrandStr)
            CmbBx_EcuTyp_J1939.Items.Clear()
            CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)
            CmbBx_EngBrnd_J1939.SelectedIndex = 0
            CmbBx_EcuTyp_J1939.SelectedIndex = 0

            CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0

            ' Runs after every default is set, so the refresh reads the final control state.
            Call RfrshDisplydVal()

            '//M.1.a.i.1 Device Settings
        Catch ex As Exception
            If 0 Then MsgBox("DataBndConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Turns AsciiOnly off on each MaskedTextBox found on the digital-input configuration tabs, so
    ''' the name fields accept non-ASCII text. Only the first child container of each tab page is
    ''' searched. A page with no child controls throws, which stops the scan for the remaining
    ''' pages.
    ''' </summary>
    Private Sub DigInStrASCII()
        Try
            Dim TbCntrl_TmpTbCntrl As New TabControl

            TbCntrl_TmpTbCntrl = TbCntrl_DigINCnfg
            Dim Ix As Byte = 0
            For Each TbPg As TabPage In TbCntrl_TmpTbCntrl.TabPages
                ' Controls(0) is the container that holds each page's input fields. Controls
                ' nested deeper than that container are not visited.
                For Each Ctrl As Control In TbPg.Controls(0).Controls
                    If TypeOf Ctrl Is MaskedTextBox Then
                        Dim TmpTxtBx As MaskedTextBox = CType(Ctrl, MaskedTextBox)
                        TmpTxtBx.AsciiOnly = False
                    End If
                Next
            Next
        Catch ex As Exception
            If 0 Then MsgBox("DigInStrASCII() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the digital-input combos on the standard page by matching a name fragment. The
    ''' function combo gets DigINDefStr and each property combo gets its own InCnfgStr entry. Items
    ''' are appended to whatever the combo already holds.
    ''' </summary>
    Private Sub DataBndDigIN()
        Try
            Dim Ix As Integer
            Dim TbPg_Arry(5) As TabPage
            TbPg_Arry(0) = TbPg_DigINStd1Cnfg

            ' Only slot 0 of TbPg_Arry is assigned, and the loop visits only that slot.
            For Ix = 0 To 0
                For Each Ctrl As Control In TbPg_Arry(Ix).Controls(0).Controls
                    If TypeOf Ctrl Is ComboBox Then
                        ' InStr returns the 1-based position of the fragment, or 0 when it is
                        ' absent, and any nonzero result counts as True. For example,
                        ' "CmbBx_Cnfg_Fnc_DigIN3" contains the fragment at position 1, so it
                        ' matches. The first branch that matches wins.
                        If InStr(Ctrl.Name, "CmbBx_Cnfg_Fnc_DigIN") Then
                            Dim TmpCmbBx As ComboBox = CType(Ctrl, ComboBox)
                            TmpCmbBx.Items.AddRange(DigINDefStr)
                            ' The function combo defaults to its second entry, while every
                            ' property combo below defaults to index 0.
                            TmpCmbBx.SelectedIndex = 1
                        ElseIf InStr(Ctrl.Name, "CmbBx_Cnfg_Ltch_DigIN") Then
                            Dim TmpCmbBx As ComboBox = CType(Ctrl, ComboBox)
                            ' InCnfgStr is indexed 1 to 6 here: latch, alarm, sample, contact,
                            ' switch and input delay, in that order.
                            TmpCmbBx.Items.AddRange(InCnfgStr(1))
                            TmpCmbBx.SelectedIndex = 0
                        ElseIf InStr(Ctrl.Name, "CmbBx_Cnfg_Alrm_DigIN") Then
                            Dim TmpCmbBx As ComboBox = CType(Ctrl, ComboBox)
                            TmpCmbBx.Items.AddRange(InCnfgStr(2))
                            TmpCmbBx.SelectedIndex = 0
                        ElseIf InStr(Ctrl.Name, "CmbBx_Cnfg_Smpl_DigIN") Then
                            Dim TmpCmbBx As ComboBox = CType(Ctrl, ComboBox)
                            TmpCmbBx.Items.AddRange(InCnfgStr(3))
                            TmpCmbBx.SelectedIndex = 0
                        ElseIf InStr(Ctrl.Name, "CmbBx_Cnfg_Cntc_DigIN") Then
                            Dim TmpCmbBx As ComboBox = CType(Ctrl, ComboBox)
                            TmpCmbBx.Items.AddRange(InCnfgStr(4))
                            TmpCmbBx.SelectedIndex = 0
                        ElseIf InStr(Ctrl.Name, "CmbBx_Cnfg_Swtc_DigIN") Then
                            Dim TmpCmbBx As ComboBox = CType(Ctrl, ComboBox)
                            TmpCmbBx.Items.AddRange(InCnfgStr(5))
                            TmpCmbBx.SelectedIndex = 0
                        ElseIf InStr(Ctrl.Name, "CmbBx_Cnfg_IDly_DigIN") Then
                            Dim TmpCmbBx As ComboBox = CType(Ctrl, ComboBox)
                            TmpCmbBx.Items.AddRange(InCnfgStr(6))
                            TmpCmbBx.SelectedIndex = 0
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            If 0 Then MsgBox("MainFrm_D100/DataBndDigIN() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the output-function option list and loads it into every matching function combo on
    ''' the standard output page.
    ''' </summary>
    Private Sub DataBndDigOUT()
        Try
            Dim Ix As Integer
            Dim TbPg_Arry(3) As TabPage
            TbPg_Arry(0) = TbPg_DigOUTStdCnfg

            ' AlarmsStringForOutPuts receives the same four lists in the same order as the combos
            ' below. When it starts empty, a combo's SelectedIndex and a position in this list
            ' refer to the same entry.
            AlarmsStringForOutPuts.AddRange(DigOUTDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTShtDwnDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTLdDmpDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTWarnDefStr)

            For Ix = 0 To 0
                For Each Ctrl As Control In TbPg_Arry(Ix).Controls(0).Controls
                    If TypeOf Ctrl Is ComboBox Then
                        If InStr(Ctrl.Name, "CmbBx_Cnfg_Fnc_DigOUT") Then
                            Dim TmpCmbBx As ComboBox = CType(Ctrl, ComboBox)
                            ' The default, shutdown, load-dump and warning groups are
                            ' concatenated. For example, if the default group has n entries, the
                            ' first shutdown entry sits at index n.
                            TmpCmbBx.Items.AddRange(DigOUTDefStr)
                            TmpCmbBx.Items.AddRange(DigOUTShtDwnDefStr)
                            TmpCmbBx.Items.AddRange(DigOUTLdDmpDefStr)
                            TmpCmbBx.Items.AddRange(DigOUTWarnDefStr)
                            TmpCmbBx.SelectedIndex = 0
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            If 0 Then MsgBox("  DataBndDigOUT() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the three analog senders in the same way: the sender type from SenderNameStr, and the
    ''' alarm type, alarm handling and open-circuit alarm combos from SndCnfgStr entries 2, 3 and 4.
    ''' Each combo starts at index 0, and items are appended without clearing.
    ''' </summary>
    Private Sub DataBndAnIN()
        Try
            CmbBx_SndTyp_Snd1.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd1.SelectedIndex = 0

            CmbBx_AlrmTyp_Snd1.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd1.SelectedIndex = 0

            CmbBx_AlrmHndl_Snd1.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd1.SelectedIndex = 0

            CmbBx_OpnAlrm_Snd1.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd1.SelectedIndex = 0


            CmbBx_SndTyp_Snd2.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd2.SelectedIndex = 0

            CmbBx_AlrmTyp_Snd2.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd2.SelectedIndex = 0

            CmbBx_AlrmHndl_Snd2.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd2.SelectedIndex = 0

            CmbBx_OpnAlrm_Snd2.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd2.SelectedIndex = 0


            CmbBx_SndTyp_Snd3.Items.AddRange(SenderNameStr)
            CmbBx_SndTyp_Snd3.SelectedIndex = 0

            CmbBx_AlrmTyp_Snd3.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd3.SelectedIndex = 0

            CmbBx_AlrmHndl_Snd3.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd3.SelectedIndex = 0

            CmbBx_OpnAlrm_Snd3.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd3.SelectedIndex = 0

        Catch ex As Exception
            If 0 Then MsgBox("DataBndAnIN() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the harmonic channel labels and selects the stored HarmChnIx.
    ''' </summary>
    Private Sub DataBndMisc()
        Try
            CmbBx_HarmChnIx.Items.AddRange(HarmLableStr)
            ' If HarmChnIx is outside the label list, setting it throws, and the Catch leaves the
            ' combo with no selection.
            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
        Catch ex As Exception
            If 0 Then MsgBox("DataBndMisc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the same parameter list into the twelve user-page combos, restores each combo's saved
    ''' index from UsrPgPrmIxBuf slots 0 to 11, and then updates the matching shadow labels.
    ''' </summary>
    Private Sub DataBindUsrPg()
        Try
            'CmbBx_Scd_UsrPg_Prm1
            CmbBx_Scd_UsrPg_Prm1.Items.Clear()
            ' Clearing first means each rebind starts from a fresh copy of UsrPgPrmStr.
            CmbBx_Scd_UsrPg_Prm1.Items.AddRange(UsrPgPrmStr)
            ' Each stored index should lie inside UsrPgPrmStr. A combo whose index is outside it
            ' is left with no selection, and the later combos and the shadow-label loop still run.
            SetUsrPgCmbIx(CmbBx_Scd_UsrPg_Prm1, UsrPgPrmIxBuf(0))
            'CmbBx_Scd_UsrPg_Prm2
            CmbBx_Scd_UsrPg_Prm2.Items.Clear()
            CmbBx_Scd_UsrPg_Prm2.Items.AddRange(UsrPgPrmStr)
            SetUsrPgCmbIx(CmbBx_Scd_UsrPg_Prm2, UsrPgPrmIxBuf(1))
            'CmbBx_Scd_UsrPg_Prm3
            CmbBx_Scd_UsrPg_Prm3.Items.Clear()
            CmbBx_Scd_UsrPg_Prm3.Items.AddRange(UsrPgPrmStr)
            SetUsrPgCmbIx(CmbBx_Scd_UsrPg_Prm3, UsrPgPrmIxBuf(2))
            'CmbBx_Scd_UsrPg_Prm4
            CmbBx_Scd_UsrPg_Prm4.Items.Clear()
            CmbBx_Scd_UsrPg_Prm4.Items.AddRange(UsrPgPrmStr)
            SetUsrPgCmbIx(CmbBx_Scd_UsrPg_Prm4, UsrPgPrmIxBuf(3))
            'CmbBx_Scd_UsrPg_Prm5
            CmbBx_Scd_UsrPg_Prm5.Items.Clear()
            CmbBx_Scd_UsrPg_Prm5.Items.AddRange(UsrPgPrmStr)
            SetUsrPgCmbIx(CmbBx_Scd_UsrPg_Prm5, UsrPgPrmIxBuf(4))
            'CmbBx_Scd_UsrPg_Prm6
            CmbBx_Scd_UsrPg_Prm6.Items.Clear()
            CmbBx_Scd_UsrPg_Prm6.Items.AddRange(UsrPgPrmStr)
            SetUsrPgCmbIx(CmbBx_Scd_UsrPg_Prm6, UsrPgPrmIxBuf(5))
            'CmbBx_Scd_UsrPg_Prm7
            CmbBx_Scd_UsrPg_Prm7.Items.Clear()
            CmbBx_Scd_UsrPg_Prm7.Items.AddRange(UsrPgPrmStr)
            SetUsrPgCmbIx(CmbBx_Scd_UsrPg_Prm7, UsrPgPrmIxBuf(6))
            'CmbBx_Scd_UsrPg_Prm8
            CmbBx_Scd_UsrPg_Prm8.Items.Clear()
            CmbBx_Scd_UsrPg_Prm8.Items.AddRange(UsrPgPrmStr)
            SetUsrPgCmbIx(CmbBx_Scd_UsrPg_Prm8, UsrPgPrmIxBuf(7))
            'CmbBx_Scd_UsrPg_Prm9
            CmbBx_Scd_UsrPg_Prm9.Items.Clear()
            CmbBx_Scd_UsrPg_Prm9.Items.AddRange(UsrPgPrmStr)
            SetUsrPgCmbIx(CmbBx_Scd_UsrPg_Prm9, UsrPgPrmIxBuf(8))
            'CmbBx_Scd_UsrPg_Prm10
            CmbBx_Scd_UsrPg_Prm10.Items.Clear()
            CmbBx_Scd_UsrPg_Prm10.Items.AddRange(UsrPgPrmStr)
            SetUsrPgCmbIx(CmbBx_Scd_UsrPg_Prm10, UsrPgPrmIxBuf(9))
            'CmbBx_Scd_UsrPg_Prm11
            CmbBx_Scd_UsrPg_Prm11.Items.Clear()
            CmbBx_Scd_UsrPg_Prm11.Items.AddRange(UsrPgPrmStr)
            SetUsrPgCmbIx(CmbBx_Scd_UsrPg_Prm11, UsrPgPrmIxBuf(10))
            'CmbBx_Scd_UsrPg_Prm12
            CmbBx_Scd_UsrPg_Prm12.Items.Clear()
            CmbBx_Scd_UsrPg_Prm12.Items.AddRange(UsrPgPrmStr)
            SetUsrPgCmbIx(CmbBx_Scd_UsrPg_Prm12, UsrPgPrmIxBuf(11))

            ' Shadow labels receive the raw buffered index, even for a slot whose combo skipped
            ' that index as out of range.
            For Ix As Integer = 0 To 11
                SetUsrPgSdwLblIx(Ix, UsrPgPrmIxBuf(Ix))
            Next
        Catch ex As Exception
            If 0 Then MsgBox(" DataBindUsrPg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Applies PrmIx only when it lies between -1 and Items.Count - 1. A value of -1 clears the
    ''' selection. For example, with 20 items, 5 selects the sixth entry, while 20 or -2 leaves the
    ''' current selection unchanged.
    ''' </summary>
    Private Sub SetUsrPgCmbIx(ByVal Cmb As ComboBox, ByVal PrmIx As Integer)
        If PrmIx >= -1 AndAlso PrmIx < Cmb.Items.Count Then
            Cmb.SelectedIndex = PrmIx
        End If
    End Sub

#End Region

#Region "Related DataBind Functions"

    ''' <summary>
    ''' Chooses the unit-function list by DeviceType. Type 1 loads UntFunct_D7, and types 2 and 4
    ''' load UntFunct_D5; in both cases the first entry is selected. Type 0 and any other value
    ''' leave the combo as it is.
    ''' </summary>
    Private Sub SetRelatedDataBind()
        Try
            Select Case DeviceType
                Case 1
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(UntFunct_D7)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0
                Case 0
                Case 2, 4
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(UntFunct_D5)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0
            End Select
        Catch ex As Exception
            If 0 Then MsgBox("SetRelatedDataBind() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

#Region "Related Functions"


    ''' <summary>
    ''' Copies the value pairs for one sender type into row SndPgIxTmp of SndTable. Each pair fills
    ''' one counter slot, with the key in column 0 and the value in column 1.
    ''' </summary>
    Private Sub FindIndexSetSenderTable(ByVal SndInpTypeStr As String, ByVal SndPgIxTmp As Integer)
        'SndTable
        Try
            Dim SndTypIx As Integer = -1

            ' The loop scans the whole dictionary, so if several entries share the same name, the
            ' last match found sets SndTypIx.
            For Each pair As KeyValuePair(Of Integer, String) In allSenderDict
                If pair.Value = SndInpTypeStr Then
                    SndTypIx = pair.Key
                End If
            Next

            ' An unknown name leaves SndTypIx at -1, and the table row is left untouched.
            If SndTypIx <> -1 Then
                Dim counter As Integer = 0
                ' Pairs are written in enumeration order starting at counter 0. Slots beyond the
                ' number of pairs keep their old contents, and a bounds error stops the copy
                ' partway, leaving the earlier slots already written.
                For Each innerpair As KeyValuePair(Of Integer, Integer) In listOfSenderValuesDict(SndTypIx)
                    SndTable(SndPgIxTmp, counter, 0) = innerpair.Key
                    SndTable(SndPgIxTmp, counter, 1) = innerpair.Value
                    counter = counter + 1
                Next
            End If

        Catch ex As Exception
            If 0 Then MessageBox.Show("MainFrm_D500/FindIndexSetSenderTable()-->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the Y-axis maximum of the THD chart and picks the grid spacing from it. For example, a
    ''' maximum of 40 gives a spacing of 5, or 8 grid steps, and 100 gives a spacing of 10, or 10
    ''' steps.
    ''' </summary>
    Private Sub SetScale_THD_Graph(ByVal ScaleIx As Integer)
        THDChart.ChartAreas(0).AxisY.Maximum = ScaleIx
        ' The two branches together cover every value, so a spacing is always assigned.
        If ScaleIx <= 40 Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 5
        ElseIf ScaleIx > 40 Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 10
        End If
    End Sub

    ''' <summary>
    ''' Runs the action chosen by RequestType. Each case clears FastRqstRspns before the action and
    ''' RequestPending after it. Cases 1 and 10 do not restart PollingTimer, and any other
    ''' RequestType does nothing. With no Try block here, an exception from an action reaches the
    ''' caller before RequestPending is cleared.
    ''' </summary>
    Private Sub HandleRequest()
        Select Case RequestType
            Case 0
                FastRqstRspns = False
                ChngHarmChn()
                RequestPending = False
                PollingTimer.Start()
                ' Only this case re-enables the harmonic channel buttons, once the channel change
                ' has finished.
                BtnHarmChn_Enbl(True)
            Case 1
                FastRqstRspns = False
                ' The password is asked for only when protection is on and configuration mode is
                ' not yet active. Once CheckPassWord succeeds, it sets CnfgModeEnable, so later
                ' tab changes skip the prompt.
                If PassPrtctEnbl And Not CnfgModeEnable Then
                    If CheckPassWord() Then
                        ' CheckPassWord has already switched to tab 1 or tab 0. This call then
                        ' moves to the tab that was actually requested.
                        SlctMainTab(MainTabIx)
                    Else
                        SlctMainTab(0)
                    End If
                Else
                    SlctMainTab(MainTabIx)
                End If
                RequestPending = False
            Case 2
                FastRqstRspns = False
                ReadFromDevice()
                RequestPending = False
                PollingTimer.Start()
            Case 3
                FastRqstRspns = False
                ReadFromFile()
                RequestPending = False
                PollingTimer.Start()
            Case 4
                FastRqstRspns = False
                WriteToDevice()
                RequestPending = False
                PollingTimer.Start()
            Case 5
                FastRqstRspns = False
                WriteToFile()
                RequestPending = False
                PollingTimer.Start()
            Case 6
                FastRqstRspns = False
                CountersReset(CounterResetIndex)
                RequestPending = False
                PollingTimer.Start()
            Case 7
                FastRqstRspns = False
                EventRead()
                RequestPending = False
                PollingTimer.Start()
            Case 8
                FastRqstRspns = False
                EventWriteToFile()
                RequestPending = False
                PollingTimer.Start()
            Case 9
                FastRqstRspns = False
                SetDeviceTime()
                RequestPending = False
                PollingTimer.Start()
            Case 10
                FastRqstRspns = False
                ' The polling timer is not restarted after a boot-mode request.
                SetDeviceBootMode()
                RequestPending = False
            Case 11
                FastRqstRspns = False
                OpenConnectionFrame()
                RequestPending = False
                PollingTimer.Start()
            Case 12
                FastRqstRspns = False
                SendSimulateButton(SimButton)
                RequestPending = False
                PollingTimer.Start()
            Case 13
                FastRqstRspns = False
                WriteMainsCounters(CounterSetAddr, CounterSetVal)
                RequestPending = False
                PollingTimer.Start()
            Case 14
                FastRqstRspns = False
                LngReadFromDevice()
                RequestPending = False
                PollingTimer.Start()
            Case 15
                FastRqstRspns = False
                WriteLngToFile()
                RequestPending = False
                PollingTimer.Start()
            Case 16
                FastRqstRspns = False
                UploadLanguage()
                RequestPending = False
                PollingTimer.Start()
            Case 17
                FastRqstRspns = False
                UploadUserOutputs()
                RequestPending = False
                PollingTimer.Start()
        End Select
    End Sub

    ''' <summary>
    ''' Shows the password dialog modally and reads whether the entry matched. A match switches to
    ''' tab 1 and turns configuration mode on. A mismatch returns to tab 0 and turns it off, so a
    ''' failed attempt also ends a configuration session that was already open.
    ''' </summary>
    Private Function CheckPassWord() As Boolean
        Dim Flg_RetVal As Boolean = False

        passForm.ShowDialog()
        If passForm.GetSetPassMatch Then
            SlctMainTab(1)
            CnfgModeEnable = True
            Flg_RetVal = True
        Else
            SlctMainTab(0)
            CnfgModeEnable = False
            Flg_RetVal = False
        End If

        Return Flg_RetVal
    End Function

#End Region

End Class
End Namespace
