' Event handlers on the main form for five jobs: editing the sender curves of pages 4 to 6 in a
' shared chart dialog, stepping the THD chart scale, keeping numeric boxes and track bars in step,
' simulating front-panel button presses, and storing the user-page parameter choices. Most
' handlers do nothing unless the form-wide AllEvntEnb flag is True, and the panel Click handlers
' need SimButEnb instead. Each Click handler hands a bit mask to PrepareSimButton. Each panel
' MouseDown/MouseUp pair swaps the button's background image from a MyBtnImg array, with the entry
' chosen by a DevLedSts slot. The sender handlers share objSenderChart_Glb, SndTable and the
' SndPgIx field with SetMaxValSndCntrl, so the page index is set before the dialog opens and used
' again after it closes.
Imports System.Xml.Serialization
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits Form

    ''' <summary>
    ''' Edits sender page index 4. The current input-type index and sender type are read before the
    ''' dialog opens because the input-type list is cleared and rebuilt afterwards. itmstr then puts
    ''' the selection back on the same position. FindSelectAnalogInputType turns the sender type
    ''' into 0, 1 or 2, which picks SndPresTypeStrXML, SndTempTypeStrXML or SndPercTypeStrXML to
    ''' refill the list.
    ''' </summary>
    Private Sub Btn_Snd5_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd5.Click
        If AllEvntEnb = True Then
            Dim itmstr, indx, snd_typ As Integer

            itmstr = CmbBx_InpTyp_Snd5.SelectedIndex
            snd_typ = CmbBx_SndTyp_Snd5.SelectedIndex
            indx = FindSelectAnalogInputType(snd_typ)

            ' SndPgIx is a form field, not a local, so SetMaxValSndCntrl below and the dialog both
            ' see the same page.
            SndPgIx = 4
            ' The dialog object is reused for every sender page, so the page index and table must
            ' be assigned on every call before ShowDialog, or it would show the last page it was
            ' given.
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' ShowDialog is modal and blocks here until the user closes the chart editor, so the
            ' list rebuild below runs only after editing ends.
            objSenderChart_Glb.ShowDialog()
            ' Clearing the items also drops the selection. Restoring itmstr only works if it is -1
            ' or lies inside the new list, because a larger index raises
            ' ArgumentOutOfRangeException.
            CmbBx_InpTyp_Snd5.Items.Clear()
            ' Any indx other than 0, 1 or 2 leaves the list empty and the old selection is not
            ' restored.
            If indx = 0 Then
                CmbBx_InpTyp_Snd5.Items.AddRange(SndPresTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd5.SelectedIndex = itmstr
            ElseIf indx = 1 Then
                CmbBx_InpTyp_Snd5.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd5.SelectedIndex = itmstr
            ElseIf indx = 2 Then
                CmbBx_InpTyp_Snd5.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd5.SelectedIndex = itmstr
            End If
            ' Runs after the list is rebuilt, with the same page index that was passed to the
            ' dialog.
            SetMaxValSndCntrl(SndPgIx)

        End If
    End Sub

    ''' <summary>
    ''' Same sequence as the page 4 handler, for sender page index 5 and its own pair of combo
    ''' boxes.
    ''' </summary>
    Private Sub Btn_Snd6_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd6.Click
        If AllEvntEnb = True Then
            Dim itmstr, indx, snd_typ As Integer

            itmstr = CmbBx_InpTyp_Snd6.SelectedIndex
            snd_typ = CmbBx_SndTyp_Snd6.SelectedIndex
            indx = FindSelectAnalogInputType(snd_typ)

            SndPgIx = 5
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd6.Items.Clear()
            If indx = 0 Then
                CmbBx_InpTyp_Snd6.Items.AddRange(SndPresTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd6.SelectedIndex = itmstr
            ElseIf indx = 1 Then
                CmbBx_InpTyp_Snd6.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd6.SelectedIndex = itmstr
            ElseIf indx = 2 Then
                CmbBx_InpTyp_Snd6.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd6.SelectedIndex = itmstr
            End If
            SetMaxValSndCntrl(SndPgIx)

        End If
    End Sub

    ''' <summary>
    ''' Same sequence again, for sender page index 6.
    ''' </summary>
    Private Sub Btn_Snd7_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd7.Click
        If AllEvntEnb = True Then
            Dim itmstr, indx, snd_typ As Integer

            itmstr = CmbBx_InpTyp_Snd7.SelectedIndex
            snd_typ = CmbBx_SndTyp_Snd7.SelectedIndex
            indx = FindSelectAnalogInputType(snd_typ)

            SndPgIx = 6
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd7.Items.Clear()
            If indx = 0 Then
                CmbBx_InpTyp_Snd7.Items.AddRange(SndPresTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd7.SelectedIndex = itmstr
            ElseIf indx = 1 Then
                CmbBx_InpTyp_Snd7.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd7.SelectedIndex = itmstr
            ElseIf indx = 2 Then
                CmbBx_InpTyp_Snd7.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd7.SelectedIndex = itmstr
            End If
            SetMaxValSndCntrl(SndPgIx)

        End If
    End Sub

    ''' <summary>
    ''' Steps the THD chart scale up by 10 and stores it in user settings. The guard caps the value
    ''' at 100: for example, 90 passes and becomes 100, then 100 fails the test and nothing changes.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Up_Click(sender As Object, e As EventArgs) Handles Btn_THD_Graph_Scl_Up.Click
        If AllEvntEnb = True Then
            If THDChrtSclIx <= 90 Then
                THDChrtSclIx += 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub
    ''' <summary>
    ''' Steps the scale down by 10 with a floor of 10: 20 passes and becomes 10, then 10 fails the
    ''' test. The new value is applied to the chart and stored in settings, the same as stepping up.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Dwn_Click(sender As Object, e As EventArgs) Handles Btn_THD_Graph_Scl_Dwn.Click
        If AllEvntEnb = True Then
            If THDChrtSclIx >= 20 Then
                THDChrtSclIx -= 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub

    ''' <summary>
    ''' Numeric box and track bar pair. ValueChanged pushes the box value into the bar, and the
    ''' bar's Scroll pushes it back. Scroll fires only for user movement, not for a Value set in
    ''' code, so the two handlers do not call each other in a loop. Convert.ToInt32 rounds a decimal
    ''' half to even, for example 2.5 to 2, and the bar raises ArgumentOutOfRangeException if the
    ''' value lies outside its Minimum..Maximum.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MultiLoadSubstract.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadSubstraction.Value = Convert.ToInt32(NumUpDwn_MultiLoadSubstract.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdAd1_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadSubstraction.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadSubstract.Value = trcBrCntrl_MultiLoadSubstraction.Value
        End If
    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is attached with AddHandler.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PriorToTransfer_Tmr_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb = True Then
            TrckBr_Cnfg_PriorToTransfer_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)
        End If
    End Sub
    ''' <summary>
    ''' Has no AllEvntEnb test and listens to the bar's ValueChanged, which also fires when the
    ''' value is set in code. The echo back into the box stops after one round, because
    ''' NumericUpDown raises ValueChanged only when the value really changes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PriorToTransfer_Tmr_ValueChanged(sender As Object, e As EventArgs)
        NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value = TrckBr_Cnfg_PriorToTransfer_Tmr.Value
    End Sub

    ''' <summary>
    ''' Same two-way sync as the pair above, for the MultiLoadAdd box and bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MultiLoadAdd.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadAdd.Value = Convert.ToInt32(NumUpDwn_MultiLoadAdd.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdSb1_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadAdd.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadAdd.Value = trcBrCntrl_MultiLoadAdd.Value
        End If
    End Sub

    ''' <summary>
    ''' Same two-way sync, for the MultiLoadSubstractionStart box and bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb4_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MultiLoadSubstractionStart.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadSubstractionStart.Value = Convert.ToInt32(NumUpDwn_MultiLoadSubstractionStart.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdSb4_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadSubstractionStart.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadSubstractionStart.Value = trcBrCntrl_MultiLoadSubstractionStart.Value
        End If
    End Sub

    ''' <summary>
    ''' Same two-way sync, for the MultiLoadSubstractionWait box and bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd5_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MultiLoadSubstractionWait.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadSubstractionWait.Value = Convert.ToInt32(NumUpDwn_MultiLoadSubstractionWait.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdAd5_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadSubstractionWait.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadSubstractionWait.Value = trcBrCntrl_MultiLoadSubstractionWait.Value
        End If
    End Sub

    ''' <summary>
    ''' Same two-way sync, for the MultiLoadAddStart box and bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb5_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MultiLoadAddStart.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadAddStart.Value = Convert.ToInt32(NumUpDwn_MultiLoadAddStart.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdSb5_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadAddStart.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadAddStart.Value = trcBrCntrl_MultiLoadAddStart.Value
        End If
    End Sub

    ''' <summary>
    ''' Same two-way sync, for the MultiLoadAddWait box and bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnMulLdDly_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_MultiLoadAddWait.ValueChanged
        If AllEvntEnb = True Then
            trcBrCntrl_MultiLoadAddWait.Value = Convert.ToInt32(NumUpDwn_MultiLoadAddWait.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnMulLdDly_Scroll(sender As Object, e As EventArgs) Handles trcBrCntrl_MultiLoadAddWait.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_MultiLoadAddWait.Value = trcBrCntrl_MultiLoadAddWait.Value
        End If
    End Sub

    ''' <summary>
    ''' Same two-way sync, for the data log period box and bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_DtLogPeriod_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_DtLogPeriod.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_DtLogPeriod.Value = Convert.ToInt32(NumUpDwn_Cnfg_DtLogPeriod.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_DtLogPeriod_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_DtLogPeriod.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_DtLogPeriod.Value = TrckBr_Cnfg_DtLogPeriod.Value
        End If
    End Sub

    ''' <summary>
    ''' The bar holds the box value times 10 so that one decimal place fits an integer bar. For
    ''' example, 13.5 becomes 135 on the bar, and 135 / 10D gives 13.5 back. A finer entry such as
    ''' 13.55 gives 135.5, which rounds half to even to 136.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgVlt_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgVlt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Eng_BatChrgVlt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_BatChrgVlt_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgVlt.Scroll
        If AllEvntEnb = True Then
            ' Dividing by 10D keeps the result Decimal, so no Double rounding enters the box
            ' value.
            NumUpDwn_Cnfg_Eng_BatChrgVlt.Value = TrckBr_Cnfg_Eng_BatChrgVlt.Value / 10D
        End If
    End Sub
    ''' <summary>
    ''' When focus leaves the box, the value goes through ClmpValue with 0.5D and 1 and is written
    ''' back. That write raises ValueChanged only if the value changed, and ValueChanged then moves
    ''' the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_Leave(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.Leave
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = ClmpValue(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value, 0.5D, 1)
        End If
    End Sub
    ''' <summary>
    ''' The bar counts half steps, so the box value is doubled. For example, 2.5 becomes 5, and 5 /
    ''' 2D gives 2.5 back. A value such as 2.3 gives 4.6, which rounds to 5, so the bar shows 2.5
    ''' while the box keeps 2.3.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Eng_BatChrgTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_BatChrgTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = TrckBr_Cnfg_Eng_BatChrgTmr.Value / 2D
        End If
    End Sub

    ''' <summary>
    ''' Same two-way sync at a 1:1 ratio, for the fill-out timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FillOutTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FillOutTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_FillOutTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_FillOutTmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FillOutTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FillOutTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FillOutTmr.Value = TrckBr_Cnfg_FillOutTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Simulated panel press. Each button sends PrepareSimButton its own single-bit mask, here 1
    ''' &lt;&lt; 10 = 1024. The other buttons use Up 512, Left 256, Right 128, MC 64, GC 32, Test 8,
    ''' Auto 4, Man 2 and Stop 1.
    ''' </summary>
    Private Sub Btn_Pnl_Down_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Down.Click
        If SimButEnb = True Then
            PrepareSimButton(1 << 10)
        End If
    End Sub
    ''' <summary>
    ''' MouseDown shows entry 1 of the image array and MouseUp restores entry 0. Any exception, such
    ''' as an index outside the array, is caught and ignored, so the button keeps its previous image
    ''' and input goes on.
    ''' </summary>
    Private Sub Btn_Pnl_Down_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Down_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Down.MouseUp
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends mask 256 (1 &lt;&lt; 8) when simulation is enabled.
    ''' </summary>
    Private Sub Btn_Pnl_Left_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Left.Click
        If SimButEnb = True Then
            PrepareSimButton(1 << 8)
        End If
    End Sub
    Private Sub Btn_Pnl_Left_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Left.MouseDown
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Left_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Left.MouseUp
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends mask 128 (1 &lt;&lt; 7).
    ''' </summary>
    Private Sub Btn_Pnl_Right_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Right.Click
        If SimButEnb = True Then
            PrepareSimButton(1 << 7)
        End If
    End Sub
    Private Sub Btn_Pnl_Right_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Right.MouseDown
        Try
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Right_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Right.MouseUp
        Try
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends mask 512 (1 &lt;&lt; 9).
    ''' </summary>
    Private Sub Btn_Pnl_Up_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Up.Click
        If SimButEnb = True Then
            PrepareSimButton(1 << 9)
        End If
    End Sub
    Private Sub Btn_Pnl_Up_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Up.MouseDown
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Up_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Up.MouseUp
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends mask 64 (1 &lt;&lt; 6).
    ''' </summary>
    Private Sub Btn_Pnl_MC_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_MC.Click
        If SimButEnb = True Then
            PrepareSimButton(1 << 6)
        End If
    End Sub
    ''' <summary>
    ''' Picks the pressed image from two LED slots. A non-zero DevLedSts(14) wins and shows entry 5,
    ''' whatever slot 12 holds. Otherwise DevLedSts(12) selects entry 1 when it is zero or entry 3
    ''' when it is not. For example, slot 14 = 0 and slot 12 = 1 gives 3 here and 2 on release.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_MC.MouseDown
        Try
            Dim Hor_Pump_St, Mot_St As Integer
            Hor_Pump_St = 0
            Mot_St = 0

            Hor_Pump_St = DevLedSts(12)
            Mot_St = DevLedSts(14)

            If Mot_St <> 0 Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(5)
            Else
                If Hor_Pump_St = 0 Then
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(1)           'Motion Pump Horizontal OFF
                Else
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(3)                         'Motion Pump Horizontal ON
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' The release mirror of MouseDown: entries 4, 0 and 2 under the same tests, so each pressed
    ''' image sits one index above its released one.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_MC.MouseUp
        Try
            Dim Hor_Pump_St, Mot_St As Integer
            Hor_Pump_St = 0
            Mot_St = 0

            Hor_Pump_St = DevLedSts(12)
            Mot_St = DevLedSts(14)


            If Mot_St <> 0 Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
            Else
                If Hor_Pump_St = 0 Then
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)           'Motion Pump Horizontal OFF
                Else
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)                         'Motion Pump Horizontal ON
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends mask 32 (1 &lt;&lt; 5).
    ''' </summary>
    Private Sub Btn_Pnl_GC_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_GC.Click
        If SimButEnb = True Then
            PrepareSimButton(1 << 5)
        End If
    End Sub
    ''' <summary>
    ''' DevLedSts(7) selects entry 1 when it is zero or entry 3 when it is not. Release uses 0 and
    ''' 2.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_GC.MouseDown
        Try
            Dim Pet_Frwrd_St As Integer
            Pet_Frwrd_St = 0

            Pet_Frwrd_St = DevLedSts(7)

            If Pet_Frwrd_St = 0 Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(1)           'Petrol Pump Forward Turns OFF
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(3)     'Petrol Pump Forward Turns ON
            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_GC_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_GC.MouseUp
        Try
            Dim Pet_Frwrd_St As Integer
            Pet_Frwrd_St = 0

            Pet_Frwrd_St = DevLedSts(7)

            If Pet_Frwrd_St = 0 Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)           'Petrol Pump Forward Turns OFF
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)     'Petrol Pump Forward Turns ON
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends mask 8 (1 &lt;&lt; 3). Bit 4 (16) has no single-bit button in this file.
    ''' </summary>
    Private Sub Btn_Pnl_Test_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Test.Click
        If SimButEnb = True Then
            PrepareSimButton(1 << 3)
        End If
    End Sub
    ''' <summary>
    ''' Reads DevLedSts(8): entry 1 when it is zero, entry 3 otherwise.
    ''' </summary>
    Private Sub Btn_Pnl_Test_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Test.MouseDown
        Try
            Dim Status_1 As Integer
            Status_1 = 0

            Status_1 = DevLedSts(8)

            If Status_1 = 0 Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(1)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The release images are 0 and 2, chosen by the same DevLedSts(8) test.
    ''' </summary>
    Private Sub Btn_Pnl_Test_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Test.MouseUp
        Try
            Dim Status_1 As Integer
            Status_1 = 0

            Status_1 = DevLedSts(8)

            If Status_1 = 0 Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends mask 4 (1 &lt;&lt; 2).
    ''' </summary>
    Private Sub Btn_Pnl_Auto_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Auto.Click
        If SimButEnb = True Then
            PrepareSimButton(1 << 2)
        End If
    End Sub
    ''' <summary>
    ''' Reads DevLedSts(10): entry 1 when it is zero, entry 3 otherwise. Release uses 0 and 2.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Auto.MouseDown
        Try
            Dim Status_1 As Integer
            Status_1 = 0

            Status_1 = DevLedSts(10)

            If Status_1 = 0 Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(1)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Auto_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Auto.MouseUp
        Try
            Dim Status_1 As Integer
            Status_1 = 0

            Status_1 = DevLedSts(10)

            If Status_1 = 0 Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends mask 1 (1 &lt;&lt; 0).
    ''' </summary>
    Private Sub Btn_Pnl_Stop_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Stop.Click
        If SimButEnb = True Then
            PrepareSimButton(1 << 0)
        End If
    End Sub
    ''' <summary>
    ''' Reads DevLedSts(11): entry 1 when it is zero, entry 3 otherwise. Release uses 0 and 2.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Stop.MouseDown
        Try
            Dim Status_1 As Integer
            Status_1 = 0

            Status_1 = DevLedSts(11)

            If Status_1 = 0 Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(1)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Stop_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Stop.MouseUp
        Try

            Dim Status_1 As Integer
            Status_1 = 0

            Status_1 = DevLedSts(11)

            If Status_1 = 0 Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Passes 18 rather than a shift. In binary that is 10010, so bits 4 and 1 are both set, and
    ''' bit 1 is the same bit the Man button sends.
    ''' </summary>
    Private Sub Btn_Pnl_Run_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Run.Click
        If SimButEnb = True Then
            PrepareSimButton(18)
        End If
    End Sub
    ''' <summary>
    ''' Reads DevLedSts(9): entry 1 when it is zero, entry 3 otherwise. Release uses 0 and 2.
    ''' </summary>
    Private Sub Btn_Pnl_Run_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Run.MouseDown
        Try
            Dim Status_1 As Integer
            Status_1 = 0

            Status_1 = DevLedSts(9)

            If Status_1 = 0 Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(1)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Run_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Run.MouseUp
        Try
            Dim Status_1 As Integer
            Status_1 = 0

            Status_1 = DevLedSts(9)

            If Status_1 = 0 Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Besides SimButEnb, this press also needs DeviceType = 1. With any other device type the
    ''' click does nothing.
    ''' </summary>
    Private Sub Btn_Pnl_Man_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Man.Click
        If SimButEnb = True Then
            If DeviceType = 1 Then
                PrepareSimButton(1 << 1)         'Manual Sim 
            End If
        End If

    End Sub
    Private Sub Btn_Pnl_Man_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Man.MouseDown
        Try
            Dim Status_1 As Integer
            Status_1 = 0

            If Status_1 = 0 Then
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(1)
            Else
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Man_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Man.MouseUp
        Try
            Dim Status_1 As Integer
            Status_1 = 0

            If Status_1 = 0 Then
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0)
            Else
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stores the chosen parameter index for user-page slot 0. The buffer is written first, so the
    ''' settings entry and SetUsrPgSdwLblIx get the same value. A cleared combo box gives -1, which
    ''' is stored as it is.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm1.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(0) = CmbBx_Scd_UsrPg_Prm1.SelectedIndex
            My.Settings.UsrPgPrmIx1 = UsrPgPrmIxBuf(0)
            SetUsrPgSdwLblIx(0, UsrPgPrmIxBuf(0))
        End If
    End Sub
    ''' <summary>
    ''' Same as slot 0, for slot 1 and setting UsrPgPrmIx2.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm2.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(1) = CmbBx_Scd_UsrPg_Prm2.SelectedIndex
            My.Settings.UsrPgPrmIx2 = UsrPgPrmIxBuf(1)
            SetUsrPgSdwLblIx(1, UsrPgPrmIxBuf(1))
        End If
    End Sub
    ''' <summary>
    ''' Same, for slot 2 and setting UsrPgPrmIx3.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm3.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(2) = CmbBx_Scd_UsrPg_Prm3.SelectedIndex
            My.Settings.UsrPgPrmIx3 = UsrPgPrmIxBuf(2)
            SetUsrPgSdwLblIx(2, UsrPgPrmIxBuf(2))
        End If
    End Sub
    ''' <summary>
    ''' Same, for slot 3 and setting UsrPgPrmIx4.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm4.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(3) = CmbBx_Scd_UsrPg_Prm4.SelectedIndex
            My.Settings.UsrPgPrmIx4 = UsrPgPrmIxBuf(3)
            SetUsrPgSdwLblIx(3, UsrPgPrmIxBuf(3))
        End If
    End Sub
    ''' <summary>
    ''' Same, for slot 4 and setting UsrPgPrmIx5. The buffer index is always one less than the
    ''' number in the setting name.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm5.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(4) = CmbBx_Scd_UsrPg_Prm5.SelectedIndex
            My.Settings.UsrPgPrmIx5 = UsrPgPrmIxBuf(4)
            SetUsrPgSdwLblIx(4, UsrPgPrmIxBuf(4))
        End If
    End Sub

End Class
End Namespace
