' Handles events on the main form's feature pages: opening the sender chart editor, zooming the
' THD chart, pairs of numeric spinners and track bars, the simulated front-panel buttons, and the
' user-page parameter selectors. Most handlers first test AllEvntEnb and do nothing while it is
' False, so code that fills these controls in bulk can set values without mirroring them or
' writing My.Settings. Each spinner and track-bar pair copies its value across in both directions,
' scaled by 10 or 2 where the spinner holds fractions. A panel button click passes a fixed numeric
' code to PrepareSimButton, but only while SimButEnb is True, and the button's mouse down and up
' handlers swap in a pressed or released image, lit or unlit according to DevLedSts. User-page
' combo selections are kept in UsrPgPrmIxBuf, saved to matching My.Settings entries and passed on
' to SetUsrPgSdwLblIx.
#Region "Imports"

Imports System.Drawing.Color
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports System.Management
Imports System.Data.OleDb
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Windows.Forms.DataVisualization.Charting

#End Region ' Imports

Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

#Region "Features"


    ''' <summary>
    ''' Opens the sender chart editor for page index 7, then rebuilds this page's input-type combo
    ''' box after the editor closes. Both the current input-type position and the list to reload are
    ''' worked out before the dialog is shown, so nothing changed in the dialog affects which list
    ''' is chosen.
    ''' </summary>
    Private Sub Btn_Snd8_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrphEdit_Snd8.Click
        If AllEvntEnb = True Then

            Dim InpTypIx As Integer
            Dim SndTypIx As Integer
            Dim AnaInCntIx As Integer

            ' Captured before the dialog so the same position can be selected again once the list
            ' is refilled; -1 here means nothing was selected, and -1 is also a valid value to
            ' assign back.
            InpTypIx = CmbBx_InpTyp_Snd8.SelectedIndex

            SndTypIx = CmbBx_SndTyp_Snd8.SelectedIndex ' This index is the index of Pages.xml as it is not dependant on "Selected Language" (as all languages will contain same order)
            ' The result picks the reload list below: 0 loads SndPresTypeStrXML, 1 loads
            ' SndTempTypeStrXML, 2 loads SndPercTypeStrXML, and any other value leaves the combo
            ' box empty after the Clear.
            AnaInCntIx = FindSelectAnalogInputType(SndTypIx)

            ' SndPgIx is a form-level field rather than a local, so after this click it stays at 7
            ' for any other code that reads it, and the same value is passed to SetMaxValSndCntrl
            ' at the end.
            SndPgIx = 7
            ' The dialog is given its page index and SndTable before it is shown; ShowDialog is
            ' modal, so every line after it runs only once the editor has been closed.
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()

            ' Clearing Items also drops the current selection; the list is then refilled from the
            ' string list that matches the sender type.
            CmbBx_InpTyp_Snd8.Items.Clear()

            If AnaInCntIx = 0 Then
                CmbBx_InpTyp_Snd8.Items.AddRange(SndPresTypeStrXML.ToArray)
                ' The earlier position is restored by index, not by text; if the refilled list
                ' holds fewer than InpTypIx + 1 items, assigning SelectedIndex raises
                ' ArgumentOutOfRangeException, which this handler does not catch.
                CmbBx_InpTyp_Snd8.SelectedIndex = InpTypIx
            ElseIf AnaInCntIx = 1 Then
                CmbBx_InpTyp_Snd8.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd8.SelectedIndex = InpTypIx
            ElseIf AnaInCntIx = 2 Then
                CmbBx_InpTyp_Snd8.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd8.SelectedIndex = InpTypIx
            End If

            ' Called last, after the list has been rebuilt and reselected, with the page index set
            ' above.
            SetMaxValSndCntrl(SndPgIx)

        End If
    End Sub


    ''' <summary>
    ''' Each press raises the THD chart scale index by 10. The step is taken only at 90 or below, so
    ''' starting from a multiple of ten the highest value reached is 100: 90 becomes 100, and a
    ''' press at 100 is ignored.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_THD_Graph_Scl_Up.Click

        If AllEvntEnb = True Then

            If THDChrtSclIx <= 90 Then
                THDChrtSclIx = THDChrtSclIx + 10
                SetScale_THD_Graph(THDChrtSclIx)
                ' The new index is written to My.Settings only after SetScale_THD_Graph returns;
                ' an exception from that call would skip this write.
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If


    End Sub

    ''' <summary>
    ''' Lowers the index by 10, but only at 20 or above, so from a multiple of ten the lowest value
    ''' reached is 10: 20 becomes 10, and a press at 10 does nothing. A start value of 15 fails the
    ''' test and stays at 15.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Dwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_THD_Graph_Scl_Dwn.Click

        If AllEvntEnb = True Then
            If THDChrtSclIx >= 20 Then
                THDChrtSclIx = THDChrtSclIx - 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If

    End Sub


    ''' <summary>
    ''' Spinner-to-track-bar half of a pair; the Handles clause, not the handler name, decides which
    ''' controls are linked. TrackBar raises Scroll only for user interaction, so setting Value here
    ''' does not call back into the Scroll handler, and a spinner value outside the track bar's
    ''' Minimum to Maximum raises ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstract.ValueChanged
        If AllEvntEnb = True Then trcBrCntrl_MultiLoadSubstraction.Value = NumUpDwn_MultiLoadSubstract.Value
    End Sub


    ''' <summary>
    ''' Track-bar-to-spinner half. Setting the spinner raises its ValueChanged, which writes the
    ''' same number back to the track bar, and the exchange stops there because nothing has changed.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstraction.Scroll
        If AllEvntEnb = True Then NumUpDwn_MultiLoadSubstract.Value = trcBrCntrl_MultiLoadSubstraction.Value
    End Sub

    ''' <summary>
    ''' Same one-to-one pairing for the prior-to-transfer timer, guarded like the others.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PriorToTransfer_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_PriorToTransfer_Tmr.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_PriorToTransfer_Tmr.Value = NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value
    End Sub

    ''' <summary>
    ''' Unlike its siblings this handler has no AllEvntEnb test and listens to ValueChanged, which
    ''' TrackBar also raises when Value is set in code, so any code that moves this track bar moves
    ''' the spinner too. The round trip with the spinner handler ends because NumericUpDown raises
    ''' ValueChanged only when its value actually changes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PriorToTransfer_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_PriorToTransfer_Tmr.ValueChanged
        NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value = TrckBr_Cnfg_PriorToTransfer_Tmr.Value
    End Sub

    ''' <summary>
    ''' The add pair mirrors the subtraction pair above; as there, the handler name differs from the
    ''' control in its Handles clause.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadAdd.ValueChanged
        If AllEvntEnb = True Then trcBrCntrl_MultiLoadAdd.Value = NumUpDwn_MultiLoadAdd.Value
    End Sub


    Private Sub TrckBr_Cnfg_GnLdSb1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadAdd.Scroll
        If AllEvntEnb = True Then NumUpDwn_MultiLoadAdd.Value = trcBrCntrl_MultiLoadAdd.Value
    End Sub

    ''' <summary>
    ''' While AllEvntEnb is False neither direction is mirrored, so code that loads settings must
    ''' set both the spinner and the track bar of each pair itself.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionStart.ValueChanged
        If AllEvntEnb = True Then trcBrCntrl_MultiLoadSubstractionStart.Value = NumUpDwn_MultiLoadSubstractionStart.Value
    End Sub


    Private Sub TrckBr_Cnfg_GnLdSb4_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionStart.Scroll
        If AllEvntEnb = True Then NumUpDwn_MultiLoadSubstractionStart.Value = trcBrCntrl_MultiLoadSubstractionStart.Value
    End Sub


    ''' <summary>
    ''' Wait-time pair for subtraction, copied one to one without scaling.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionWait.ValueChanged
        If AllEvntEnb = True Then trcBrCntrl_MultiLoadSubstractionWait.Value = NumUpDwn_MultiLoadSubstractionWait.Value
    End Sub


    Private Sub TrckBr_Cnfg_GnLdAd5_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionWait.Scroll
        If AllEvntEnb = True Then NumUpDwn_MultiLoadSubstractionWait.Value = trcBrCntrl_MultiLoadSubstractionWait.Value
    End Sub

    ''' <summary>
    ''' Start pair for addition, copied one to one without scaling.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadAddStart.ValueChanged
        If AllEvntEnb = True Then trcBrCntrl_MultiLoadAddStart.Value = NumUpDwn_MultiLoadAddStart.Value
    End Sub


    Private Sub TrckBr_Cnfg_GnLdSb5_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddStart.Scroll
        If AllEvntEnb = True Then NumUpDwn_MultiLoadAddStart.Value = trcBrCntrl_MultiLoadAddStart.Value
    End Sub

    ''' <summary>
    ''' Wait-time pair for addition, copied one to one without scaling.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnMulLdDly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MultiLoadAddWait.ValueChanged
        If AllEvntEnb = True Then trcBrCntrl_MultiLoadAddWait.Value = NumUpDwn_MultiLoadAddWait.Value
    End Sub


    Private Sub TrckBr_Cnfg_GnMulLdDly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddWait.Scroll
        If AllEvntEnb = True Then NumUpDwn_MultiLoadAddWait.Value = trcBrCntrl_MultiLoadAddWait.Value
    End Sub

    ''' <summary>
    ''' Log-period pair, copied one to one; the spinner's Decimal value is converted implicitly to
    ''' the track bar's Integer, so any fraction is rounded to the nearest integer, with halves
    ''' going to the even neighbour.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_DtLogPeriod_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_DtLogPeriod.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_DtLogPeriod.Value = NumUpDwn_Cnfg_DtLogPeriod.Value
    End Sub

    Private Sub TrckBr_Cnfg_DtLogPeriod_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_DtLogPeriod.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_DtLogPeriod.Value = TrckBr_Cnfg_DtLogPeriod.Value
    End Sub


    Private Sub NumUpDwn_Cnfg_Eng_BatChrgVlt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgVlt.ValueChanged
        ' The track bar counts tenths of the spinner's value: 13.5 in the spinner becomes 135 on
        ' the track bar, so the track bar's range has to be ten times the spinner's.
        If AllEvntEnb = True Then TrckBr_Cnfg_Eng_BatChrgVlt.Value = NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10
    End Sub


    Private Sub TrckBr_Cnfg_Eng_BatChrgVlt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgVlt.Scroll
        ' CDec makes the division Decimal, so 135 / 10 gives exactly 13.5 for the spinner's
        ' Decimal Value without passing through Double.
        If AllEvntEnb = True Then NumUpDwn_Cnfg_Eng_BatChrgVlt.Value = CDec(TrckBr_Cnfg_Eng_BatChrgVlt.Value) / 10
    End Sub


    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.Leave
        ' On leaving the spinner, its value is passed through ClmpValue with 0.5D and 1 and
        ' written back; that write raises ValueChanged, which brings the track bar back in step.
        If AllEvntEnb = True Then NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = ClmpValue(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value, 0.5D, 1)
    End Sub


    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.ValueChanged
        ' The track bar counts half steps: 1.5 in the spinner becomes 3. A value that is not a
        ' multiple of 0.5, such as 1.25, gives 2.5, which the implicit Integer conversion rounds
        ' to 2.
        If AllEvntEnb = True Then TrckBr_Cnfg_Eng_BatChrgTmr.Value = NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2
    End Sub


    Private Sub TrckBr_Cnfg_Eng_BatChrgTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgTmr.Scroll
        ' Inverse of the doubling above, using Decimal division as in the battery voltage pair: 3
        ' on the track bar becomes 1.5.
        If AllEvntEnb = True Then NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = CDec(TrckBr_Cnfg_Eng_BatChrgTmr.Value) / 2
    End Sub

    Private Sub NumUpDwn_Cnfg_FillOutTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FillOutTmr.ValueChanged
        ' Plain one-to-one pair for the fill-out timer.
        If AllEvntEnb = True Then TrckBr_Cnfg_FillOutTmr.Value = NumUpDwn_Cnfg_FillOutTmr.Value
    End Sub

    Private Sub TrckBr_Cnfg_FillOutTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FillOutTmr.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_FillOutTmr.Value = TrckBr_Cnfg_FillOutTmr.Value
    End Sub


    Private Sub Btn_Pnl_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Down.Click
        ' Every panel button forwards a fixed code to PrepareSimButton. Most codes are single bits
        ' (1, 4, 8, 32, 64, 128, 256, 512, 1024), Man sends 2, and Run sends 18, which is 16 plus
        ' 2.
        If SimButEnb = True Then PrepareSimButton(1024)
    End Sub

    Private Sub Btn_Pnl_Down_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
        Try
            ' The arrow buttons have no LED, so only image 1 while pressed and image 0 on release
            ' are used. Any exception is swallowed and the current image stays.
            Me.Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Down_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseUp
        Try
            Me.Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Left_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Left.Click
        ' Left arrow button, code 256, using the MenuMnsBtnImg pair for its images.
        If SimButEnb = True Then PrepareSimButton(256)
    End Sub

    Private Sub Btn_Pnl_Left_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseDown
        Try
            Me.Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Left_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseUp
        Try
            Me.Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Right.Click
        ' Right arrow button, code 128, using the MenuPlsBtnImg pair for its images.
        If SimButEnb = True Then PrepareSimButton(128)
    End Sub

    Private Sub Btn_Pnl_Right_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseDown
        Try
            Me.Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Right_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseUp
        Try
            Me.Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Up.Click
        ' Up arrow button, code 512, using the UpBtnImg pair for its images.
        If SimButEnb = True Then PrepareSimButton(512)
    End Sub

    Private Sub Btn_Pnl_Up_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseDown
        Try
            Me.Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Up_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseUp
        Try
            Me.Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_MC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_MC.Click
        ' MC button, code 64.
        If SimButEnb = True Then PrepareSimButton(64)
    End Sub

    Private Sub Btn_Pnl_MC_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseDown
        Try

            ' MC images follow the same layout as the other lit buttons (odd index while pressed,
            ' the even index below it on release) and add a second LED slot. A non-zero
            ' DevLedSts(14) takes precedence and shows image 5; otherwise DevLedSts(12) picks
            ' image 1 when off or 3 when on. Example: slot 12 is 1 and slot 14 is 0, so the press
            ' shows 3 and the release shows 2.
            Dim BtnLedONIx As Integer = 0
            Dim BtnLedONIx_Asy As Integer = 0

            BtnLedONIx = DevLedSts(12)
            BtnLedONIx_Asy = DevLedSts(14)

            If BtnLedONIx_Asy <> 0 Then
                Me.Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(5)
            Else
                If BtnLedONIx = 0 Then
                    Me.Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(1)
                Else
                    Me.Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(3)
                End If

            End If



        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_MC_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseUp
        Try

            ' Release counterpart using the same precedence, giving image 4, 0 or 2, so the button
            ' still reflects the LED state after it is let go.
            Dim BtnLedONIx As Integer = 0
            Dim BtnLedONIx_Asy As Integer = 0

            BtnLedONIx = DevLedSts(12)
            BtnLedONIx_Asy = DevLedSts(14)

            If BtnLedONIx_Asy <> 0 Then
                Me.Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
            Else
                If BtnLedONIx = 0 Then
                    Me.Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
                Else
                    Me.Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_GC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_GC.Click
        ' GC button, code 32.
        If SimButEnb = True Then PrepareSimButton(32)
    End Sub

    Private Sub Btn_Pnl_GC_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseDown
        Try

            Dim BtnLedONIx As Integer = 0

            ' GC reads a single LED slot, DevLedSts(7): image 1 while pressed if it is off, 3 if
            ' it is on.
            BtnLedONIx = DevLedSts(7)

            If BtnLedONIx = 0 Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(1)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_GC_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseUp
        Try

            Dim BtnLedONIx As Integer = 0

            ' On release the same slot picks image 0 or 2, so a press never leaves the lit or
            ' unlit look out of step with the LED.
            BtnLedONIx = DevLedSts(7)

            If BtnLedONIx = 0 Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Test.Click
        ' Test button, code 8.
        If SimButEnb = True Then PrepareSimButton(8)
    End Sub

    Private Sub Btn_Pnl_Test_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseDown
        Try

            Dim BtnLedONIx As Integer = 0

            ' Test reads LED slot 8, choosing image 1 or 3 on press and 0 or 2 on release.
            BtnLedONIx = DevLedSts(8)

            If BtnLedONIx = 0 Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(1)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Test_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseUp
        Try

            Dim BtnLedONIx As Integer = 0

            BtnLedONIx = DevLedSts(8)

            If BtnLedONIx = 0 Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Auto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Auto.Click
        ' Auto button, code 4.
        If SimButEnb = True Then PrepareSimButton(4)
    End Sub

    Private Sub Btn_Pnl_Auto_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseDown
        Try

            Dim BtnLedONIx As Integer = 0

            ' Auto reads LED slot 10, with the same off/on image pairs as the other lit buttons.
            BtnLedONIx = DevLedSts(10)

            If BtnLedONIx = 0 Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(1)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Auto_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseUp
        Try

            Dim BtnLedONIx As Integer = 0

            BtnLedONIx = DevLedSts(10)

            If BtnLedONIx = 0 Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Stop.Click
        ' Stop button, code 1.
        If SimButEnb = True Then PrepareSimButton(1)
    End Sub

    Private Sub Btn_Pnl_Stop_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseDown
        Try

            Dim BtnLedONIx As Integer = 0


            ' Stop reads LED slot 11, with the same off/on image pairs as the other lit buttons.
            BtnLedONIx = DevLedSts(11)

            If BtnLedONIx = 0 Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(1)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Stop_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseUp
        Try

            Dim BtnLedONIx As Integer = 0


            BtnLedONIx = DevLedSts(11)

            If BtnLedONIx = 0 Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Run.Click
        ' Run sends 18, the only code here with more than one bit set.
        If SimButEnb = True Then PrepareSimButton(18)
    End Sub

    Private Sub Btn_Pnl_Run_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseDown
        Try

            Dim BtnLedONIx As Integer = 0

            BtnLedONIx = DevLedSts(9) ' The index 9 is index of LED in tasks.vb

            If BtnLedONIx = 0 Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(1)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Run_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseUp
        Try

            Dim BtnLedONIx As Integer = 0

            BtnLedONIx = DevLedSts(9) ' The index 9 is index of LED in tasks.vb

            If BtnLedONIx = 0 Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Man_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Man.Click
        ' Man is forwarded only when SimButEnb is True and DeviceType equals 1; the nested
        ' single-line If needs both, so any other device type ignores the click.
        If SimButEnb = True Then If DeviceType = 1 Then PrepareSimButton(2)
    End Sub

    Private Sub Btn_Pnl_Man_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Man.MouseDown
        Try

            Dim BtnLedONIx As Integer = 0
            'May be two LEDs i.e Blink for alarms and Blink for ChrgFill

            If BtnLedONIx = 0 Then
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(1)
            Else
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(3)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Man_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Man.MouseUp
        Try


            Dim BtnLedONIx As Integer = 0
            'May be two LEDs i.e Blink for alarms and Blink for ChrgFill

            If BtnLedONIx = 0 Then
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0)
            Else
                Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(2)
            End If

        Catch ex As Exception
        End Try
    End Sub

    '*20.07.2015-13
    Private Sub CmbBx_Scd_UsrPg_Prm1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm1.SelectedIndexChanged
        ' Each of the eleven user-page combos follows the same three steps: store the index in
        ' UsrPgPrmIxBuf at the combo number minus one, save it to the matching UsrPgPrmIx setting,
        ' then pass slot and index to SetUsrPgSdwLblIx. A combo with no selection reports -1,
        ' which is stored and passed on unchanged.
        If AllEvntEnb = True Then
            ' The buffer is written first so the settings write and the label call below both read
            ' the new value from it.
            UsrPgPrmIxBuf(0) = CmbBx_Scd_UsrPg_Prm1.SelectedIndex
            My.Settings.UsrPgPrmIx1 = UsrPgPrmIxBuf(0)
            SetUsrPgSdwLblIx(0, UsrPgPrmIxBuf(0))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm2.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(1) = CmbBx_Scd_UsrPg_Prm2.SelectedIndex
            ' Second combo, slot 1; the setting number is always one more than the buffer slot.
            My.Settings.UsrPgPrmIx2 = UsrPgPrmIxBuf(1)
            SetUsrPgSdwLblIx(1, UsrPgPrmIxBuf(1))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm3.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(2) = CmbBx_Scd_UsrPg_Prm3.SelectedIndex
            My.Settings.UsrPgPrmIx3 = UsrPgPrmIxBuf(2)
            SetUsrPgSdwLblIx(2, UsrPgPrmIxBuf(2))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm4.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(3) = CmbBx_Scd_UsrPg_Prm4.SelectedIndex
            My.Settings.UsrPgPrmIx4 = UsrPgPrmIxBuf(3)
            SetUsrPgSdwLblIx(3, UsrPgPrmIxBuf(3))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm5.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(4) = CmbBx_Scd_UsrPg_Prm5.SelectedIndex
            My.Settings.UsrPgPrmIx5 = UsrPgPrmIxBuf(4)
            SetUsrPgSdwLblIx(4, UsrPgPrmIxBuf(4))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm6.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(5) = CmbBx_Scd_UsrPg_Prm6.SelectedIndex
            My.Settings.UsrPgPrmIx6 = UsrPgPrmIxBuf(5)
            SetUsrPgSdwLblIx(5, UsrPgPrmIxBuf(5))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm7.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(6) = CmbBx_Scd_UsrPg_Prm7.SelectedIndex
            ' Seventh combo, slot 6, saved to UsrPgPrmIx7.
            My.Settings.UsrPgPrmIx7 = UsrPgPrmIxBuf(6)
            SetUsrPgSdwLblIx(6, UsrPgPrmIxBuf(6))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm8.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(7) = CmbBx_Scd_UsrPg_Prm8.SelectedIndex
            My.Settings.UsrPgPrmIx8 = UsrPgPrmIxBuf(7)
            SetUsrPgSdwLblIx(7, UsrPgPrmIxBuf(7))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm9.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(8) = CmbBx_Scd_UsrPg_Prm9.SelectedIndex
            My.Settings.UsrPgPrmIx9 = UsrPgPrmIxBuf(8)
            SetUsrPgSdwLblIx(8, UsrPgPrmIxBuf(8))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm10.SelectedIndexChanged
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(9) = CmbBx_Scd_UsrPg_Prm10.SelectedIndex
            My.Settings.UsrPgPrmIx10 = UsrPgPrmIxBuf(9)
            SetUsrPgSdwLblIx(9, UsrPgPrmIxBuf(9))
        End If
    End Sub
    Private Sub CmbBx_Scd_UsrPg_Prm11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm11.SelectedIndexChanged
        ' The last combo uses slot 10, so UsrPgPrmIxBuf must hold at least eleven elements; a
        ' shorter array raises IndexOutOfRangeException here before anything is saved.
        If AllEvntEnb = True Then
            UsrPgPrmIxBuf(10) = CmbBx_Scd_UsrPg_Prm11.SelectedIndex
            My.Settings.UsrPgPrmIx11 = UsrPgPrmIxBuf(10)
            SetUsrPgSdwLblIx(10, UsrPgPrmIxBuf(10))
        End If
    End Sub


#End Region

End Class
End Namespace
