' Keeps the threshold editors of senders 2 through 8 in step with their enable checkboxes. Each
' sender has one handler, bound through Handles to its four checkboxes for low alarm, low warning,
' high warning and high alarm. When a box changes, the handler turns that threshold's track bar,
' numeric up-down and value label on or off to match it. The two low boxes share one masked text
' box, and so do the two high boxes, so that text box is switched off only when both boxes of its
' pair are clear. Every handler does nothing unless the form-level flag AllEvntEnb is True. Option
' Strict Off is what lets the handlers assign 1 and 0 to Enabled and compare Checked with 0.
Option Strict Off
Option Explicit On

Imports System.Math
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrmm
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Handles sender 2's four enable boxes; the sender argument picks the one box that changed,
	''' and only that threshold's controls and its pair's shared masked text box are updated.
	''' </summary>
	Private Sub ChckBx_Snd2_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_HighAlrmEnb_Snd2.CheckedChanged, ChckBx_LowAlrmEnb_Snd2.CheckedChanged, ChckBx_HighWarnEnb_Snd2.CheckedChanged, ChckBx_LowWarnEnb_Snd2.CheckedChanged
        Dim SndrSel As CheckBox

        ' When AllEvntEnb is False the event is ignored and every control keeps its current
        ' Enabled state, so a box changed during that time is not reflected here until it changes
        ' again with the flag True.
        If AllEvntEnb = True Then
            ' DirectCast requires the sender to be a CheckBox, which holds for the four controls
            ' in the Handles list; any other control type wired to this handler would raise
            ' InvalidCastException here.
            SndrSel = DirectCast(sender, CheckBox)

            ' The branch is chosen by comparing Name strings, so the four boxes must keep distinct
            ' names; the comparison reads the live Name properties, so renaming a control in the
            ' designer does not break the match.
            Select Case SndrSel.Name
                Case ChckBx_LowAlrmEnb_Snd2.Name

                    ' Reading the named box gives the same value as SndrSel.Checked, because this
                    ' branch is reached only when the sender is this box.
                    If ChckBx_LowAlrmEnb_Snd2.Checked = True Then
                        ' Under Option Strict Off the integer 1 converts to True and 0 converts to
                        ' False, so these lines simply switch each control on or off.
                        TrckBr_LowAlrm_Snd2.Enabled = 1
                        NumUpDwn_LowAlrm_Snd2.Enabled = 1
                        Lbl_Val_LowAlrm_Snd2.Enabled = 1
                        ' Checking either box of the low pair turns the shared low masked text box
                        ' on, whatever the state of the other box.
                        MskdTxtBx_LowAlrm_Snd2.Enabled = 1
                    Else
                        TrckBr_LowAlrm_Snd2.Enabled = 0
                        NumUpDwn_LowAlrm_Snd2.Enabled = 0
                        Lbl_Val_LowAlrm_Snd2.Enabled = 0
                        ' Checked = 0 is True only when the low warning box is clear, because
                        ' False converts to 0 and True to -1. Example: with both low boxes
                        ' checked, the user clears low alarm, so the track bar, up-down and label
                        ' go off, but the text box stays on because low warning is still checked.
                        If ChckBx_LowWarnEnb_Snd2.Checked = 0 Then MskdTxtBx_LowAlrm_Snd2.Enabled = 0
                    End If

                ' Same as the low alarm branch, but with the warning's own track bar, up-down and
                ' label, and the same shared low masked text box.
                Case ChckBx_LowWarnEnb_Snd2.Name

                    If ChckBx_LowWarnEnb_Snd2.Checked = True Then
                        TrckBr_LowWarn_Snd2.Enabled = 1
                        NumUpDwn_LowWarn_Snd2.Enabled = 1
                        Lbl_Val_LowWarn_Snd2.Enabled = 1
                        ' The masked text box set here is the low alarm one; the low warning
                        ' threshold has no masked text box of its own.
                        MskdTxtBx_LowAlrm_Snd2.Enabled = 1
                    Else
                        TrckBr_LowWarn_Snd2.Enabled = 0
                        NumUpDwn_LowWarn_Snd2.Enabled = 0
                        Lbl_Val_LowWarn_Snd2.Enabled = 0
                        ' Example: low warning is checked and low alarm is clear, and the user
                        ' clears low warning; both boxes are now False, so the shared low text box
                        ' is disabled as well.
                        If ChckBx_LowAlrmEnb_Snd2.Checked = 0 Then MskdTxtBx_LowAlrm_Snd2.Enabled = 0
                    End If

                Case ChckBx_HighWarnEnb_Snd2.Name

                    If ChckBx_HighWarnEnb_Snd2.Checked = True Then
                        TrckBr_HighWarn_Snd2.Enabled = 1
                        NumUpDwn_HighWarn_Snd2.Enabled = 1
                        Lbl_Val_HighWarn_Snd2.Enabled = 1
                        ' The high pair shares MskdTxtBx_HighAlrm_Snd2 in the same way the low
                        ' pair shares the low text box.
                        MskdTxtBx_HighAlrm_Snd2.Enabled = 1
                    Else
                        TrckBr_HighWarn_Snd2.Enabled = 0
                        NumUpDwn_HighWarn_Snd2.Enabled = 0
                        Lbl_Val_HighWarn_Snd2.Enabled = 0
                        ' Clearing high warning leaves the shared high text box on while high
                        ' alarm is still checked.
                        If ChckBx_HighAlrmEnb_Snd2.Checked = 0 Then MskdTxtBx_HighAlrm_Snd2.Enabled = 0
                    End If


                Case ChckBx_HighAlrmEnb_Snd2.Name

                    If ChckBx_HighAlrmEnb_Snd2.Checked = True Then
                        TrckBr_HighAlrm_Snd2.Enabled = 1
                        NumUpDwn_HighAlrm_Snd2.Enabled = 1
                        Lbl_Val_HighAlrm_Snd2.Enabled = 1
                        MskdTxtBx_HighAlrm_Snd2.Enabled = 1
                    Else
                        TrckBr_HighAlrm_Snd2.Enabled = 0
                        NumUpDwn_HighAlrm_Snd2.Enabled = 0
                        Lbl_Val_HighAlrm_Snd2.Enabled = 0
                        ' The text box is disabled only when high warning is also clear, so the
                        ' last box of the high pair to be cleared is the one that switches it off.
                        If ChckBx_HighWarnEnb_Snd2.Checked = 0 Then MskdTxtBx_HighAlrm_Snd2.Enabled = 0
                    End If


            End Select
        End If


    End Sub


	''' <summary>
	''' Applies the same rules as the sender 2 handler to the Snd3 controls; each handler touches
	''' only its own sender's controls, so the order in which the seven handlers fire has no effect
	''' on one another.
	''' </summary>
	Private Sub ChckBx_Snd3_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_HighAlrmEnb_Snd3.CheckedChanged, ChckBx_LowAlrmEnb_Snd3.CheckedChanged, ChckBx_HighWarnEnb_Snd3.CheckedChanged, ChckBx_LowWarnEnb_Snd3.CheckedChanged
        Dim SndrSel As CheckBox

        ' If Snd3 boxes are toggled while AllEvntEnb is False, their editors keep their old
        ' Enabled state, and the two can disagree until a later change of that box with the flag
        ' True.
        If AllEvntEnb = True Then
            SndrSel = DirectCast(sender, CheckBox)

            Select Case SndrSel.Name
                Case ChckBx_LowAlrmEnb_Snd3.Name

                    If ChckBx_LowAlrmEnb_Snd3.Checked = True Then
                        TrckBr_LowAlrm_Snd3.Enabled = 1
                        NumUpDwn_LowAlrm_Snd3.Enabled = 1
                        Lbl_Val_LowAlrm_Snd3.Enabled = 1
                        MskdTxtBx_LowAlrm_Snd3.Enabled = 1
                    Else
                        TrckBr_LowAlrm_Snd3.Enabled = 0
                        NumUpDwn_LowAlrm_Snd3.Enabled = 0
                        Lbl_Val_LowAlrm_Snd3.Enabled = 0
                        ' The three per-threshold controls are disabled without condition, while
                        ' the text box decision looks only at the partner box and not at anything
                        ' set on the lines above.
                        If ChckBx_LowWarnEnb_Snd3.Checked = 0 Then MskdTxtBx_LowAlrm_Snd3.Enabled = 0
                    End If

                Case ChckBx_LowWarnEnb_Snd3.Name

                    If ChckBx_LowWarnEnb_Snd3.Checked = True Then
                        TrckBr_LowWarn_Snd3.Enabled = 1
                        NumUpDwn_LowWarn_Snd3.Enabled = 1
                        Lbl_Val_LowWarn_Snd3.Enabled = 1
                        ' Example: low alarm is clear and the user checks low warning; the shared
                        ' low text box comes on even though the low alarm track bar, up-down and
                        ' label stay off.
                        MskdTxtBx_LowAlrm_Snd3.Enabled = 1
                    Else
                        TrckBr_LowWarn_Snd3.Enabled = 0
                        NumUpDwn_LowWarn_Snd3.Enabled = 0
                        Lbl_Val_LowWarn_Snd3.Enabled = 0
                        If ChckBx_LowAlrmEnb_Snd3.Checked = 0 Then MskdTxtBx_LowAlrm_Snd3.Enabled = 0
                    End If

                Case ChckBx_HighWarnEnb_Snd3.Name

                    If ChckBx_HighWarnEnb_Snd3.Checked = True Then
                        TrckBr_HighWarn_Snd3.Enabled = 1
                        NumUpDwn_HighWarn_Snd3.Enabled = 1
                        Lbl_Val_HighWarn_Snd3.Enabled = 1
                        MskdTxtBx_HighAlrm_Snd3.Enabled = 1
                    Else
                        TrckBr_HighWarn_Snd3.Enabled = 0
                        NumUpDwn_HighWarn_Snd3.Enabled = 0
                        Lbl_Val_HighWarn_Snd3.Enabled = 0
                        ' If every change to both high boxes has passed through this handler,
                        ' MskdTxtBx_HighAlrm_Snd3.Enabled after this line equals high alarm
                        ' checked Or high warning checked.
                        If ChckBx_HighAlrmEnb_Snd3.Checked = 0 Then MskdTxtBx_HighAlrm_Snd3.Enabled = 0
                    End If


                Case ChckBx_HighAlrmEnb_Snd3.Name

                    If ChckBx_HighAlrmEnb_Snd3.Checked = True Then
                        TrckBr_HighAlrm_Snd3.Enabled = 1
                        NumUpDwn_HighAlrm_Snd3.Enabled = 1
                        Lbl_Val_HighAlrm_Snd3.Enabled = 1
                        MskdTxtBx_HighAlrm_Snd3.Enabled = 1
                    Else
                        TrckBr_HighAlrm_Snd3.Enabled = 0
                        NumUpDwn_HighAlrm_Snd3.Enabled = 0
                        Lbl_Val_HighAlrm_Snd3.Enabled = 0
                        ' The partner test uses the live Checked value, so it already reflects any
                        ' earlier change of high warning, even one made while the flag was False.
                        If ChckBx_HighWarnEnb_Snd3.Checked = 0 Then MskdTxtBx_HighAlrm_Snd3.Enabled = 0
                    End If


            End Select

        End If

    End Sub


	''' <summary>
	''' Sender 4 version; the Handles list and the Case branches are in different orders, and only
	''' the Name match decides which branch runs, so either order can change freely.
	''' </summary>
	Private Sub ChckBx_Snd4_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_HighAlrmEnb_Snd4.CheckedChanged, ChckBx_LowAlrmEnb_Snd4.CheckedChanged, ChckBx_HighWarnEnb_Snd4.CheckedChanged, ChckBx_LowWarnEnb_Snd4.CheckedChanged
        Dim SndrSel As CheckBox

        If AllEvntEnb = True Then
            SndrSel = DirectCast(sender, CheckBox)

            Select Case SndrSel.Name
                Case ChckBx_LowAlrmEnb_Snd4.Name

                    ' Comparing with True is a plain Boolean test of the box's state.
                    If ChckBx_LowAlrmEnb_Snd4.Checked = True Then
                        TrckBr_LowAlrm_Snd4.Enabled = 1
                        NumUpDwn_LowAlrm_Snd4.Enabled = 1
                        Lbl_Val_LowAlrm_Snd4.Enabled = 1
                        MskdTxtBx_LowAlrm_Snd4.Enabled = 1
                    Else
                        TrckBr_LowAlrm_Snd4.Enabled = 0
                        NumUpDwn_LowAlrm_Snd4.Enabled = 0
                        Lbl_Val_LowAlrm_Snd4.Enabled = 0
                        ' Trace for sender 4: check low alarm (text box on), check low warning
                        ' (still on), clear low alarm (stays on because warning is checked), clear
                        ' low warning (both clear, text box off).
                        If ChckBx_LowWarnEnb_Snd4.Checked = 0 Then MskdTxtBx_LowAlrm_Snd4.Enabled = 0
                    End If

                Case ChckBx_LowWarnEnb_Snd4.Name

                    If ChckBx_LowWarnEnb_Snd4.Checked = True Then
                        TrckBr_LowWarn_Snd4.Enabled = 1
                        NumUpDwn_LowWarn_Snd4.Enabled = 1
                        Lbl_Val_LowWarn_Snd4.Enabled = 1
                        MskdTxtBx_LowAlrm_Snd4.Enabled = 1
                    Else
                        TrckBr_LowWarn_Snd4.Enabled = 0
                        NumUpDwn_LowWarn_Snd4.Enabled = 0
                        Lbl_Val_LowWarn_Snd4.Enabled = 0
                        ' Here the partner is low alarm; the same rule runs in both directions, so
                        ' clearing the second box of the pair is what disables the text box.
                        If ChckBx_LowAlrmEnb_Snd4.Checked = 0 Then MskdTxtBx_LowAlrm_Snd4.Enabled = 0
                    End If

                Case ChckBx_HighWarnEnb_Snd4.Name

                    If ChckBx_HighWarnEnb_Snd4.Checked = True Then
                        TrckBr_HighWarn_Snd4.Enabled = 1
                        NumUpDwn_HighWarn_Snd4.Enabled = 1
                        Lbl_Val_HighWarn_Snd4.Enabled = 1
                        MskdTxtBx_HighAlrm_Snd4.Enabled = 1
                    Else
                        TrckBr_HighWarn_Snd4.Enabled = 0
                        NumUpDwn_HighWarn_Snd4.Enabled = 0
                        Lbl_Val_HighWarn_Snd4.Enabled = 0
                        ' If high alarm was never checked, clearing high warning disables the
                        ' shared high text box together with the warning's own controls.
                        If ChckBx_HighAlrmEnb_Snd4.Checked = 0 Then MskdTxtBx_HighAlrm_Snd4.Enabled = 0
                    End If


                Case ChckBx_HighAlrmEnb_Snd4.Name

                    If ChckBx_HighAlrmEnb_Snd4.Checked = True Then
                        TrckBr_HighAlrm_Snd4.Enabled = 1
                        NumUpDwn_HighAlrm_Snd4.Enabled = 1
                        Lbl_Val_HighAlrm_Snd4.Enabled = 1
                        MskdTxtBx_HighAlrm_Snd4.Enabled = 1
                    Else
                        TrckBr_HighAlrm_Snd4.Enabled = 0
                        NumUpDwn_HighAlrm_Snd4.Enabled = 0
                        Lbl_Val_HighAlrm_Snd4.Enabled = 0
                        ' Clearing high alarm while high warning is checked keeps the high text
                        ' box available for the warning threshold.
                        If ChckBx_HighWarnEnb_Snd4.Checked = 0 Then MskdTxtBx_HighAlrm_Snd4.Enabled = 0
                    End If


            End Select
        End If

    End Sub


	''' <summary>
	''' Sender 5 copy of the same logic; the handlers share no helper, so a rule change has to be
	''' repeated in each of the seven.
	''' </summary>
	Private Sub ChckBx_Snd5_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_HighAlrmEnb_Snd5.CheckedChanged, ChckBx_LowAlrmEnb_Snd5.CheckedChanged, ChckBx_HighWarnEnb_Snd5.CheckedChanged, ChckBx_LowWarnEnb_Snd5.CheckedChanged
        Dim SndrSel As CheckBox

        If AllEvntEnb = True Then
            SndrSel = DirectCast(sender, CheckBox)

            Select Case SndrSel.Name
                Case ChckBx_LowAlrmEnb_Snd5.Name

                    ' Enabling turns on all four controls at once, including the shared low text
                    ' box, with no partner test.
                    If ChckBx_LowAlrmEnb_Snd5.Checked = True Then
                        TrckBr_LowAlrm_Snd5.Enabled = 1
                        NumUpDwn_LowAlrm_Snd5.Enabled = 1
                        Lbl_Val_LowAlrm_Snd5.Enabled = 1
                        MskdTxtBx_LowAlrm_Snd5.Enabled = 1
                    Else
                        TrckBr_LowAlrm_Snd5.Enabled = 0
                        NumUpDwn_LowAlrm_Snd5.Enabled = 0
                        Lbl_Val_LowAlrm_Snd5.Enabled = 0
                        ' False, compared with 0, is True only for an unchecked low warning box on
                        ' sender 5.
                        If ChckBx_LowWarnEnb_Snd5.Checked = 0 Then MskdTxtBx_LowAlrm_Snd5.Enabled = 0
                    End If

                Case ChckBx_LowWarnEnb_Snd5.Name

                    If ChckBx_LowWarnEnb_Snd5.Checked = True Then
                        TrckBr_LowWarn_Snd5.Enabled = 1
                        NumUpDwn_LowWarn_Snd5.Enabled = 1
                        Lbl_Val_LowWarn_Snd5.Enabled = 1
                        MskdTxtBx_LowAlrm_Snd5.Enabled = 1
                    Else
                        TrckBr_LowWarn_Snd5.Enabled = 0
                        NumUpDwn_LowWarn_Snd5.Enabled = 0
                        Lbl_Val_LowWarn_Snd5.Enabled = 0
                        If ChckBx_LowAlrmEnb_Snd5.Checked = 0 Then MskdTxtBx_LowAlrm_Snd5.Enabled = 0
                    End If

                ' High warning branch for sender 5; it reads and writes only Snd5 controls.
                Case ChckBx_HighWarnEnb_Snd5.Name

                    If ChckBx_HighWarnEnb_Snd5.Checked = True Then
                        TrckBr_HighWarn_Snd5.Enabled = 1
                        NumUpDwn_HighWarn_Snd5.Enabled = 1
                        Lbl_Val_HighWarn_Snd5.Enabled = 1
                        MskdTxtBx_HighAlrm_Snd5.Enabled = 1
                    Else
                        TrckBr_HighWarn_Snd5.Enabled = 0
                        NumUpDwn_HighWarn_Snd5.Enabled = 0
                        Lbl_Val_HighWarn_Snd5.Enabled = 0
                        ' Example: high alarm checked, user clears high warning; the warning's
                        ' controls go off and MskdTxtBx_HighAlrm_Snd5 stays on.
                        If ChckBx_HighAlrmEnb_Snd5.Checked = 0 Then MskdTxtBx_HighAlrm_Snd5.Enabled = 0
                    End If


                Case ChckBx_HighAlrmEnb_Snd5.Name

                    If ChckBx_HighAlrmEnb_Snd5.Checked = True Then
                        TrckBr_HighAlrm_Snd5.Enabled = 1
                        NumUpDwn_HighAlrm_Snd5.Enabled = 1
                        Lbl_Val_HighAlrm_Snd5.Enabled = 1
                        MskdTxtBx_HighAlrm_Snd5.Enabled = 1
                    Else
                        TrckBr_HighAlrm_Snd5.Enabled = 0
                        NumUpDwn_HighAlrm_Snd5.Enabled = 0
                        Lbl_Val_HighAlrm_Snd5.Enabled = 0
                        If ChckBx_HighWarnEnb_Snd5.Checked = 0 Then MskdTxtBx_HighAlrm_Snd5.Enabled = 0
                    End If


            End Select
        End If

    End Sub


	''' <summary>
	''' Sender 6 handler with identical dispatch; the control names differ from the other handlers
	''' only by the Snd6 suffix.
	''' </summary>
	Private Sub ChckBx_Snd6_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_HighAlrmEnb_Snd6.CheckedChanged, ChckBx_LowAlrmEnb_Snd6.CheckedChanged, ChckBx_HighWarnEnb_Snd6.CheckedChanged, ChckBx_LowWarnEnb_Snd6.CheckedChanged
        Dim SndrSel As CheckBox

        ' Same AllEvntEnb gate; with the flag False, the changed box and the editors can disagree.
        If AllEvntEnb = True Then
            SndrSel = DirectCast(sender, CheckBox)

            Select Case SndrSel.Name
                Case ChckBx_LowAlrmEnb_Snd6.Name

                    If ChckBx_LowAlrmEnb_Snd6.Checked = True Then
                        TrckBr_LowAlrm_Snd6.Enabled = 1
                        NumUpDwn_LowAlrm_Snd6.Enabled = 1
                        Lbl_Val_LowAlrm_Snd6.Enabled = 1
                        MskdTxtBx_LowAlrm_Snd6.Enabled = 1
                    Else
                        TrckBr_LowAlrm_Snd6.Enabled = 0
                        NumUpDwn_LowAlrm_Snd6.Enabled = 0
                        Lbl_Val_LowAlrm_Snd6.Enabled = 0
                        ' The low alarm controls go off unconditionally, and the shared text box
                        ' follows only if low warning is also unchecked.
                        If ChckBx_LowWarnEnb_Snd6.Checked = 0 Then MskdTxtBx_LowAlrm_Snd6.Enabled = 0
                    End If

                Case ChckBx_LowWarnEnb_Snd6.Name

                    If ChckBx_LowWarnEnb_Snd6.Checked = True Then
                        TrckBr_LowWarn_Snd6.Enabled = 1
                        NumUpDwn_LowWarn_Snd6.Enabled = 1
                        Lbl_Val_LowWarn_Snd6.Enabled = 1
                        MskdTxtBx_LowAlrm_Snd6.Enabled = 1
                    Else
                        TrckBr_LowWarn_Snd6.Enabled = 0
                        NumUpDwn_LowWarn_Snd6.Enabled = 0
                        Lbl_Val_LowWarn_Snd6.Enabled = 0
                        ' Symmetric partner check for the low pair of sender 6.
                        If ChckBx_LowAlrmEnb_Snd6.Checked = 0 Then MskdTxtBx_LowAlrm_Snd6.Enabled = 0
                    End If

                Case ChckBx_HighWarnEnb_Snd6.Name

                    If ChckBx_HighWarnEnb_Snd6.Checked = True Then
                        TrckBr_HighWarn_Snd6.Enabled = 1
                        NumUpDwn_HighWarn_Snd6.Enabled = 1
                        Lbl_Val_HighWarn_Snd6.Enabled = 1
                        MskdTxtBx_HighAlrm_Snd6.Enabled = 1
                    Else
                        TrckBr_HighWarn_Snd6.Enabled = 0
                        NumUpDwn_HighWarn_Snd6.Enabled = 0
                        Lbl_Val_HighWarn_Snd6.Enabled = 0
                        ' The high text box depends on high alarm here, mirroring the check in the
                        ' high alarm branch below.
                        If ChckBx_HighAlrmEnb_Snd6.Checked = 0 Then MskdTxtBx_HighAlrm_Snd6.Enabled = 0
                    End If


                Case ChckBx_HighAlrmEnb_Snd6.Name

                    If ChckBx_HighAlrmEnb_Snd6.Checked = True Then
                        TrckBr_HighAlrm_Snd6.Enabled = 1
                        NumUpDwn_HighAlrm_Snd6.Enabled = 1
                        Lbl_Val_HighAlrm_Snd6.Enabled = 1
                        MskdTxtBx_HighAlrm_Snd6.Enabled = 1
                    Else
                        TrckBr_HighAlrm_Snd6.Enabled = 0
                        NumUpDwn_HighAlrm_Snd6.Enabled = 0
                        Lbl_Val_HighAlrm_Snd6.Enabled = 0
                        ' Last of sender 6's branches; if no Case matches the sender's Name,
                        ' nothing changes.
                        If ChckBx_HighWarnEnb_Snd6.Checked = 0 Then MskdTxtBx_HighAlrm_Snd6.Enabled = 0
                    End If


            End Select
        End If

    End Sub


	''' <summary>
	''' Sender 7 handler; the same four-way dispatch and shared-text-box rule, applied to the Snd7
	''' controls.
	''' </summary>
	Private Sub ChckBx_Snd7_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_HighAlrmEnb_Snd7.CheckedChanged, ChckBx_LowAlrmEnb_Snd7.CheckedChanged, ChckBx_HighWarnEnb_Snd7.CheckedChanged, ChckBx_LowWarnEnb_Snd7.CheckedChanged
        Dim SndrSel As CheckBox

        If AllEvntEnb = True Then
            SndrSel = DirectCast(sender, CheckBox)

            Select Case SndrSel.Name
                Case ChckBx_LowAlrmEnb_Snd7.Name

                    If ChckBx_LowAlrmEnb_Snd7.Checked = True Then
                        TrckBr_LowAlrm_Snd7.Enabled = 1
                        NumUpDwn_LowAlrm_Snd7.Enabled = 1
                        Lbl_Val_LowAlrm_Snd7.Enabled = 1
                        MskdTxtBx_LowAlrm_Snd7.Enabled = 1
                    Else
                        TrckBr_LowAlrm_Snd7.Enabled = 0
                        NumUpDwn_LowAlrm_Snd7.Enabled = 0
                        Lbl_Val_LowAlrm_Snd7.Enabled = 0
                        ' Example: both low boxes unchecked after this change, so all four
                        ' low-side controls of sender 7, including the text box, end up disabled.
                        If ChckBx_LowWarnEnb_Snd7.Checked = 0 Then MskdTxtBx_LowAlrm_Snd7.Enabled = 0
                    End If

                Case ChckBx_LowWarnEnb_Snd7.Name

                    If ChckBx_LowWarnEnb_Snd7.Checked = True Then
                        TrckBr_LowWarn_Snd7.Enabled = 1
                        NumUpDwn_LowWarn_Snd7.Enabled = 1
                        Lbl_Val_LowWarn_Snd7.Enabled = 1
                        ' Checking low warning switches the shared low text box on even if low
                        ' alarm had left it off.
                        MskdTxtBx_LowAlrm_Snd7.Enabled = 1
                    Else
                        TrckBr_LowWarn_Snd7.Enabled = 0
                        NumUpDwn_LowWarn_Snd7.Enabled = 0
                        Lbl_Val_LowWarn_Snd7.Enabled = 0
                        If ChckBx_LowAlrmEnb_Snd7.Checked = 0 Then MskdTxtBx_LowAlrm_Snd7.Enabled = 0
                    End If

                Case ChckBx_HighWarnEnb_Snd7.Name

                    If ChckBx_HighWarnEnb_Snd7.Checked = True Then
                        TrckBr_HighWarn_Snd7.Enabled = 1
                        NumUpDwn_HighWarn_Snd7.Enabled = 1
                        Lbl_Val_HighWarn_Snd7.Enabled = 1
                        MskdTxtBx_HighAlrm_Snd7.Enabled = 1
                    Else
                        TrckBr_HighWarn_Snd7.Enabled = 0
                        NumUpDwn_HighWarn_Snd7.Enabled = 0
                        Lbl_Val_HighWarn_Snd7.Enabled = 0
                        ' High warning cleared with high alarm still checked leaves
                        ' MskdTxtBx_HighAlrm_Snd7 enabled.
                        If ChckBx_HighAlrmEnb_Snd7.Checked = 0 Then MskdTxtBx_HighAlrm_Snd7.Enabled = 0
                    End If


                Case ChckBx_HighAlrmEnb_Snd7.Name

                    If ChckBx_HighAlrmEnb_Snd7.Checked = True Then
                        TrckBr_HighAlrm_Snd7.Enabled = 1
                        NumUpDwn_HighAlrm_Snd7.Enabled = 1
                        Lbl_Val_HighAlrm_Snd7.Enabled = 1
                        MskdTxtBx_HighAlrm_Snd7.Enabled = 1
                    Else
                        TrckBr_HighAlrm_Snd7.Enabled = 0
                        NumUpDwn_HighAlrm_Snd7.Enabled = 0
                        Lbl_Val_HighAlrm_Snd7.Enabled = 0
                        ' Disabling the high text box needs both high boxes of sender 7 to be
                        ' clear.
                        If ChckBx_HighWarnEnb_Snd7.Checked = 0 Then MskdTxtBx_HighAlrm_Snd7.Enabled = 0
                    End If


            End Select
        End If


    End Sub


	''' <summary>
	''' Sender 8 handler, the last of the seven; same structure and rules as the others, for the
	''' Snd8 controls.
	''' </summary>
	Private Sub ChckBx_Snd8_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_HighAlrmEnb_Snd8.CheckedChanged, ChckBx_LowAlrmEnb_Snd8.CheckedChanged, ChckBx_HighWarnEnb_Snd8.CheckedChanged, ChckBx_LowWarnEnb_Snd8.CheckedChanged
        Dim SndrSel As CheckBox

        ' Events arriving while AllEvntEnb is False are dropped for sender 8 as for every other
        ' sender.
        If AllEvntEnb = True Then
            SndrSel = DirectCast(sender, CheckBox)

            Select Case SndrSel.Name
                Case ChckBx_LowAlrmEnb_Snd8.Name

                    If ChckBx_LowAlrmEnb_Snd8.Checked = True Then
                        TrckBr_LowAlrm_Snd8.Enabled = 1
                        NumUpDwn_LowAlrm_Snd8.Enabled = 1
                        Lbl_Val_LowAlrm_Snd8.Enabled = 1
                        MskdTxtBx_LowAlrm_Snd8.Enabled = 1

                    Else
                        TrckBr_LowAlrm_Snd8.Enabled = 0
                        NumUpDwn_LowAlrm_Snd8.Enabled = 0
                        Lbl_Val_LowAlrm_Snd8.Enabled = 0
                        ' Low warning still checked keeps sender 8's low text box on after low
                        ' alarm is cleared.
                        If ChckBx_LowWarnEnb_Snd8.Checked = 0 Then MskdTxtBx_LowAlrm_Snd8.Enabled = 0
                    End If

                Case ChckBx_LowWarnEnb_Snd8.Name

                    If ChckBx_LowWarnEnb_Snd8.Checked = True Then
                        TrckBr_LowWarn_Snd8.Enabled = 1
                        NumUpDwn_LowWarn_Snd8.Enabled = 1
                        Lbl_Val_LowWarn_Snd8.Enabled = 1
                        MskdTxtBx_LowAlrm_Snd8.Enabled = 1
                    Else
                        TrckBr_LowWarn_Snd8.Enabled = 0
                        NumUpDwn_LowWarn_Snd8.Enabled = 0
                        Lbl_Val_LowWarn_Snd8.Enabled = 0
                        ' Clearing low warning disables the low text box only when low alarm is
                        ' already clear.
                        If ChckBx_LowAlrmEnb_Snd8.Checked = 0 Then MskdTxtBx_LowAlrm_Snd8.Enabled = 0
                    End If

                Case ChckBx_HighWarnEnb_Snd8.Name

                    If ChckBx_HighWarnEnb_Snd8.Checked = True Then
                        TrckBr_HighWarn_Snd8.Enabled = 1
                        NumUpDwn_HighWarn_Snd8.Enabled = 1
                        Lbl_Val_HighWarn_Snd8.Enabled = 1
                        MskdTxtBx_HighAlrm_Snd8.Enabled = 1
                    Else
                        TrckBr_HighWarn_Snd8.Enabled = 0
                        NumUpDwn_HighWarn_Snd8.Enabled = 0
                        Lbl_Val_HighWarn_Snd8.Enabled = 0
                        ' The high warning branch shares the high text box with high alarm, so it
                        ' is disabled only when both are clear.
                        If ChckBx_HighAlrmEnb_Snd8.Checked = 0 Then MskdTxtBx_HighAlrm_Snd8.Enabled = 0
                    End If


                Case ChckBx_HighAlrmEnb_Snd8.Name

                    If ChckBx_HighAlrmEnb_Snd8.Checked = True Then
                        TrckBr_HighAlrm_Snd8.Enabled = 1
                        NumUpDwn_HighAlrm_Snd8.Enabled = 1
                        Lbl_Val_HighAlrm_Snd8.Enabled = 1
                        MskdTxtBx_HighAlrm_Snd8.Enabled = 1
                    Else
                        TrckBr_HighAlrm_Snd8.Enabled = 0
                        NumUpDwn_HighAlrm_Snd8.Enabled = 0
                        Lbl_Val_HighAlrm_Snd8.Enabled = 0
                        ' With high alarm cleared, high warning decides whether sender 8's high
                        ' text box stays enabled.
                        If ChckBx_HighWarnEnb_Snd8.Checked = 0 Then MskdTxtBx_HighAlrm_Snd8.Enabled = 0
                    End If


            End Select
        End If

    End Sub


End Class
End Namespace
