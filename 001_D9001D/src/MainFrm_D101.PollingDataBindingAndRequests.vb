' Runs the form's polling cycle, sets the default contents of its configuration controls, and runs
' one queued communication request at a time. Each tick of PollingTimer may fetch data through
' GetScadaData and re-arm the timer. When RequestPending is set, the tick stops the timer and
' hands control to HandleRequest, which dispatches on RequestType, clears RequestPending and, in
' most branches, restarts polling. The DataBnd* routines fill combo boxes from shared string
' arrays and pick default indexes. Setting those indexes can fire SelectedIndexChanged handlers,
' so the order of these setup steps changes the state the controls end up in.
Imports System.Threading
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Net.Mail

Imports System.Threading.Thread

Imports System.Math
Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

#Region " POLLING TIMER OPERATIONS "


    ''' <summary>
    ''' Does four things in fixed order: poll, re-arm the timer, handle a cancel, then hand off a
    ''' pending request. Because the request check comes last, the poll in the same tick has already
    ''' finished before HandleRequest runs.
    ''' </summary>
    Private Sub PollingTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollingTimer.Tick

        ' Starts at 0, so when no poll is made the re-arm test below still passes and the timer
        ' keeps its 1200 ms interval.
        Dim FNcResultByt As Byte

        ' Polling happens only while this flag is True; otherwise the tick only re-arms, cancels
        ' or dispatches.
        If bool_ScadaDataCancel = True Then
            FNcResultByt = GetScadaData()
        End If

        ' Result codes 0, 3 and &HFF keep polling going at a fixed 1200 ms. Any other code leaves
        ' Interval and Enabled as they are.
        If FNcResultByt = 0 Or FNcResultByt = 3 Or FNcResultByt = &HFF Then
            PollingTimer.Interval = 1200
            PollingTimer.Enabled = True
        End If

        ' A cancel turns the timer off first and then lets SetStopParam run, so no further tick
        ' starts while it runs.
        If PollCancel Then
            PollingTimer.Enabled = False
            SetStopParam()
        End If

        ' The timer is stopped before HandleRequest so that no new tick fires while a request is
        ' being served. HandleRequest decides whether polling resumes.
        If RequestPending Then
            PollingTimer.Stop()
            HandleRequest()
        End If

    End Sub

#End Region

#Region " DATA BINDING OPERATIONS "

    ''' <summary>
    ''' Shared by the six CmbBx_Cnfg_Fnc_DigIN0x combos. Each combo is paired by name with its
    ''' Mskd_TxtBx_Cnfg_DigIN0x box, and that box is enabled only while item 0 is selected.
    ''' </summary>
    Private Sub CmbBx_Cnfg_DigIN_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBx_Cnfg_Fnc_DigIN01.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN02.SelectedIndexChanged, _
                CmbBx_Cnfg_Fnc_DigIN03.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN04.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN05.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN06.SelectedIndexChanged

        ' Stays Nothing unless the sender's name matches one of the six Case branches. Every
        ' control in the Handles list has a branch.
        Dim Cmbbox As ComboBox
        Dim MskedTxtBx As MaskedTextBox = Nothing

        ' The sender is always one of the handled combos, so the cast cannot fail here.
        Cmbbox = CType(sender, ComboBox)

        Select Case Cmbbox.Name

            Case Me.CmbBx_Cnfg_Fnc_DigIN01.Name
                MskedTxtBx = Me.Mskd_TxtBx_Cnfg_DigIN01
            Case Me.CmbBx_Cnfg_Fnc_DigIN02.Name
                MskedTxtBx = Me.Mskd_TxtBx_Cnfg_DigIN02
            Case Me.CmbBx_Cnfg_Fnc_DigIN03.Name
                MskedTxtBx = Me.Mskd_TxtBx_Cnfg_DigIN03
            Case Me.CmbBx_Cnfg_Fnc_DigIN04.Name
                MskedTxtBx = Me.Mskd_TxtBx_Cnfg_DigIN04
            Case Me.CmbBx_Cnfg_Fnc_DigIN05.Name
                MskedTxtBx = Me.Mskd_TxtBx_Cnfg_DigIN05
            Case Me.CmbBx_Cnfg_Fnc_DigIN06.Name
                MskedTxtBx = Me.Mskd_TxtBx_Cnfg_DigIN06

        End Select

        ' Example: SelectedIndex 0 enables the paired text box, and 1 (the default DataBndDigIN
        ' sets) disables it.
        If (Cmbbox.SelectedIndex = 0) Then
            MskedTxtBx.Enabled = True
        Else
            MskedTxtBx.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Puts the configuration tab controls into their starting state, then refreshes the displayed
    ''' values. Everything sits in one Try, so an exception, such as setting SelectedIndex 0 on an
    ''' empty combo, skips every later default and the final RfrshDisplydVal call.
    ''' </summary>
    Private Sub DataBndConfig()

        Try

            'Module Selection TabPage
            Me.CmbBx_Cnfg_GDefDsply.SelectedIndex = 0
            ' Setting SelectedIndex raises SelectedIndexChanged, so any handler tied to these
            ' combos runs during this setup.
            Me.CmbBx_Cnfg_Lng.SelectedIndex = 0

            ' Fills CmbBx_Cnfg_UntFnctntly according to DeviceType before the later pages are
            ' initialised.
            SetRelatedDataBind()

            'Module Exercise TabPAge
            Me.ChckBx_Cnfg_MdExrOnLd.Enabled = False

            ' Each of the seven exercise rows gets index 0 and is disabled, so nothing in those
            ' rows is editable until other code enables it.
            Me.CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            Me.CmbBx_Cnfg_MdExrPrd.Enabled = False

            Me.CmbBx_Cnfg_MdExrWk1.SelectedIndex = 0
            Me.CmbBx_Cnfg_MdExrWk1.Enabled = False
            Me.CmbBx_Cnfg_MdExrDay1.SelectedIndex = 0
            Me.CmbBx_Cnfg_MdExrDay1.Enabled = False
            Me.DtTmPckr_ExrStrTm1.Enabled = False
            Me.DtTmPckr_ExrDrtTm1.Enabled = False

            Me.CmbBx_Cnfg_MdExrWk2.SelectedIndex = 0
            Me.CmbBx_Cnfg_MdExrWk2.Enabled = False
            Me.CmbBx_Cnfg_MdExrDay2.SelectedIndex = 0
            Me.CmbBx_Cnfg_MdExrDay2.Enabled = False
            Me.DtTmPckr_ExrStrTm2.Enabled = False
            Me.DtTmPckr_ExrDrtTm2.Enabled = False

            Me.CmbBx_Cnfg_MdExrWk3.SelectedIndex = 0
            Me.CmbBx_Cnfg_MdExrWk3.Enabled = False
            Me.CmbBx_Cnfg_MdExrDay3.SelectedIndex = 0
            Me.CmbBx_Cnfg_MdExrDay3.Enabled = False
            Me.DtTmPckr_ExrStrTm3.Enabled = False
            Me.DtTmPckr_ExrDrtTm3.Enabled = False

            Me.CmbBx_Cnfg_MdExrWk4.SelectedIndex = 0
            Me.CmbBx_Cnfg_MdExrWk4.Enabled = False
            Me.CmbBx_Cnfg_MdExrDay4.SelectedIndex = 0
            Me.CmbBx_Cnfg_MdExrDay4.Enabled = False
            Me.DtTmPckr_ExrStrTm4.Enabled = False
            Me.DtTmPckr_ExrDrtTm4.Enabled = False

            Me.CmbBx_Cnfg_MdExrWk5.SelectedIndex = 0
            Me.CmbBx_Cnfg_MdExrWk5.Enabled = False
            Me.DtTmPckr_ExrStrTm5.Enabled = False
            Me.DtTmPckr_ExrDrtTm5.Enabled = False
            Me.CmbBx_Cnfg_MdExrDay5.SelectedIndex = 0
            Me.CmbBx_Cnfg_MdExrDay5.Enabled = False

            Me.CmbBx_Cnfg_MdExrWk6.SelectedIndex = 0
            Me.CmbBx_Cnfg_MdExrWk6.Enabled = False
            Me.CmbBx_Cnfg_MdExrDay6.SelectedIndex = 0
            Me.CmbBx_Cnfg_MdExrDay6.Enabled = False
            Me.DtTmPckr_ExrStrTm6.Enabled = False
            Me.DtTmPckr_ExrDrtTm6.Enabled = False

            Me.CmbBx_Cnfg_MdExrWk7.SelectedIndex = 0
            Me.CmbBx_Cnfg_MdExrWk7.Enabled = False
            Me.CmbBx_Cnfg_MdExrDay7.SelectedIndex = 0
            Me.CmbBx_Cnfg_MdExrDay7.Enabled = False
            Me.DtTmPckr_ExrStrTm7.Enabled = False
            Me.DtTmPckr_ExrDrtTm7.Enabled = False

            'Module Nominals TabPage
            Me.CmbBx_Cnfg_Mains_ConTyp.SelectedIndex = 0
            ' The picture is set directly along with index 0, so the image matches the default
            ' connection type even if no handler updates it.
            Me.PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2

            Me.CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 0
            Me.PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2


            'Module Gen Prot TabPage

            Me.CmbBx_Cnfg_GnUnBlAct.SelectedIndex = 0
            Me.CmbBx_Cnfg_GnOvrCurAct.SelectedIndex = 0


            Me.CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex = 0


            'Communication TabPage 
            'MdmSlct
            Me.CmbBx_Cnfg_MdmSlct.SelectedIndex = 0
            'MdmBaud
            Me.CmbBx_Cnfg_MdmBaud.SelectedIndex = 0

            'Rs485Baud

            Me.CmbBx_Cnfg_Rs485_Baud.SelectedIndex = 0


            'Pulse and Alarm = Service 1
            Me.CmbBx_PolNum_Rpm.SelectedIndex = 0
            Me.CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex = 0

            'Misc Settings
            Me.CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex = 0
            Me.CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex = 0

            '-------------------------------------------------------------------
            'J1939 Setup
            Me.CmbBx_EngBrnd_J1939.Items.Clear()
            ' Clearing before AddRange keeps the J1939 lists from growing on a repeated call.
            Me.CmbBx_EngBrnd_J1939.Items.AddRange(J1939EngineBrandStr)

            Me.CmbBx_EcuTyp_J1939.Items.Clear()
            Me.CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)

            ' Index 0 needs J1939EngineBrandStr and J1939EngineTypeStr to be non-empty; otherwise
            ' the Catch ends the method here.
            Me.CmbBx_EngBrnd_J1939.SelectedIndex = 0
            Me.CmbBx_EcuTyp_J1939.SelectedIndex = 0

            Me.CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            Me.CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0

            ' Runs last so the refresh sees all the defaults set above.
            RfrshDisplydVal()

        Catch ex As Exception
            If False Then
                MsgBox("DataBndConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Sets AsciiOnly to False on every MaskedTextBox that sits directly inside the first child
    ''' control of each tab page in TbCntrl_DigINCnfg, so those boxes accept non-ASCII characters.
    ''' </summary>
    Private Sub DigInStrASCII()

        Try

            Dim ctrl As Control

            Dim pgDinTmp As New TabControl
            pgDinTmp = Me.TbCntrl_DigINCnfg

            Dim TbPgIx As Byte = 0


            ' A page with no child controls makes Controls(0) throw; the Catch then skips every
            ' remaining page.
            For Each page As TabPage In pgDinTmp.TabPages

                ' Only the first child's direct children are scanned. Text boxes nested one level
                ' deeper are not reached.
                For Each ctrl In page.Controls(0).Controls

                    If TypeOf ctrl Is MaskedTextBox Then
                        Dim MskBx_Txt As MaskedTextBox

                        MskBx_Txt = CType(ctrl, MaskedTextBox)
                        MskBx_Txt.AsciiOnly = False

                    End If

                Next

            Next

        Catch ex As Exception
            If False Then
                MsgBox("DigInStrASCII() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Fills the combo boxes on TbPg_DigINStd1Cnfg by matching substrings of their names, with a
    ''' different string array for each name family.
    ''' </summary>
    Private Sub DataBndDigIN()

        Dim ctrl As Control
        Dim CmbBx As ComboBox

        Try

            Dim TbPgIx As Integer
            Dim TbPgAr(5) As TabPage

            ' Only element 0 of the six-slot array is assigned, and the loop below visits only
            ' that element.
            TbPgAr(0) = TbPg_DigINStd1Cnfg

            For TbPgIx = 0 To 0

                ' Controls.Item(0) is the container on the page whose direct children are scanned.
                For Each ctrl In TbPgAr(TbPgIx).Controls.Item(0).Controls

                    If TypeOf ctrl Is ComboBox Then

                        ' InStr returns the match position, and any non-zero position counts as
                        ' True. The first matching branch wins, so a name containing two of these
                        ' substrings gets only the first list.
                        If InStr(ctrl.Name, "CmbBx_Cnfg_Fnc_DigIN") Then
                            CmbBx = CType(ctrl, ComboBox)
                            CmbBx.Items.AddRange(DigINDefStr)
                            ' Index 1 fires CmbBx_Cnfg_DigIN_SelectedIndexChanged, which leaves
                            ' the paired masked text box disabled, because only index 0 enables
                            ' it.
                            CmbBx.SelectedIndex = 1
                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_Ltch_DigIN") Then
                            CmbBx = CType(ctrl, ComboBox)
                            ' The latch, alarm, contact, switch and delay families take rows 1, 2,
                            ' 4, 5 and 6 of InCnfgStr.
                            CmbBx.Items.AddRange(InCnfgStr(1))
                            CmbBx.SelectedIndex = 0

                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_Alrm_DigIN") Then
                            CmbBx = CType(ctrl, ComboBox)
                            CmbBx.Items.AddRange(InCnfgStr(2))
                            CmbBx.SelectedIndex = 0

                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_Smpl_DigIN") Then
                            CmbBx = CType(ctrl, ComboBox)
                            ' The sampling family takes row 3 of InCnfgStr_D101 instead of
                            ' InCnfgStr.
                            CmbBx.Items.AddRange(InCnfgStr_D101(3))
                            CmbBx.SelectedIndex = 0

                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_Cntc_DigIN") Then
                            CmbBx = CType(ctrl, ComboBox)
                            CmbBx.Items.AddRange(InCnfgStr(4))
                            CmbBx.SelectedIndex = 0

                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_Swtc_DigIN") Then
                            CmbBx = CType(ctrl, ComboBox)
                            CmbBx.Items.AddRange(InCnfgStr(5))
                            CmbBx.SelectedIndex = 0

                        ElseIf InStr(ctrl.Name, "CmbBx_Cnfg_IDly_DigIN") Then
                            CmbBx = CType(ctrl, ComboBox)
                            CmbBx.Items.AddRange(InCnfgStr(6))
                            CmbBx.SelectedIndex = 0

                        End If

                    End If

                Next

            Next

        Catch ex As Exception
            If False Then
                MsgBox("MainFrm_D100/DataBndDigIN() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Builds the item list of every CmbBx_Cnfg_Fnc_DigOUT combo on TbPg_DigOUTStdCnfg from four
    ''' arrays, and appends the same four arrays to AlarmsStringForOutPuts.
    ''' </summary>
    Private Sub DataBndDigOUT()

        Dim ctrl As Control
        Dim CmbBx As ComboBox

        Try

            Dim TbPgIx As Integer
            Dim TbPgOutAr(3) As TabPage

            TbPgOutAr(0) = TbPg_DigOUTStdCnfg

            ' The order here (default, shutdown, load dump, warning) is the order used for the
            ' combo items below. An item index in a combo therefore lines up with the same offset
            ' into this appended run.
            AlarmsStringForOutPuts.AddRange(DigOUTDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTShtDwnDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTLdDmpDefStr)
            AlarmsStringForOutPuts.AddRange(DigOUTWarnDefStr)


            ' Only TbPgOutAr(0) is assigned, so the loop runs once.
            For TbPgIx = 0 To 0

                For Each ctrl In TbPgOutAr(TbPgIx).Controls.Item(0).Controls

                    If TypeOf ctrl Is ComboBox Then

                        If InStr(ctrl.Name, "CmbBx_Cnfg_Fnc_DigOUT") Then
                            CmbBx = CType(ctrl, ComboBox)
                            CmbBx.Items.AddRange(DigOUTDefStr)
                            CmbBx.Items.AddRange(DigOUTShtDwnDefStr)
                            CmbBx.Items.AddRange(DigOUTLdDmpDefStr)
                            CmbBx.Items.AddRange(DigOUTWarnDefStr)
                            ' Index 0 is the first entry of DigOUTDefStr.
                            CmbBx.SelectedIndex = 0

                        End If

                    End If

                Next

            Next

        Catch ex As Exception
            If False Then
                MsgBox("  DataBndDigOUT() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub


    ''' <summary>
    ''' Gives the three sender groups identical lists: sender names from SenderNameStr101, then rows
    ''' 2, 3 and 4 of SndCnfgStr for alarm type, alarm handling and open alarm, each set to index 0.
    ''' </summary>
    Private Sub DataBndAnIN()

        Try

            ' Items are appended without clearing, unlike the J1939 lists in DataBndConfig.
            Me.CmbBx_SndTyp_Snd1.Items.AddRange(SenderNameStr101)
            Me.CmbBx_SndTyp_Snd1.SelectedIndex = 0


            Me.CmbBx_AlrmTyp_Snd1.Items.AddRange(SndCnfgStr(2))
            Me.CmbBx_AlrmTyp_Snd1.SelectedIndex = 0

            Me.CmbBx_AlrmHndl_Snd1.Items.AddRange(SndCnfgStr(3))
            Me.CmbBx_AlrmHndl_Snd1.SelectedIndex = 0

            Me.CmbBx_OpnAlrm_Snd1.Items.AddRange(SndCnfgStr(4))
            Me.CmbBx_OpnAlrm_Snd1.SelectedIndex = 0


            Me.CmbBx_SndTyp_Snd2.Items.AddRange(SenderNameStr101)
            Me.CmbBx_SndTyp_Snd2.SelectedIndex = 0

            Me.CmbBx_AlrmTyp_Snd2.Items.AddRange(SndCnfgStr(2))
            Me.CmbBx_AlrmTyp_Snd2.SelectedIndex = 0


            Me.CmbBx_AlrmHndl_Snd2.Items.AddRange(SndCnfgStr(3))
            Me.CmbBx_AlrmHndl_Snd2.SelectedIndex = 0

            Me.CmbBx_OpnAlrm_Snd2.Items.AddRange(SndCnfgStr(4))
            Me.CmbBx_OpnAlrm_Snd2.SelectedIndex = 0


            Me.CmbBx_SndTyp_Snd3.Items.AddRange(SenderNameStr101)
            Me.CmbBx_SndTyp_Snd3.SelectedIndex = 0

            Me.CmbBx_AlrmTyp_Snd3.Items.AddRange(SndCnfgStr(2))
            Me.CmbBx_AlrmTyp_Snd3.SelectedIndex = 0

            Me.CmbBx_AlrmHndl_Snd3.Items.AddRange(SndCnfgStr(3))
            Me.CmbBx_AlrmHndl_Snd3.SelectedIndex = 0

            Me.CmbBx_OpnAlrm_Snd3.Items.AddRange(SndCnfgStr(4))
            Me.CmbBx_OpnAlrm_Snd3.SelectedIndex = 0


        Catch ex As Exception
            If False Then
                MsgBox("DataBndAnIN() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Private Sub DataBndMisc()
        Try

        Catch ex As Exception
            If False Then
                MsgBox("DataBndMisc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Copies the 12 stored user-page parameter indexes into their shadow labels through
    ''' SetUsrPgSdwLblIx.
    ''' </summary>
    Private Sub DataBindUsrPg()

        Try

            Dim IxShdw As Integer

            ' Fixed range 0 to 11, so UsrPgPrmIxBuf must hold at least 12 entries. If it holds
            ' fewer, the Catch stops the loop at the first missing one.
            For IxShdw = 0 To 11

                SetUsrPgSdwLblIx(IxShdw, UsrPgPrmIxBuf(IxShdw))

            Next

        Catch ex As Exception
            If False Then
                MsgBox(" DataBindUsrPg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub


#Region " DATA BINDING RELATED OPERATIONS"

    ''' <summary>
    ''' Rebuilds the CmbBx_Cnfg_UntFnctntly list from DeviceType: 1 loads UntFunct_D7, and 2 or 4
    ''' load UntFunct_D5.
    ''' </summary>
    Private Sub SetRelatedDataBind()

        Try

            Select Case DeviceType

                Case 1 'D100/101 IP Interface

                    Me.CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    Me.CmbBx_Cnfg_UntFnctntly.Items.AddRange(UntFunct_D7)
                    Me.CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0

                ' DeviceType 0, and any value with no Case, leaves the list as it was.
                Case 0

                Case 2, 4 'D100 RS-232 Interface

                    Me.CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    Me.CmbBx_Cnfg_UntFnctntly.Items.AddRange(UntFunct_D5)
                    Me.CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0

            End Select

        Catch ex As Exception
            If False Then
                MsgBox("SetRelatedDataBind() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Looks up the sender type by its display string and copies that type's key/value pairs into
    ''' page SndPgIxTmp of SndTable.
    ''' </summary>
    Private Sub FindIndexSetSenderTable(ByVal SndInpTypeStr As String, ByVal SndPgIxTmp As Integer)

        ' -1 means no match. With no match, SndTable is not touched at all.
        Dim secondaryKey = -1

        Dim SndTypIx As Integer

        Try
            ' The loop does not exit on a hit, so if several entries share the string, the last
            ' one enumerated gives the key.
            For Each pair As KeyValuePair(Of Integer, String) In allSenderDict
                If pair.Value = SndInpTypeStr Then
                    secondaryKey = pair.Key
                End If
            Next

            If (secondaryKey <> -1) Then
                SndTypIx = 0

                ' Rows are written from 0 upward in the dictionary's enumeration order. Example:
                ' three pairs fill rows 0 to 2, and rows from 3 on keep their old contents.
                For Each innerpair As KeyValuePair(Of Integer, Integer) In listOfSenderValuesDict(secondaryKey)

                    ' Column 0 holds the inner key and column 1 its value. A row index past the
                    ' array bound throws, and the rows already written stay in place.
                    SndTable(SndPgIxTmp, SndTypIx, 0) = innerpair.Key
                    SndTable(SndPgIxTmp, SndTypIx, 1) = innerpair.Value

                    SndTypIx += 1

                Next
            End If

        Catch ex As Exception
            If False Then
                MessageBox.Show("MainFrm_D500/FindIndexSetSenderTable()-->" & ControlChars.NewLine & ex.Message, MsgBxPrgTitleStr, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub


    Private Sub SetScale_THD_Graph(ByVal ScaleIx As Integer)



    End Sub


#End Region

#Region " COMMUNICATION OPERATIONS "
    'Communication Operations
    Private Sub HandleRequest()

        ' Runs one queued request on the UI thread while the timer is stopped. Every branch first
        ' clears FastRqstRspns and clears RequestPending only after its operation returns.
        Select Case RequestType

            ' Clearing RequestPending before Start means the next tick will not dispatch the same
            ' request again.
            Case CommRqstMode.ChngHarmChn

                FastRqstRspns = False

                ChngHarmChn()
                RequestPending = False
                PollingTimer.Start()

                BtnHarmChn_Enbl(True)

            ' This branch does not restart PollingTimer, so polling stays stopped after it.
            Case CommRqstMode.GenSet

                FastRqstRspns = False

                ' The password is asked for only when protection is on and config mode is off.
                ' Once CheckPassWord succeeds it sets CnfgModeEnable, so later requests go
                ' straight to MainTabIx.
                If PassPrtctEnbl And Not CnfgModeEnable Then

                    ' CheckPassWord first selects tab 1 or 0 itself, and the call here then
                    ' overrides that. Example: with MainTabIx = 3, a correct password ends on tab
                    ' 3 and a wrong one on tab 0.
                    If CheckPassWord() = True Then
                        SlctMainTab(MainTabIx)
                    Else
                        SlctMainTab(0)
                    End If
                Else
                    SlctMainTab(MainTabIx)
                End If

                RequestPending = False

            Case CommRqstMode.ReadDevice

                FastRqstRspns = False

                ReadFromDevice()
                RequestPending = False
                PollingTimer.Start()

            Case CommRqstMode.ReadFile

                FastRqstRspns = False

                ReadFromFile()
                RequestPending = False
                PollingTimer.Start()

            Case CommRqstMode.WriteDevice

                FastRqstRspns = False

                WriteToDevice()
                RequestPending = False
                PollingTimer.Start()

            Case CommRqstMode.WriteFile

                FastRqstRspns = False

                WriteToFile()
                RequestPending = False
                PollingTimer.Start()

            Case CommRqstMode.CounterReset

                FastRqstRspns = False

                CountersReset(CounterResetIndex)
                RequestPending = False
                PollingTimer.Start()

            Case CommRqstMode.EventRead

                FastRqstRspns = False

                EventRead()
                RequestPending = False
                PollingTimer.Start()

            Case CommRqstMode.EventWriteToFile

                FastRqstRspns = False

                EventWriteToFile()
                RequestPending = False
                PollingTimer.Start()

            Case CommRqstMode.SetDevTime

                FastRqstRspns = False

                SetDeviceTime()
                RequestPending = False
                PollingTimer.Start()

            ' Like GenSet, this branch leaves PollingTimer stopped.
            Case CommRqstMode.SetBootMode

                FastRqstRspns = False

                SetDeviceBootMode()
                RequestPending = False

            Case CommRqstMode.OpenLinkFrame

                FastRqstRspns = False

                OpenConnectionFrame()
                RequestPending = False
                PollingTimer.Start()

            Case CommRqstMode.Smltr_Cntrl

                FastRqstRspns = False

                SendSimulateButton(SimButton)
                RequestPending = False
                PollingTimer.Start()

            Case CommRqstMode.WriteMainsCounters

                FastRqstRspns = False

                WriteMainsCounters(CounterSetAddr, CounterSetVal)
                RequestPending = False
                PollingTimer.Start()

            Case CommRqstMode.LngReadFromDevice

                FastRqstRspns = False

                LngReadFromDevice()
                RequestPending = False
                PollingTimer.Start()


            Case CommRqstMode.LngWriteToFile

                FastRqstRspns = False

                WriteLngToFile()
                RequestPending = False
                PollingTimer.Start()

            Case CommRqstMode.LngWriteToDevice

                FastRqstRspns = False

                UploadLanguage()
                RequestPending = False
                PollingTimer.Start()

            Case CommRqstMode.UsrPgOutput

                FastRqstRspns = False

                UploadUserOutputs()
                RequestPending = False
                PollingTimer.Start()

        End Select

    End Sub

    ''' <summary>
    ''' Shows passForm modally and turns its match result into the config-mode state. It returns
    ''' True on a match and False otherwise.
    ''' </summary>
    Private Function CheckPassWord() As Boolean

        Dim Res As Boolean = False

        ' ShowDialog blocks until the dialog closes, so GetSetPassMatch is read only after the
        ' user has answered.
        passForm.ShowDialog()

        If passForm.GetSetPassMatch Then
            SlctMainTab(1)
            ' This flag is what lets HandleRequest skip the password prompt on later GenSet
            ' requests.
            CnfgModeEnable = True
            Res = True

        Else
            SlctMainTab(0)
            CnfgModeEnable = False
            Res = False

        End If

        Return Res

    End Function


#End Region

End Class

End Namespace
