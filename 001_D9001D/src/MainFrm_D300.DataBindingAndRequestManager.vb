' Fills the configuration form's combo boxes with their option lists and starting selections,
' disables the exercise schedule controls, and carries out whatever user request is queued.
' DataBndConfig resets the general settings page, calls SetRelatedDataBind for the device-type
' list, and ends with RfrshDisplydVal. The DigIN, DigOUT, AnIN, Misc and UsrPg binders each fill
' one group of controls from shared string arrays. HandleRequest reads RequestType, runs the
' matching routine, clears RequestPending, and in most branches restarts PollingTimer. Each binder
' catches its own exceptions and shows nothing, so a failure partway through leaves the remaining
' controls in that method unset.
Imports DefDataGridView
Imports CustomListDData
Imports System.Threading.Thread
Imports System.Drawing.Drawing2D
Imports System
Imports System.Linq
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Collections.Generic

Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form

#Region "Config Form Control Components   ------------------------------------------------------------------------------------------------------------"

    ''' <summary>
    ''' Each SelectedIndex = 0 needs the combo to already hold at least one item. On an empty combo
    ''' it throws ArgumentOutOfRangeException, which jumps to the Catch and skips every later step,
    ''' including the final refresh.
    ''' </summary>
    Private Sub DataBndConfig()
        Try
            CmbBx_Cnfg_GDefDsply.SelectedIndex = 0
            CmbBx_Cnfg_Lng.SelectedIndex = 0

            ' Runs early, so the unit functionality list depends on DeviceType before the rest of
            ' the page is reset.
            SetRelatedDataBind()

            'Modify/Exercise
            ChckBx_Cnfg_MdExrOnLd.Enabled = False
            ' Each of the seven schedule rows (week, day, start time and duration) is reset to its
            ' first option and disabled together with its two time pickers.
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

            'Mains - ConType
            CmbBx_Cnfg_Mains_ConTyp.SelectedIndex = 0
            ' The connection diagram is set directly to the same resource for both Mains and Gens,
            ' next to selecting index 0 in the matching combo.
            PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2

            'Gens - ConType
            CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 0
            PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2

            'Gens - UnBl
            CmbBx_Cnfg_GnUnBlAct.SelectedIndex = 0
            CmbBx_Cnfg_GnOvrCurAct.SelectedIndex = 0
            CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex = 0

            'Other selection
            CmbBx_Cnfg_MdmSlct.SelectedIndex = 0
            CmbBx_Cnfg_MdmBaud.SelectedIndex = 0
            CmbBx_PolNum_Rpm.SelectedIndex = 0
            CmbBx_LosSgnl_AlrmLvl.SelectedIndex = 0

            'Service configs
            CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex = 0

            'EngBrand, ECU Typ for J1939
            CmbBx_EngBrnd_J1939.Items.Clear()
            CmbBx_EngBrnd_J1939.Items.AddRange(J1939EngineBrandStr)

            CmbBx_EcuTyp_J1939.Items.Clear()
            CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)

            ' Both selections are made only after both lists are filled, so index 0 exists in
            ' each.
            CmbBx_EngBrnd_J1939.SelectedIndex = 0
            CmbBx_EcuTyp_J1939.SelectedIndex = 0

            'HEST, LLOP
            CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0

            'Refresh display
            RfrshDisplydVal()
        Catch ex As Exception
            ' The constant 0 converts to False, so the message box never appears and the exception
            ' is dropped.
            If (0) Then
                MsgBox("DataBndConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Lets the masked text boxes on every digital input tab accept non-ASCII characters by setting
    ''' AsciiOnly to False.
    ''' </summary>
    Private Sub DigInStrASCII()
        Try
            Dim TbCntrlTmp As New TabControl
            TbCntrlTmp = TbCntrl_DigINCnfg
            Dim i As Byte = 0
            For Each TbPgTmp As TabPage In TbCntrlTmp.TabPages
                ' Only the first child of each tab page is searched, and only its direct children.
                ' A page with no child makes Controls(0) throw, which ends the whole loop.
                For Each _Controls As Control In TbPgTmp.Controls(0).Controls
                    If TypeOf _Controls Is MaskedTextBox Then
                        Dim MaskTxtBxTmp As MaskedTextBox = CType(_Controls, MaskedTextBox)
                        MaskTxtBxTmp.AsciiOnly = False
                    End If
                Next
            Next
        Catch ex As Exception
            If (0) Then
                MsgBox("DigInStrASCII() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try


    End Sub
    ''' <summary>
    ''' Only slot 0 of the tab page array is filled and the loop runs just for i = 0, so only the
    ''' standard input page is bound. Items are appended without Clear, so a second call would list
    ''' every option twice.
    ''' </summary>
    Private Sub DataBndDigIN()
        Try
            Dim TbPgDigIN(5) As TabPage
            TbPgDigIN(0) = TbPg_DigINStd1Cnfg
            Dim i As Integer = 0
            For i = 0 To 0
                For Each _Controls As Control In TbPgDigIN(i).Controls(0).Controls
                    If TypeOf _Controls Is ComboBox Then
                        ' InStr returns the 1-based position of the prefix, or 0 if it is absent.
                        ' A nonzero result counts as True, so every combo whose name contains the
                        ' prefix matches. For example, CmbBx_Cnfg_Fnc_DigIN3 gives 1, which is
                        ' True.
                        If InStr(_Controls.Name, "CmbBx_Cnfg_Fnc_DigIN") Then
                            Dim CmbBxTmp As ComboBox = CType(_Controls, ComboBox)
                            CmbBxTmp.Items.AddRange(DigINDefStr)
                            ' Function combos start on their second entry, so DigINDefStr must
                            ' hold at least two strings. The other setting combos start on their
                            ' first entry.
                            CmbBxTmp.SelectedIndex = 1
                            Continue For
                        ElseIf InStr(_Controls.Name, "CmbBx_Cnfg_Ltch_DigIN") Then
                            Dim CmbBxTmp As ComboBox = CType(_Controls, ComboBox)
                            ' Each setting kind takes its own row of InCnfgStr: 1 latch, 2 alarm,
                            ' 3 sample, 4 contact, 5 switch, 6 delay. Continue For moves straight
                            ' to the next control.
                            CmbBxTmp.Items.AddRange(InCnfgStr(1))
                            CmbBxTmp.SelectedIndex = 0
                            Continue For
                        ElseIf InStr(_Controls.Name, "CmbBx_Cnfg_Alrm_DigIN") Then
                            Dim CmbBxTmp As ComboBox = CType(_Controls, ComboBox)
                            CmbBxTmp.Items.AddRange(InCnfgStr(2))
                            CmbBxTmp.SelectedIndex = 0
                            Continue For
                        ElseIf InStr(_Controls.Name, "CmbBx_Cnfg_Smpl_DigIN") Then
                            Dim CmbBxTmp As ComboBox = CType(_Controls, ComboBox)
                            CmbBxTmp.Items.AddRange(InCnfgStr(3))
                            CmbBxTmp.SelectedIndex = 0
                            Continue For
                        ElseIf InStr(_Controls.Name, "CmbBx_Cnfg_Cntc_DigIN") Then
                            Dim CmbBxTmp As ComboBox = CType(_Controls, ComboBox)
                            CmbBxTmp.Items.AddRange(InCnfgStr(4))
                            CmbBxTmp.SelectedIndex = 0
                            Continue For
                        ElseIf InStr(_Controls.Name, "CmbBx_Cnfg_Swtc_DigIN") Then
                            Dim CmbBxTmp As ComboBox = CType(_Controls, ComboBox)
                            CmbBxTmp.Items.AddRange(InCnfgStr(5))
                            CmbBxTmp.SelectedIndex = 0
                            Continue For
                        ElseIf InStr(_Controls.Name, "CmbBx_Cnfg_IDly_DigIN") Then
                            Dim CmbBxTmp As ComboBox = CType(_Controls, ComboBox)
                            CmbBxTmp.Items.AddRange(InCnfgStr(6))
                            CmbBxTmp.SelectedIndex = 0
                            Continue For
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            If (0) Then
                MsgBox("DataBndDigIN() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Only the standard output page is bound, through slot 0 of the array and the single-pass
    ''' loop.
    ''' </summary>
    Private Sub DataBndDigOUT()
        Try
            Dim TbPgDigOUT(3) As TabPage
            TbPgDigOUT(0) = TbPg_DigOUTStdCnfg
            ' The four arrays are appended to AlarmsStringForOutPuts in the same order as to each
            ' function combo. A combo's SelectedIndex therefore lines up with the same position in
            ' that list, provided the list was empty before this call.
            Call AlarmsStringForOutPuts.AddRange(DigOUTDefStr)
            Call AlarmsStringForOutPuts.AddRange(DigOUTShtDwnDefStr)
            Call AlarmsStringForOutPuts.AddRange(DigOUTLdDmpDefStr)
            Call AlarmsStringForOutPuts.AddRange(DigOUTWarnDefStr)
            Dim i As Integer = 0
            For i = 0 To 0
                For Each _Controls As Control In TbPgDigOUT(i).Controls(0).Controls
                    If TypeOf _Controls Is ComboBox Then
                        ' Every output function combo lists the general, shutdown, load dump and
                        ' warning entries in one run and starts on the first entry.
                        If InStr(_Controls.Name, "CmbBx_Cnfg_Fnc_DigOUT") Then
                            Dim CmbBxTmp As ComboBox = CType(_Controls, ComboBox)
                            CmbBxTmp.Items.AddRange(DigOUTDefStr)
                            CmbBxTmp.Items.AddRange(DigOUTShtDwnDefStr)
                            CmbBxTmp.Items.AddRange(DigOUTLdDmpDefStr)
                            CmbBxTmp.Items.AddRange(DigOUTWarnDefStr)
                            CmbBxTmp.SelectedIndex = 0
                            Continue For
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            If (0) Then
                MsgBox("  DataBndDigOUT() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' All three senders get identical lists: SenderNameStr for the sender type, and rows 2, 3 and
    ''' 4 of SndCnfgStr for alarm type, alarm handling and open-circuit alarm.
    ''' </summary>
    Private Sub DataBndAnIN()
        Try
            '---------------------Senders--------------------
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
            If (0) Then
                MsgBox("DataBndAnIN() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    Private Sub DataBndMisc()
        Try
            ' Appends without Clear.
            CmbBx_HarmChnIx.Items.AddRange(HarmLableStr)
            ' HarmChnIx must lie between 0 and the number of labels minus 1. Otherwise the
            ' exception is caught silently and the combo stays unselected.
            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
        Catch ex As Exception
            If (0) Then
                MsgBox("DataBndMisc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Each of the twelve parameter combos is cleared, refilled from UsrPgPrmStr and set to its
    ''' stored index, so combo n uses UsrPgPrmIxBuf(n-1). For example, UsrPgPrmIxBuf(4) = 7 selects
    ''' the eighth entry of Prm5.
    ''' </summary>
    Private Sub DataBindUsrPg()
        Try
            CmbBx_Scd_UsrPg_Prm1.Items.Clear()
            CmbBx_Scd_UsrPg_Prm1.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm1.SelectedIndex = UsrPgPrmIxBuf(0)

            CmbBx_Scd_UsrPg_Prm2.Items.Clear()
            CmbBx_Scd_UsrPg_Prm2.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm2.SelectedIndex = UsrPgPrmIxBuf(1)

            CmbBx_Scd_UsrPg_Prm3.Items.Clear()
            CmbBx_Scd_UsrPg_Prm3.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm3.SelectedIndex = UsrPgPrmIxBuf(2)

            CmbBx_Scd_UsrPg_Prm4.Items.Clear()
            CmbBx_Scd_UsrPg_Prm4.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm4.SelectedIndex = UsrPgPrmIxBuf(3)

            CmbBx_Scd_UsrPg_Prm5.Items.Clear()
            CmbBx_Scd_UsrPg_Prm5.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm5.SelectedIndex = UsrPgPrmIxBuf(4)

            CmbBx_Scd_UsrPg_Prm6.Items.Clear()
            CmbBx_Scd_UsrPg_Prm6.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm6.SelectedIndex = UsrPgPrmIxBuf(5)

            CmbBx_Scd_UsrPg_Prm7.Items.Clear()
            CmbBx_Scd_UsrPg_Prm7.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm7.SelectedIndex = UsrPgPrmIxBuf(6)

            CmbBx_Scd_UsrPg_Prm8.Items.Clear()
            CmbBx_Scd_UsrPg_Prm8.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm8.SelectedIndex = UsrPgPrmIxBuf(7)

            CmbBx_Scd_UsrPg_Prm9.Items.Clear()
            CmbBx_Scd_UsrPg_Prm9.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm9.SelectedIndex = UsrPgPrmIxBuf(8)

            CmbBx_Scd_UsrPg_Prm10.Items.Clear()
            CmbBx_Scd_UsrPg_Prm10.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm10.SelectedIndex = UsrPgPrmIxBuf(9)

            CmbBx_Scd_UsrPg_Prm11.Items.Clear()
            CmbBx_Scd_UsrPg_Prm11.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm11.SelectedIndex = UsrPgPrmIxBuf(10)

            CmbBx_Scd_UsrPg_Prm12.Items.Clear()
            CmbBx_Scd_UsrPg_Prm12.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm12.SelectedIndex = UsrPgPrmIxBuf(11)

            ' Passes each of the 12 stored indexes to SetUsrPgSdwLblIx. An out-of-range index in
            ' any combo above skips this whole loop, through the Catch.
            Dim ix As Integer = 0
            For ix = 0 To 11
                SetUsrPgSdwLblIx(ix, UsrPgPrmIxBuf(ix))
            Next
        Catch ex As Exception
            If (0) Then
                MsgBox(" DataBindUsrPg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try


    End Sub

    ''' <summary>
    ''' D5M gets UntFunct_D7, while D5MB and D5MB_500 both get UntFunct_D5. None, and any other
    ''' value, leaves the combo exactly as it was.
    ''' </summary>
    Private Sub SetRelatedDataBind()
        Try
            Select Case (DeviceType)
                Case DevTypIx.D5M
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(UntFunct_D7)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0
                Case DevTypIx.None
                Case DevTypIx.D5MB
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(UntFunct_D5)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0
                Case DevTypIx.D5MB_500
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(UntFunct_D5)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0
            End Select
        Catch ex As Exception
            If (0) Then
                MsgBox("SetRelatedDataBind() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the sender whose name equals SndInpTypeStr and copies its value pairs into row
    ''' SndPgIxTmp of SndTable: slot 0 takes the key and slot 1 the value.
    ''' </summary>
    Private Sub FindIndexSetSenderTable(ByVal SndInpTypeStr As String, ByVal SndPgIxTmp As Integer)
        Try
            Dim OnDeviceSenderListIndex As Integer = -1
            ' The loop does not stop at a match, so if two entries share the name, the last one
            ' enumerated wins.
            For Each senderString As KeyValuePair(Of Integer, String) In allSenderDict
                If senderString.Value = SndInpTypeStr Then
                    OnDeviceSenderListIndex = senderString.Key
                End If
            Next
            ' An unknown name leaves SndTable untouched.
            If Not OnDeviceSenderListIndex = -1 Then
                Dim SenerValIx As Integer = 0
                ' Pairs are written in dictionary enumeration order from position 0. Positions
                ' beyond the copied count keep their earlier contents. For example, three pairs
                ' fill positions 0 to 2 only. If there are more pairs than SndTable's second
                ' dimension allows, the exception stops the copy partway.
                For Each senderValue As KeyValuePair(Of Integer, Integer) In listOfSenderValuesDict(OnDeviceSenderListIndex)
                    SndTable(SndPgIxTmp, SenerValIx, 0) = senderValue.Key
                    SndTable(SndPgIxTmp, SenerValIx, 1) = senderValue.Value
                    SenerValIx += 1
                Next
            End If
        Catch ex As Exception
            If (0) Then
                MessageBox.Show("MainFrm_D500/FindIndexSetSenderTable()-->" & ControlChars.NewLine _
                                & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ScaleIx becomes the Y-axis maximum. Scales up to 40 get a grid every 5 (40 gives 8 bands),
    ''' larger ones every 10 (100 gives 10 bands). Nothing here catches exceptions, so they reach
    ''' the caller.
    ''' </summary>
    Private Sub SetScale_THD_Graph(ByVal ScaleIx As Integer)
        THDChart.ChartAreas(0).AxisY.Maximum = ScaleIx

        If ScaleIx <= 40 Then
            Me.THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 5
        ElseIf ScaleIx > 40 Then
            Me.THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 10

        End If
    End Sub
#End Region
#Region "MainTab Control Components   ------------------------------------------------------------------------------------------------------------"

#End Region

    ''' <summary>
    ''' Each branch clears FastRqstRspns, runs its routine, and only then clears RequestPending, so
    ''' the flag stays set while the routine works. An unmatched RequestType does nothing and leaves
    ''' RequestPending unchanged.
    ''' </summary>
    Private Sub HandleRequest()
        Select Case RequestType
            Case RqstType.ChngHarmChn       ' 0 - ChngHarmChn
                FastRqstRspns = False
                ChngHarmChn()
                RequestPending = False
                PollingTimer.Start()
                ' The harmonic channel button is re-enabled only after the change and the timer
                ' restart.
                BtnHarmChn_Enbl(True)
            ' This branch and the boot mode branch do not restart PollingTimer.
            Case RqstType.SlctMainTab       ' 1 - SlctMainTab
                FastRqstRspns = False
                ' Asks for the password only when protection is on and config mode has not yet
                ' been unlocked. Once a correct password sets CnfgModeEnable, later tab changes
                ' skip the prompt.
                If PassPrtctEnbl And Not CnfgModeEnable Then
                    ' CheckPassWord already selects tab 1 or 0. This line then selects again, so
                    ' after a correct password the final tab is MainTabIx, and after a wrong one
                    ' it is tab 0.
                    If CheckPassWord() Then
                        SlctMainTab(MainTabIx)
                    Else
                        SlctMainTab(0)
                    End If
                Else
                    SlctMainTab(MainTabIx)
                End If
                RequestPending = False
            Case RqstType.RdFromDev         ' 2 - RdFromDev
                FastRqstRspns = False
                ReadFromDevice()
                RequestPending = False
                PollingTimer.Start()
            Case RqstType.RdFromFile        ' 3 - RdFromFile
                FastRqstRspns = False
                ReadFromFile()
                RequestPending = False
                PollingTimer.Start()
            Case RqstType.WrToDev           ' 4 - WrToDev
                FastRqstRspns = False
                WriteToDevice()
                RequestPending = False
                PollingTimer.Start()
            Case RqstType.WrToFile          ' 5 - WrToFile
                FastRqstRspns = False
                WriteToFile()
                RequestPending = False
                PollingTimer.Start()
            Case RqstType.CounterReset      ' 6 - CounterReset
                FastRqstRspns = False
                CountersReset(CounterResetIndex)
                RequestPending = False
                PollingTimer.Start()
            Case RqstType.EventLogRead      ' 7 - EventLogRead
                FastRqstRspns = False
                EventRead()
                RequestPending = False
                PollingTimer.Start()
            Case RqstType.EventLogWrToFile  ' 8 - EventLogWriteToFile
                FastRqstRspns = False
                EventWriteToFile()
                RequestPending = False
                PollingTimer.Start()
            Case RqstType.SetDevTime        ' 9 - SetDevTime
                FastRqstRspns = False
                SetDeviceTime()
                RequestPending = False
                PollingTimer.Start()
            Case RqstType.SetBootMode       '10 - Set BootMode
                FastRqstRspns = False
                SetDeviceBootMode()
                RequestPending = False
            Case RqstType.OpenConnection    '11 - OpenConnection
                FastRqstRspns = False
                OpenConnectionFrame()
                RequestPending = False
                PollingTimer.Start()

            Case RqstType.SimulateButton    '12 - SimulateButton
                FastRqstRspns = False
                SendSimulateButton(SimButton)
                RequestPending = False
                PollingTimer.Start()
            Case RqstType.WriteCounter      '13 - WriteCounterMains
                FastRqstRspns = False
                WriteMainsCounters(CounterSetAddr, CounterSetVal)
                RequestPending = False
                PollingTimer.Start()
            Case RqstType.ReadLanguageFromDevice    '14 read Language from device
                FastRqstRspns = False
                LngReadFromDevice()
                RequestPending = False
                PollingTimer.Start()
            Case RqstType.WriteLanguageToFile    '15 save Language to file
                FastRqstRspns = False
                WriteLngToFile()
                RequestPending = False
                PollingTimer.Start()
            Case RqstType.UpLoadLng    '16 Write Language to Device
                FastRqstRspns = False
                UploadLanguage()
                RequestPending = False
                PollingTimer.Start()
            Case RqstType.UpLoadOutPuts         '17 Write Outputs to Device
                FastRqstRspns = False
                UploadUserOutputs()
                RequestPending = False
                PollingTimer.Start()

        End Select
    End Sub


    'Checks the password when entering the config tab while password protection is enabled
    Private Function CheckPassWord() As Boolean
        ' ShowDialog blocks until the password form closes, and only then is GetSetPassMatch read.
        ' The same form instance is reused on every call, so the result always comes from the
        ' latest dialog.
        Dim passMatch As Boolean = False
        passForm.ShowDialog()
        If passForm.GetSetPassMatch Then
            SlctMainTab(1)
            ' A correct password selects tab 1 and unlocks config mode. A wrong one returns to tab
            ' 0 and locks config mode again, so the next protected tab request prompts once more.
            CnfgModeEnable = True
            passMatch = True
        Else
            SlctMainTab(0)
            CnfgModeEnable = False
            passMatch = False
        End If
        Return passMatch
    End Function

End Class
End Namespace
