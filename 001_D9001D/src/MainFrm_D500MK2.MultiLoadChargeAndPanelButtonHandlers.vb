' These handlers drive the configuration and simulated front-panel controls of the main form,
' sharing its fields rather than passing data between methods. The sender graph-edit buttons point
' the shared sender chart dialog at one sender page and the common SndTable, show it modally, then
' rebuild that page's input-type list and call SetMaxValSndCntrl with the page index. Paired
' numeric up-down and track-bar handlers copy each other's value, some through a scale factor, and
' most run only while AllEvntEnb is set. Panel button clicks pass a code to PrepareSimButton when
' SimButEnb is set, and their mouse down and up handlers pick button images from DevLedSts
' entries. The user page combo handlers store the chosen index in UsrPgPrmIxBuf and My.Settings
' and pass it to SetUsrPgSdwLblIx.
Option Explicit On

Imports System.Math
Imports System
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Xml.XPath

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

#Region "----------------- Control Event Handlers -----------------"
    ''' <summary>
    ''' Graph edit for sender page index 4. The page's two combo selections are read before the
    ''' dialog opens, because the input-type list is cleared and refilled after the dialog returns.
    ''' The refill uses the pressure, temperature or percent string list, chosen by what
    ''' FindSelectAnalogInputType returns for the sender-type index. If it returns anything other
    ''' than 0, 1 or 2, the combo is left with no items and no selection.
    ''' </summary>
    Private Sub Btn_Snd5_GrphEdit_Click(sender As System.Object, e As System.EventArgs) Handles Btn_GrphEdit_Snd5.Click
        If AllEvntEnb Then
            Dim ClcUnitIx, tmpx, tmpy As Integer

            ' tmpy keeps the input-type index so it can be reapplied after Items.Clear, which
            ' discards the current selection; a value of -1 (nothing selected) reapplies as no
            ' selection.
            tmpy = CmbBx_InpTyp_Snd5.SelectedIndex
            tmpx = CmbBx_SndTyp_Snd5.SelectedIndex

            ClcUnitIx = FindSelectAnalogInputType(tmpx)

            ' SndPgIx is a form-wide field: it is set before the dialog receives it, and the same
            ' value is passed to SetMaxValSndCntrl afterwards, so both steps act on the same page.
            SndPgIx = 4
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' ShowDialog blocks until the chart dialog closes, so the list rebuild and
            ' SetMaxValSndCntrl below run only after editing ends.
            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd5.Items.Clear()
            If (ClcUnitIx = 0) Then     'Pressure
                CmbBx_InpTyp_Snd5.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd5.SelectedIndex = tmpy
            ElseIf (ClcUnitIx = 1) Then
                CmbBx_InpTyp_Snd5.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd5.SelectedIndex = tmpy
            ElseIf (ClcUnitIx = 2) Then
                CmbBx_InpTyp_Snd5.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd5.SelectedIndex = tmpy
            End If

            ' Runs after every branch, including when no list was loaded.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as the page 4 handler, applied to sender page index 5 and its two combos.
    ''' </summary>
    Private Sub Btn_Snd6_GrphEdit_Click(sender As System.Object, e As System.EventArgs) Handles Btn_GrphEdit_Snd6.Click
        If AllEvntEnb Then
            Dim ClcUnitIx, tmpx, tmpy As Integer

            tmpy = CmbBx_InpTyp_Snd6.SelectedIndex
            tmpx = CmbBx_SndTyp_Snd6.SelectedIndex

            ClcUnitIx = FindSelectAnalogInputType(tmpx)
            SndPgIx = 5
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd6.Items.Clear()
            If (ClcUnitIx = 0) Then     'Pressure
                CmbBx_InpTyp_Snd6.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd6.SelectedIndex = tmpy
            ElseIf (ClcUnitIx = 1) Then
                CmbBx_InpTyp_Snd6.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd6.SelectedIndex = tmpy
            ElseIf (ClcUnitIx = 2) Then
                CmbBx_InpTyp_Snd6.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd6.SelectedIndex = tmpy
            End If

            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as the page 4 handler, applied to sender page index 6 and its two combos.
    ''' </summary>
    Private Sub Btn_Snd7_GrphEdit_Click(sender As System.Object, e As System.EventArgs) Handles Btn_GrphEdit_Snd7.Click
        If AllEvntEnb Then
            Dim ClcUnitIx, tmpx, tmpy As Integer

            tmpy = CmbBx_InpTyp_Snd7.SelectedIndex
            tmpx = CmbBx_SndTyp_Snd7.SelectedIndex

            ClcUnitIx = FindSelectAnalogInputType(tmpx)
            SndPgIx = 6
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd7.Items.Clear()
            If (ClcUnitIx = 0) Then     'Pressure
                CmbBx_InpTyp_Snd7.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd7.SelectedIndex = tmpy
            ElseIf (ClcUnitIx = 1) Then
                CmbBx_InpTyp_Snd7.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd7.SelectedIndex = tmpy
            ElseIf (ClcUnitIx = 2) Then
                CmbBx_InpTyp_Snd7.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd7.SelectedIndex = tmpy
            End If

            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub
    ''' <summary>
    ''' Same sequence as the page 4 handler, applied to sender page index 7 and its two combos.
    ''' </summary>
    Private Sub Btn_Snd8_GrphEdit_Click(sender As System.Object, e As System.EventArgs) Handles Btn_GrphEdit_Snd8.Click
        If AllEvntEnb Then
            Dim ClcUnitIx, tmpx, tmpy As Integer

            tmpy = CmbBx_InpTyp_Snd8.SelectedIndex
            tmpx = CmbBx_SndTyp_Snd8.SelectedIndex

            ClcUnitIx = FindSelectAnalogInputType(tmpx)

            SndPgIx = 7
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            CmbBx_InpTyp_Snd8.Items.Clear()
            If (ClcUnitIx = 0) Then     'Pressure
                CmbBx_InpTyp_Snd8.Items.AddRange(SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd8.SelectedIndex = tmpy
            ElseIf (ClcUnitIx = 1) Then
                CmbBx_InpTyp_Snd8.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd8.SelectedIndex = tmpy
            ElseIf (ClcUnitIx = 2) Then
                CmbBx_InpTyp_Snd8.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd8.SelectedIndex = tmpy
            End If

            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub
    ''' <summary>
    ''' Raises the THD chart scale index in steps of 10. The guard allows a step only from 90 or
    ''' below, so the index tops out at 100: 90 becomes 100, and a further click at 100 does
    ''' nothing.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Up_Click(sender As System.Object, e As System.EventArgs) Handles Btn_THD_Graph_Scl_Up.Click
        If AllEvntEnb Then
            If (THDChrtSclIx <= 90) Then

                THDChrtSclIx += 10
                SetScale_THD_Graph(THDChrtSclIx)
                ' Stores the new index in the user settings, so the chosen scale is kept by the
                ' settings object after SetScale_THD_Graph has applied it.
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lowers the THD chart scale index in steps of 10. The guard allows a step only from 20 or
    ''' above, so the floor is 10: 20 becomes 10, and a click at 10 does nothing.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Dwn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_THD_Graph_Scl_Dwn.Click
        If AllEvntEnb Then
            If (THDChrtSclIx >= 20) Then

                THDChrtSclIx -= 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the up-down value onto its track bar. Convert.ToInt32 rounds a Decimal to the
    ''' nearest integer, with halves going to the even neighbour. The track bar throws if it is
    ''' given a value outside its Minimum and Maximum, so the up-down range must fit inside the
    ''' track-bar range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstract.ValueChanged
        If AllEvntEnb Then
            trcBrCntrl_MultiLoadSubstraction.Value = Convert.ToInt32(NumUpDwn_MultiLoadSubstract.Value)
        End If
    End Sub

    ''' <summary>
    ''' Scroll is raised only by user movement of the track bar, not by setting Value in code.
    ''' Because of this, the up-down handler's write to the track bar does not come back here and
    ''' the pair cannot loop.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd1_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstraction.Scroll
        If AllEvntEnb Then
            NumUpDwn_MultiLoadSubstract.Value = trcBrCntrl_MultiLoadSubstraction.Value
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the transfer timer up-down onto its track bar at a 1:1 scale.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PriorToTransfer_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_PriorToTransfer_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_PriorToTransfer_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' This track bar is hooked to ValueChanged rather than Scroll, and it is not gated by
    ''' AllEvntEnb. It therefore copies its value back to the up-down whenever the value changes,
    ''' from code or from the user, including while other events are disabled. The echo from the
    ''' up-down handler ends here because writing the same Value again does not raise ValueChanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PriorToTransfer_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_PriorToTransfer_Tmr.ValueChanged
        NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value = TrckBr_Cnfg_PriorToTransfer_Tmr.Value
    End Sub

    ''' <summary>
    ''' One-to-one mirror between the multi-load add up-down and its track bar; the reverse
    ''' direction is handled by the Scroll handler below.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadAdd.ValueChanged
        If AllEvntEnb Then
            trcBrCntrl_MultiLoadAdd.Value = Convert.ToInt32(NumUpDwn_MultiLoadAdd.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdSb1_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadAdd.Scroll
        If AllEvntEnb Then
            NumUpDwn_MultiLoadAdd.Value = trcBrCntrl_MultiLoadAdd.Value
        End If
    End Sub

    ''' <summary>
    ''' One-to-one mirror between the multi-load subtraction start up-down and its track bar; the
    ''' same range and rounding rules apply as for the other pairs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb4_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionStart.ValueChanged
        If AllEvntEnb Then
            trcBrCntrl_MultiLoadSubstractionStart.Value = Convert.ToInt32(NumUpDwn_MultiLoadSubstractionStart.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdSb4_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionStart.Scroll
        If AllEvntEnb Then
            NumUpDwn_MultiLoadSubstractionStart.Value = trcBrCntrl_MultiLoadSubstractionStart.Value
        End If
    End Sub

    ''' <summary>
    ''' One-to-one mirror between the multi-load subtraction wait up-down and its track bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd5_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionWait.ValueChanged
        If AllEvntEnb Then
            trcBrCntrl_MultiLoadSubstractionWait.Value = Convert.ToInt32(NumUpDwn_MultiLoadSubstractionWait.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdAd5_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionWait.Scroll
        If AllEvntEnb Then
            NumUpDwn_MultiLoadSubstractionWait.Value = trcBrCntrl_MultiLoadSubstractionWait.Value
        End If
    End Sub

    ''' <summary>
    ''' One-to-one mirror between the multi-load add start up-down and its track bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb5_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadAddStart.ValueChanged
        If AllEvntEnb Then

            trcBrCntrl_MultiLoadAddStart.Value = Convert.ToInt32(NumUpDwn_MultiLoadAddStart.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdSb5_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddStart.Scroll
        If AllEvntEnb Then

            NumUpDwn_MultiLoadAddStart.Value = trcBrCntrl_MultiLoadAddStart.Value
        End If
    End Sub

    ''' <summary>
    ''' One-to-one mirror between the multi-load add wait up-down and its track bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnMulLdDly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadAddWait.ValueChanged
        If AllEvntEnb Then

            trcBrCntrl_MultiLoadAddWait.Value = Convert.ToInt32(NumUpDwn_MultiLoadAddWait.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnMulLdDly_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddWait.Scroll
        If AllEvntEnb Then

            NumUpDwn_MultiLoadAddWait.Value = trcBrCntrl_MultiLoadAddWait.Value
        End If
    End Sub

    ''' <summary>
    ''' One-to-one mirror between the data log period up-down and its track bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_DtLogPeriod_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_DtLogPeriod.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_DtLogPeriod.Value = Convert.ToInt32(NumUpDwn_Cnfg_DtLogPeriod.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_DtLogPeriod_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_DtLogPeriod.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_DtLogPeriod.Value = TrckBr_Cnfg_DtLogPeriod.Value
        End If
    End Sub

    ''' <summary>
    ''' The track bar holds the battery charge voltage in tenths, because a track bar only takes
    ''' integers.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgVlt_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgVlt.ValueChanged
        If AllEvntEnb Then
            ' Example: an up-down value of 13.5 is multiplied by 10 to give 135 on the track bar.
            ' Any digit beyond the first decimal place is lost to rounding.
            TrckBr_Cnfg_Eng_BatChrgVlt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * CType(10, Decimal))
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Eng_BatChrgVlt_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgVlt.Scroll
        If AllEvntEnb Then
            ' Dividing an Integer by a Decimal gives a Decimal, so a track-bar value of 135
            ' becomes exactly 13.5 in the up-down.
            NumUpDwn_Cnfg_Eng_BatChrgVlt.Value = TrckBr_Cnfg_Eng_BatChrgVlt.Value / CType(10, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' When focus leaves the up-down, its value is passed to ClmpValue together with 0.5 and 1, and
    ''' the result is written back. Writing the result raises ValueChanged, which updates the track
    ''' bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_Leave(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.Leave
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = ClmpValue(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value, CType(0.5, Decimal), 1)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.ValueChanged
        If AllEvntEnb Then
            ' The track bar holds this timer in half units. For example, 1.5 becomes 3. A value of
            ' 1.25 gives 2.5, which Convert.ToInt32 rounds to 2, its even neighbour.
            TrckBr_Cnfg_Eng_BatChrgTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * CType(2, Decimal))

        End If
    End Sub

    Private Sub TrckBr_Cnfg_Eng_BatChrgTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgTmr.Scroll
        If AllEvntEnb Then
            ' Dividing by 2 reverses the half-unit scale, so a track-bar value of 3 becomes 1.5 in
            ' the up-down.
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = TrckBr_Cnfg_Eng_BatChrgTmr.Value / CType(2, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' One-to-one mirror between the fill-out timer up-down and its track bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FillOutTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FillOutTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FillOutTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_FillOutTmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FillOutTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FillOutTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FillOutTmr.Value = TrckBr_Cnfg_FillOutTmr.Value
        End If
    End Sub

#Region "Button Get Pressed"
    ''' <summary>
    ''' Each panel button's Click passes its own fixed code to PrepareSimButton, but only while
    ''' SimButEnb is set; otherwise the click does nothing. This button passes &amp;H400.
    ''' </summary>
    Private Sub Btn_Pnl_Down_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Down.Click
        If SimButEnb Then
            PrepareSimButton(&H400)
        End If
    End Sub

    ''' <summary>
    ''' The mouse down and up handlers swap the button's background image between index 1 (pressed)
    ''' and index 0 (released). Any exception, such as a missing image or an index out of range, is
    ''' caught and ignored, so the previous image stays in place.
    ''' </summary>
    Private Sub Btn_Pnl_Down_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Down_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseUp
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Passes &amp;H100 to PrepareSimButton; the left button's press images come from
    ''' MenuMnsBtnImg, indexes 1 and 0.
    ''' </summary>
    Private Sub Btn_Pnl_Left_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Left.Click
        If SimButEnb Then
            PrepareSimButton(&H100)
        End If
    End Sub

    Private Sub Btn_Pnl_Left_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseDown
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Left_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseUp
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Passes &amp;H80 to PrepareSimButton; the right button's press images come from
    ''' MenuPlsBtnImg, indexes 1 and 0.
    ''' </summary>
    Private Sub Btn_Pnl_Right_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Right.Click
        If SimButEnb Then
            PrepareSimButton(&H80)
        End If
    End Sub


    Private Sub Btn_Pnl_Right_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseDown
        Try
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Right_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseUp
        Try
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Passes &amp;H200 to PrepareSimButton; the up button's press images come from UpBtnImg.
    ''' </summary>
    Private Sub Btn_Pnl_Up_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Up.Click
        If SimButEnb Then
            PrepareSimButton(&H200)
        End If
    End Sub

    Private Sub Btn_Pnl_Up_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseDown
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Up_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseUp
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Passes &amp;H40 to PrepareSimButton when SimButEnb is set.
    ''' </summary>
    Private Sub Btn_Pnl_MC_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_MC.Click
        If SimButEnb Then
            PrepareSimButton(&H40)
        End If
    End Sub

    ''' <summary>
    ''' Chooses the pressed image from two status entries, and DevLedSts(14) is checked first. When
    ''' it is nonzero, image 5 is used whatever DevLedSts(12) holds. Otherwise image 1 is used when
    ''' DevLedSts(12) is 0, and image 3 when it is nonzero.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseDown
        Try

            Dim tmpval, LckVal As Integer
            tmpval = 0
            LckVal = 0

            tmpval = DevLedSts(12)
            LckVal = DevLedSts(14)

            If (LckVal <> 0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(5)
            Else
                If (tmpval = 0) Then
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(1)
                Else
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(3)
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Released image for the same cases as mouse down: 4 when DevLedSts(14) is nonzero, otherwise
    ''' 0 or 2 by DevLedSts(12). Each released index is one less than the matching pressed index, so
    ''' down and up stay paired.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseUp
        Try
            Dim tmpval, LckVal As Integer
            tmpval = 0
            LckVal = 0

            tmpval = DevLedSts(12)

            LckVal = DevLedSts(14)
            If (LckVal <> 0) Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
            Else
                If (tmpval = 0) Then
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
                Else
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Passes &amp;H20 to PrepareSimButton when SimButEnb is set.
    ''' </summary>
    Private Sub Btn_Pnl_GC_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_GC.Click
        If SimButEnb Then
            PrepareSimButton(&H20)
        End If
    End Sub


    ''' <summary>
    ''' The image depends on DevLedSts(7): 1 when it is 0 and 3 otherwise on mouse down, and 0 or 2
    ''' on mouse up. The Test, Auto, Stop and Run buttons use the same scheme with entries 8, 10, 11
    ''' and 9.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseDown
        Try
            Dim tmpval As Integer
            tmpval = 0

            tmpval = DevLedSts(7)


            If (tmpval = 0) Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(1)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(3)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_GC_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseUp
        Try
            Dim tmpval As Integer
            tmpval = 0

            tmpval = DevLedSts(7)


            If (tmpval = 0) Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Passes &amp;H8 to PrepareSimButton; the images follow DevLedSts(8).
    ''' </summary>
    Private Sub Btn_Pnl_Test_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Test.Click
        If SimButEnb Then
            PrepareSimButton(&H8)
        End If
    End Sub


    Private Sub Btn_Pnl_Test_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseDown
        Try
            Dim tmpval As Integer
            tmpval = 0

            tmpval = DevLedSts(8)


            If (tmpval = 0) Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(1)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(3)

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Test_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseUp
        Try
            Dim tmpval As Integer
            tmpval = 0
            tmpval = DevLedSts(8)

            If (tmpval = 0) Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Passes &amp;H4 to PrepareSimButton; the images follow DevLedSts(10).
    ''' </summary>
    Private Sub Btn_Pnl_Auto_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Auto.Click
        If SimButEnb Then
            PrepareSimButton(&H4)
        End If
    End Sub


    Private Sub Btn_Pnl_Auto_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseDown
        Try
            Dim tmpval As Integer
            tmpval = 0
            tmpval = DevLedSts(10)

            If (tmpval = 0) Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(1)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(3)

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Auto_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseUp
        Try
            Dim tmpval As Integer
            tmpval = 0
            tmpval = DevLedSts(10)

            If (tmpval = 0) Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Passes &amp;H1 to PrepareSimButton; the images follow DevLedSts(11).
    ''' </summary>
    Private Sub Btn_Pnl_Stop_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Stop.Click
        If SimButEnb Then
            PrepareSimButton(&H1)
        End If
    End Sub

    Private Sub Btn_Pnl_Stop_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseDown
        Try
            Dim tmpval As Integer
            tmpval = 0
            tmpval = DevLedSts(11)

            If (tmpval = 0) Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(1)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(3)

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Stop_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseUp
        Try
            Dim tmpval As Integer
            tmpval = 0
            tmpval = DevLedSts(11)

            If (tmpval = 0) Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)


            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Passes &amp;H12, which has both the &amp;H10 and &amp;H2 bits set. &amp;H2 on its own is the
    ''' code the Man button sends.
    ''' </summary>
    Private Sub Btn_Pnl_Run_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Run.Click
        If SimButEnb Then
            PrepareSimButton(&H12)
        End If
    End Sub

    Private Sub Btn_Pnl_Run_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseDown
        Try
            Dim tmpval As Integer
            tmpval = 0
            tmpval = DevLedSts(9)

            If (tmpval = 0) Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(1)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(3)

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Run_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseUp
        Try
            Dim tmpval As Integer
            tmpval = 0
            tmpval = DevLedSts(9)

            If (tmpval = 0) Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)

            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Besides SimButEnb, this button requires DeviceType to equal 1. With any other device type
    ''' the click sends nothing.
    ''' </summary>
    Private Sub Btn_Pnl_Man_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Man.Click
        If SimButEnb Then
            If (DeviceType = 1) Then
                PrepareSimButton(&H2)
            End If
        End If
    End Sub

    Private Sub Btn_Pnl_Man_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Man.MouseDown
        Try
            Dim tmpval As Integer
            tmpval = 0

            If (tmpval = 0) Then
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(1)
            Else
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(3)

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Man_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Man.MouseUp
        Try
            Dim tmpval As Integer
            tmpval = 0

            If (tmpval = 0) Then
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0)
            Else
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(2)

            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Stores the selection for user page slot 0 in UsrPgPrmIxBuf and in My.Settings, then passes
    ''' the slot number and index to SetUsrPgSdwLblIx. A cleared combo gives a SelectedIndex of -1,
    ''' which is stored and passed on unchanged.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm1.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(0) = CmbBx_Scd_UsrPg_Prm1.SelectedIndex
            My.Settings.UsrPgPrmIx1 = UsrPgPrmIxBuf(0)
            Call SetUsrPgSdwLblIx(0, UsrPgPrmIxBuf(0))
        End If
    End Sub

    ''' <summary>
    ''' Same as the slot 0 handler, for slot 1 and its own settings entry, UsrPgPrmIx2.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm2.SelectedIndexChanged
        If AllEvntEnb Then
            UsrPgPrmIxBuf(1) = CmbBx_Scd_UsrPg_Prm2.SelectedIndex
            My.Settings.UsrPgPrmIx2 = UsrPgPrmIxBuf(1)
            Call SetUsrPgSdwLblIx(1, UsrPgPrmIxBuf(1))
        End If
    End Sub

#End Region


End Class
End Namespace
