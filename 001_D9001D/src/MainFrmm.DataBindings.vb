' Fills and presets the option lists on the main form's configuration screens: general settings,
' digital inputs and outputs, the eight sender inputs, harmonics, the user page and the
' device-specific unit functions. Every list is drawn from string arrays in ModBusRam. Most
' methods add items and then pick a starting index, so a list that is not cleared first grows each
' time its method runs again. DataBndConfig calls SetRelatedDataBind partway through and ends with
' RfrshDisplydVal, and DataBindUsrPg points the user page slots at their parameters after
' selecting their combo entries. FindIndexSetSenderTable finds a sender by name and copies its
' point pairs into SndTable. Each method catches its own exceptions, so a failure stops only the
' rest of that method.
Namespace D9001D
Partial Public Class MainFrmm
    Inherits Form

    ''' <summary>
    ''' Puts the configuration page into its starting state. Each preset combo gets index 0, which
    ''' needs at least one item already in its list. Otherwise an ArgumentOutOfRangeException is
    ''' caught and every later step, RfrshDisplydVal included, is skipped.
    ''' </summary>
    Private Sub DataBndConfig()

        Try
            CmbBx_Cnfg_GDefDsply.SelectedIndex = 0

            CmbBx_Cnfg_Lng.SelectedIndex = 0


            ' The unit-function list depends on DeviceType, so it is rebuilt here before the
            ' remaining defaults. With no device selected, that combo keeps its current contents.
            SetRelatedDataBind()

            ' The exercise schedule starts locked. The load checkbox, the period combo and all
            ' seven week, day, start and duration groups below are disabled, and nothing in this
            ' method enables them again.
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

            CmbBx_Cnfg_Mains_ConTyp.SelectedIndex = 0
            ' The connection-type picture is set in the same step as the index, so the Mains and
            ' Gens boxes both show this resource image from the start.
            PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2

            CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 0
            PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2

            CmbBx_Cnfg_GnUnBlAct.SelectedIndex = 0
            CmbBx_Cnfg_GnOvrCurAct.SelectedIndex = 0

            CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex = 0
            CmbBx_Cnfg_GnEarthCurAlmLvl.SelectedIndex = 0
            CmbBx_Cnfg_GnEarthCurChn.SelectedIndex = 0

            CmbBx_Cnfg_MdmSlct.SelectedIndex = 0
            CmbBx_Cnfg_MdmBaud.SelectedIndex = 0
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = 0


            Me.CmbBx_PolNum_Rpm.SelectedIndex = 0

            CmbBx_LosSgnl_AlrmLvl.SelectedIndex = 0
            CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex = 0

            'USe J1939
            CmbBx_EngBrnd_J1939.Items.Clear()
            ' The brand and ECU lists are cleared before they are filled, unlike the combos above.
            ' Running this method again therefore does not duplicate J1939 entries.
            CmbBx_EngBrnd_J1939.Items.AddRange(ModBusRam.J1939EngineBrandStr)
            CmbBx_EcuTyp_J1939.Items.Clear()
            CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939EngineTypeStr)

            CmbBx_EngBrnd_J1939.SelectedIndex = 0
            CmbBx_EcuTyp_J1939.SelectedIndex = 0

            CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0

            ' Runs last, so the displayed values are refreshed only after every default above is
            ' in place.
            RfrshDisplydVal()
        Catch ex As Exception

            ' A failure anywhere above ends the method with no message, because the message line
            ' is guarded by False. Controls set before the failure keep their new values.
            If False Then MsgBox("DataBndConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try


    End Sub

    ''' <summary>
    ''' Lets the masked text boxes on the digital-input tabs take non-ASCII characters by clearing
    ''' AsciiOnly.
    ''' </summary>
    Private Sub DigInStrASCII()
        Try
            'set the masked text boxes to accept any char, not only ascii
            Dim TbCntrl_DigINCnfgTmp As New TabControl
            ' The loop works on the form's own tab control through this reference, so the change
            ' reaches the text boxes the user sees.
            TbCntrl_DigINCnfgTmp = TbCntrl_DigINCnfg

            Dim i As Byte = 0
            For Each ctl As TabPage In TbCntrl_DigINCnfgTmp.TabPages

                ' Only the first child container of each page is scanned, so masked boxes placed
                ' directly on a page or nested deeper keep AsciiOnly. A page with no child throws,
                ' and the catch then ends the loop for all pages after it.
                For Each ctrl As Control In ctl.Controls(0).Controls
                    If TypeOf ctrl Is MaskedTextBox Then
                        Dim txtBox = DirectCast(ctrl, MaskedTextBox)
                        txtBox.AsciiOnly = False
                    End If
                Next
            Next

        Catch ex As Exception

            If False Then MsgBox("DigInStrASCII() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub


    ''' <summary>
    ''' Fills the digital-input option combos on the two standard and four extension pages, choosing
    ''' each combo's list from a fragment of its name.
    ''' </summary>
    Private Sub DataBndDigIN()

        Try
            ' DigInPgs(5) holds six pages, indices 0 to 5, matching the loop bound below.
            Dim DigInPgs(5) As TabPage
            DigInPgs(0) = TbPg_DigINStd1Cnfg
            DigInPgs(1) = TbPg_DigINStd2Cnfg

            DigInPgs(2) = TbPg_DigINExt1Cnfg
            DigInPgs(3) = TbPg_DigINExt2Cnfg
            DigInPgs(4) = TbPg_DigINExt3Cnfg
            DigInPgs(5) = TbPg_DigINExt4Cnfg

            For i As Integer = 0 To 5

                ' As in DigInStrASCII, only controls inside the page's first child container are
                ' visited.
                For Each ctl As Control In DigInPgs(i).Controls(0).Controls


                    If TypeOf ctl Is ComboBox Then

                        ' InStr matches the fragment anywhere in the name and is case-sensitive,
                        ' and the first matching branch wins. A combo whose name holds none of the
                        ' six fragments is left empty.
                        If InStr(ctl.Name, "CmbBx_Cnfg_Fnc_DigIN", CompareMethod.Binary) <> 0 Then
                            Dim Cmbx As ComboBox = DirectCast(ctl, ComboBox)

                            ' Items are appended without clearing, so a second call doubles every
                            ' list on these pages.
                            Cmbx.Items.AddRange(ModBusRam.DigINDefStr)
                            ' The function combo starts at its second entry, so DigINDefStr must
                            ' hold at least two strings. Every other combo here starts at its
                            ' first entry.
                            Cmbx.SelectedIndex = 1


                        ElseIf InStr(ctl.Name, "CmbBx_Cnfg_Ltch_DigIN", CompareMethod.Binary) <> 0 Then
                            Dim Cmbx As ComboBox = DirectCast(ctl, ComboBox)

                            ' Slots 1 to 6 of InCnfgStr feed the latch, alarm, sample, contact,
                            ' switch and delay combos in that order. This method reads no other
                            ' slot.
                            Cmbx.Items.AddRange(ModBusRam.InCnfgStr(1))
                            Cmbx.SelectedIndex = 0


                        ElseIf InStr(ctl.Name, "CmbBx_Cnfg_Alrm_DigIN", CompareMethod.Binary) <> 0 Then
                            Dim Cmbx As ComboBox = DirectCast(ctl, ComboBox)

                            Cmbx.Items.AddRange(ModBusRam.InCnfgStr(2))
                            Cmbx.SelectedIndex = 0


                        ElseIf InStr(ctl.Name, "CmbBx_Cnfg_Smpl_DigIN", CompareMethod.Binary) <> 0 Then
                            Dim Cmbx As ComboBox = DirectCast(ctl, ComboBox)

                            Cmbx.Items.AddRange(ModBusRam.InCnfgStr(3))
                            Cmbx.SelectedIndex = 0

                        ElseIf InStr(ctl.Name, "CmbBx_Cnfg_Cntc_DigIN", CompareMethod.Binary) <> 0 Then
                            Dim Cmbx As ComboBox = DirectCast(ctl, ComboBox)

                            Cmbx.Items.AddRange(ModBusRam.InCnfgStr(4))
                            Cmbx.SelectedIndex = 0

                        ElseIf InStr(ctl.Name, "CmbBx_Cnfg_Swtc_DigIN", CompareMethod.Binary) <> 0 Then
                            Dim Cmbx As ComboBox = DirectCast(ctl, ComboBox)

                            Cmbx.Items.AddRange(ModBusRam.InCnfgStr(5))
                            Cmbx.SelectedIndex = 0

                        ElseIf InStr(ctl.Name, "CmbBx_Cnfg_IDly_DigIN", CompareMethod.Binary) <> 0 Then
                            Dim Cmbx As ComboBox = DirectCast(ctl, ComboBox)

                            Cmbx.Items.AddRange(ModBusRam.InCnfgStr(6))
                            Cmbx.SelectedIndex = 0

                        End If

                    End If
                Next

            Next
        Catch ex As Exception

            If False Then MsgBox("DataBndDigIN() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the function combo on each of the four output pages with one list built from four
    ''' arrays joined in a fixed order.
    ''' </summary>
    Private Sub DataBndDigOUT()
        Try
            ' DigOutPgs(3) holds four pages: the standard page, two extension pages and the LED
            ' page.
            Dim DigOutPgs(3) As TabPage

            DigOutPgs(0) = TbPg_DigOUTStdCnfg
            DigOutPgs(1) = TbPg_DigOUTExt1Cnfg
            DigOutPgs(2) = TbPg_DigOUTExt2Cnfg
            DigOutPgs(3) = TbPg_DigOUTLedCnfg


            ' AlarmsStringForOutPuts receives the same four arrays in the same order as each
            ' function combo below, so a combo index points to the matching string in this list.
            ' It is appended to, not cleared, on every call.
            AlarmsStringForOutPuts.AddRange(ModBusRam.DigOUTDefStr)
            AlarmsStringForOutPuts.AddRange(ModBusRam.DigOUTShtDwnDefStr)
            AlarmsStringForOutPuts.AddRange(ModBusRam.DigOUTLdDmpDefStr)
            AlarmsStringForOutPuts.AddRange(ModBusRam.DigOUTWarnDefStr)

            For i As Integer = 0 To 3

                For Each ctl As Control In DigOutPgs(i).Controls(0).Controls

                    If TypeOf ctl Is ComboBox Then

                        If InStr(ctl.Name, "CmbBx_Cnfg_Fnc_DigOUT", CompareMethod.Binary) <> 0 Then
                            Dim Cmbx As ComboBox = DirectCast(ctl, ComboBox)


                            Cmbx.Items.AddRange(ModBusRam.DigOUTDefStr)
                            Cmbx.Items.AddRange(ModBusRam.DigOUTShtDwnDefStr)
                            Cmbx.Items.AddRange(ModBusRam.DigOUTLdDmpDefStr)
                            Cmbx.Items.AddRange(ModBusRam.DigOUTWarnDefStr)

                            ' Index 0 is the first DigOUTDefStr entry, and each later group starts
                            ' at the total length of the arrays before it. For example, with 10
                            ' default and 5 shutdown strings, the first load-dump entry is index
                            ' 15.
                            Cmbx.SelectedIndex = 0

                        End If

                    End If
                Next

            Next
        Catch ex As Exception

            If False Then MsgBox("  DataBndDigOUT() : --->" & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub


    ''' <summary>
    ''' Gives each of the eight senders the same four lists, each starting at its first entry, and
    ''' clears none of them first.
    ''' </summary>
    Private Sub DataBndAnIN()
        'Sender is AnIN
        Try


            CmbBx_SndTyp_Snd1.Items.AddRange(ModBusRam.SenderNameStr)
            CmbBx_SndTyp_Snd1.SelectedIndex = 0

            ' SndCnfgStr slots 2, 3 and 4 feed the alarm type, alarm handling and open-circuit
            ' combos; slots 0 and 1 are not read here.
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

            If False Then MsgBox("DataBndAnIN() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub


    Private Sub DataBndMisc()
        'HARMONICS
        Try

            CmbBx_HarmChnIx.Items.AddRange(ModBusRam.HarmLableStr)
            ' The harmonics channel combo reopens on the stored HarmChnIx. A value outside the
            ' list's range throws, and the catch leaves the selection unchanged.
            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx


        Catch ex As Exception

            If False Then MsgBox("DataBndMisc() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds the twelve user page parameter combos and brings the page's displays in line with
    ''' the saved choices in UsrPgPrmIxBuf.
    ''' </summary>
    Private Sub DataBindUsrPg()
        Try
            ' Clearing first lets this method run again without duplicating entries.
            CmbBx_Scd_UsrPg_Prm1.Items.Clear()
            CmbBx_Scd_UsrPg_Prm1.Items.AddRange(ModBusRam.UsrPgPrmStr)


            ' Each slot's saved index in UsrPgPrmIxBuf, positions 0 to 11, selects its combo
            ' entry. Setting SelectedIndex also raises that combo's SelectedIndexChanged event.
            CmbBx_Scd_UsrPg_Prm1.SelectedIndex = UsrPgPrmIxBuf(0)

            CmbBx_Scd_UsrPg_Prm2.Items.Clear()
            CmbBx_Scd_UsrPg_Prm2.Items.AddRange(ModBusRam.UsrPgPrmStr)


            CmbBx_Scd_UsrPg_Prm2.SelectedIndex = UsrPgPrmIxBuf(1)


            CmbBx_Scd_UsrPg_Prm3.Items.Clear()
            CmbBx_Scd_UsrPg_Prm3.Items.AddRange(ModBusRam.UsrPgPrmStr)

            CmbBx_Scd_UsrPg_Prm3.SelectedIndex = UsrPgPrmIxBuf(2)


            CmbBx_Scd_UsrPg_Prm4.Items.Clear()
            CmbBx_Scd_UsrPg_Prm4.Items.AddRange(ModBusRam.UsrPgPrmStr)

            CmbBx_Scd_UsrPg_Prm4.SelectedIndex = UsrPgPrmIxBuf(3)


            CmbBx_Scd_UsrPg_Prm5.Items.Clear()
            CmbBx_Scd_UsrPg_Prm5.Items.AddRange(ModBusRam.UsrPgPrmStr)

            CmbBx_Scd_UsrPg_Prm5.SelectedIndex = UsrPgPrmIxBuf(4)


            CmbBx_Scd_UsrPg_Prm6.Items.Clear()
            CmbBx_Scd_UsrPg_Prm6.Items.AddRange(ModBusRam.UsrPgPrmStr)

            CmbBx_Scd_UsrPg_Prm6.SelectedIndex = UsrPgPrmIxBuf(5)


            CmbBx_Scd_UsrPg_Prm7.Items.Clear()
            CmbBx_Scd_UsrPg_Prm7.Items.AddRange(ModBusRam.UsrPgPrmStr)

            CmbBx_Scd_UsrPg_Prm7.SelectedIndex = UsrPgPrmIxBuf(6)


            CmbBx_Scd_UsrPg_Prm8.Items.Clear()
            CmbBx_Scd_UsrPg_Prm8.Items.AddRange(ModBusRam.UsrPgPrmStr)

            CmbBx_Scd_UsrPg_Prm8.SelectedIndex = UsrPgPrmIxBuf(7)

            CmbBx_Scd_UsrPg_Prm9.Items.Clear()
            CmbBx_Scd_UsrPg_Prm9.Items.AddRange(ModBusRam.UsrPgPrmStr)

            CmbBx_Scd_UsrPg_Prm9.SelectedIndex = UsrPgPrmIxBuf(8)

            CmbBx_Scd_UsrPg_Prm10.Items.Clear()
            CmbBx_Scd_UsrPg_Prm10.Items.AddRange(ModBusRam.UsrPgPrmStr)

            CmbBx_Scd_UsrPg_Prm10.SelectedIndex = UsrPgPrmIxBuf(9)

            CmbBx_Scd_UsrPg_Prm11.Items.Clear()
            CmbBx_Scd_UsrPg_Prm11.Items.AddRange(ModBusRam.UsrPgPrmStr)

            CmbBx_Scd_UsrPg_Prm11.SelectedIndex = UsrPgPrmIxBuf(10)

            CmbBx_Scd_UsrPg_Prm12.Items.Clear()
            CmbBx_Scd_UsrPg_Prm12.Items.AddRange(ModBusRam.UsrPgPrmStr)

            CmbBx_Scd_UsrPg_Prm12.SelectedIndex = UsrPgPrmIxBuf(11)


            '==========================Reconfiguring the Screens of the user page========================

            For UsrPgIxTmp As Integer = 0 To 11
                ' Each of the twelve slots is then pointed at its stored parameter; for example,
                ' slot 3 with UsrPgPrmIxBuf(3) = 7 calls SetUsrPgSdwLblIx(3, 7). An out-of-range
                ' index in any combo above throws before this loop runs, so then no slot is
                ' updated.
                SetUsrPgSdwLblIx(UsrPgIxTmp, UsrPgPrmIxBuf(UsrPgIxTmp))
            Next UsrPgIxTmp


        Catch ex As Exception

            If False Then MsgBox(" DataBindUsrPg() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the unit-function list by DeviceType. D7 and D5 each get their own array and start
    ''' at index 0, while NonSelected and any other value leave the combo untouched.
    ''' </summary>
    Private Sub SetRelatedDataBind()
        Try
            Select Case DeviceType
                Case DeviceKind.D7
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(ModBusRam.UntFunct_D7)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0
                Case DeviceKind.D5
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(ModBusRam.UntFunct_D5)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0
                Case DeviceKind.NonSelected
                Case Else

            End Select


        Catch ex As Exception

            If False Then MsgBox("SetRelatedDataBind() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub


    ''' <summary>
    ''' Looks up a sender by its display name in allSenderDict and copies that sender's key/value
    ''' pairs from listOfSenderValuesDict into row SndPgIxTmp of SndTable.
    ''' </summary>
    Private Sub FindIndexSetSenderTable(ByVal SndInpTypeStr As String, ByVal SndPgIxTmp As Integer)
        ' The value -1 marks no match; if the name is absent, SndTable is not touched.
        Dim SenderKey As Integer = -1

        Try

            ' The scan does not stop at a hit, so if two senders share the name, the last one
            ' enumerated supplies the key.
            For Each KeyVal As KeyValuePair(Of Integer, String) In allSenderDict
                If KeyVal.Value = SndInpTypeStr Then
                    SenderKey = KeyVal.Key
                End If
            Next

            If SenderKey <> -1 Then
                Dim j As Integer = 0
                ' Pairs are written in the dictionary's enumeration order from position 0 upward.
                ' With entries 0→10 and 50→200, positions 0 and 1 get (0, 10) and (50, 200).
                ' Positions past the last entry keep whatever an earlier sender left there.
                For Each KeyVal As KeyValuePair(Of Integer, Integer) In listOfSenderValuesDict(SenderKey)
                    ' CShort throws OverflowException for values outside -32768 to 32767, and too
                    ' many pairs overrun the table's second dimension. Either error is caught, and
                    ' the positions already written stay in place. A key missing from
                    ' listOfSenderValuesDict throws before any write.
                    SndTable(SndPgIxTmp, j, 0) = CShort(KeyVal.Key)
                    SndTable(SndPgIxTmp, j, 1) = CShort(KeyVal.Value)
                    j = j + 1
                Next

            End If
        Catch ex As Exception

            If False Then MessageBox.Show("MainFrmm/FindIndexSetSenderTable()-->" & Chr(13) & Chr(10) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The label sits just before End Sub, so this jump simply leaves the method.
            GoTo Sbr_Out
        End Try

Sbr_Out:

    End Sub
End Class
End Namespace
