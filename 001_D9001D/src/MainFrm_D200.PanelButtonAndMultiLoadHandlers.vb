' Keeps the main window's configuration and simulation controls in step with user input. It swaps
' connection-type diagrams, pairs each numeric box with a track bar, opens the sender curve editor
' and rebuilds that channel's input-type list afterwards, steps the THD chart scale, and forwards
' front-panel button presses to PrepareSimButton. Every value and selection handler but one first
' checks AllEvntEnb, and every click handler checks SimButEnb, so code that fills controls can
' clear those flags to keep these handlers quiet. Mouse-down and mouse-up handlers choose pressed
' or released button art from the MyBtnImg arrays, with the variant picked from DevLedSts entries.
' User-page choices flow into UsrPgPrmIxBuf, then My.Settings, then SetUsrPgSdwLblIx.
Imports D9001D.MainControlModule
Imports System.Runtime.CompilerServices

Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

#Region "----I----Configuration Related Control Events----I----"
    ''' <summary>
    ''' Maps list positions 0 to 7 onto diagram images. Any other index, including -1 when the
    ''' selection is cleared, leaves the previous picture in place. A new list entry therefore needs
    ''' a matching Case here and in the generator handler below, in the same order as the combo box
    ''' items.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Mains_ConTyp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Cnfg_Mains_ConTyp.SelectedIndexChanged
        If AllEvntEnb Then
            Select Case CmbBx_Cnfg_Mains_ConTyp.SelectedIndex
                Case 0
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
                Case 1
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L3
                Case 2
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3W
                Case 3
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3WL1L2CT
                Case 4
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3WL1L3CT
                Case 5
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P4WS
                Case 6
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P4WD
                Case 7
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_1P2W
            End Select
        End If
        Dim abc As Integer
    End Sub
    ''' <summary>
    ''' Uses the same index-to-image table as the mains handler, applied to the generator picture
    ''' box, so both tables must follow the same item order.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Gens_ConTyp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Cnfg_Gens_ConTyp.SelectedIndexChanged
        If AllEvntEnb Then
            Select Case CmbBx_Cnfg_Gens_ConTyp.SelectedIndex
                Case 0
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
                Case 1
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L3
                Case 2
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P3W
                Case 3
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P3WL1L2CT
                Case 4
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P3WL1L3CT
                Case 5
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P4WS
                Case 6
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P4WD
                Case 7
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_1P2W
            End Select
        End If
        Dim abc As Integer
    End Sub
#End Region

    ''' <summary>
    ''' Opens the sender curve editor for channel 0, then rebuilds this channel's input-type list.
    ''' The Snd2 and Snd3 handlers below repeat the same steps with page indexes 1 and 2.
    ''' </summary>
    Private Sub Btn_Snd1_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd1.Click
        If AllEvntEnb = True Then
            Dim SelSndTyp As Integer
            Dim StoredInpTyp As Integer
            Dim SndTypGrp As Integer
            ' The input-type list is cleared after the dialog closes, so the current selection is
            ' saved here and put back once the matching list is reloaded.
            StoredInpTyp = CmbBx_InpTyp_Snd1.SelectedIndex  'Store the sender input type in temorary var
            SelSndTyp = CmbBx_SndTyp_Snd1.SelectedIndex     'Get the selected senser type index
            ' The group chooses the list that refills the box: 0 gives SndPresTypeStrXML, 1 gives
            ' SndTempTypeStrXML and 2 gives SndPercTypeStrXML. Any other value leaves the box
            ' empty after Clear.
            SndTypGrp = FindSelectAnalogInputType(SelSndTyp)     'Find the selected sender type group
            ' SndPgIx is a form-wide field. It is set before the dialog opens and read again by
            ' SetMaxValSndCntrl afterwards, so nothing may change it in between.
            SndPgIx = 0                             'Sender channel Serial no
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' ShowDialog is modal, so the list rebuild below runs only after the editor closes.
            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd1.Items.Clear()

            If SndTypGrp = 0 Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray)
                ' The saved index is applied to the new list unchanged. It must be below the new
                ' item count, while -1 (nothing was selected before) simply leaves no selection.
                CmbBx_InpTyp_Snd1.SelectedIndex = StoredInpTyp      'Restore
            ElseIf SndTypGrp = 1 Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = StoredInpTyp      'Restore
            ElseIf SndTypGrp = 2 Then
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = StoredInpTyp      'Restore
            End If

            ' Runs last, after the list is restored, with the same channel index that was given to
            ' the editor.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Channel copy of the Snd1 handler, using page index 1 and the Snd2 controls. Any change to
    ''' one of the three handlers should be made in all of them.
    ''' </summary>
    Private Sub Btn_Snd2_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd2.Click
        If AllEvntEnb = True Then
            Dim SelSndTyp As Integer
            Dim StoredInpTyp As Integer
            Dim SndTypGrp As Integer
            StoredInpTyp = CmbBx_InpTyp_Snd2.SelectedIndex  'Store the sender input type in temorary var
            SelSndTyp = CmbBx_SndTyp_Snd2.SelectedIndex     'Get the selected senser type index
            SndTypGrp = FindSelectAnalogInputType(SelSndTyp)     'Find the selected sender type group
            SndPgIx = 1                             'Sender channel Serial no
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd2.Items.Clear()

            If SndTypGrp = 0 Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = StoredInpTyp      'Restore
            ElseIf SndTypGrp = 1 Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = StoredInpTyp      'Restore
            ElseIf SndTypGrp = 2 Then
                CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = StoredInpTyp      'Restore
            End If

            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Channel copy of the Snd1 handler, using page index 2 and the Snd3 controls.
    ''' </summary>
    Private Sub Btn_Snd3_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd3.Click
        If AllEvntEnb = True Then
            Dim SelSndTyp As Integer
            Dim StoredInpTyp As Integer
            Dim SndTypGrp As Integer
            StoredInpTyp = CmbBx_InpTyp_Snd3.SelectedIndex  'Store the sender input type in temorary var
            SelSndTyp = CmbBx_SndTyp_Snd3.SelectedIndex     'Get the selected senser type index
            SndTypGrp = FindSelectAnalogInputType(SelSndTyp)     'Find the selected sender type group
            SndPgIx = 2                             'Sender channel Serial no
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd3.Items.Clear()
            If SndTypGrp = 0 Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = StoredInpTyp      'Restore
            ElseIf SndTypGrp = 1 Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = StoredInpTyp      'Restore
            ElseIf SndTypGrp = 2 Then
                CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = StoredInpTyp      'Restore
            End If

            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Raises the THD scale index by 10 per click. From 90 the next click gives 100, and any value
    ''' above 90 makes the click do nothing, so starting from a multiple of 10 the top is 100. The
    ''' new index is applied to the chart and stored in My.Settings so both stay in agreement.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Up_Click(sender As Object, e As EventArgs) Handles Btn_THD_Graph_Scl_Up.Click
        If AllEvntEnb Then
            If THDChrtSclIx > 90 Then
                'Do not change
            Else
                THDChrtSclIx = THDChrtSclIx + 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lowers the shared THDChrtSclIx by 10 per click. From 20 the next click gives 10, and any
    ''' value below 20 makes the click do nothing, so starting from a multiple of 10 the floor is
    ''' 10.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Dwn_Click(sender As Object, e As EventArgs) Handles Btn_THD_Graph_Scl_Dwn.Click
        If AllEvntEnb Then
            If THDChrtSclIx < 20 Then
                'Do not change
            Else
                THDChrtSclIx = THDChrtSclIx - 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub

#Region "----I----Configuration Related Control Events----I----"
    ''' <summary>
    ''' This handler serves the multi-load subtract box through its Handles clause, whatever its
    ''' method name says; in this region the Handles clause, not the name, decides which control
    ''' each handler serves. Convert.ToInt32 rounds fractions to the nearest whole number, with
    ''' halves going to the even neighbour. The box's range must fit inside the track bar's Minimum
    ''' and Maximum, or setting Value throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MultiLoadSubstract.ValueChanged
        If AllEvntEnb Then
            trcBrCntrl_MultiLoadSubstraction.Value = Convert.ToInt32(NumUpDwn_MultiLoadSubstract.Value)
        End If
    End Sub
    ''' <summary>
    ''' Scroll fires only when the user moves the track bar, not when the handler above sets Value.
    ''' Because of that, the pair never feeds back into itself.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd1_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadSubstraction.Scroll
        If AllEvntEnb Then
            NumUpDwn_MultiLoadSubstract.Value = CType(trcBrCntrl_MultiLoadSubstraction.Value, Decimal)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_PriorToTransfer_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_PriorToTransfer_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_PriorToTransfer_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)
        End If
    End Sub
    ''' <summary>
    ''' Unlike the other pairs, this one listens to the track bar's ValueChanged and has no
    ''' AllEvntEnb check. Any change of the track bar, including one made from code, therefore
    ''' reaches the box. The exchange stops because neither control raises ValueChanged when given
    ''' the value it already holds.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PriorToTransfer_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_PriorToTransfer_Tmr.ValueChanged
        NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value = CType(TrckBr_Cnfg_PriorToTransfer_Tmr.Value, Decimal)
    End Sub

    ''' <summary>
    ''' This handler serves the multi-load add box despite the Sb in its name. The same rounding and
    ''' range rules apply as for the subtract pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MultiLoadAdd.ValueChanged
        If AllEvntEnb Then
            trcBrCntrl_MultiLoadAdd.Value = Convert.ToInt32(NumUpDwn_MultiLoadAdd.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdSb1_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadAdd.Scroll
        If AllEvntEnb Then
            NumUpDwn_MultiLoadAdd.Value = CType(trcBrCntrl_MultiLoadAdd.Value, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' The start and wait pairs below map one-to-one in the same way: a box value of 12 moves the
    ''' track bar to 12, and the reverse.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb4_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MultiLoadSubstractionStart.ValueChanged
        If AllEvntEnb Then
            trcBrCntrl_MultiLoadSubstractionStart.Value = Convert.ToInt32(NumUpDwn_MultiLoadSubstractionStart.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdSb4_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadSubstractionStart.Scroll
        If AllEvntEnb Then
            NumUpDwn_MultiLoadSubstractionStart.Value = CType(trcBrCntrl_MultiLoadSubstractionStart.Value, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' Serves the subtraction wait box, again bound by Handles rather than by its name.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd5_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MultiLoadSubstractionWait.ValueChanged
        If AllEvntEnb Then
            trcBrCntrl_MultiLoadSubstractionWait.Value = Convert.ToInt32(NumUpDwn_MultiLoadSubstractionWait.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdAd5_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadSubstractionWait.Scroll
        If AllEvntEnb Then
            NumUpDwn_MultiLoadSubstractionWait.Value = CType(trcBrCntrl_MultiLoadSubstractionWait.Value, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' Serves the add start box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb5_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MultiLoadAddStart.ValueChanged
        If AllEvntEnb Then
            trcBrCntrl_MultiLoadAddStart.Value = Convert.ToInt32(NumUpDwn_MultiLoadAddStart.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdSb5_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadAddStart.Scroll
        If AllEvntEnb Then
            NumUpDwn_MultiLoadAddStart.Value = CType(trcBrCntrl_MultiLoadAddStart.Value, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' Serves the add wait box. This is the last one-to-one pair before the scaled battery-charging
    ''' pairs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnMulLdDly_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MultiLoadAddWait.ValueChanged
        If AllEvntEnb Then
            trcBrCntrl_MultiLoadAddWait.Value = Convert.ToInt32(NumUpDwn_MultiLoadAddWait.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnMulLdDly_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadAddWait.Scroll
        If AllEvntEnb Then
            NumUpDwn_MultiLoadAddWait.Value = CType(trcBrCntrl_MultiLoadAddWait.Value, Decimal)
        End If
    End Sub
#Region "Engine Battery Charging"
    ''' <summary>
    ''' The track bar counts tenths of the box value: 13.5 becomes 135. A box value with a second
    ''' decimal, such as 13.55, gives 135.5, which Convert.ToInt32 rounds to the even 136.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgVlt_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgVlt.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_BatChrgVlt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_BatChrgVlt_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgVlt.Scroll
        If AllEvntEnb Then
            ' Reverse mapping: 135 divided by 10D gives exactly 13.5, because decimal division
            ' keeps the tenths without binary rounding.
            NumUpDwn_Cnfg_Eng_BatChrgVlt.Value = CDec(TrckBr_Cnfg_Eng_BatChrgVlt.Value) / 10D
        End If
    End Sub

    ''' <summary>
    ''' When focus leaves the box, its value is passed through ClmpValue with 0.5 and 1 and written
    ''' back. If that changes the value, the ValueChanged handler below moves the track bar to
    ''' match.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_Leave(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.Leave
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = ClmpValue(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value, 0.5D, 1)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.ValueChanged
        If AllEvntEnb Then
            ' The track bar counts half steps: 2.5 becomes 5. A quarter value such as 2.25 gives
            ' 4.5, which rounds to the even 4.
            TrckBr_Cnfg_Eng_BatChrgTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_BatChrgTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgTmr.Scroll
        If AllEvntEnb Then
            ' A position of 5 divided by 2D gives 2.5, so every track bar position maps back to a
            ' multiple of 0.5.
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = CDec(TrckBr_Cnfg_Eng_BatChrgTmr.Value) / 2D
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Plain one-to-one pair like the multi-load ones, with the same range rule for the track bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FillOutTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FillOutTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FillOutTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_FillOutTmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FillOutTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FillOutTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FillOutTmr.Value = CType(TrckBr_Cnfg_FillOutTmr.Value, Decimal)
        End If
    End Sub

#End Region

#Region "----I----Simulation Button Related Control Events----I----"
    ''' <summary>
    ''' While SimButEnb is set, each panel button passes its own code to PrepareSimButton: Down
    ''' &amp;H400, Up &amp;H200, Left &amp;H100, Right &amp;H80, MC &amp;H40, GC &amp;H20, Test
    ''' &amp;H8, Auto &amp;H4 and Stop &amp;H1. Each of these codes is a single bit; the Run code is
    ''' the exception.
    ''' </summary>
    Private Sub Btn_Pnl_Down_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Down.Click
        If SimButEnb Then
            PrepareSimButton(&H400)
        End If
    End Sub
    ''' <summary>
    ''' Pressed art sits at index 1 of DownBtnImg and released art at index 0. Any exception, such
    ''' as a missing or too-short array, is swallowed and leaves the current image.
    ''' </summary>
    Private Sub Btn_Pnl_Down_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
        Try
            Btn_Pnl_Down.BackgroundImage = CType(MyBtnImg.DownBtnImg(1), Image)
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub
    Private Sub Btn_Pnl_Down_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Down.MouseUp
        Try
            Btn_Pnl_Down.BackgroundImage = CType(MyBtnImg.DownBtnImg(0), Image)
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub

    ''' <summary>
    ''' This handler and the right-button handler are joined to no key: the window declares no
    ''' Left/Right keys (its keyboard set-up names none), as MainFrm_D100, D101 and D102.
    ''' </summary>
    Private Sub Btn_Pnl_Left_Click(sender As Object, e As EventArgs)
        If SimButEnb Then
            PrepareSimButton(&H100)
        End If
    End Sub
    Private Sub Btn_Pnl_Right_Click(sender As Object, e As EventArgs)
        If SimButEnb Then
            PrepareSimButton(&H80)
        End If
    End Sub

    Private Sub Btn_Pnl_Up_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Up.Click
        If SimButEnb Then
            PrepareSimButton(&H200)
        End If
    End Sub
    ''' <summary>
    ''' Same pressed and released pattern as the Down button, using indexes 1 and 0 of UpBtnImg.
    ''' </summary>
    Private Sub Btn_Pnl_Up_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Up.MouseDown
        Try
            Btn_Pnl_Up.BackgroundImage = CType(MyBtnImg.UpBtnImg(1), Image)
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub
    Private Sub Btn_Pnl_Up_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Up.MouseUp
        Try
            Btn_Pnl_Up.BackgroundImage = CType(MyBtnImg.UpBtnImg(0), Image)
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub

#Region "MC Button Event"
    Private Sub Btn_Pnl_MC_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_MC.Click
        If SimButEnb Then
            PrepareSimButton(&H40)
        End If
    End Sub
    ''' <summary>
    ''' The MC art has three pairs. A nonzero DevLedSts(14) takes precedence and selects 5 for
    ''' pressed and 4 for released. Otherwise DevLedSts(12) selects 1 and 0 when it is zero, and 3
    ''' and 2 when it is nonzero. Example: entry 14 = 0 and entry 12 = 1 gives image 3 on press and
    ''' image 2 on release.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_MC.MouseDown
        Try
            Dim SIZER As Integer = 0
            Dim FLASH As Integer = 0

            FLASH = DevLedSts(12)
            SIZER = DevLedSts(14)
            If SIZER <> 0 Then
                Btn_Pnl_MC.BackgroundImage = CType(MyBtnImg.MCBBtnImg(5), Image)
            ElseIf FLASH = 0 Then
                Btn_Pnl_MC.BackgroundImage = CType(MyBtnImg.MCBBtnImg(1), Image)
            Else
                Btn_Pnl_MC.BackgroundImage = CType(MyBtnImg.MCBBtnImg(3), Image)
            End If
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The release test mirrors the press test and picks the even index one below the pressed one.
    ''' Both handlers must read the same DevLedSts entries in the same order, or press and release
    ''' art will not match.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_MC.MouseUp
        Try
            Dim SIZER As Integer = 0
            Dim FLASH As Integer = 0

            FLASH = DevLedSts(12)
            SIZER = DevLedSts(14)
            If SIZER <> 0 Then
                Btn_Pnl_MC.BackgroundImage = CType(MyBtnImg.MCBBtnImg(4), Image)
            ElseIf FLASH = 0 Then
                Btn_Pnl_MC.BackgroundImage = CType(MyBtnImg.MCBBtnImg(0), Image)
            Else
                Btn_Pnl_MC.BackgroundImage = CType(MyBtnImg.MCBBtnImg(2), Image)
            End If
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub
#End Region
    Private Sub Btn_Pnl_GC_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_GC.Click
        If SimButEnb Then
            PrepareSimButton(&H20)
        End If
    End Sub
    ''' <summary>
    ''' GC reads DevLedSts(7): zero gives pressed 1 and released 0, nonzero gives 3 and 2. The
    ''' status is read again on every press and release, so the art follows the state at that
    ''' moment.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_GC.MouseDown
        Try
            Dim FLASH As Integer = 0
            FLASH = DevLedSts(7)
            If FLASH = 0 Then
                Btn_Pnl_GC.BackgroundImage = CType(MyBtnImg.GCBBtnImg(1), Image)
            Else
                Btn_Pnl_GC.BackgroundImage = CType(MyBtnImg.GCBBtnImg(3), Image)
            End If
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Release counterpart of the GC press, using the even indexes 0 and 2 for the same
    ''' DevLedSts(7) test.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_GC.MouseUp
        Try
            Dim FLASH As Integer = 0
            FLASH = DevLedSts(7)
            If FLASH = 0 Then
                Btn_Pnl_GC.BackgroundImage = CType(MyBtnImg.GCBBtnImg(0), Image)
            Else
                Btn_Pnl_GC.BackgroundImage = CType(MyBtnImg.GCBBtnImg(2), Image)
            End If
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub

    Private Sub Btn_Pnl_Test_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Test.Click
        If SimButEnb Then
            PrepareSimButton(&H8)
        End If
    End Sub
    ''' <summary>
    ''' Test uses DevLedSts(8) with the same scheme: 1 and 0 when the entry is zero, 3 and 2
    ''' otherwise.
    ''' </summary>
    Private Sub Btn_Pnl_Test_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Test.MouseDown
        Try
            Dim FLASH As Integer = 0
            FLASH = DevLedSts(8)
            If FLASH = 0 Then
                Btn_Pnl_Test.BackgroundImage = CType(MyBtnImg.TestBtnImg(1), Image)
            Else
                Btn_Pnl_Test.BackgroundImage = CType(MyBtnImg.TestBtnImg(3), Image)
            End If
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub
    Private Sub Btn_Pnl_Test_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Test.MouseUp
        Try
            Dim FLASH As Integer = 0
            FLASH = DevLedSts(8)
            If FLASH = 0 Then
                Btn_Pnl_Test.BackgroundImage = CType(MyBtnImg.TestBtnImg(0), Image)
            Else
                Btn_Pnl_Test.BackgroundImage = CType(MyBtnImg.TestBtnImg(2), Image)
            End If
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub

    Private Sub Btn_Pnl_Auto_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Auto.Click
        If SimButEnb Then
            PrepareSimButton(&H4)
        End If
    End Sub
    ''' <summary>
    ''' Auto uses DevLedSts(10) with the same odd-pressed, even-released indexing.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Auto.MouseDown
        Try
            Dim FLASH As Integer = 0
            FLASH = DevLedSts(10)
            If FLASH = 0 Then
                Btn_Pnl_Auto.BackgroundImage = CType(MyBtnImg.AutoBtnImg(1), Image)
            Else
                Btn_Pnl_Auto.BackgroundImage = CType(MyBtnImg.AutoBtnImg(3), Image)
            End If
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub
    Private Sub Btn_Pnl_Auto_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Auto.MouseUp
        Try
            Dim FLASH As Integer = 0
            FLASH = DevLedSts(10)
            If FLASH = 0 Then
                Btn_Pnl_Auto.BackgroundImage = CType(MyBtnImg.AutoBtnImg(0), Image)
            Else
                Btn_Pnl_Auto.BackgroundImage = CType(MyBtnImg.AutoBtnImg(2), Image)
            End If
        Catch ex As Exception
            'Do Nothing
        End Try

    End Sub

    Private Sub Btn_Pnl_Stop_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Stop.Click
        If SimButEnb Then
            PrepareSimButton(&H1)
        End If
    End Sub
    ''' <summary>
    ''' Stop uses DevLedSts(11) with the same indexing.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Stop.MouseDown
        Try
            Dim FLASH As Integer = 0
            FLASH = DevLedSts(11)
            If FLASH = 0 Then
                Btn_Pnl_Stop.BackgroundImage = CType(MyBtnImg.StopBtnImg(1), Image)
            Else
                Btn_Pnl_Stop.BackgroundImage = CType(MyBtnImg.StopBtnImg(3), Image)
            End If
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub
    Private Sub Btn_Pnl_Stop_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Stop.MouseUp
        Try
            Dim FLASH As Integer = 0
            FLASH = DevLedSts(11)
            If FLASH = 0 Then
                Btn_Pnl_Stop.BackgroundImage = CType(MyBtnImg.StopBtnImg(0), Image)
            Else
                Btn_Pnl_Stop.BackgroundImage = CType(MyBtnImg.StopBtnImg(2), Image)
            End If
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub

    Private Sub Btn_Pnl_Run_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Run.Click
        If SimButEnb Then
            ' &H12 has two bits set (&H10 and &H2), unlike the single-bit codes of the other panel
            ' buttons.
            PrepareSimButton(&H12)
        End If
    End Sub
    ''' <summary>
    ''' Run uses DevLedSts(9) with the same indexing as the other single-status buttons.
    ''' </summary>
    Private Sub Btn_Pnl_Run_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Run.MouseDown
        Try
            Dim FLASH As Integer = 0
            FLASH = DevLedSts(9)
            If FLASH = 0 Then
                Btn_Pnl_Run.BackgroundImage = CType(MyBtnImg.RunBtnImg(1), Image)
            Else
                Btn_Pnl_Run.BackgroundImage = CType(MyBtnImg.RunBtnImg(3), Image)
            End If
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub
    Private Sub Btn_Pnl_Run_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Run.MouseUp
        Try
            Dim FLASH As Integer = 0
            FLASH = DevLedSts(9)
            If FLASH = 0 Then
                Btn_Pnl_Run.BackgroundImage = CType(MyBtnImg.RunBtnImg(0), Image)
            Else
                Btn_Pnl_Run.BackgroundImage = CType(MyBtnImg.RunBtnImg(2), Image)
            End If
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub

#End Region

#Region "--Group_P200--User Proggramable LED and LBL SET Events--Group_P200--"

    ''' <summary>
    ''' Each of the six combos owns one slot of UsrPgPrmIxBuf (Prm1 slot 0 up to Prm6 slot 5) and
    ''' one matching UsrPgPrmIx setting. The buffer is written first, because that value is then
    ''' passed on to My.Settings and SetUsrPgSdwLblIx. A cleared selection passes -1 to all three.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm1.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(0) = CmbBx_Scd_UsrPg_Prm1.SelectedIndex
            ' Keeps the choice in the application settings object alongside the in-memory buffer.
            My.Settings.UsrPgPrmIx1 = UsrPgPrmIxBuf(0)
            SetUsrPgSdwLblIx(0, UsrPgPrmIxBuf(0))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm2.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(1) = CmbBx_Scd_UsrPg_Prm2.SelectedIndex
            My.Settings.UsrPgPrmIx2 = UsrPgPrmIxBuf(1)
            SetUsrPgSdwLblIx(1, UsrPgPrmIxBuf(1))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm3.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(2) = CmbBx_Scd_UsrPg_Prm3.SelectedIndex
            My.Settings.UsrPgPrmIx3 = UsrPgPrmIxBuf(2)
            SetUsrPgSdwLblIx(2, UsrPgPrmIxBuf(2))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm4.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(3) = CmbBx_Scd_UsrPg_Prm4.SelectedIndex
            My.Settings.UsrPgPrmIx4 = UsrPgPrmIxBuf(3)
            SetUsrPgSdwLblIx(3, UsrPgPrmIxBuf(3))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm5.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(4) = CmbBx_Scd_UsrPg_Prm5.SelectedIndex
            My.Settings.UsrPgPrmIx5 = UsrPgPrmIxBuf(4)
            SetUsrPgSdwLblIx(4, UsrPgPrmIxBuf(4))
        End If
    End Sub
    ''' <summary>
    ''' Last slot: a seventh parameter would need another buffer entry, another setting and another
    ''' handler following this pattern.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm6.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(5) = CmbBx_Scd_UsrPg_Prm6.SelectedIndex
            My.Settings.UsrPgPrmIx6 = UsrPgPrmIxBuf(5)
            SetUsrPgSdwLblIx(5, UsrPgPrmIxBuf(5))
        End If
    End Sub

#End Region

End Class
End Namespace
