' Turns clicks, slider moves and list choices on the main form into state changes on shared fields
' and on paired controls. The counter reset buttons only queue a request: each writes a counter
' index and request type 6, then raises RequestPending and MBVariable.FastRqstRspns. The sender
' graph buttons open one shared chart dialog on the sender table, then rebuild that sender's
' input-type list. Each numeric box and its track bar copy values to each other, some with a scale
' factor. The panel buttons pass a code to PrepareSimButton and swap their background image by LED
' state. Most handlers do nothing while MBVariable.AllEvntEnb is False, so code that fills the
' controls does not set off these reactions.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.Math
Imports System.IO.Ports
Imports System.Management
Imports System.Reflection.Assembly

Imports System.Windows.Forms.DataVisualization.Charting
Imports D9001D.MainControlModule
Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queues a reset of counter 7. The four reset handlers differ only in the index they write (7,
    ''' 9, 11, 13). Each one writes the index and RequestType before raising RequestPending, so the
    ''' details are in place when the flag goes up. FastRqstRspns is also set.
    ''' </summary>
    Private Sub Btn_Rst_EngSrv1_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_EngSrv1.Click
        CounterResetIndex = 7
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub
    ''' <summary>
    ''' Same request as the handler above, with counter index 9.
    ''' </summary>
    Private Sub Btn_Rst_EngSrv2_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_EngSrv2.Click
        CounterResetIndex = 9
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub
    ''' <summary>
    ''' Same request, with counter index 11.
    ''' </summary>
    Private Sub Btn_Rst_EngHrs3_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_EngHrs3.Click
        CounterResetIndex = 11
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub
    ''' <summary>
    ''' Same request, with index 13. The index is written the same way as for the single counters;
    ''' only its value differs.
    ''' </summary>
    Private Sub Btn_Rst_AllCntrs_Click(sender As Object, e As System.EventArgs) Handles Btn_Rst_AllCntrs.Click
        CounterResetIndex = 13
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub
    ''' <summary>
    ''' Shows the wiring diagram for the chosen mains connection type. Indexes 0 to 7 each pick one
    ''' image. Any other index, including -1 when nothing is selected, leaves the current image as
    ''' it is. While AllEvntEnb is False the image is not touched at all.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Mains_ConTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Cnfg_Mains_ConTyp.SelectedIndexChanged
        If MBVariable.AllEvntEnb = True Then
            Select Case CmbBx_Cnfg_Mains_ConTyp.SelectedIndex
                Case 0
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2             '"2 Phase 3 Wire Motor 3"
                Case 1
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L3             '"2 Phase 3 Wire Motor 4"
                Case 2
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3W                 '"3 Phase 3 Wire Standard"
                Case 3
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3WL1L2CT           '"3 Phase 3 Wire L1 L2"
                Case 4
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3WL1L3CT           '"3 Phase 3 Wire L1 L3"
                Case 5
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P4WS                '"3 Phase 4 Wire Star"
                Case 6
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P4WD                '"3 Phase 4 Wire Delta"
                Case 7
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_1P2W                 '"1 Phase 2 Wire
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Same index-to-image table as the mains list. If entries are added or reordered, both Select
    ''' blocks must change together so the two lists keep matching images.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Gens_ConTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Cnfg_Gens_ConTyp.SelectedIndexChanged
        If MBVariable.AllEvntEnb = True Then
            Select Case CmbBx_Cnfg_Gens_ConTyp.SelectedIndex

                Case 0
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2             '"2 Phase 3 Wire Motor 3"
                Case 1
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L3             '"2 Phase 3 Wire Motor 4"
                Case 2
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P3W                 '"3 Phase 3 Wire Standard"
                Case 3
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P3WL1L2CT           '"3 Phase 3 Wire L1 L2"
                Case 4
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P3WL1L3CT           '"3 Phase 3 Wire L1 L3"
                Case 5
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P4WS                '"3 Phase 4 Wire Star"
                Case 6
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P4WD                '"3 Phase 4 Wire Delta"
                Case 7
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_1P2W                 '"1 Phase 2 Wire
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Opens the curve editor for sender page 0. It reads the current list position and sender type
    ''' before the dialog opens. After the dialog closes, it refills the input-type list from the
    ''' list that matches the sensor class and selects the saved position again. Example: ListIndex
    ''' 3 and a class of 1 refills the temperature list and selects item 3.
    ''' </summary>
    Private Sub Btn_Snd1_GrphEdit_Click(sender As Object, e As System.EventArgs) Handles Btn_GrphEdit_Snd1.Click
        Dim ListIndex As Integer
        Dim InpTypIx As Integer
        Dim SensTypIx As Integer
        If MBVariable.AllEvntEnb = True Then
            ListIndex = CmbBx_InpTyp_Snd1.SelectedIndex
            InpTypIx = CmbBx_SndTyp_Snd1.SelectedIndex
            ' Maps the sender type index to a sensor class. Only classes 0, 1 and 2 refill the
            ' list below. Any other result leaves the list empty after the Clear.
            SensTypIx = FindSelectAnalogInputType(InpTypIx)
            SndPgIx = 0
            ' The page index and the shared table are handed to the one dialog instance before it
            ' is shown, so it edits the page chosen here.
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' ShowDialog blocks until the dialog closes, so everything after this line runs only
            ' after editing is done.
            objSenderChart_Glb.ShowDialog()
            ' Clearing the items resets SelectedIndex to -1. That is why ListIndex has to be read
            ' before this point: it is what restores the selection.
            CmbBx_InpTyp_Snd1.Items.Clear()
            If SensTypIx = 0 Then
                'Pressure Sensor
                CmbBx_InpTyp_Snd1.Items.AddRange(MainControlModule.SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = ListIndex
            ElseIf SensTypIx = 1 Then
                'Temperature Sensor
                CmbBx_InpTyp_Snd1.Items.AddRange(MainControlModule.SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = ListIndex
            ElseIf SensTypIx = 2 Then
                'Percentage Sensor
                CmbBx_InpTyp_Snd1.Items.AddRange(MainControlModule.SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd1.SelectedIndex = ListIndex
            End If
            ' Called after the list is rebuilt, and for every sensor class, with the same page
            ' index the dialog used.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub
    ''' <summary>
    ''' Same sequence as the sender 1 handler, for sender page 1 and the sender 2 controls.
    ''' </summary>
    Private Sub Btn_Snd2_GrphEdit_Click(sender As Object, e As System.EventArgs) Handles Btn_GrphEdit_Snd2.Click
        Dim ListIndex As Integer
        Dim InpTypIx As Integer
        Dim SensTypIx As Integer
        If MBVariable.AllEvntEnb = True Then
            ListIndex = CmbBx_InpTyp_Snd2.SelectedIndex
            InpTypIx = CmbBx_SndTyp_Snd2.SelectedIndex
            SensTypIx = FindSelectAnalogInputType(InpTypIx)
            SndPgIx = 1
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd2.Items.Clear()
            If SensTypIx = 0 Then
                'Pressure Sensor
                CmbBx_InpTyp_Snd2.Items.AddRange(MainControlModule.SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = ListIndex
            ElseIf SensTypIx = 1 Then
                'Temperature Sensor
                CmbBx_InpTyp_Snd2.Items.AddRange(MainControlModule.SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = ListIndex
            ElseIf SensTypIx = 2 Then
                'Percentage Sensor
                CmbBx_InpTyp_Snd2.Items.AddRange(MainControlModule.SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd2.SelectedIndex = ListIndex
            End If
            ' Uses page index 1, matching the value given to the dialog.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub
    ''' <summary>
    ''' Same sequence for sender page 2 and the sender 3 controls.
    ''' </summary>
    Private Sub Btn_Snd3_GrphEdit_Click(sender As Object, e As System.EventArgs) Handles Btn_GrphEdit_Snd3.Click
        Dim ListIndex As Integer
        Dim InpTypIx As Integer
        Dim SensTypIx As Integer
        If MBVariable.AllEvntEnb = True Then
            ListIndex = CmbBx_InpTyp_Snd3.SelectedIndex
            InpTypIx = CmbBx_SndTyp_Snd3.SelectedIndex
            SensTypIx = FindSelectAnalogInputType(InpTypIx)
            SndPgIx = 2
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd3.Items.Clear()
            If SensTypIx = 0 Then
                'Pressure Sensor
                CmbBx_InpTyp_Snd3.Items.AddRange(MainControlModule.SndPresTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = ListIndex
            ElseIf SensTypIx = 1 Then
                'Temperature Sensor
                CmbBx_InpTyp_Snd3.Items.AddRange(MainControlModule.SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = ListIndex
            ElseIf SensTypIx = 2 Then
                'Percentage Sensor
                CmbBx_InpTyp_Snd3.Items.AddRange(MainControlModule.SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd3.SelectedIndex = ListIndex
            End If
            ' Uses page index 2, matching the value given to the dialog.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub
    ''' <summary>
    ''' Raises the THD chart scale by 10 only while it is 90 or less, so 100 is the highest value
    ''' reachable. Example: 90 becomes 100, and a later press at 100 does nothing. The new scale is
    ''' applied to the chart and then saved to user settings.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Up_Click(sender As System.Object, e As System.EventArgs) Handles Btn_THD_Graph_Scl_Up.Click
        If MBVariable.AllEvntEnb Then
            If THDChrtSclIx <= 90 Then
                THDChrtSclIx += 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lowers the scale by 10 only while it is 20 or more. Example: 20 becomes 10, and a later
    ''' press at 10 does nothing. The result is saved the same way as in the scale-up handler.
    ''' </summary>
    Private Sub Btn_THD_Graph_Scl_Dwn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_THD_Graph_Scl_Dwn.Click
        If MBVariable.AllEvntEnb Then
            If THDChrtSclIx >= 20 Then
                THDChrtSclIx -= 10
                SetScale_THD_Graph(THDChrtSclIx)
                My.Settings.THDSclIx_UsrSet = THDChrtSclIx
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the numeric value to its track bar. Convert.ToInt32 rounds a Decimal to the nearest
    ''' even integer on a tie. A TrackBar throws if Value is set outside its Minimum to Maximum
    ''' range. The reverse copy listens to Scroll, which fires only on user input, so this
    ''' assignment does not bounce back.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstract.ValueChanged
        If MBVariable.AllEvntEnb = True Then
            trcBrCntrl_MultiLoadSubstraction.Value = Convert.ToInt32(NumUpDwn_MultiLoadSubstract.Value)
        End If
    End Sub
    ''' <summary>
    ''' Copies the bar position into the numeric box when the user drags the bar. Setting the box
    ''' raises its ValueChanged, which writes the same value back to the bar. Because the value does
    ''' not change, no further event follows.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd1_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstraction.Scroll
        If MBVariable.AllEvntEnb = True Then
            NumUpDwn_MultiLoadSubstract.Value = trcBrCntrl_MultiLoadSubstraction.Value
        End If
    End Sub
    ''' <summary>
    ''' One-to-one copy from the numeric box to the bar. CInt rounds like Convert.ToInt32.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PriorToTransfer_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_PriorToTransfer_Tmr.ValueChanged
        If MBVariable.AllEvntEnb = True Then
            TrckBr_Cnfg_PriorToTransfer_Tmr.Value = CInt(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)
        End If
    End Sub
    ''' <summary>
    ''' Unlike the other pairs, this listens to ValueChanged and has no AllEvntEnb check. It runs on
    ''' every bar change, including changes made from code. The loop with the handler above stops
    ''' because setting an equal value raises no further ValueChanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PriorToTransfer_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_PriorToTransfer_Tmr.ValueChanged
        NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value = TrckBr_Cnfg_PriorToTransfer_Tmr.Value
    End Sub
    ''' <summary>
    ''' Same one-to-one copy pattern, for the multi-load add value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadAdd.ValueChanged
        If MBVariable.AllEvntEnb = True Then
            trcBrCntrl_MultiLoadAdd.Value = Convert.ToInt32(NumUpDwn_MultiLoadAdd.Value)
        End If
    End Sub
    ''' <summary>
    ''' Reverse copy for the same pair. It is tied to Scroll, so only user moves of the bar reach
    ''' the box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdSb1_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadAdd.Scroll
        If MBVariable.AllEvntEnb = True Then
            NumUpDwn_MultiLoadAdd.Value = trcBrCntrl_MultiLoadAdd.Value
        End If
    End Sub
    ''' <summary>
    ''' One-to-one copy for the multi-load subtraction start value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb4_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionStart.ValueChanged
        If MBVariable.AllEvntEnb = True Then
            trcBrCntrl_MultiLoadSubstractionStart.Value = Convert.ToInt32(NumUpDwn_MultiLoadSubstractionStart.Value)
        End If
    End Sub
    ''' <summary>
    ''' Reverse copy for the subtraction start pair.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdSb4_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionStart.Scroll
        If MBVariable.AllEvntEnb = True Then
            NumUpDwn_MultiLoadSubstractionStart.Value = trcBrCntrl_MultiLoadSubstractionStart.Value
        End If
    End Sub
    ''' <summary>
    ''' One-to-one copy for the multi-load subtraction wait value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd5_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadSubstractionWait.ValueChanged
        If MBVariable.AllEvntEnb = True Then
            trcBrCntrl_MultiLoadSubstractionWait.Value = Convert.ToInt32(NumUpDwn_MultiLoadSubstractionWait.Value)
        End If
    End Sub
    ''' <summary>
    ''' Reverse copy for the subtraction wait pair.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd5_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadSubstractionWait.Scroll
        If MBVariable.AllEvntEnb = True Then
            NumUpDwn_MultiLoadSubstractionWait.Value = trcBrCntrl_MultiLoadSubstractionWait.Value
        End If
    End Sub
    ''' <summary>
    ''' One-to-one copy for the multi-load add start value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdSb5_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadAddStart.ValueChanged
        If MBVariable.AllEvntEnb = True Then
            trcBrCntrl_MultiLoadAddStart.Value = Convert.ToInt32(NumUpDwn_MultiLoadAddStart.Value)
        End If
    End Sub
    ''' <summary>
    ''' Reverse copy for the add start pair.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdSb5_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddStart.Scroll
        If MBVariable.AllEvntEnb = True Then
            NumUpDwn_MultiLoadAddStart.Value = trcBrCntrl_MultiLoadAddStart.Value
        End If
    End Sub
    ''' <summary>
    ''' One-to-one copy for the multi-load add wait value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnMulLdDly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MultiLoadAddWait.ValueChanged
        If MBVariable.AllEvntEnb = True Then
            trcBrCntrl_MultiLoadAddWait.Value = Convert.ToInt32(NumUpDwn_MultiLoadAddWait.Value)
        End If
    End Sub
    ''' <summary>
    ''' Reverse copy for the add wait pair.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnMulLdDly_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBrCntrl_MultiLoadAddWait.Scroll
        If MBVariable.AllEvntEnb = True Then
            NumUpDwn_MultiLoadAddWait.Value = trcBrCntrl_MultiLoadAddWait.Value
        End If
    End Sub
    ''' <summary>
    ''' The bar stores the battery charge voltage in tenths. Example: 13.5 becomes 135. A value with
    ''' a finer fraction is rounded, so 13.55 becomes 135.5 and then 136.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgVlt_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgVlt.ValueChanged
        If MBVariable.AllEvntEnb = True Then
            TrckBr_Cnfg_Eng_BatChrgVlt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_BatChrgVlt_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgVlt.Scroll
        If MBVariable.AllEvntEnb = True Then
            ' Divides by 10 to go back to the box's unit, so position 135 shows 13.5. CDec keeps
            ' the division in Decimal, the type of NumericUpDown.Value.
            NumUpDwn_Cnfg_Eng_BatChrgVlt.Value = CDec(TrckBr_Cnfg_Eng_BatChrgVlt.Value) / 10
        End If
    End Sub
    ''' <summary>
    ''' When focus leaves the box, its value is passed to ClmpValue with bounds 0.5 and 1 and the
    ''' result is written back. If that changes the value, ValueChanged fires and the bar follows.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_Leave(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.Leave
        If MBVariable.AllEvntEnb = True Then
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = ClmpValue(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value, 0.5D, 1)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.ValueChanged
        If MBVariable.AllEvntEnb = True Then
            ' The bar counts half steps, so the box value is doubled. Example: 0.5 becomes 1 and 1
            ' becomes 2. With Option Strict Off the Decimal product is converted to Integer
            ' implicitly, rounding to even on a tie.
            TrckBr_Cnfg_Eng_BatChrgTmr.Value = NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_BatChrgTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgTmr.Scroll
        If MBVariable.AllEvntEnb = True Then
            ' Halves the bar position, so position 1 shows 0.5.
            NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = CDec(TrckBr_Cnfg_Eng_BatChrgTmr.Value) / 2
        End If
    End Sub
    ''' <summary>
    ''' One-to-one copy for the fill-out timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FillOutTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FillOutTmr.ValueChanged
        If MBVariable.AllEvntEnb = True Then
            TrckBr_Cnfg_FillOutTmr.Value = CInt(NumUpDwn_Cnfg_FillOutTmr.Value)
        End If
    End Sub
    ''' <summary>
    ''' Reverse copy for the fill-out timer, tied to Scroll.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FillOutTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FillOutTmr.Scroll
        If MBVariable.AllEvntEnb = True Then
            NumUpDwn_Cnfg_FillOutTmr.Value = TrckBr_Cnfg_FillOutTmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Sends code 256 to PrepareSimButton, but only while SimButEnb is True. Otherwise the click
    ''' has no effect.
    ''' </summary>
    Private Sub Btn_Pnl_Down_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_Down.Click
        If MBVariable.SimButEnb = True Then
            'Simulate button Pushed
            PrepareSimButton(256)
        End If
    End Sub
    ''' <summary>
    ''' Shows image 1 while pressed. Any exception from the image lookup is caught and ignored, and
    ''' the previous image stays.
    ''' </summary>
    Private Sub Btn_Pnl_Down_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(1)
        Catch exp As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Restores image 0 on release, ignoring errors the same way.
    ''' </summary>
    Private Sub Btn_Pnl_Down_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseUp
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(0)
        Catch exp As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sends the same code, 256, as the Down button.
    ''' </summary>
    Private Sub Btn_Pnl_Left_Click(sender As System.Object, e As System.EventArgs)
        If MBVariable.SimButEnb = True Then
            'Simulate button Pushed
            PrepareSimButton(256)
        End If
    End Sub
    ''' <summary>
    ''' Sends the same code, 128, as the Up button.
    ''' </summary>
    Private Sub Btn_Pnl_Right_Click(sender As System.Object, e As System.EventArgs)
        If MBVariable.SimButEnb = True Then
            'Simulate button Pushed
            PrepareSimButton(128)
        End If
    End Sub
    ''' <summary>
    ''' Sends code 128 while SimButEnb is True.
    ''' </summary>
    Private Sub Btn_Pnl_Up_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_Up.Click
        If MBVariable.SimButEnb = True Then
            'Simulate button Pushed
            PrepareSimButton(128)
        End If
    End Sub
    ''' <summary>
    ''' Image 1 while pressed, image 0 on release. Errors are ignored as for the Down button.
    ''' </summary>
    Private Sub Btn_Pnl_Up_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseDown
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(1)
        Catch exp As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Up_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseUp
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(0)
        Catch exp As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sends code 64 while SimButEnb is True.
    ''' </summary>
    Private Sub Btn_Pnl_MC_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_MC.Click
        If MBVariable.SimButEnb = True Then
            'Simulate button Pushed
            PrepareSimButton(64)
        End If
    End Sub
    ''' <summary>
    ''' Chooses the pressed image from two LED entries. Entry 14 wins: if it is non-zero, image 5 is
    ''' used. Otherwise entry 12 picks image 1 when it is zero and image 3 when it is not. Example:
    ''' entry 12 = 1 and entry 14 = 0 gives image 3.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseDown
        Dim InputMC As Integer = 0
        Dim OutputMC As Integer = 0

        Try
            'Prepare Input On/Off Value
            InputMC = MBVariable.DevLedSts(12)
            'Prepare Output On/Off Value
            OutputMC = MBVariable.DevLedSts(14)

            If OutputMC <> 0 Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(5)
            Else
                If InputMC = 0 Then
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(1)
                Else
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(3)
                End If
            End If

        Catch exp As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Uses the same choice as MouseDown, one image lower: 4, 0 or 2. Even images are the released
    ''' look and odd images the pressed look of the same state.
    ''' </summary>
    Private Sub Btn_Pnl_MC_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseUp
        Dim InputMC As Integer = 0
        Dim OutputMC As Integer = 0

        Try

            'Prepare Input On/Off Value
            InputMC = MBVariable.DevLedSts(12)
            'Prepare Output On/Off Value
            OutputMC = MBVariable.DevLedSts(14)

            If OutputMC <> 0 Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
            Else
                If InputMC = 0 Then
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
                Else
                    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
                End If
            End If

        Catch exp As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Sends code 32776 while SimButEnb is True.
    ''' </summary>
    Private Sub Btn_Pnl_GC_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_GC.Click
        If MBVariable.SimButEnb = True Then
            'Simulate button Pushed
            PrepareSimButton(32776)
        End If
    End Sub
    ''' <summary>
    ''' LED entry 7 selects the pressed image: 1 when it is zero, 3 otherwise.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseDown
        Dim InputGC As Integer = 0

        Try
            'Prepare Input On/Off Value
            InputGC = MBVariable.DevLedSts(7)

            If InputGC = 0 Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(1)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(3)
            End If

        Catch exp As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Released counterpart of the handler above: image 0 when entry 7 is zero, 2 otherwise.
    ''' </summary>
    Private Sub Btn_Pnl_GC_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseUp
        Dim InputGC As Integer = 0

        Try

            'Prepare Input On/Off Value
            InputGC = MBVariable.DevLedSts(7)

            If InputGC = 0 Then
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
            Else
                Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
            End If

        Catch exp As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sends code 8 while SimButEnb is True.
    ''' </summary>
    Private Sub Btn_Pnl_Test_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_Test.Click
        If MBVariable.SimButEnb = True Then
            'Simulate button Pushed
            PrepareSimButton(8)
        End If
    End Sub
    ''' <summary>
    ''' LED entry 8 selects the pressed image: 1 when it is zero, 3 otherwise.
    ''' </summary>
    Private Sub Btn_Pnl_Test_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseDown
        Dim InputTest As Integer = 0

        Try
            'Prepare Input On/Off Value
            InputTest = MBVariable.DevLedSts(8)

            If InputTest = 0 Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(1)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(3)
            End If

        Catch exp As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Released images 0 or 2 from the same LED entry, 8.
    ''' </summary>
    Private Sub Btn_Pnl_Test_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseUp
        Dim InputTest As Integer = 0


        Try
            'Prepare Input On/Off Value
            InputTest = MBVariable.DevLedSts(8)

            If InputTest = 0 Then
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
            Else
                Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
            End If

        Catch exp As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sends code 4 while SimButEnb is True.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_Auto.Click
        If MBVariable.SimButEnb = True Then
            'Simulate button Pushed
            PrepareSimButton(4)
        End If
    End Sub
    ''' <summary>
    ''' LED entry 10 selects the pressed image: 1 when it is zero, 3 otherwise.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseDown
        Dim InputAuto As Integer = 0

        Try
            'Prepare Input On/Off Value
            InputAuto = MBVariable.DevLedSts(10)

            If InputAuto = 0 Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(1)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(3)
            End If

        Catch exp As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Released images 0 or 2 from LED entry 10.
    ''' </summary>
    Private Sub Btn_Pnl_Auto_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseUp
        Dim InputAuto As Integer = 0

        Try
            'Prepare Input On/Off Value
            InputAuto = MBVariable.DevLedSts(10)

            If InputAuto = 0 Then
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
            Else
                Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
            End If

        Catch exp As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sends code 1 while SimButEnb is True.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_Stop.Click
        If MBVariable.SimButEnb = True Then
            'Simulate button Pushed
            PrepareSimButton(1)
        End If
    End Sub
    ''' <summary>
    ''' LED entry 11 selects the pressed image: 1 when it is zero, 3 otherwise.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseDown
        Dim InputStop As Integer = 0

        Try
            'Prepare Input On/Off Value
            InputStop = MBVariable.DevLedSts(11)

            If InputStop = 0 Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(1)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(3)
            End If

        Catch exp As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Released images 0 or 2 from LED entry 11.
    ''' </summary>
    Private Sub Btn_Pnl_Stop_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseUp
        Dim InputStop As Integer = 0

        Try
            'Prepare Input On/Off Value
            InputStop = MBVariable.DevLedSts(11)

            If InputStop = 0 Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
            End If

        Catch exp As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sends code 18 while SimButEnb is True.
    ''' </summary>
    Private Sub Btn_Pnl_Run_Click(sender As Object, e As System.EventArgs) Handles Btn_Pnl_Run.Click
        If MBVariable.SimButEnb = True Then
            'Simulate button Pushed
            PrepareSimButton(18)
        End If
    End Sub
    ''' <summary>
    ''' LED entry 9 selects the pressed image: 1 when it is zero, 3 otherwise.
    ''' </summary>
    Private Sub Btn_Pnl_Run_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseDown


        Dim InputRun As Integer = 0

        Try


            'Prepare Input On/Off Value
            InputRun = MBVariable.DevLedSts(9)

            If InputRun = 0 Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(1)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(3)
            End If

        Catch exp As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Released images 0 or 2 from LED entry 9.
    ''' </summary>
    Private Sub Btn_Pnl_Run_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseUp

        Dim InputRun As Integer = 0

        Try

            'Prepare Input On/Off Value
            InputRun = MBVariable.DevLedSts(9)

            If InputRun = 0 Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
            End If

        Catch exp As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Stores the choice for user-page slot 0. Buffer slots 0 to 4 map to settings UsrPgPrmIx1 to
    ''' UsrPgPrmIx5. The buffer is written first, so the settings entry and SetUsrPgSdwLblIx both
    ''' receive the stored value. A cleared list stores -1 in the same way.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm1.SelectedIndexChanged
        If MBVariable.AllEvntEnb = True Then
            UsrPgPrmIxBuf(0) = CmbBx_Scd_UsrPg_Prm1.SelectedIndex
            My.Settings.UsrPgPrmIx1 = UsrPgPrmIxBuf(0)
            SetUsrPgSdwLblIx(0, UsrPgPrmIxBuf(0))
        End If
    End Sub
    ''' <summary>
    ''' Same steps for buffer slot 1 and setting UsrPgPrmIx2.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm2.SelectedIndexChanged
        If MBVariable.AllEvntEnb = True Then
            UsrPgPrmIxBuf(1) = CmbBx_Scd_UsrPg_Prm2.SelectedIndex
            My.Settings.UsrPgPrmIx2 = UsrPgPrmIxBuf(1)
            SetUsrPgSdwLblIx(1, UsrPgPrmIxBuf(1))
        End If
    End Sub
    ''' <summary>
    ''' Same steps for buffer slot 2 and setting UsrPgPrmIx3.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm3_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm3.SelectedIndexChanged
        If MBVariable.AllEvntEnb = True Then
            UsrPgPrmIxBuf(2) = CmbBx_Scd_UsrPg_Prm3.SelectedIndex
            My.Settings.UsrPgPrmIx3 = UsrPgPrmIxBuf(2)
            SetUsrPgSdwLblIx(2, UsrPgPrmIxBuf(2))
        End If
    End Sub
    ''' <summary>
    ''' Same steps for buffer slot 3 and setting UsrPgPrmIx4.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm4_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm4.SelectedIndexChanged
        If MBVariable.AllEvntEnb = True Then
            UsrPgPrmIxBuf(3) = CmbBx_Scd_UsrPg_Prm4.SelectedIndex
            My.Settings.UsrPgPrmIx4 = UsrPgPrmIxBuf(3)
            SetUsrPgSdwLblIx(3, UsrPgPrmIxBuf(3))
        End If
    End Sub
    ''' <summary>
    ''' Same steps for buffer slot 4 and setting UsrPgPrmIx5.
    ''' </summary>
    Private Sub CmbBx_Scd_UsrPg_Prm5_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Scd_UsrPg_Prm5.SelectedIndexChanged
        If MBVariable.AllEvntEnb = True Then
            UsrPgPrmIxBuf(4) = CmbBx_Scd_UsrPg_Prm5.SelectedIndex
            My.Settings.UsrPgPrmIx5 = UsrPgPrmIxBuf(4)
            SetUsrPgSdwLblIx(4, UsrPgPrmIxBuf(4))
        End If
    End Sub

End Class
End Namespace
