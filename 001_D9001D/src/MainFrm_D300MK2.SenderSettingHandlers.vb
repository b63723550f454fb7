' Keeps the alarm and warning setpoint controls of three senders (Snd1, Snd2 and Snd3) consistent
' on the main form. Every handler here returns at once unless the shared AllEvntEnb flag is true,
' so code that fills the controls can clear that flag to stop the cascades below. A track bar
' scroll writes tenths into its NumericUpDown. That control's ValueChanged handler then refreshes
' the value label, moves the track bar back, and pushes the other three thresholds so that LowAlrm
' < LowWarn < HighWarn < HighAlrm. The sender type combo chooses an input type list and stores 0,
' 1 or 2 in objSenderChart_Glb.SndTypIx, which the value labels use for unit text. Choosing an
' input type calls FindIndexSetSenderTable and SetMaxValSndCntrl for that sender.
Imports System.Management
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization
Imports System.IO
Imports System.Drawing.Color
Imports System.Math
Imports AquaGauge
Imports AxWMPLib
Imports DK_MultiControls
Imports D9001D.MainControlModule
Imports D9001D.MainFrm_D9001D
Imports D9001D.File_Module                       'Main File Module
Imports D9001D.MBVariable            'Module Glb Variables
Imports D9001D.MBCmm_OpenClose_Module
Imports D9001D.MBCmm_Others_Module

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits Form

#Region "Sender Sync Set Related"                       'All Sender Set Setpoint Status
    ''' <summary>
    ''' Enables or disables each threshold's track bar, NumericUpDown and value label from its
    ''' checkbox, for sender 3 only. Low alarm and low warning share MskdTxtBx_LowAlrm_Snd3, and the
    ''' two high thresholds share MskdTxtBx_HighAlrm_Snd3. A shared box is disabled only when both
    ''' checkboxes of its pair are unchecked.
    ''' </summary>
    Private Sub ChckBx_Snd3_CheckedChanged(sender As Object, e As EventArgs) _
        Handles ChckBx_LowAlrmEnb_Snd3.CheckedChanged,
                ChckBx_LowWarnEnb_Snd3.CheckedChanged,
                ChckBx_HighWarnEnb_Snd3.CheckedChanged,
                ChckBx_HighAlrmEnb_Snd3.CheckedChanged

        Dim CurrentChckBx As CheckBox
        Dim SenderName As String

        ' When AllEvntEnb is False, the checkbox state can change without touching the enabled
        ' state of the other controls.
        If AllEvntEnb Then

            CurrentChckBx = DirectCast(sender, CheckBox)
            SenderName = CurrentChckBx.Name

            ' The sender is matched against the controls' Name property rather than a literal
            ' string, so renaming a checkbox in the designer does not break this dispatch.
            If SenderName = ChckBx_LowAlrmEnb_Snd3.Name Then
                If ChckBx_LowAlrmEnb_Snd3.Checked Then
                    TrckBr_LowAlrm_Snd3.Enabled = True
                    NumUpDwn_LowAlrm_Snd3.Enabled = True
                    Lbl_Val_LowAlrm_Snd3.Enabled = True
                    MskdTxtBx_LowAlrm_Snd3.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd3.Enabled = False
                    NumUpDwn_LowAlrm_Snd3.Enabled = False
                    Lbl_Val_LowAlrm_Snd3.Enabled = False
                    ' Unchecking low alarm leaves the shared low text box enabled while low
                    ' warning is still checked.
                    If ChckBx_LowWarnEnb_Snd3.Checked = False Then
                        MskdTxtBx_LowAlrm_Snd3.Enabled = False
                    End If
                End If
            ElseIf SenderName = ChckBx_LowWarnEnb_Snd3.Name Then
                If ChckBx_LowWarnEnb_Snd3.Checked Then
                    TrckBr_LowWarn_Snd3.Enabled = True
                    NumUpDwn_LowWarn_Snd3.Enabled = True
                    Lbl_Val_LowWarn_Snd3.Enabled = True
                    ' Low warning has no text box of its own; it keeps the box it shares with low
                    ' alarm enabled.
                    MskdTxtBx_LowAlrm_Snd3.Enabled = True
                Else
                    TrckBr_LowWarn_Snd3.Enabled = False
                    NumUpDwn_LowWarn_Snd3.Enabled = False
                    Lbl_Val_LowWarn_Snd3.Enabled = False
                    ' Mirror of the low alarm branch: the shared box goes off only once both low
                    ' checkboxes are clear.
                    If ChckBx_LowAlrmEnb_Snd3.Checked = False Then
                        MskdTxtBx_LowAlrm_Snd3.Enabled = False
                    End If
                End If
            ElseIf SenderName = ChckBx_HighWarnEnb_Snd3.Name Then
                If ChckBx_HighWarnEnb_Snd3.Checked Then
                    TrckBr_HighWarn_Snd3.Enabled = True
                    NumUpDwn_HighWarn_Snd3.Enabled = True
                    Lbl_Val_HighWarn_Snd3.Enabled = True
                    ' The high pair follows the same rule as the low pair, sharing
                    ' MskdTxtBx_HighAlrm_Snd3.
                    MskdTxtBx_HighAlrm_Snd3.Enabled = True
                Else
                    TrckBr_HighWarn_Snd3.Enabled = False
                    NumUpDwn_HighWarn_Snd3.Enabled = False
                    Lbl_Val_HighWarn_Snd3.Enabled = False
                    If ChckBx_HighAlrmEnb_Snd3.Checked = False Then
                        MskdTxtBx_HighAlrm_Snd3.Enabled = False
                    End If
                End If
            ElseIf SenderName = ChckBx_HighAlrmEnb_Snd3.Name Then
                If ChckBx_HighAlrmEnb_Snd3.Checked Then
                    TrckBr_HighAlrm_Snd3.Enabled = True
                    NumUpDwn_HighAlrm_Snd3.Enabled = True
                    Lbl_Val_HighAlrm_Snd3.Enabled = True
                    MskdTxtBx_HighAlrm_Snd3.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd3.Enabled = False
                    NumUpDwn_HighAlrm_Snd3.Enabled = False
                    Lbl_Val_HighAlrm_Snd3.Enabled = False
                    ' High alarm unchecked: the shared high box stays enabled if high warning is
                    ' still checked.
                    If ChckBx_HighWarnEnb_Snd3.Checked = False Then
                        MskdTxtBx_HighAlrm_Snd3.Enabled = False
                    End If
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Handles all four threshold NumericUpDowns of sender 1. It shows the new value as unit text,
    ''' mirrors it on the track bar, and moves any other threshold that now breaks the order LowAlrm
    ''' &lt; LowWarn &lt; HighWarn &lt; HighAlrm. Each pushed threshold is set 0.1 further per step
    ''' of separation. Setting another control's Value raises this same handler for that control, so
    ''' pushes cascade while AllEvntEnb is true.
    ''' </summary>
    Private Sub NumUpDwn_Snd1_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_LowAlrm_Snd1.ValueChanged,
                NumUpDwn_LowWarn_Snd1.ValueChanged,
                NumUpDwn_HighWarn_Snd1.ValueChanged,
                NumUpDwn_HighAlrm_Snd1.ValueChanged

        Dim CurrentNUD As NumericUpDown
        Dim CurrentValue As Double
        Dim SenderName As String

        ' With AllEvntEnb False, loaded values stay exactly as written, with no label refresh,
        ' track bar sync or reordering.
        If AllEvntEnb Then

            CurrentNUD = DirectCast(sender, NumericUpDown)
            ' Value is Decimal; it is taken as Double here, and the Double results below are
            ' converted back to Decimal when assigned to Value.
            CurrentValue = Convert.ToDouble(CurrentNUD.Value)
            SenderName = CurrentNUD.Name

            ' Dispatch is by string literal, so each literal must match the designer Name of its
            ' control exactly. A renamed control would fall through every branch and do nothing.
            If SenderName = "NumUpDwn_LowAlrm_Snd1" Then
                ' Index 0 of SndTypIx belongs to sender 1 (sender 2 uses 1, sender 3 uses 2); it
                ' selects how CnvrtUnitToUnitStr formats the value.
                Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(CurrentValue, objSenderChart_Glb.SndTypIx(0))
                ' The track bar works in tenths: 12.3 becomes 123. CInt rounds halves to even, so
                ' 12.35 gives 124.
                TrckBr_LowAlrm_Snd1.Value = CInt(CurrentValue * 10)
                ' Worked case: LowWarn 4.0, HighWarn 6.0, HighAlrm 8.0, and LowAlrm raised to 5.0.
                ' LowWarn becomes 5.1, and its own handler finds nothing else to move. HighWarn
                ' and HighAlrm stay put, because 5.0 is below both.
                If CurrentValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd1.Value) Then
                    ' Each comparison reads the target's current Value, so a change made by a
                    ' nested handler earlier in this branch is already seen here.
                    NumUpDwn_LowWarn_Snd1.Value = CurrentValue + 0.1
                End If
                ' Offsets of 0.1, 0.2 and 0.3 keep the pushed thresholds strictly ordered above
                ' the new low alarm, even if all three had to move.
                If CurrentValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd1.Value) Then
                    NumUpDwn_HighWarn_Snd1.Value = CurrentValue + 0.2
                End If
                If CurrentValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd1.Value) Then
                    NumUpDwn_HighAlrm_Snd1.Value = CurrentValue + 0.3
                End If

            ElseIf SenderName = "NumUpDwn_LowWarn_Snd1" Then
                ' Low warning sits second in the order. It pushes the two high thresholds up and
                ' the low alarm down.
                Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(CurrentValue, objSenderChart_Glb.SndTypIx(0))
                TrckBr_LowWarn_Snd1.Value = CInt(CurrentValue * 10)
                If CurrentValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd1.Value) Then
                    NumUpDwn_HighWarn_Snd1.Value = CurrentValue + 0.1
                End If
                If CurrentValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd1.Value) Then
                    NumUpDwn_HighAlrm_Snd1.Value = CurrentValue + 0.2
                End If

                ' Uses <= for the lower side, so an equal low alarm is also pushed down by 0.1 to
                ' keep strict ordering.
                If CurrentValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd1.Value) Then
                    NumUpDwn_LowAlrm_Snd1.Value = CurrentValue - 0.1
                End If

            ElseIf SenderName = "NumUpDwn_HighWarn_Snd1" Then
                ' High warning sits third. It pushes only the high alarm up, and both low
                ' thresholds down by 0.1 and 0.2.
                Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(CurrentValue, objSenderChart_Glb.SndTypIx(0))
                TrckBr_HighWarn_Snd1.Value = CInt(CurrentValue * 10)
                If CurrentValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd1.Value) Then
                    NumUpDwn_HighAlrm_Snd1.Value = CurrentValue + 0.1
                End If

                If CurrentValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd1.Value) Then
                    NumUpDwn_LowWarn_Snd1.Value = CurrentValue - 0.1
                End If

                If CurrentValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd1.Value) Then
                    NumUpDwn_LowAlrm_Snd1.Value = CurrentValue - 0.2
                End If

            ElseIf SenderName = "NumUpDwn_HighAlrm_Snd1" Then
                ' High alarm is the top of the order, so every other threshold can only be pushed
                ' below it, by 0.1, 0.2 and 0.3.
                Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(CurrentValue, objSenderChart_Glb.SndTypIx(0))
                TrckBr_HighAlrm_Snd1.Value = CInt(CurrentValue * 10)
                ' Worked case: HighWarn 9.0 and HighAlrm lowered to 8.5. HighWarn becomes 8.4, and
                ' its handler then checks the low thresholds against 8.4.
                If CurrentValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd1.Value) Then
                    NumUpDwn_HighWarn_Snd1.Value = CurrentValue - 0.1
                End If
                If CurrentValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd1.Value) Then
                    NumUpDwn_LowWarn_Snd1.Value = CurrentValue - 0.2
                End If
                If CurrentValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd1.Value) Then
                    NumUpDwn_LowAlrm_Snd1.Value = CurrentValue - 0.3
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Same ordering and cascade logic as the sender 1 handler, applied to the sender 2 controls.
    ''' </summary>
    Private Sub NumUpDwn_Snd2_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_LowAlrm_Snd2.ValueChanged,
                NumUpDwn_LowWarn_Snd2.ValueChanged,
                NumUpDwn_HighWarn_Snd2.ValueChanged,
                NumUpDwn_HighAlrm_Snd2.ValueChanged

        Dim CurrentNUD As NumericUpDown
        Dim CurrentValue As Double
        Dim SenderName As String

        If AllEvntEnb Then

            CurrentNUD = DirectCast(sender, NumericUpDown)
            CurrentValue = Convert.ToDouble(CurrentNUD.Value)
            SenderName = CurrentNUD.Name

            If SenderName = "NumUpDwn_LowAlrm_Snd2" Then
                ' Sender 2 reads its unit type from SndTypIx(1).
                Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(CurrentValue, objSenderChart_Glb.SndTypIx(1))
                TrckBr_LowAlrm_Snd2.Value = CInt(CurrentValue * 10)
                If CurrentValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then
                    NumUpDwn_LowWarn_Snd2.Value = CurrentValue + 0.1
                End If
                If CurrentValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then
                    NumUpDwn_HighWarn_Snd2.Value = CurrentValue + 0.2
                End If
                If CurrentValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then
                    NumUpDwn_HighAlrm_Snd2.Value = CurrentValue + 0.3
                End If

            ElseIf SenderName = "NumUpDwn_LowWarn_Snd2" Then
                Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(CurrentValue, objSenderChart_Glb.SndTypIx(1))
                TrckBr_LowWarn_Snd2.Value = CInt(CurrentValue * 10)
                If CurrentValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then
                    NumUpDwn_HighWarn_Snd2.Value = CurrentValue + 0.1
                End If
                If CurrentValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then
                    NumUpDwn_HighAlrm_Snd2.Value = CurrentValue + 0.2
                End If

                If CurrentValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then
                    NumUpDwn_LowAlrm_Snd2.Value = CurrentValue - 0.1
                End If

            ElseIf SenderName = "NumUpDwn_HighWarn_Snd2" Then
                Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(CurrentValue, objSenderChart_Glb.SndTypIx(1))
                TrckBr_HighWarn_Snd2.Value = CInt(CurrentValue * 10)
                If CurrentValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then
                    NumUpDwn_HighAlrm_Snd2.Value = CurrentValue + 0.1
                End If

                If CurrentValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then
                    NumUpDwn_LowWarn_Snd2.Value = CurrentValue - 0.1
                End If

                If CurrentValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then
                    NumUpDwn_LowAlrm_Snd2.Value = CurrentValue - 0.2
                End If

            ElseIf SenderName = "NumUpDwn_HighAlrm_Snd2" Then
                Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(CurrentValue, objSenderChart_Glb.SndTypIx(1))
                TrckBr_HighAlrm_Snd2.Value = CInt(CurrentValue * 10)
                If CurrentValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then
                    NumUpDwn_HighWarn_Snd2.Value = CurrentValue - 0.1
                End If
                If CurrentValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then
                    NumUpDwn_LowWarn_Snd2.Value = CurrentValue - 0.2
                End If
                If CurrentValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then
                    NumUpDwn_LowAlrm_Snd2.Value = CurrentValue - 0.3
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same ordering and cascade logic as the sender 1 handler, applied to the sender 3 controls.
    ''' </summary>
    Private Sub NumUpDwn_Snd3_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_LowAlrm_Snd3.ValueChanged,
                NumUpDwn_LowWarn_Snd3.ValueChanged,
                NumUpDwn_HighWarn_Snd3.ValueChanged,
                NumUpDwn_HighAlrm_Snd3.ValueChanged

        Dim CurrentNUD As NumericUpDown
        Dim CurrentValue As Double
        Dim SenderName As String

        If AllEvntEnb Then

            CurrentNUD = DirectCast(sender, NumericUpDown)
            CurrentValue = Convert.ToDouble(CurrentNUD.Value)
            SenderName = CurrentNUD.Name

            If SenderName = "NumUpDwn_LowAlrm_Snd3" Then
                ' Sender 3 reads its unit type from SndTypIx(2).
                Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(CurrentValue, objSenderChart_Glb.SndTypIx(2))
                TrckBr_LowAlrm_Snd3.Value = CInt(CurrentValue * 10)
                If CurrentValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then
                    NumUpDwn_LowWarn_Snd3.Value = CurrentValue + 0.1
                End If
                If CurrentValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then
                    NumUpDwn_HighWarn_Snd3.Value = CurrentValue + 0.2
                End If
                If CurrentValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then
                    NumUpDwn_HighAlrm_Snd3.Value = CurrentValue + 0.3
                End If

            ElseIf SenderName = "NumUpDwn_LowWarn_Snd3" Then
                Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(CurrentValue, objSenderChart_Glb.SndTypIx(2))
                TrckBr_LowWarn_Snd3.Value = CInt(CurrentValue * 10)
                If CurrentValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then
                    NumUpDwn_HighWarn_Snd3.Value = CurrentValue + 0.1
                End If
                If CurrentValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then
                    NumUpDwn_HighAlrm_Snd3.Value = CurrentValue + 0.2
                End If

                If CurrentValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then
                    NumUpDwn_LowAlrm_Snd3.Value = CurrentValue - 0.1
                End If

            ElseIf SenderName = "NumUpDwn_HighWarn_Snd3" Then
                Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(CurrentValue, objSenderChart_Glb.SndTypIx(2))
                TrckBr_HighWarn_Snd3.Value = CInt(CurrentValue * 10)
                If CurrentValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then
                    NumUpDwn_HighAlrm_Snd3.Value = CurrentValue + 0.1
                End If

                If CurrentValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then
                    NumUpDwn_LowWarn_Snd3.Value = CurrentValue - 0.1
                End If

                If CurrentValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then
                    NumUpDwn_LowAlrm_Snd3.Value = CurrentValue - 0.2
                End If

            ElseIf SenderName = "NumUpDwn_HighAlrm_Snd3" Then
                Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(CurrentValue, objSenderChart_Glb.SndTypIx(2))
                TrckBr_HighAlrm_Snd3.Value = CInt(CurrentValue * 10)
                If CurrentValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then
                    NumUpDwn_HighWarn_Snd3.Value = CurrentValue - 0.1
                End If
                If CurrentValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then
                    NumUpDwn_LowWarn_Snd3.Value = CurrentValue - 0.2
                End If
                If CurrentValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then
                    NumUpDwn_LowAlrm_Snd3.Value = CurrentValue - 0.3
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Turns a sender 1 track bar position into a NumericUpDown value by dividing by 10, for
    ''' example 57 to 5.7. Assigning Value raises ValueChanged, which writes CInt(5.7 * 10) = 57
    ''' back to the track bar. Because Scroll comes from user movement rather than a programmatic
    ''' Value change, that write-back does not loop.
    ''' </summary>
    Private Sub TrckBr_Snd1_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_LowAlrm_Snd1.Scroll,
                TrckBr_LowWarn_Snd1.Scroll,
                TrckBr_HighWarn_Snd1.Scroll,
                TrckBr_HighAlrm_Snd1.Scroll

        Dim TempTrckBar As TrackBar
        Dim CurrentValue As Double
        Dim SenderName As String

        If AllEvntEnb Then

            TempTrckBar = DirectCast(sender, TrackBar)
            ' The integer position becomes a Double here so that the division below yields tenths
            ' rather than an integer result.
            CurrentValue = TempTrckBar.Value
            SenderName = TempTrckBar.Name

            If SenderName = "TrckBr_LowAlrm_Snd1" Then
                ' Any reordering of the other thresholds happens in the NumericUpDown handler, not
                ' here, so each track bar only ever drives its own control.
                NumUpDwn_LowAlrm_Snd1.Value = CurrentValue / 10
            ElseIf SenderName = "TrckBr_LowWarn_Snd1" Then
                NumUpDwn_LowWarn_Snd1.Value = CurrentValue / 10
            ElseIf SenderName = "TrckBr_HighWarn_Snd1" Then
                NumUpDwn_HighWarn_Snd1.Value = CurrentValue / 10
            ElseIf SenderName = "TrckBr_HighAlrm_Snd1" Then
                NumUpDwn_HighAlrm_Snd1.Value = CurrentValue / 10
            End If

        End If

    End Sub
    ''' <summary>
    ''' Same tenths conversion as the sender 1 scroll handler, for the sender 2 track bars.
    ''' </summary>
    Private Sub TrckBr_Snd2_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_LowAlrm_Snd2.Scroll,
                TrckBr_LowWarn_Snd2.Scroll,
                TrckBr_HighWarn_Snd2.Scroll,
                TrckBr_HighAlrm_Snd2.Scroll

        Dim TempTrckBar As TrackBar
        Dim CurrentValue As Double
        Dim SenderName As String

        If AllEvntEnb Then

            TempTrckBar = DirectCast(sender, TrackBar)
            CurrentValue = TempTrckBar.Value
            SenderName = TempTrckBar.Name

            If SenderName = "TrckBr_LowAlrm_Snd2" Then
                NumUpDwn_LowAlrm_Snd2.Value = CurrentValue / 10
            ElseIf SenderName = "TrckBr_LowWarn_Snd2" Then
                NumUpDwn_LowWarn_Snd2.Value = CurrentValue / 10
            ElseIf SenderName = "TrckBr_HighWarn_Snd2" Then
                NumUpDwn_HighWarn_Snd2.Value = CurrentValue / 10
            ElseIf SenderName = "TrckBr_HighAlrm_Snd2" Then
                NumUpDwn_HighAlrm_Snd2.Value = CurrentValue / 10
            End If

        End If


    End Sub
    ''' <summary>
    ''' Same tenths conversion as the sender 1 scroll handler, for the sender 3 track bars.
    ''' </summary>
    Private Sub TrckBr_Snd3_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_LowAlrm_Snd3.Scroll,
                TrckBr_LowWarn_Snd3.Scroll,
                TrckBr_HighWarn_Snd3.Scroll,
                TrckBr_HighAlrm_Snd3.Scroll

        Dim TempTrckBar As TrackBar
        Dim CurrentValue As Double
        Dim SenderName As String

        If AllEvntEnb Then

            TempTrckBar = DirectCast(sender, TrackBar)
            CurrentValue = TempTrckBar.Value
            SenderName = TempTrckBar.Name

            If SenderName = "TrckBr_LowAlrm_Snd3" Then
                NumUpDwn_LowAlrm_Snd3.Value = CurrentValue / 10
            ElseIf SenderName = "TrckBr_LowWarn_Snd3" Then
                NumUpDwn_LowWarn_Snd3.Value = CurrentValue / 10
            ElseIf SenderName = "TrckBr_HighWarn_Snd3" Then
                NumUpDwn_HighWarn_Snd3.Value = CurrentValue / 10
            ElseIf SenderName = "TrckBr_HighAlrm_Snd3" Then
                NumUpDwn_HighAlrm_Snd3.Value = CurrentValue / 10
            End If

        End If



    End Sub
    ''' <summary>
    ''' Reacts to a sender type choice for sender 1. Index 0 disables the sender's setpoint groups
    ''' and empties its input type list. Any other index enables them, refills the input type combo
    ''' with one of three lists, and records the list kind in SndTypIx before refreshing the value
    ''' labels.
    ''' </summary>
    Private Sub CmbBx_Snd1_SndTyp_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles CmbBx_SndTyp_Snd1.SelectedIndexChanged

        Dim SelIndex As Integer
        Dim CurrentSndNo As Integer

        If AllEvntEnb Then

            ' Zero-based sender index used for SndTypIx and passed along to the helpers.
            CurrentSndNo = 0
            SelIndex = CmbBx_SndTyp_Snd1.SelectedIndex
            ' Index 0 turns the sender off. Its input combo is emptied, but SndTypIx keeps its
            ' previous value.
            If SelIndex = 0 Then                       'Disable others control
                GrpBx_Alrm_Snd1.Enabled = False
                GrpBx_Str_Snd1.Enabled = False
                GrpBx_AlrmLvl_Snd1.Enabled = False
                MskdTxtBx_SndName_Snd1.Enabled = False
                Btn_GrphEdit_Snd1.Enabled = False
                CmbBx_InpTyp_Snd1.Enabled = False
                CmbBx_InpTyp_Snd1.Items.Clear()
            Else
                GrpBx_Alrm_Snd1.Enabled = True
                GrpBx_Str_Snd1.Enabled = True
                GrpBx_AlrmLvl_Snd1.Enabled = True
                ' Only type indices 13 and above allow the sender name to be edited.
                If SelIndex >= 13 Then
                    MskdTxtBx_SndName_Snd1.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd1.Enabled = False
                End If

                Btn_GrphEdit_Snd1.Enabled = True
                CmbBx_InpTyp_Snd1.Enabled = True
                'SndPresType_List
                If SelIndex < 3 Or SelIndex = 13 Then
                    ' Indices 1, 2 and 13 select the pressure list and unit type 0.
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray)
                    ' Setting SelectedIndex on the freshly filled combo raises its
                    ' SelectedIndexChanged, so the input type handler runs here. It therefore runs
                    ' before SndTypIx is updated on the next line.
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(CurrentSndNo) = 0
                ElseIf ((SelIndex < 5 And SelIndex > 2) Or
                     (SelIndex > 6 And SelIndex < 13) Or SelIndex = 14) Then
                    ' Indices 3, 4, 7 to 12 and 14 select the temperature list and unit type 1.
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(CurrentSndNo) = 1
                ElseIf (SelIndex < 7 And SelIndex > 4) Or SelIndex = 15 Then
                    ' Indices 5, 6 and 15 select the percentage list and unit type 2. An index
                    ' above 15 enables the controls but changes neither the list nor SndTypIx.
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(CurrentSndNo) = 2
                End If

                ' Runs last, so the labels are formatted with the SndTypIx value just stored.
                Rfrsh_Snd1_ValLbl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sender 2 copy of the sender type handler, with the same index-to-list mapping and sender
    ''' index 1.
    ''' </summary>
    Private Sub CmbBx_Snd2_SndTyp_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles CmbBx_SndTyp_Snd2.SelectedIndexChanged
        Dim SelIndex As Integer
        Dim CurrentSndNo As Integer

        If AllEvntEnb Then

            CurrentSndNo = 1
            SelIndex = CmbBx_SndTyp_Snd2.SelectedIndex
            If SelIndex = 0 Then                       'Disable others control
                GrpBx_Alrm_Snd2.Enabled = False
                GrpBx_Str_Snd2.Enabled = False
                GrpBx_AlrmLvl_Snd2.Enabled = False
                MskdTxtBx_SndName_Snd2.Enabled = False
                Btn_GrphEdit_Snd2.Enabled = False
                CmbBx_InpTyp_Snd2.Enabled = False
                CmbBx_InpTyp_Snd2.Items.Clear()
            Else
                GrpBx_Alrm_Snd2.Enabled = True
                GrpBx_Str_Snd2.Enabled = True
                GrpBx_AlrmLvl_Snd2.Enabled = True
                If SelIndex >= 13 Then
                    MskdTxtBx_SndName_Snd2.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd2.Enabled = False
                End If

                Btn_GrphEdit_Snd2.Enabled = True
                CmbBx_InpTyp_Snd2.Enabled = True
                'SndPresType_List
                If SelIndex < 3 Or SelIndex = 13 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(CurrentSndNo) = 0
                ElseIf ((SelIndex < 5 And SelIndex > 2) Or
                     (SelIndex > 6 And SelIndex < 13) Or SelIndex = 14) Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(CurrentSndNo) = 1
                ElseIf (SelIndex < 7 And SelIndex > 4) Or SelIndex = 15 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(CurrentSndNo) = 2
                End If
                ' Label refresh follows the SndTypIx update, as for sender 1.
                Rfrsh_Snd2_ValLbl()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sender 3 copy of the sender type handler, with the same index-to-list mapping and sender
    ''' index 2.
    ''' </summary>
    Private Sub CmbBx_Snd3_SndTyp_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles CmbBx_SndTyp_Snd3.SelectedIndexChanged
        Dim SelIndex As Integer
        Dim CurrentSndNo As Integer

        If AllEvntEnb Then

            CurrentSndNo = 2
            SelIndex = CmbBx_SndTyp_Snd3.SelectedIndex
            If SelIndex = 0 Then                       'Disable others control
                GrpBx_Alrm_Snd3.Enabled = False
                GrpBx_Str_Snd3.Enabled = False
                GrpBx_AlrmLvl_Snd3.Enabled = False
                MskdTxtBx_SndName_Snd3.Enabled = False
                Btn_GrphEdit_Snd3.Enabled = False
                CmbBx_InpTyp_Snd3.Enabled = False
                CmbBx_InpTyp_Snd3.Items.Clear()
            Else
                GrpBx_Alrm_Snd3.Enabled = True
                GrpBx_Str_Snd3.Enabled = True
                GrpBx_AlrmLvl_Snd3.Enabled = True
                If SelIndex >= 13 Then
                    MskdTxtBx_SndName_Snd3.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd3.Enabled = False
                End If

                Btn_GrphEdit_Snd3.Enabled = True
                CmbBx_InpTyp_Snd3.Enabled = True
                'SndPresType_List
                If SelIndex < 3 Or SelIndex = 13 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(CurrentSndNo) = 0
                ElseIf ((SelIndex < 5 And SelIndex > 2) Or
                    (SelIndex > 6 And SelIndex < 13) Or SelIndex = 14) Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(CurrentSndNo) = 1
                ElseIf (SelIndex < 7 And SelIndex > 4) Or SelIndex = 15 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(CurrentSndNo) = 2
                End If
                Rfrsh_Snd3_ValLbl()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the chosen input type to sender 1. It looks up the matching sender table by item
    ''' text, then resets the setpoint control limits through SetMaxValSndCntrl. It also runs from
    ''' inside the sender type handler whenever that handler sets SelectedIndex to 0.
    ''' </summary>
    Private Sub CmbBx_Snd1_InpTyp_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles CmbBx_InpTyp_Snd1.SelectedIndexChanged
        Dim CurrentSndNo As Integer
        If AllEvntEnb Then
            CurrentSndNo = 0
            ' The literal "---" item skips the table lookup, but the limits are still reset below.
            If CmbBx_InpTyp_Snd1.SelectedItem.ToString <> "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd1.SelectedItem.ToString, CurrentSndNo)
            End If
            ' Called on every change, including "---", so the control limits always follow the
            ' current selection.
            SetMaxValSndCntrl(CurrentSndNo)

        End If

    End Sub
    ''' <summary>
    ''' Sender 2 copy of the input type handler, passing sender index 1.
    ''' </summary>
    Private Sub CmbBx_Snd2_InpTyp_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles CmbBx_InpTyp_Snd2.SelectedIndexChanged
        Dim CurrentSndNo As Integer

        If AllEvntEnb Then
            CurrentSndNo = 1
            If CmbBx_InpTyp_Snd2.SelectedItem.ToString <> "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd2.SelectedItem.ToString, CurrentSndNo)
            End If
            SetMaxValSndCntrl(CurrentSndNo)
        End If


    End Sub
    ''' <summary>
    ''' Sender 3 copy of the input type handler, passing sender index 2.
    ''' </summary>
    Private Sub CmbBx_Snd3_InpTyp_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles CmbBx_InpTyp_Snd3.SelectedIndexChanged
        Dim CurrentSndNo As Integer

        If AllEvntEnb Then
            CurrentSndNo = 2
            If CmbBx_InpTyp_Snd3.SelectedItem.ToString <> "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd3.SelectedItem.ToString, CurrentSndNo)
            End If
            SetMaxValSndCntrl(CurrentSndNo)
        End If

    End Sub

#End Region


End Class
End Namespace
