' Fills the configuration screen's combo boxes with option lists taken from ModBusRam and sets
' their starting selections. It also disables the seven exercise-schedule slots and shows a
' connection-type picture for mains and generator. The digital input and output methods walk each
' listed tab page's first child container and pick combo boxes by a substring of their name.
' FindIndexSetSenderTable turns a sender name into an id through allSenderDict and copies that
' sender's key/value pairs into SndTable. Every method wraps its work in Try/Catch: a failing step
' skips the rest of that method, and the error is shown only when DebugStatus is true.
Imports System.Xml.Serialization
Imports System.Resources
Imports System.Security.Permissions

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the defaults for the general configuration page. SetRelatedDataBind runs first so the
    ''' unit-functionality list is filled before anything else. RfrshDisplydVal runs last, once
    ''' every default is in place. Setting SelectedIndex = 0 on an empty combo throws, which jumps
    ''' to the Catch and skips all later lines, including the refresh.
    ''' </summary>
    Private Sub DataBndConfig()
        Try
            CmbBx_Cnfg_GDefDsply.SelectedIndex = 0
            CmbBx_Cnfg_Lng.SelectedIndex = 0
            ' Fills CmbBx_Cnfg_UntFnctntly for the current DeviceType. For D700 that combo is left
            ' as it was.
            SetRelatedDataBind()
            '-----------------GSM Experiment Program
            ChckBx_Cnfg_MdExrOnLd.Enabled = False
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
            '---Mains
            CmbBx_Cnfg_Mains_ConTyp.SelectedIndex = 0
            ' Mains and generator get the same resource image, assigned directly next to their
            ' index-0 reset.
            PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
            '---GEN
            CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 0
            PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
            CmbBx_Cnfg_GnUnBlAct.SelectedIndex = 0
            CmbBx_Cnfg_GnOvrCurAct.SelectedIndex = 0
            CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex = 0
            CmbBx_Cnfg_GnEarthCurChn.SelectedIndex = 0
            CmbBx_Cnfg_GnEarthCurAlmLvl.SelectedIndex = 0
            CmbBx_Cnfg_MdmSlct.SelectedIndex = 0
            CmbBx_Cnfg_MdmBaud.SelectedIndex = 0
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = 0
            CmbBx_PolNum_Rpm.SelectedIndex = 0
            CmbBx_LosSgnl_AlrmLvl.SelectedIndex = 0
            CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex = 0

            ' The two J1939 lists are cleared before they are filled. A second call therefore
            ' leaves one copy of each entry. Most other lists in this file are only appended to.
            CmbBx_EngBrnd_J1939.Items.Clear()
            CmbBx_EngBrnd_J1939.Items.AddRange(ModBusRam.J1939EngineBrandStr)
            CmbBx_EcuTyp_J1939.Items.Clear()
            CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939EngineTypeStr)
            CmbBx_EngBrnd_J1939.SelectedIndex = 0
            CmbBx_EcuTyp_J1939.SelectedIndex = 0

            CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0

            Call RfrshDisplydVal()

        Catch ex As Exception
            ' When DebugStatus is false the exception is dropped with no message.
            If DebugStatus Then
                MsgBox("DataBndConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try


    End Sub
    ''' <summary>
    ''' Turns off AsciiOnly on every MaskedTextBox that sits directly in the first child container
    ''' of each TbCntrl_DigINCnfg page. Controls nested deeper are not reached.
    ''' </summary>
    Private Sub DigInStrASCII()
        Try
            Dim TbInTmp As New TabControl
            TbInTmp = TbCntrl_DigINCnfg
            Dim idx As Byte = 0

            For Each TPg As TabPage In TbInTmp.TabPages
                ' Controls(0) needs at least one child on each page. A page with none throws, and
                ' the loop stops for all pages after it.
                For Each ctrl As Control In TPg.Controls(0).Controls
                    If TypeOf (ctrl) Is MaskedTextBox Then
                        Dim txtTmp As MaskedTextBox = ctrl
                        txtTmp.AsciiOnly = False
                    End If
                Next
            Next
        Catch ex As Exception
            If DebugStatus Then
                MsgBox("DigInStrASCII() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Fills the digital-input combo boxes on six fixed pages. Each combo is chosen by the name
    ''' fragment it contains. AddRange appends without clearing, so calling this again repeats every
    ''' entry.
    ''' </summary>
    Private Sub DataBndDigIN()
        Try
            Dim TbCntrlTmp(5) As TabPage

            TbCntrlTmp(0) = TbPg_DigINStd1Cnfg
            TbCntrlTmp(1) = TbPg_DigINStd2Cnfg
            TbCntrlTmp(2) = TbPg_DigINExt1Cnfg
            TbCntrlTmp(3) = TbPg_DigINExt2Cnfg
            TbCntrlTmp(4) = TbPg_DigINExt3Cnfg
            TbCntrlTmp(5) = TbPg_DigINExt4Cnfg

            Dim idx As Integer


            For idx = 0 To 5
                For Each ctrl As Control In TbCntrlTmp(idx).Controls(0).Controls
                    If TypeOf (ctrl) Is ComboBox Then
                        ' InStr returns the 1-based position of the fragment, or 0 if it is
                        ' absent. Any non-zero result converts to True. If a name contained two
                        ' fragments, the first matching branch in this chain would win.
                        If InStr(ctrl.Name, "CmbBx_Cnfg_Fnc_DigIN") Then
                            Dim cmbBxTmp As ComboBox = ctrl
                            cmbBxTmp.Items.AddRange(ModBusRam.DigINDefStr)
                            ' Function combos start at index 1, unlike the other input combos,
                            ' which start at 0. DigINDefStr needs at least two entries or this
                            ' line throws.
                            cmbBxTmp.SelectedIndex = 1
                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_Ltch_DigIN") Then
                            Dim cmbBxTmp As ComboBox = ctrl
                            ' InCnfgStr(1) through InCnfgStr(6) go, in that order, to the Ltch,
                            ' Alrm, Smpl, Cntc, Swtc and IDly combos.
                            cmbBxTmp.Items.AddRange(ModBusRam.InCnfgStr(1))
                            cmbBxTmp.SelectedIndex = 0
                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_Alrm_DigIN") Then
                            Dim cmbBxTmp As ComboBox = ctrl
                            cmbBxTmp.Items.AddRange(ModBusRam.InCnfgStr(2))
                            cmbBxTmp.SelectedIndex = 0
                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_Smpl_DigIN") Then
                            Dim cmbBxTmp As ComboBox = ctrl
                            cmbBxTmp.Items.AddRange(ModBusRam.InCnfgStr(3))
                            cmbBxTmp.SelectedIndex = 0
                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_Cntc_DigIN") Then
                            Dim cmbBxTmp As ComboBox = ctrl
                            cmbBxTmp.Items.AddRange(ModBusRam.InCnfgStr(4))
                            cmbBxTmp.SelectedIndex = 0
                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_Swtc_DigIN") Then
                            Dim cmbBxTmp As ComboBox = ctrl
                            cmbBxTmp.Items.AddRange(ModBusRam.InCnfgStr(5))
                            cmbBxTmp.SelectedIndex = 0
                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_IDly_DigIN") Then
                            Dim cmbBxTmp As ComboBox = ctrl
                            cmbBxTmp.Items.AddRange(ModBusRam.InCnfgStr(6))
                            cmbBxTmp.SelectedIndex = 0
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            If DebugStatus Then
                MsgBox("DataBndDigIN() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Fills every function combo on four digital-output pages. It also builds
    ''' AlarmsStringForOutPuts from the same four lists.
    ''' </summary>
    Private Sub DataBndDigOUT()
        Try
            Dim TbCntrlTmp(3) As TabPage

            TbCntrlTmp(0) = TbPg_DigOUTStdCnfg
            TbCntrlTmp(1) = TbPg_DigOUTExt1Cnfg
            TbCntrlTmp(2) = TbPg_DigOUTExt2Cnfg
            TbCntrlTmp(3) = TbPg_DigOUTLedCnfg

            ' The lists are appended in the same order each combo receives them. Starting from an
            ' empty list, combo index N matches AlarmsStringForOutPuts item N. Example: if
            ' DigOUTDefStr held 10 entries, index 10 would be the first DigOUTShtDwnDefStr entry.
            ' Nothing clears this list here, so a second call would double it and break that
            ' match.
            AlarmsStringForOutPuts.AddRange(ModBusRam.DigOUTDefStr)
            AlarmsStringForOutPuts.AddRange(ModBusRam.DigOUTShtDwnDefStr)
            AlarmsStringForOutPuts.AddRange(ModBusRam.DigOUTLdDmpDefStr)
            AlarmsStringForOutPuts.AddRange(ModBusRam.DigOUTWarnDefStr)


            Dim idx As Integer
            For idx = 0 To 3
                For Each ctrl As Control In TbCntrlTmp(idx).Controls(0).Controls
                    If TypeOf (ctrl) Is ComboBox Then
                        ' Only combos whose name contains CmbBx_Cnfg_Fnc_DigOUT are filled. Other
                        ' combos on these pages are left untouched.
                        If InStr(ctrl.Name, "CmbBx_Cnfg_Fnc_DigOUT") Then
                            Dim cmbBxTmp As ComboBox = ctrl
                            cmbBxTmp.Items.AddRange(ModBusRam.DigOUTDefStr)
                            cmbBxTmp.Items.AddRange(ModBusRam.DigOUTShtDwnDefStr)
                            cmbBxTmp.Items.AddRange(ModBusRam.DigOUTLdDmpDefStr)
                            cmbBxTmp.Items.AddRange(ModBusRam.DigOUTWarnDefStr)

                            cmbBxTmp.SelectedIndex = 0
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            If DebugStatus Then
                MsgBox("  DataBndDigOUT() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Gives each of the eight sender inputs the same four lists: sender names, then SndCnfgStr(2),
    ''' (3) and (4). Each combo then selects index 0. If a list is empty, the SelectedIndex line
    ''' throws and every later sender is skipped.
    ''' </summary>
    Private Sub DataBndAnIN()
        Try
            CmbBx_SndTyp_Snd1.Items.AddRange(ModBusRam.SenderNameStr)
            CmbBx_SndTyp_Snd1.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd1.Items.AddRange(ModBusRam.SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd1.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd1.Items.AddRange(ModBusRam.SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd1.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd1.Items.AddRange(ModBusRam.SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd1.SelectedIndex = 0

            CmbBx_SndTyp_Snd2.Items.AddRange(ModBusRam.SenderNameStr)
            CmbBx_SndTyp_Snd2.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd2.Items.AddRange(ModBusRam.SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd2.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd2.Items.AddRange(ModBusRam.SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd2.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd2.Items.AddRange(ModBusRam.SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd2.SelectedIndex = 0

            CmbBx_SndTyp_Snd3.Items.AddRange(ModBusRam.SenderNameStr)
            CmbBx_SndTyp_Snd3.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd3.Items.AddRange(ModBusRam.SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd3.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd3.Items.AddRange(ModBusRam.SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd3.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd3.Items.AddRange(ModBusRam.SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd3.SelectedIndex = 0

            CmbBx_SndTyp_Snd4.Items.AddRange(ModBusRam.SenderNameStr)
            CmbBx_SndTyp_Snd4.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd4.Items.AddRange(ModBusRam.SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd4.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd4.Items.AddRange(ModBusRam.SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd4.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd4.Items.AddRange(ModBusRam.SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd4.SelectedIndex = 0

            CmbBx_SndTyp_Snd5.Items.AddRange(ModBusRam.SenderNameStr)
            CmbBx_SndTyp_Snd5.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd5.Items.AddRange(ModBusRam.SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd5.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd5.Items.AddRange(ModBusRam.SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd5.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd5.Items.AddRange(ModBusRam.SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd5.SelectedIndex = 0

            CmbBx_SndTyp_Snd6.Items.AddRange(ModBusRam.SenderNameStr)
            CmbBx_SndTyp_Snd6.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd6.Items.AddRange(ModBusRam.SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd6.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd6.Items.AddRange(ModBusRam.SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd6.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd6.Items.AddRange(ModBusRam.SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd6.SelectedIndex = 0

            CmbBx_SndTyp_Snd7.Items.AddRange(ModBusRam.SenderNameStr)
            CmbBx_SndTyp_Snd7.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd7.Items.AddRange(ModBusRam.SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd7.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd7.Items.AddRange(ModBusRam.SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd7.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd7.Items.AddRange(ModBusRam.SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd7.SelectedIndex = 0

            CmbBx_SndTyp_Snd8.Items.AddRange(ModBusRam.SenderNameStr)
            CmbBx_SndTyp_Snd8.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd8.Items.AddRange(ModBusRam.SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd8.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd8.Items.AddRange(ModBusRam.SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd8.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd8.Items.AddRange(ModBusRam.SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd8.SelectedIndex = 0

        Catch ex As Exception
            If DebugStatus Then
                MsgBox("DataBndAnIN() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try


    End Sub
    Private Sub DataBndMisc()
        Try
            ' Appends HarmLableStr, then restores the saved HarmChnIx. An index beyond the list
            ' throws and is handled by the Catch.
            CmbBx_HarmChnIx.Items.AddRange(ModBusRam.HarmLableStr)
            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
        Catch ex As Exception
            If DebugStatus Then
                MsgBox("DataBndMisc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Clears and refills the twelve user-page parameter combos. Each selection is restored from
    ''' UsrPgPrmIxBuf: element 0 goes to Prm1 and element 11 to Prm12. Then each slot's label index
    ''' is updated.
    ''' </summary>
    Private Sub DataBindUsrPg()
        Try
            'Scd_UsrPg1
            CmbBx_Scd_UsrPg_Prm1.Items.Clear()
            CmbBx_Scd_UsrPg_Prm1.Items.AddRange(ModBusRam.UsrPgPrmStr)
            ' An element of UsrPgPrmIxBuf outside the list throws. All remaining combos and the
            ' label loop are then skipped.
            CmbBx_Scd_UsrPg_Prm1.SelectedIndex = UsrPgPrmIxBuf(0)
            'Scd_UsrPg2
            CmbBx_Scd_UsrPg_Prm2.Items.Clear()
            CmbBx_Scd_UsrPg_Prm2.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm2.SelectedIndex = UsrPgPrmIxBuf(1)
            'Scd_UsrPg3
            CmbBx_Scd_UsrPg_Prm3.Items.Clear()
            CmbBx_Scd_UsrPg_Prm3.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm3.SelectedIndex = UsrPgPrmIxBuf(2)
            'Scd_UsrPg4
            CmbBx_Scd_UsrPg_Prm4.Items.Clear()
            CmbBx_Scd_UsrPg_Prm4.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm4.SelectedIndex = UsrPgPrmIxBuf(3)
            'Scd_UsrPg5
            CmbBx_Scd_UsrPg_Prm5.Items.Clear()
            CmbBx_Scd_UsrPg_Prm5.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm5.SelectedIndex = UsrPgPrmIxBuf(4)
            'Scd_UsrPg6
            CmbBx_Scd_UsrPg_Prm6.Items.Clear()
            CmbBx_Scd_UsrPg_Prm6.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm6.SelectedIndex = UsrPgPrmIxBuf(5)
            'Scd_UsrPg7
            CmbBx_Scd_UsrPg_Prm7.Items.Clear()
            CmbBx_Scd_UsrPg_Prm7.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm7.SelectedIndex = UsrPgPrmIxBuf(6)
            'Scd_UsrPg8
            CmbBx_Scd_UsrPg_Prm8.Items.Clear()
            CmbBx_Scd_UsrPg_Prm8.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm8.SelectedIndex = UsrPgPrmIxBuf(7)
            'Scd_UsrPg9
            CmbBx_Scd_UsrPg_Prm9.Items.Clear()
            CmbBx_Scd_UsrPg_Prm9.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm9.SelectedIndex = UsrPgPrmIxBuf(8)
            'Scd_UsrPg10
            CmbBx_Scd_UsrPg_Prm10.Items.Clear()
            CmbBx_Scd_UsrPg_Prm10.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm10.SelectedIndex = UsrPgPrmIxBuf(9)
            'Scd_UsrPg11
            CmbBx_Scd_UsrPg_Prm11.Items.Clear()
            CmbBx_Scd_UsrPg_Prm11.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm11.SelectedIndex = UsrPgPrmIxBuf(10)
            'Scd_UsrPg12
            CmbBx_Scd_UsrPg_Prm12.Items.Clear()
            CmbBx_Scd_UsrPg_Prm12.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm12.SelectedIndex = UsrPgPrmIxBuf(11)

            Dim IxTmp As Integer
            ' This runs only after all twelve combos are set. It passes the slot number and its
            ' saved index, for example (0, UsrPgPrmIxBuf(0)).
            For IxTmp = 0 To 11
                SetUsrPgSdwLblIx(IxTmp, UsrPgPrmIxBuf(IxTmp))
            Next

        Catch ex As Exception
            If DebugStatus Then
                MsgBox(" DataBindUsrPg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    Private Sub SetRelatedDataBind()
        Try
            ' Only D710 and D500 change the unit-functionality list, each from its own string set.
            ' D700 and any other value fall through with no change.
            Select Case (DeviceType)
                Case eDeviceType.D710
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(ModBusRam.UntFunct_D7)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0
                Case eDeviceType.D700
                Case eDeviceType.D500
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(ModBusRam.UntFunct_D5)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0
            End Select
        Catch ex As Exception
            If DebugStatus Then
                MsgBox("SetRelatedDataBind() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Looks up a sender by its display name and copies that sender's value pairs into row set
    ''' SndPgIxTmp of SndTable.
    ''' </summary>
    Private Sub FindIndexSetSenderTable(ByVal SndInpTypeStr As String, ByVal SndPgIxTmp As Integer)
        ' -1 means the name was not found. In that case SndTable is left unchanged.
        Dim allSensorId As Integer = -1
        Try
            ' The loop does not stop at the first match. If two ids share the same name, the last
            ' one enumerated is used.
            For Each pair As KeyValuePair(Of Integer, String) In MainControlModule.allSenderDict

                If pair.Value = SndInpTypeStr Then
                    allSensorId = pair.Key
                End If
            Next

            If allSensorId <> -1 Then
                Dim index = 0
                ' Each pair fills one row: the key goes in column 0 and the value in column 1,
                ' starting at row 0. Example: three pairs fill rows 0, 1 and 2, and later rows
                ' keep their earlier contents. More pairs than SndTable's second dimension throws
                ' partway through the copy.
                For Each pair As KeyValuePair(Of Integer, Integer) In MainControlModule.listOfSenderValuesDict(allSensorId)
                    SndTable(SndPgIxTmp, index, 0) = pair.Key
                    SndTable(SndPgIxTmp, index, 1) = pair.Value
                    index = index + 1
                Next
            End If

        Catch ex As Exception
            If DebugStatus Then
                ' This method reports through MessageBox.Show with MBVariable.MsgBxPrgTitleStr and
                ' an error icon. The other methods use MsgBox with an information style.
                MessageBox.Show("MainFrmm/FindIndexSetSenderTable()-->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

End Class
End Namespace
