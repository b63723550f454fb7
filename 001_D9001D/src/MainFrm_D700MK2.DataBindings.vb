' Fills the form's combo boxes and related controls with item lists and default selections taken
' from shared string tables and buffers, so the configuration, I/O, sender, harmonics and
' user-page screens start from a known state. DataBndConfig sets the configuration-tab defaults,
' calls SetRelatedDataBind for the device-dependent list, and calls RfrshDisplydVal last. The
' digital input and output routines walk their tab pages and pick combo boxes by a substring of
' the control name. DataBindUsrPg restores twelve selections from UsrPgPrmIxBuf.
' FindIndexSetSenderTable copies one sender's value pairs into SndTable. Each routine catches its
' own exceptions, so a failure stops that routine partway without reaching the caller.
Imports D9001D.ModBusRam
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form


#Region "Device Info..."

#End Region

#Region "DataBindings..."

    ''' <summary>
    ''' Resets the configuration tab to defaults. SetRelatedDataBind runs before the exercise
    ''' controls are touched, and RfrshDisplydVal runs only after every assignment below has
    ''' succeeded. Setting SelectedIndex to 0 needs at least one item in each list; an empty list
    ''' throws ArgumentOutOfRangeException, and every control after it keeps its old state.
    ''' </summary>
    Private Sub DataBndConfig()
        ' Any exception jumps to the Catch, so the assignments after the failing one are skipped
        ' and the caller is not told.
        Try

            '(UGCFG) Tab Configuration tab
            CmbBx_Cnfg_GDefDsply.SelectedIndex = 0
            ' Default display and language both start at their first entry.
            CmbBx_Cnfg_Lng.SelectedIndex = 0

            '--------------------------------------------------------------
            'SetRelatedDataBind
            SetRelatedDataBind()

            'Exercise
            'UGCFG 312 'Exercise On
            ChckBx_Cnfg_MdExrOnLd.Enabled = False
            'UGCFG 313 'Exercise Period
            CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            ' Exercise period is forced to the first entry and locked. The seven exercise groups
            ' below all repeat one pattern: week and day set to index 0 and disabled, then the
            ' start and duration pickers disabled.
            CmbBx_Cnfg_MdExrPrd.Enabled = False

            'Exercise-1
            'UGCFG 314 'Exercise-1 Week-------------------------
            CmbBx_Cnfg_MdExrWk1.SelectedIndex = 0
            ' Exercise 1 week: first entry, not editable.
            CmbBx_Cnfg_MdExrWk1.Enabled = False
            'UGCFG 315 'Exercise-1 Day
            CmbBx_Cnfg_MdExrDay1.SelectedIndex = 0
            ' Exercise 1 day: first entry, not editable.
            CmbBx_Cnfg_MdExrDay1.Enabled = False
            'UGCFG 316 - 319 'ExerciserTime
            DtTmPckr_ExrStrTm1.Enabled = False
            ' Both time pickers for exercise 1 are only disabled; their values are left as they
            ' are.
            DtTmPckr_ExrDrtTm1.Enabled = False

            'Exercise-2
            'UGCFG 320 'Exercise-2 Week-------------------------
            CmbBx_Cnfg_MdExrWk2.SelectedIndex = 0
            ' Exercise 2 repeats the exercise 1 pattern.
            CmbBx_Cnfg_MdExrWk2.Enabled = False
            'UGCFG 321 'Exercise-2 Day
            CmbBx_Cnfg_MdExrDay2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay2.Enabled = False
            'UGCFG 322 -325 'ExerciserTime
            DtTmPckr_ExrStrTm2.Enabled = False
            ' Exercise 2 time pickers are disabled without changing their values.
            DtTmPckr_ExrDrtTm2.Enabled = False

            'Exercise-3
            'UGCFG 326 'Exercise-3 Week-------------------------
            CmbBx_Cnfg_MdExrWk3.SelectedIndex = 0
            ' Exercise 3 uses the same pattern.
            CmbBx_Cnfg_MdExrWk3.Enabled = False
            'UGCFG 327 'Exercise-3 Day
            CmbBx_Cnfg_MdExrDay3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay3.Enabled = False
            'UGCFG 328 -331 'ExerciserTime
            DtTmPckr_ExrStrTm3.Enabled = False
            ' Exercise 3 time pickers are disabled without changing their values.
            DtTmPckr_ExrDrtTm3.Enabled = False

            'Exercise-4
            'UGCFG 332 'Exercise-4 Week-------------------------
            CmbBx_Cnfg_MdExrWk4.SelectedIndex = 0
            ' Exercise 4 uses the same pattern.
            CmbBx_Cnfg_MdExrWk4.Enabled = False
            'UGCFG 333 'Exercise-4 Day
            CmbBx_Cnfg_MdExrDay4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay4.Enabled = False
            'UGCFG 334 -337 'ExerciserTime
            DtTmPckr_ExrStrTm4.Enabled = False
            ' Exercise 4 time pickers are disabled without changing their values.
            DtTmPckr_ExrDrtTm4.Enabled = False

            'Exercise-5
            'UGCFG 338 'Exercise-5 Week-------------------------
            CmbBx_Cnfg_MdExrWk5.SelectedIndex = 0
            ' In exercise 5 the time pickers are handled before the day box. The order makes no
            ' difference because each statement only sets its own control.
            CmbBx_Cnfg_MdExrWk5.Enabled = False
            'UGCFG 340 -343 'ExerciserTime
            DtTmPckr_ExrStrTm5.Enabled = False
            DtTmPckr_ExrDrtTm5.Enabled = False
            'UGCFG 339
            CmbBx_Cnfg_MdExrDay5.SelectedIndex = 0
            ' Exercise 5 day: first entry, not editable.
            CmbBx_Cnfg_MdExrDay5.Enabled = False

            'Exercise-6
            'UGCFG 344 'Exercise-6 Week-------------------------
            CmbBx_Cnfg_MdExrWk6.SelectedIndex = 0
            ' Exercise 6 uses the same pattern.
            CmbBx_Cnfg_MdExrWk6.Enabled = False
            'UGCFG 345
            CmbBx_Cnfg_MdExrDay6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay6.Enabled = False
            'UGCFG 346 -349 'ExerciserTime
            DtTmPckr_ExrStrTm6.Enabled = False
            ' Exercise 6 time pickers are disabled without changing their values.
            DtTmPckr_ExrDrtTm6.Enabled = False

            'Exercise-7
            'UGCFG 350 'Exercise-7 Week-------------------------
            CmbBx_Cnfg_MdExrWk7.SelectedIndex = 0
            ' Exercise 7 uses the same pattern.
            CmbBx_Cnfg_MdExrWk7.Enabled = False
            'UGCFG 351
            CmbBx_Cnfg_MdExrDay7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay7.Enabled = False
            'UGCFG 352 -355 'ExerciserTime
            DtTmPckr_ExrStrTm7.Enabled = False
            ' Exercise 7 is the last group of the exercise controls.
            DtTmPckr_ExrDrtTm7.Enabled = False

            'Cnfg... Tab 'Mains...
            CmbBx_Cnfg_Mains_ConTyp.SelectedIndex = 0 'Mains Connection type 2P3WL1L2
            ' The picture is set by hand to match index 0. If the default connection type changes,
            ' change this image with it.
            PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2

            'Cnfg... Tab 'Gens...
            CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 0 'Gens Connection type 2P3WL1L2
            ' The generator picture matches generator index 0 in the same way and must follow the
            ' combo default.
            PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
            'value in P06.13 GEN Not Balance (Overload) Action

            CmbBx_Cnfg_GnUnBlAct.SelectedIndex = 0 'Action Gen Unbalance
            'value in P06.18 GEN Over Current Action
            CmbBx_Cnfg_GnOvrCurAct.SelectedIndex = 0 'Action OverCurrent-5
            'value in P06.23.Generator Not Balance (Current) action
            CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex = 0
            'Earth Current
            CmbBx_Cnfg_GnEarthCurAlmLvl.SelectedIndex = 0
            ' Earth-current alarm level and channel both default to their first entry.
            CmbBx_Cnfg_GnEarthCurChn.SelectedIndex = 0

            '6.43.Modem Selection-------------------------------------
            CmbBx_Cnfg_MdmSlct.SelectedIndex = 0

            '6.25.Modem BaudRate---------------------------------------
            CmbBx_Cnfg_MdmBaud.SelectedIndex = 0
            'Cnfg..RS485 Port baudRate---------------------------------
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = 0
            '0.05.Pulse Numer Of RPM-
            CmbBx_PolNum_Rpm.SelectedIndex = 0
            'LossOfSignal alarm level
            CmbBx_LosSgnl_AlrmLvl.SelectedIndex = 0
            'Service hour meters
            CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex = 0
            ' All three service-hour alarm boxes start at their first entry.
            CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex = 0
            ' Third service alarm box, same default.
            CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex = 0


            'Cnfg..Engine Manufature----
            CmbBx_EngBrnd_J1939.Items.Clear()
            ' Unlike most boxes here, the J1939 lists are cleared before filling. Calling this
            ' method again therefore replaces the entries instead of adding duplicates.
            CmbBx_EngBrnd_J1939.Items.AddRange(J1939EngineBrandStr)
            CmbBx_EcuTyp_J1939.Items.Clear()
            ' The ECU type list is cleared and refilled in the same way.
            CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)
            ' Index 0 can be selected only after AddRange. An empty J1939EngineBrandStr would
            ' throw here and skip the rest.
            CmbBx_EngBrnd_J1939.SelectedIndex = 0
            ' ECU type defaults to its first entry.
            CmbBx_EcuTyp_J1939.SelectedIndex = 0

            ' J1939 alarm-level boxes default to their first entry. If they all succeed, the
            ' refresh call that follows runs with every default in place.
            CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0
            '--------------------------------------------------------------
            Call RfrshDisplydVal()
            '--------------------------------------------------------------

        Catch ex As Exception
            If False Then
                MsgBox("DataBndConfig() : ---> " & ex.Message, _
                     MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    '------------------------------------------
    Private Sub DigInStrASCII()
        ' Lets every masked text box on the digital-input configuration pages accept non-ASCII
        ' characters.
        Try
            Dim myTabCntrl As New TabControl
            Dim myTextbox As MaskedTextBox


            ' The routine works on the digital-input tab control of the form.
            myTabCntrl = TbCntrl_DigINCnfg
            Dim TbPg As TabPage
            Dim I As Byte = 0
            ' Only the first child of each page, Controls(0), is searched. Boxes placed directly
            ' on the page or nested one level deeper are not reached. A page with no children
            ' throws, and the pages after it are skipped.
            For Each TbPg In myTabCntrl.TabPages

                For Each Cntrl As Control In TbPg.Controls(0).Controls
                    If TypeOf (Cntrl) Is MaskedTextBox Then
                        myTextbox = CType(Cntrl, MaskedTextBox)
                        ' With AsciiOnly False, the mask accepts characters outside the ASCII
                        ' range, such as letters with accents in user labels.
                        myTextbox.AsciiOnly = False
                    End If
                Next
            Next
        Catch ex As Exception
            If False Then
                MsgBox("DigInStrASCII() : ---> " & ex.Message, _
                    MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fills the combo boxes on the six digital-input pages, two standard and four extension. The
    ''' role of each box is chosen from its name.
    ''' </summary>
    Private Sub DataBndDigIN()
        Try
            ' In VB, bound 5 gives six slots, 0 through 5, which the loop below covers.
            Dim TbPgArray(5) As TabPage
            Dim CmbBx As ComboBox
            Dim I As Integer
            TbPgArray(0) = TbPg_DigINStd1Cnfg
            TbPgArray(1) = TbPg_DigINStd2Cnfg
            TbPgArray(2) = TbPg_DigINExt1Cnfg
            TbPgArray(3) = TbPg_DigINExt2Cnfg
            TbPgArray(4) = TbPg_DigINExt3Cnfg
            TbPgArray(5) = TbPg_DigINExt4Cnfg


            ' As in DigInStrASCII, only the controls inside the first child of each page are
            ' examined.
            For I = 0 To 5
                For Each Cntrl As Control In TbPgArray(I).Controls(0).Controls
                    If TypeOf (Cntrl) Is ComboBox Then
                        '--------------------------------------------------------------------------------------
                        If InStr(Cntrl.Name, "CmbBx_Cnfg_Fnc_DigIN") Then
                            CmbBx = CType(Cntrl, ComboBox)
                            ' Items are appended without a Clear. A second call would double every
                            ' list.
                            CmbBx.Items.AddRange(DigINDefStr)

                            ' The function box defaults to index 1, the second entry, unlike the
                            ' others below. DigINDefStr needs at least two items or this throws.
                            CmbBx.SelectedIndex = 1
                            '--------------------------------------------------------------------------------------
                        ElseIf InStr(Cntrl.Name, "CmbBx_Cnfg_Ltch_DigIN") Then
                            CmbBx = CType(Cntrl, ComboBox)
                            ' Each setting kind takes its list from InCnfgStr at its own index:
                            ' latch 1, alarm 2, sample 3, contact 4, switch 5, input delay 6.
                            CmbBx.Items.AddRange(InCnfgStr(1))
                            CmbBx.SelectedIndex = 0
                            '--------------------------------------------------------------------------------------
                        ElseIf InStr(Cntrl.Name, "CmbBx_Cnfg_Alrm_DigIN") Then
                            CmbBx = CType(Cntrl, ComboBox)
                            ' Alarm boxes use InCnfgStr(2).
                            CmbBx.Items.AddRange(InCnfgStr(2))
                            CmbBx.SelectedIndex = 0
                            '--------------------------------------------------------------------------------------
                        ElseIf InStr(Cntrl.Name, "CmbBx_Cnfg_Smpl_DigIN") Then
                            CmbBx = CType(Cntrl, ComboBox)
                            ' Sample boxes use InCnfgStr(3).
                            CmbBx.Items.AddRange(InCnfgStr(3))
                            CmbBx.SelectedIndex = 0
                            '--------------------------------------------------------------------------------------
                        ElseIf InStr(Cntrl.Name, "CmbBx_Cnfg_Cntc_DigIN") Then
                            CmbBx = CType(Cntrl, ComboBox)
                            ' Contact boxes use InCnfgStr(4).
                            CmbBx.Items.AddRange(InCnfgStr(4))
                            CmbBx.SelectedIndex = 0
                            ''--------------------------------------------------------------------------------------
                        ElseIf InStr(Cntrl.Name, "CmbBx_Cnfg_Swtc_DigIN") Then
                            CmbBx = CType(Cntrl, ComboBox)
                            ' Switch boxes use InCnfgStr(5).
                            CmbBx.Items.AddRange(InCnfgStr(5))
                            CmbBx.SelectedIndex = 0
                            ''-------------------------------------------------------------------------------------
                        ElseIf InStr(Cntrl.Name, "CmbBx_Cnfg_IDly_DigIN") Then
                            CmbBx = CType(Cntrl, ComboBox)
                            ' Input-delay boxes use InCnfgStr(6).
                            CmbBx.Items.AddRange(InCnfgStr(6))
                            CmbBx.SelectedIndex = 0
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            If False Then
                MsgBox("DataBndDigIN() : ---> " & ex.Message, _
                    MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    '-------------------------------------------------------------------------------------------------
    Private Sub DataBndDigOUT()
        ' Fills the function combo boxes on the four digital-output pages, including the LED page,
        ' with one combined list. The same list is also built into AlarmsStringForOutPuts.
        Try
            ' Bound 3 gives four slots, 0 through 3.
            Dim TbPgArray(3) As TabPage
            Dim CmbBx As ComboBox
            Dim I As Integer

            TbPgArray(0) = TbPg_DigOUTStdCnfg
            TbPgArray(1) = TbPg_DigOUTExt1Cnfg
            TbPgArray(2) = TbPg_DigOUTExt2Cnfg
            TbPgArray(3) = TbPg_DigOUTLedCnfg

            ' AlarmsStringForOutPuts is built in the same order as each combo's items, so list
            ' position i names combo index i. It is not cleared, so each call appends the four
            ' groups again.
            AlarmsStringForOutPuts.AddRange(DigOUTDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTShtDwnDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTLdDmpDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTWarnDefStr)


            ' Only the first child container of each page is searched.
            For I = 0 To 3
                For Each Cntrl As Control In TbPgArray(I).Controls(0).Controls
                    If TypeOf (Cntrl) Is ComboBox Then
                        If InStr(Cntrl.Name, "CmbBx_Cnfg_Fnc_DigOUT") Then
                            CmbBx = CType(Cntrl, ComboBox)

                            ' The order of these four calls sets the index mapping. For example,
                            ' if DigOUTDefStr has 10 entries, index 10 is the first shutdown entry
                            ' and the warning entries come after all load-dump entries.
                            CmbBx.Items.AddRange(DigOUTDefStr)
                            CmbBx.Items.AddRange(DigOUTShtDwnDefStr)
                            CmbBx.Items.AddRange(DigOUTLdDmpDefStr)
                            CmbBx.Items.AddRange(DigOUTWarnDefStr)
                            '----------------------------------------------------------------------------------------
                            CmbBx.SelectedIndex = 0
                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            If False Then
                MsgBox("  DataBndDigOUT() : --->" & ex.Message, _
                        MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub DataBndAnIN()
        ' Each of the eight senders gets the same four lists: sender names, then SndCnfgStr
        ' entries 2, 3 and 4 for alarm type, alarm handling and open-circuit alarm. Nothing is
        ' cleared first, so repeat calls duplicate items.
        Try
            'Analogue Sender Report
            'Sender 1
            CmbBx_SndTyp_Snd1.Items.AddRange(SenderNameStr)
            ' Sender type starts at the first name. A throw here skips every later sender.
            CmbBx_SndTyp_Snd1.SelectedIndex = 0
            ' SndCnfgStr index 2 feeds alarm type, 3 alarm handling, 4 open alarm, the same for
            ' each sender.
            CmbBx_AlrmTyp_Snd1.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd1.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd1.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd1.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd1.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd1.SelectedIndex = 0

            'Sender 2
            CmbBx_SndTyp_Snd2.Items.AddRange(SenderNameStr)
            ' Sender 2 repeats the sender 1 pattern.
            CmbBx_SndTyp_Snd2.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd2.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd2.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd2.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd2.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd2.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd2.SelectedIndex = 0

            'Sender 3
            CmbBx_SndTyp_Snd3.Items.AddRange(SenderNameStr)
            ' Sender 3, same pattern.
            CmbBx_SndTyp_Snd3.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd3.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd3.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd3.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd3.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd3.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd3.SelectedIndex = 0

            'Sender 4
            CmbBx_SndTyp_Snd4.Items.AddRange(SenderNameStr)
            ' Sender 4, same pattern.
            CmbBx_SndTyp_Snd4.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd4.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd4.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd4.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd4.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd4.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd4.SelectedIndex = 0

            'Sender 5
            CmbBx_SndTyp_Snd5.Items.AddRange(SenderNameStr)
            ' Sender 5, same pattern.
            CmbBx_SndTyp_Snd5.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd5.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd5.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd5.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd5.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd5.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd5.SelectedIndex = 0

            'Sender 6
            CmbBx_SndTyp_Snd6.Items.AddRange(SenderNameStr)
            ' Sender 6, same pattern.
            CmbBx_SndTyp_Snd6.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd6.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd6.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd6.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd6.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd6.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd6.SelectedIndex = 0


            'Sender 7
            CmbBx_SndTyp_Snd7.Items.AddRange(SenderNameStr)
            ' Sender 7, same pattern.
            CmbBx_SndTyp_Snd7.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd7.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd7.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd7.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd7.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd7.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd7.SelectedIndex = 0

            'Sender 8
            CmbBx_SndTyp_Snd8.Items.AddRange(SenderNameStr)
            ' Sender 8 is the last; its open-alarm box ends the method.
            CmbBx_SndTyp_Snd8.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd8.Items.AddRange(SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd8.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd8.Items.AddRange(SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd8.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd8.Items.AddRange(SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd8.SelectedIndex = 0



        Catch ex As Exception
            If False Then
                MsgBox("DataBndAnIN() : ---> " & ex.Message, _
                    MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    Private Sub DataBndMisc()
        Try
            'Harmonics
            CmbBx_HarmChnIx.Items.AddRange(HarmLableStr)
            ' The selection comes from the stored HarmChnIx rather than 0. The value must lie in 0
            ' to count-1, or be -1 for no selection; anything else throws and is swallowed.
            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx

        Catch ex As Exception
            If False Then
                MsgBox("DataBndMisc() : ---> " & ex.Message, _
                    MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
#End Region

#Region "UsrPg"

    ''' <summary>
    ''' Rebuilds the twelve user-page parameter boxes from UsrPgPrmStr and restores each selection
    ''' from UsrPgPrmIxBuf. Clear before AddRange makes repeat calls safe from duplicates.
    ''' </summary>
    Private Sub DataBindUsrPg()
        Try

            CmbBx_Scd_UsrPg_Prm1.Items.Clear()
            CmbBx_Scd_UsrPg_Prm1.Items.AddRange(UsrPgPrmStr)
            ' UsrPgPrmIxBuf(0) must be a valid index into UsrPgPrmStr. An out-of-range value
            ' throws, leaves the later boxes unset, and skips the label loop below.
            CmbBx_Scd_UsrPg_Prm1.SelectedIndex = UsrPgPrmIxBuf(0)

            'Parameter 2
            CmbBx_Scd_UsrPg_Prm2.Items.Clear()
            CmbBx_Scd_UsrPg_Prm2.Items.AddRange(UsrPgPrmStr)
            ' Slot n of the buffer drives box n+1 throughout, so box 2 reads element 1.
            CmbBx_Scd_UsrPg_Prm2.SelectedIndex = UsrPgPrmIxBuf(1)

            'Parameter 3
            CmbBx_Scd_UsrPg_Prm3.Items.Clear()
            CmbBx_Scd_UsrPg_Prm3.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm3.SelectedIndex = UsrPgPrmIxBuf(2)

            'Parameter 4
            CmbBx_Scd_UsrPg_Prm4.Items.Clear()
            CmbBx_Scd_UsrPg_Prm4.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm4.SelectedIndex = UsrPgPrmIxBuf(3)

            'Parameter 5
            CmbBx_Scd_UsrPg_Prm5.Items.Clear()
            CmbBx_Scd_UsrPg_Prm5.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm5.SelectedIndex = UsrPgPrmIxBuf(4)

            'Parameter 6
            CmbBx_Scd_UsrPg_Prm6.Items.Clear()
            CmbBx_Scd_UsrPg_Prm6.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm6.SelectedIndex = UsrPgPrmIxBuf(5)


            'Parameter 7
            CmbBx_Scd_UsrPg_Prm7.Items.Clear()
            CmbBx_Scd_UsrPg_Prm7.Items.AddRange(UsrPgPrmStr)
            ' Box 7 reads element 6.
            CmbBx_Scd_UsrPg_Prm7.SelectedIndex = UsrPgPrmIxBuf(6)

            'Parameter 8
            CmbBx_Scd_UsrPg_Prm8.Items.Clear()
            CmbBx_Scd_UsrPg_Prm8.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm8.SelectedIndex = UsrPgPrmIxBuf(7)

            'Parameter 9
            CmbBx_Scd_UsrPg_Prm9.Items.Clear()
            CmbBx_Scd_UsrPg_Prm9.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm9.SelectedIndex = UsrPgPrmIxBuf(8)

            'Parameter 10
            CmbBx_Scd_UsrPg_Prm10.Items.Clear()
            CmbBx_Scd_UsrPg_Prm10.Items.AddRange(UsrPgPrmStr)
            ' Box 10 reads element 9.
            CmbBx_Scd_UsrPg_Prm10.SelectedIndex = UsrPgPrmIxBuf(9)
            'Parameter 11
            CmbBx_Scd_UsrPg_Prm11.Items.Clear()
            CmbBx_Scd_UsrPg_Prm11.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm11.SelectedIndex = UsrPgPrmIxBuf(10)
            'Parameter 12
            CmbBx_Scd_UsrPg_Prm12.Items.Clear()
            CmbBx_Scd_UsrPg_Prm12.Items.AddRange(UsrPgPrmStr)
            ' Box 12 reads element 11, the last buffer slot used.
            CmbBx_Scd_UsrPg_Prm12.SelectedIndex = UsrPgPrmIxBuf(11)
            '-------------------------------------------------------------------------------

            For I As Integer = 0 To 11
                ' The loop runs only if all twelve boxes were set without error. It passes each
                ' slot number 0 to 11 with its stored index to SetUsrPgSdwLblIx.
                SetUsrPgSdwLblIx(I, UsrPgPrmIxBuf(I))
            Next

        Catch ex As Exception
            If False Then
                MsgBox(" DataBindUsrPg() : ---> " & ex.Message, _
                   MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
#End Region

#Region "Basic Prograssive Functions..."

    ''' <summary>
    ''' Loads the unit-functionality list that matches DeviceType and selects its first entry. Type
    ''' 1 uses UntFunct_D7 and type 2 uses UntFunct_D5. Type 0, and any value not listed, leaves the
    ''' box exactly as it was.
    ''' </summary>
    Private Sub SetRelatedDataBind()

        Try
            Select Case DeviceType
                Case 1
                    '--------------------------------------------------------------------------
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    ' Clearing first means switching device type replaces the old list instead of
                    ' adding to it.
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(UntFunct_D7)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0 'UnitFunctionality_1.0.0 Spec.
                    '--------------------------------------------------------------------------
                Case 0 'D500MK2
                ' Case 0 has no statements, so control goes straight to End Select and the box is
                ' left alone.
                Case 2 'D5
                    '--------------------------------------------------------------------------
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    ' Type 2 fills the box from the D5 list.
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(UntFunct_D5)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0   'UnitFunctionality_1.0.0 Spec.
                    '--------------------------------------------------------------------------


            End Select
        Catch ex As Exception
            If False Then
                MsgBox("SetRelatedDataBind() : ---> " & ex.Message, _
                                                      MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Looks up a sender by its display name and copies that sender's value and action pairs into
    ''' row SndPgIxTmp of SndTable. If the name is not found, nothing is written.
    ''' </summary>
    Private Sub FindIndexSetSenderTable(ByVal SndInpTypeStr As String, ByVal SndPgIxTmp As Integer)
        ' -1 marks "not found". This works only while no real key in allSenderDict is -1.
        Dim TmpInt As Integer = -1
        Try
            'Find index of senderName as TmpInt

            'Find judging by Value in List at
            For Each SndNameKVP As KeyValuePair(Of Integer, String) In allSenderDict
                ' Exact string equality. The loop does not stop at the first match, so if two
                ' entries share a name, the later key in enumeration order wins.
                If SndNameKVP.Value = SndInpTypeStr Then
                    TmpInt = SndNameKVP.Key
                End If
            Next

            'Then if found
            If TmpInt <> -1 Then
                Dim SndIx As Integer = 0
                ' A found key with no entry in listOfSenderValuesDict throws KeyNotFoundException,
                ' which is swallowed. Rows fill from 0 in dictionary order; rows beyond the entry
                ' count keep their previous contents.
                For Each ValueKVP As KeyValuePair(Of Integer, Integer) In listOfSenderValuesDict(TmpInt)
                    ' CShort throws OverflowException for values outside -32768 to 32767. That
                    ' stops the copy partway, leaving earlier rows written. SndIx past the table
                    ' bound fails the same way.
                    SndTable(SndPgIxTmp, SndIx, 0) = CShort(ValueKVP.Key) 'Sensor values
                    SndTable(SndPgIxTmp, SndIx, 1) = CShort(ValueKVP.Value) 'Sensor AlarmActionType
                    SndIx += 1
                Next


            End If

        Catch ex As Exception
            If False Then
                MessageBox.Show("MainFrmm/FindIndexSetSenderTable()-->" & vbNewLine & ex.Message &
                   "", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
End Class
End Namespace
