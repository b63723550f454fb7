' Keeps the limit editors of several senders consistent with each other. Each of the
' CheckedChanged handlers for senders 3 through 8 serves four limit checkboxes of one sender and
' enables or disables the matching trackbar, numeric up-down and value label. A low-side masked
' textbox and a high-side masked textbox are each shared by an alarm checkbox and a warning
' checkbox, and each stays enabled while either checkbox of its pair is checked. The ValueChanged
' handler for sender 1 keeps four limits strictly ordered as LowAlrm < LowWarn < HighWarn <
' HighAlrm and mirrors each value into a label and a trackbar; the values it pushes re-enter it
' through further ValueChanged events. Every handler here does nothing while the shared flag
' AllEvntEnb is False.
Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One method handles all four limit checkboxes of sender 3 and tells them apart by control
    ''' Name, so each Case must match a distinct control.
    ''' </summary>
    Private Sub ChckBx_Snd3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd3.CheckedChanged, ChckBx_LowAlrmEnb_Snd3.CheckedChanged, ChckBx_HighWarnEnb_Snd3.CheckedChanged, ChckBx_LowWarnEnb_Snd3.CheckedChanged
        ' While AllEvntEnb is False, a change to Checked leaves the editors' Enabled states as
        ' they were, so they can then disagree with the checkboxes.
        If AllEvntEnb Then
            ' The Object is assigned to a CheckBox without a cast, which compiles only under
            ' Option Strict Off. The conversion succeeds because the Handles list names only
            ' CheckBox controls.
            Dim sndr As CheckBox = sender
            ' The Case values are read from the controls' Name properties at run time, so renaming
            ' a control in the designer keeps the dispatch working.
            Select Case sndr.Name
                Case ChckBx_LowAlrmEnb_Snd3.Name
                    ' Checking the low alarm enables its own three editors and also the low
                    ' textbox that it shares with the low warning.
                    If ChckBx_LowAlrmEnb_Snd3.Checked Then
                        TrckBr_LowAlrm_Snd3.Enabled = True
                        NumUpDwn_LowAlrm_Snd3.Enabled = True
                        Lbl_Val_LowAlrm_Snd3.Enabled = True
                        MskdTxtBx_LowAlrm_Snd3.Enabled = True
                    Else
                        ' Unchecking disables only the low alarm's own trackbar, spinner and
                        ' label; the shared textbox is handled separately below.
                        TrckBr_LowAlrm_Snd3.Enabled = False
                        NumUpDwn_LowAlrm_Snd3.Enabled = False
                        Lbl_Val_LowAlrm_Snd3.Enabled = False
                        ' The shared low textbox stays enabled while the low warning is still
                        ' checked. For example, with both checked, unchecking the alarm leaves it
                        ' enabled, and unchecking the warning afterwards turns it off.
                        If Not ChckBx_LowWarnEnb_Snd3.Checked Then
                            MskdTxtBx_LowAlrm_Snd3.Enabled = False
                        End If
                    End If
                ' The low warning has its own trackbar, spinner and label but no textbox of its
                ' own; it drives MskdTxtBx_LowAlrm_Snd3 together with the low alarm.
                Case ChckBx_LowWarnEnb_Snd3.Name
                    If ChckBx_LowWarnEnb_Snd3.Checked Then
                        TrckBr_LowWarn_Snd3.Enabled = True
                        NumUpDwn_LowWarn_Snd3.Enabled = True
                        Lbl_Val_LowWarn_Snd3.Enabled = True
                        ' Enabling the warning also enables the low alarm's textbox, because the
                        ' pair shares it.
                        MskdTxtBx_LowAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd3.Enabled = False
                        NumUpDwn_LowWarn_Snd3.Enabled = False
                        Lbl_Val_LowWarn_Snd3.Enabled = False
                        ' Mirrors the check in the low alarm case: the shared textbox is disabled
                        ' only when neither low checkbox remains checked.
                        If Not ChckBx_LowAlrmEnb_Snd3.Checked Then
                            MskdTxtBx_LowAlrm_Snd3.Enabled = False
                        End If
                    End If
                ' The high pair follows the same rule, with MskdTxtBx_HighAlrm_Snd3 as its shared
                ' textbox.
                Case ChckBx_HighWarnEnb_Snd3.Name
                    If ChckBx_HighWarnEnb_Snd3.Checked Then
                        TrckBr_HighWarn_Snd3.Enabled = True
                        NumUpDwn_HighWarn_Snd3.Enabled = True
                        Lbl_Val_HighWarn_Snd3.Enabled = True
                        MskdTxtBx_HighAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd3.Enabled = False
                        NumUpDwn_HighWarn_Snd3.Enabled = False
                        Lbl_Val_HighWarn_Snd3.Enabled = False
                        ' The shared high textbox turns off only once the high alarm is unchecked
                        ' as well.
                        If Not ChckBx_HighAlrmEnb_Snd3.Checked Then
                            MskdTxtBx_HighAlrm_Snd3.Enabled = False
                        End If
                    End If
                ' The high alarm case is symmetric to the low alarm case. It enables or disables
                ' its own three editors and uses the high warning's state to decide about the
                ' shared textbox.
                Case ChckBx_HighAlrmEnb_Snd3.Name
                    If ChckBx_HighAlrmEnb_Snd3.Checked Then
                        TrckBr_HighAlrm_Snd3.Enabled = True
                        NumUpDwn_HighAlrm_Snd3.Enabled = True
                        Lbl_Val_HighAlrm_Snd3.Enabled = True
                        MskdTxtBx_HighAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd3.Enabled = False
                        NumUpDwn_HighAlrm_Snd3.Enabled = False
                        Lbl_Val_HighAlrm_Snd3.Enabled = False
                        ' The textbox stays enabled for as long as the high warning still needs
                        ' it.
                        If Not ChckBx_HighWarnEnb_Snd3.Checked Then
                            MskdTxtBx_HighAlrm_Snd3.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Uses the same logic as the sender 3 handler, applied to the controls with the Snd4 suffix.
    ''' Any change to the shared-textbox rule has to be repeated in each of these per-sender
    ''' handlers.
    ''' </summary>
    Private Sub ChckBx_Snd4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd4.CheckedChanged, ChckBx_LowAlrmEnb_Snd4.CheckedChanged, ChckBx_HighWarnEnb_Snd4.CheckedChanged, ChckBx_LowWarnEnb_Snd4.CheckedChanged
        If AllEvntEnb Then
            Dim sndr As CheckBox = sender
            Select Case sndr.Name
                Case ChckBx_LowAlrmEnb_Snd4.Name
                    If ChckBx_LowAlrmEnb_Snd4.Checked Then
                        TrckBr_LowAlrm_Snd4.Enabled = True
                        NumUpDwn_LowAlrm_Snd4.Enabled = True
                        Lbl_Val_LowAlrm_Snd4.Enabled = True
                        MskdTxtBx_LowAlrm_Snd4.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd4.Enabled = False
                        NumUpDwn_LowAlrm_Snd4.Enabled = False
                        Lbl_Val_LowAlrm_Snd4.Enabled = False
                        ' The low textbox of sender 4 is shared in the same way and turns off only
                        ' when the low warning is also unchecked.
                        If Not ChckBx_LowWarnEnb_Snd4.Checked Then
                            MskdTxtBx_LowAlrm_Snd4.Enabled = False
                        End If
                    End If
                Case ChckBx_LowWarnEnb_Snd4.Name
                    If ChckBx_LowWarnEnb_Snd4.Checked Then
                        TrckBr_LowWarn_Snd4.Enabled = True
                        NumUpDwn_LowWarn_Snd4.Enabled = True
                        Lbl_Val_LowWarn_Snd4.Enabled = True
                        ' The warning enables the alarm's textbox, just as it does for sender 3.
                        MskdTxtBx_LowAlrm_Snd4.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd4.Enabled = False
                        NumUpDwn_LowWarn_Snd4.Enabled = False
                        Lbl_Val_LowWarn_Snd4.Enabled = False
                        If Not ChckBx_LowAlrmEnb_Snd4.Checked Then
                            MskdTxtBx_LowAlrm_Snd4.Enabled = False
                        End If
                    End If
                Case ChckBx_HighWarnEnb_Snd4.Name
                    If ChckBx_HighWarnEnb_Snd4.Checked Then
                        TrckBr_HighWarn_Snd4.Enabled = True
                        NumUpDwn_HighWarn_Snd4.Enabled = True
                        Lbl_Val_HighWarn_Snd4.Enabled = True
                        ' The high warning of sender 4 also drives the high alarm's textbox.
                        MskdTxtBx_HighAlrm_Snd4.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd4.Enabled = False
                        NumUpDwn_HighWarn_Snd4.Enabled = False
                        Lbl_Val_HighWarn_Snd4.Enabled = False
                        If Not ChckBx_HighAlrmEnb_Snd4.Checked Then
                            MskdTxtBx_HighAlrm_Snd4.Enabled = False
                        End If
                    End If
                Case ChckBx_HighAlrmEnb_Snd4.Name
                    If ChckBx_HighAlrmEnb_Snd4.Checked Then
                        TrckBr_HighAlrm_Snd4.Enabled = True
                        NumUpDwn_HighAlrm_Snd4.Enabled = True
                        Lbl_Val_HighAlrm_Snd4.Enabled = True
                        MskdTxtBx_HighAlrm_Snd4.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd4.Enabled = False
                        NumUpDwn_HighAlrm_Snd4.Enabled = False
                        Lbl_Val_HighAlrm_Snd4.Enabled = False
                        If Not ChckBx_HighWarnEnb_Snd4.Checked Then
                            MskdTxtBx_HighAlrm_Snd4.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' This copy serves sender 5. The order of the Handles list differs from the order of the
    ''' Cases, which has no effect because dispatch goes by Name.
    ''' </summary>
    Private Sub ChckBx_Snd5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd5.CheckedChanged, ChckBx_LowAlrmEnb_Snd5.CheckedChanged, ChckBx_HighWarnEnb_Snd5.CheckedChanged, ChckBx_LowWarnEnb_Snd5.CheckedChanged
        If AllEvntEnb Then
            Dim sndr As CheckBox = sender
            Select Case sndr.Name
                Case ChckBx_LowAlrmEnb_Snd5.Name
                    If ChckBx_LowAlrmEnb_Snd5.Checked Then
                        TrckBr_LowAlrm_Snd5.Enabled = True
                        NumUpDwn_LowAlrm_Snd5.Enabled = True
                        Lbl_Val_LowAlrm_Snd5.Enabled = True
                        MskdTxtBx_LowAlrm_Snd5.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd5.Enabled = False
                        NumUpDwn_LowAlrm_Snd5.Enabled = False
                        Lbl_Val_LowAlrm_Snd5.Enabled = False
                        ' The low textbox of sender 5 is disabled only when both low checkboxes
                        ' are clear.
                        If Not ChckBx_LowWarnEnb_Snd5.Checked Then
                            MskdTxtBx_LowAlrm_Snd5.Enabled = False
                        End If
                    End If
                Case ChckBx_LowWarnEnb_Snd5.Name
                    If ChckBx_LowWarnEnb_Snd5.Checked Then
                        TrckBr_LowWarn_Snd5.Enabled = True
                        NumUpDwn_LowWarn_Snd5.Enabled = True
                        Lbl_Val_LowWarn_Snd5.Enabled = True
                        MskdTxtBx_LowAlrm_Snd5.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd5.Enabled = False
                        NumUpDwn_LowWarn_Snd5.Enabled = False
                        Lbl_Val_LowWarn_Snd5.Enabled = False
                        ' The same both-unchecked test applies from the warning side.
                        If Not ChckBx_LowAlrmEnb_Snd5.Checked Then
                            MskdTxtBx_LowAlrm_Snd5.Enabled = False
                        End If
                    End If
                Case ChckBx_HighWarnEnb_Snd5.Name
                    If ChckBx_HighWarnEnb_Snd5.Checked Then
                        TrckBr_HighWarn_Snd5.Enabled = True
                        NumUpDwn_HighWarn_Snd5.Enabled = True
                        Lbl_Val_HighWarn_Snd5.Enabled = True
                        MskdTxtBx_HighAlrm_Snd5.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd5.Enabled = False
                        NumUpDwn_HighWarn_Snd5.Enabled = False
                        Lbl_Val_HighWarn_Snd5.Enabled = False
                        If Not ChckBx_HighAlrmEnb_Snd5.Checked Then
                            MskdTxtBx_HighAlrm_Snd5.Enabled = False
                        End If
                    End If
                Case ChckBx_HighAlrmEnb_Snd5.Name
                    If ChckBx_HighAlrmEnb_Snd5.Checked Then
                        TrckBr_HighAlrm_Snd5.Enabled = True
                        NumUpDwn_HighAlrm_Snd5.Enabled = True
                        Lbl_Val_HighAlrm_Snd5.Enabled = True
                        MskdTxtBx_HighAlrm_Snd5.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd5.Enabled = False
                        NumUpDwn_HighAlrm_Snd5.Enabled = False
                        Lbl_Val_HighAlrm_Snd5.Enabled = False
                        If Not ChckBx_HighWarnEnb_Snd5.Checked Then
                            MskdTxtBx_HighAlrm_Snd5.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' This copy serves sender 6, with the same enable rules and the same shared low and high
    ''' textboxes.
    ''' </summary>
    Private Sub ChckBx_Snd6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd6.CheckedChanged, ChckBx_LowAlrmEnb_Snd6.CheckedChanged, ChckBx_HighWarnEnb_Snd6.CheckedChanged, ChckBx_LowWarnEnb_Snd6.CheckedChanged
        If AllEvntEnb Then
            Dim sndr As CheckBox = sender
            Select Case sndr.Name
                Case ChckBx_LowAlrmEnb_Snd6.Name
                    If ChckBx_LowAlrmEnb_Snd6.Checked Then
                        TrckBr_LowAlrm_Snd6.Enabled = True
                        NumUpDwn_LowAlrm_Snd6.Enabled = True
                        Lbl_Val_LowAlrm_Snd6.Enabled = True
                        MskdTxtBx_LowAlrm_Snd6.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd6.Enabled = False
                        NumUpDwn_LowAlrm_Snd6.Enabled = False
                        Lbl_Val_LowAlrm_Snd6.Enabled = False
                        ' The shared low textbox of sender 6 follows the either-checked rule.
                        If Not ChckBx_LowWarnEnb_Snd6.Checked Then
                            MskdTxtBx_LowAlrm_Snd6.Enabled = False
                        End If
                    End If
                Case ChckBx_LowWarnEnb_Snd6.Name
                    If ChckBx_LowWarnEnb_Snd6.Checked Then
                        TrckBr_LowWarn_Snd6.Enabled = True
                        NumUpDwn_LowWarn_Snd6.Enabled = True
                        Lbl_Val_LowWarn_Snd6.Enabled = True
                        MskdTxtBx_LowAlrm_Snd6.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd6.Enabled = False
                        NumUpDwn_LowWarn_Snd6.Enabled = False
                        Lbl_Val_LowWarn_Snd6.Enabled = False
                        If Not ChckBx_LowAlrmEnb_Snd6.Checked Then
                            MskdTxtBx_LowAlrm_Snd6.Enabled = False
                        End If
                    End If
                Case ChckBx_HighWarnEnb_Snd6.Name
                    If ChckBx_HighWarnEnb_Snd6.Checked Then
                        TrckBr_HighWarn_Snd6.Enabled = True
                        NumUpDwn_HighWarn_Snd6.Enabled = True
                        Lbl_Val_HighWarn_Snd6.Enabled = True
                        MskdTxtBx_HighAlrm_Snd6.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd6.Enabled = False
                        NumUpDwn_HighWarn_Snd6.Enabled = False
                        Lbl_Val_HighWarn_Snd6.Enabled = False
                        If Not ChckBx_HighAlrmEnb_Snd6.Checked Then
                            MskdTxtBx_HighAlrm_Snd6.Enabled = False
                        End If
                    End If
                Case ChckBx_HighAlrmEnb_Snd6.Name
                    If ChckBx_HighAlrmEnb_Snd6.Checked Then
                        TrckBr_HighAlrm_Snd6.Enabled = True
                        NumUpDwn_HighAlrm_Snd6.Enabled = True
                        Lbl_Val_HighAlrm_Snd6.Enabled = True
                        MskdTxtBx_HighAlrm_Snd6.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd6.Enabled = False
                        NumUpDwn_HighAlrm_Snd6.Enabled = False
                        Lbl_Val_HighAlrm_Snd6.Enabled = False
                        If Not ChckBx_HighWarnEnb_Snd6.Checked Then
                            MskdTxtBx_HighAlrm_Snd6.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' This copy serves sender 7, with the same enable rules.
    ''' </summary>
    Private Sub ChckBx_Snd7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd7.CheckedChanged, ChckBx_LowAlrmEnb_Snd7.CheckedChanged, ChckBx_HighWarnEnb_Snd7.CheckedChanged, ChckBx_LowWarnEnb_Snd7.CheckedChanged
        If AllEvntEnb Then
            Dim sndr As CheckBox = sender
            Select Case sndr.Name
                Case ChckBx_LowAlrmEnb_Snd7.Name
                    If ChckBx_LowAlrmEnb_Snd7.Checked Then
                        TrckBr_LowAlrm_Snd7.Enabled = True
                        NumUpDwn_LowAlrm_Snd7.Enabled = True
                        Lbl_Val_LowAlrm_Snd7.Enabled = True
                        MskdTxtBx_LowAlrm_Snd7.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd7.Enabled = False
                        NumUpDwn_LowAlrm_Snd7.Enabled = False
                        Lbl_Val_LowAlrm_Snd7.Enabled = False
                        ' The shared low textbox of sender 7 stays enabled while its low warning
                        ' is checked.
                        If Not ChckBx_LowWarnEnb_Snd7.Checked Then
                            MskdTxtBx_LowAlrm_Snd7.Enabled = False
                        End If
                    End If
                Case ChckBx_LowWarnEnb_Snd7.Name
                    If ChckBx_LowWarnEnb_Snd7.Checked Then
                        TrckBr_LowWarn_Snd7.Enabled = True
                        NumUpDwn_LowWarn_Snd7.Enabled = True
                        Lbl_Val_LowWarn_Snd7.Enabled = True
                        MskdTxtBx_LowAlrm_Snd7.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd7.Enabled = False
                        NumUpDwn_LowWarn_Snd7.Enabled = False
                        Lbl_Val_LowWarn_Snd7.Enabled = False
                        If Not ChckBx_LowAlrmEnb_Snd7.Checked Then
                            MskdTxtBx_LowAlrm_Snd7.Enabled = False
                        End If
                    End If
                Case ChckBx_HighWarnEnb_Snd7.Name
                    If ChckBx_HighWarnEnb_Snd7.Checked Then
                        TrckBr_HighWarn_Snd7.Enabled = True
                        NumUpDwn_HighWarn_Snd7.Enabled = True
                        Lbl_Val_HighWarn_Snd7.Enabled = True
                        MskdTxtBx_HighAlrm_Snd7.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd7.Enabled = False
                        NumUpDwn_HighWarn_Snd7.Enabled = False
                        Lbl_Val_HighWarn_Snd7.Enabled = False
                        If Not ChckBx_HighAlrmEnb_Snd7.Checked Then
                            MskdTxtBx_HighAlrm_Snd7.Enabled = False
                        End If
                    End If
                Case ChckBx_HighAlrmEnb_Snd7.Name
                    If ChckBx_HighAlrmEnb_Snd7.Checked Then
                        TrckBr_HighAlrm_Snd7.Enabled = True
                        NumUpDwn_HighAlrm_Snd7.Enabled = True
                        Lbl_Val_HighAlrm_Snd7.Enabled = True
                        MskdTxtBx_HighAlrm_Snd7.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd7.Enabled = False
                        NumUpDwn_HighAlrm_Snd7.Enabled = False
                        Lbl_Val_HighAlrm_Snd7.Enabled = False
                        If Not ChckBx_HighWarnEnb_Snd7.Checked Then
                            MskdTxtBx_HighAlrm_Snd7.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' This copy serves sender 8, with the same enable rules.
    ''' </summary>
    Private Sub ChckBx_Snd8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd8.CheckedChanged, ChckBx_LowAlrmEnb_Snd8.CheckedChanged, ChckBx_HighWarnEnb_Snd8.CheckedChanged, ChckBx_LowWarnEnb_Snd8.CheckedChanged
        If AllEvntEnb Then
            Dim sndr As CheckBox = sender
            Select Case sndr.Name
                Case ChckBx_LowAlrmEnb_Snd8.Name
                    If ChckBx_LowAlrmEnb_Snd8.Checked Then
                        TrckBr_LowAlrm_Snd8.Enabled = True
                        NumUpDwn_LowAlrm_Snd8.Enabled = True
                        Lbl_Val_LowAlrm_Snd8.Enabled = True
                        MskdTxtBx_LowAlrm_Snd8.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd8.Enabled = False
                        NumUpDwn_LowAlrm_Snd8.Enabled = False
                        Lbl_Val_LowAlrm_Snd8.Enabled = False
                        ' The shared low textbox of sender 8 stays on while the low warning is
                        ' checked.
                        If Not ChckBx_LowWarnEnb_Snd8.Checked Then
                            MskdTxtBx_LowAlrm_Snd8.Enabled = False
                        End If
                    End If
                Case ChckBx_LowWarnEnb_Snd8.Name
                    If ChckBx_LowWarnEnb_Snd8.Checked Then
                        TrckBr_LowWarn_Snd8.Enabled = True
                        NumUpDwn_LowWarn_Snd8.Enabled = True
                        Lbl_Val_LowWarn_Snd8.Enabled = True
                        MskdTxtBx_LowAlrm_Snd8.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd8.Enabled = False
                        NumUpDwn_LowWarn_Snd8.Enabled = False
                        Lbl_Val_LowWarn_Snd8.Enabled = False
                        If Not ChckBx_LowAlrmEnb_Snd8.Checked Then
                            MskdTxtBx_LowAlrm_Snd8.Enabled = False
                        End If
                    End If
                Case ChckBx_HighWarnEnb_Snd8.Name
                    If ChckBx_HighWarnEnb_Snd8.Checked Then
                        TrckBr_HighWarn_Snd8.Enabled = True
                        NumUpDwn_HighWarn_Snd8.Enabled = True
                        Lbl_Val_HighWarn_Snd8.Enabled = True
                        MskdTxtBx_HighAlrm_Snd8.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd8.Enabled = False
                        NumUpDwn_HighWarn_Snd8.Enabled = False
                        Lbl_Val_HighWarn_Snd8.Enabled = False
                        If Not ChckBx_HighAlrmEnb_Snd8.Checked Then
                            ' The high textbox of sender 8 is disabled only when its high alarm is
                            ' also unchecked.
                            MskdTxtBx_HighAlrm_Snd8.Enabled = False
                        End If
                    End If
                Case ChckBx_HighAlrmEnb_Snd8.Name
                    If ChckBx_HighAlrmEnb_Snd8.Checked Then
                        TrckBr_HighAlrm_Snd8.Enabled = True
                        NumUpDwn_HighAlrm_Snd8.Enabled = True
                        Lbl_Val_HighAlrm_Snd8.Enabled = True
                        MskdTxtBx_HighAlrm_Snd8.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd8.Enabled = False
                        NumUpDwn_HighAlrm_Snd8.Enabled = False
                        Lbl_Val_HighAlrm_Snd8.Enabled = False
                        If Not ChckBx_HighWarnEnb_Snd8.Checked Then
                            ' This is the last of these shared-textbox checks; it keeps the
                            ' textbox on while the high warning still needs it.
                            MskdTxtBx_HighAlrm_Snd8.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Handles value changes of sender 1's four limit spinners. Each Case first updates its own
    ''' label and trackbar, then pushes any other limit that breaks the ordering LowAlrm &lt;
    ''' LowWarn &lt; HighWarn &lt; HighAlrm.
    ''' </summary>
    Private Sub NumUpDwn_Snd1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_HighAlrm_Snd1.ValueChanged, NumUpDwn_HighWarn_Snd1.ValueChanged, NumUpDwn_LowWarn_Snd1.ValueChanged, NumUpDwn_LowAlrm_Snd1.ValueChanged
        ' With AllEvntEnb False, a change updates neither the label nor the trackbar, and no other
        ' limit is adjusted.
        If AllEvntEnb Then
            Dim sndr As NumericUpDown = sender
            ' NumericUpDown.Value is Decimal. It is converted to Double here, and the results are
            ' written back to the Decimal spinners through implicit conversions.
            Dim valtmp As Double = sndr.Value
            Select Case sndr.Name
                ' Unlike the checkbox handlers, these Cases are literal strings, so each spinner's
                ' Name must equal the text exactly or its change is ignored.
                Case "NumUpDwn_LowAlrm_Snd1"
                    ' Every Case formats its label through CnvrtUnitToUnitStr with index 0 of
                    ' objSenderChart_Glb.SndTypIx.
                    Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(valtmp, objSenderChart_Glb.SndTypIx(0))
                    ' The trackbar works in tenths. TrackBar.Value is Integer, so valtmp * 10 is
                    ' rounded half to even; for example, 2.25 gives 22.5, which is stored as 22.
                    ' The result must lie within the trackbar's Minimum and Maximum, or TrackBar
                    ' raises ArgumentOutOfRangeException.
                    TrckBr_LowAlrm_Snd1.Value = valtmp * 10
                    ' Setting a spinner's Value raises its ValueChanged event, which re-enters
                    ' this handler, so each push runs that limit's own checks before the next
                    ' line. For example, with LowWarn 3, HighWarn 6 and HighAlrm 6.5, setting
                    ' LowAlrm to 7 makes LowWarn 7.1. That pushes HighWarn to 7.2, which pushes
                    ' HighAlrm to 7.3, leaving 7, 7.1, 7.2 and 7.3.
                    If valtmp >= NumUpDwn_LowWarn_Snd1.Value Then
                        NumUpDwn_LowWarn_Snd1.Value = valtmp + 0.1
                    End If
                    ' The offsets grow with distance (0.1, 0.2, 0.3), so a limit pushed directly
                    ' still keeps a step between itself and the limits pushed before it. This
                    ' check is skipped when a cascade has already moved the limit above valtmp.
                    If valtmp >= NumUpDwn_HighWarn_Snd1.Value Then
                        NumUpDwn_HighWarn_Snd1.Value = valtmp + 0.2
                    End If
                    ' Each pushed value must fall within that spinner's Minimum and Maximum, or
                    ' NumericUpDown raises ArgumentOutOfRangeException. For example, this happens
                    ' when valtmp + 0.3 exceeds HighAlrm's Maximum.
                    If valtmp >= NumUpDwn_HighAlrm_Snd1.Value Then
                        NumUpDwn_HighAlrm_Snd1.Value = valtmp + 0.3
                    End If
                ' The low warning is second in the order, so it pushes both high limits up and the
                ' low alarm down.
                Case "NumUpDwn_LowWarn_Snd1"
                    Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(valtmp, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_LowWarn_Snd1.Value = valtmp * 10
                    ' The test uses >=, so equality also counts as out of order: a LowWarn of 5.0
                    ' against a HighWarn of 5.0 moves HighWarn to 5.1.
                    If valtmp >= NumUpDwn_HighWarn_Snd1.Value Then
                        NumUpDwn_HighWarn_Snd1.Value = valtmp + 0.1
                    End If
                    ' HighAlrm is pushed two steps above LowWarn, unless the HighWarn push above
                    ' has already cascaded it higher.
                    If valtmp >= NumUpDwn_HighAlrm_Snd1.Value Then
                        NumUpDwn_HighAlrm_Snd1.Value = valtmp + 0.2
                    End If
                    ' For example, with LowAlrm at 2, lowering LowWarn to 2 sets LowAlrm to 1.9.
                    If valtmp <= NumUpDwn_LowAlrm_Snd1.Value Then
                        NumUpDwn_LowAlrm_Snd1.Value = valtmp - 0.1
                    End If
                ' The high warning pushes the high alarm up by 0.1 and pushes the two low limits
                ' down by 0.1 and 0.2.
                Case "NumUpDwn_HighWarn_Snd1"
                    Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(valtmp, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighWarn_Snd1.Value = valtmp * 10
                    ' This is the only upward push from the high warning, since HighAlrm is the
                    ' one limit above it.
                    If valtmp >= NumUpDwn_HighAlrm_Snd1.Value Then
                        NumUpDwn_HighAlrm_Snd1.Value = valtmp + 0.1
                    End If
                    ' Lowering HighWarn to or below LowWarn moves LowWarn one step under it, and
                    ' that push then re-enters the LowWarn case.
                    If valtmp <= NumUpDwn_LowWarn_Snd1.Value Then
                        NumUpDwn_LowWarn_Snd1.Value = valtmp - 0.1
                    End If
                    ' LowAlrm goes two steps below HighWarn if the LowWarn push has not already
                    ' moved it lower.
                    If valtmp <= NumUpDwn_LowAlrm_Snd1.Value Then
                        NumUpDwn_LowAlrm_Snd1.Value = valtmp - 0.2
                    End If
                ' The high alarm is at the top of the order, so it only pushes downward: by 0.1
                ' for HighWarn, 0.2 for LowWarn and 0.3 for LowAlrm.
                Case "NumUpDwn_HighAlrm_Snd1"
                    Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(valtmp, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighAlrm_Snd1.Value = valtmp * 10
                    ' For example, with LowAlrm 1, LowWarn 2 and HighWarn 5, lowering HighAlrm to
                    ' 1.5 makes HighWarn 1.4, whose Case pushes LowWarn to 1.3. The remaining
                    ' checks below then find LowWarn and LowAlrm already under 1.5, so the final
                    ' values are 1, 1.3, 1.4 and 1.5.
                    If valtmp <= NumUpDwn_HighWarn_Snd1.Value Then
                        NumUpDwn_HighWarn_Snd1.Value = valtmp - 0.1
                    End If
                    ' This line moves LowWarn only when the HighWarn cascade above left it at or
                    ' above valtmp.
                    If valtmp <= NumUpDwn_LowWarn_Snd1.Value Then
                        NumUpDwn_LowWarn_Snd1.Value = valtmp - 0.2
                    End If
                    ' This is the final check for the ordering; LowAlrm is placed three steps
                    ' below a lowered high alarm when nothing earlier moved it.
                    If valtmp <= NumUpDwn_LowAlrm_Snd1.Value Then
                        NumUpDwn_LowAlrm_Snd1.Value = valtmp - 0.3
                    End If
            End Select
        End If
    End Sub

End Class
End Namespace
