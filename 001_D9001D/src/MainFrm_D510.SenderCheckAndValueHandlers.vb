' Keeps the threshold editors of a sender configuration form in line with what the user changes.
' For senders 2 to 7, there is one handler per sender for its four enable checkboxes: low alarm,
' low warning, high warning and high alarm. Each checkbox turns its own threshold's track bar,
' spin box and value label on or off. A low-side and a high-side masked text box are each shared
' by a pair of checkboxes and stay enabled while either box of the pair is checked. For sender 1,
' one handler reacts to any of its four spin boxes: it refreshes the matching label and track bar,
' then moves the other three values so that low alarm, low warning, high warning and high alarm
' stay strictly ascending. Every handler does nothing unless the form-wide AllEvntEnb flag is
' True, so any code that sets these controls while the flag is False must set the dependent
' controls itself.
Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form


#Region "CheckChanged Events <Snd2 - Snd7>"

    ''' <summary>
    ''' Shared handler for the four enable checkboxes of sender 2. It finds which box fired and
    ''' updates only that threshold's controls. It reacts to one change instead of reading all four
    ''' boxes, so the dependent controls end up in the right state only if every change of Checked
    ''' passes through here while AllEvntEnb is True.
    ''' </summary>
    Private Sub ChckBx_Snd2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                    ChckBx_HighAlrmEnb_Snd2.CheckedChanged, _
                    ChckBx_LowAlrmEnb_Snd2.CheckedChanged, _
                    ChckBx_HighWarnEnb_Snd2.CheckedChanged, _
                    ChckBx_LowWarnEnb_Snd2.CheckedChanged

        ' While AllEvntEnb is False the change is ignored entirely, so code can set Checked
        ' without these side effects and the dependent controls keep their previous Enabled state.
        If AllEvntEnb = True Then
            ' The cast relies on the Handles clause wiring only CheckBox controls to this method;
            ' any other sender type would make CType throw InvalidCastException.
            Dim SenderCheckBox As CheckBox = CType(sender, CheckBox)
            ' Each Case compares the sender's Name with the Name of a checkbox field, so the
            ' branches follow a rename made in the designer without further edits.
            Select Case SenderCheckBox.Name

                ' Low alarm box: checking it enables the low alarm track bar, spin box and label,
                ' plus the shared low-side text box.
                Case ChckBx_LowAlrmEnb_Snd2.Name
                    If ChckBx_LowAlrmEnb_Snd2.Checked = True Then
                        TrckBr_LowAlrm_Snd2.Enabled = True
                        NumUpDwn_LowAlrm_Snd2.Enabled = True
                        Lbl_Val_LowAlrm_Snd2.Enabled = True
                        MskdTxtBx_LowAlrm_Snd2.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd2.Enabled = False
                        NumUpDwn_LowAlrm_Snd2.Enabled = False
                        Lbl_Val_LowAlrm_Snd2.Enabled = False

                        ' The low-side masked text box serves both the low alarm and the low
                        ' warning thresholds, so it is disabled only when low warning is also
                        ' unchecked. For example, with low warning checked and low alarm just
                        ' cleared, the text box stays enabled.
                        If ChckBx_LowWarnEnb_Snd2.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd2.Enabled = False
                        End If
                    End If

                Case ChckBx_LowWarnEnb_Snd2.Name
                    If ChckBx_LowWarnEnb_Snd2.Checked = True Then
                        TrckBr_LowWarn_Snd2.Enabled = True
                        NumUpDwn_LowWarn_Snd2.Enabled = True
                        Lbl_Val_LowWarn_Snd2.Enabled = True
                        ' Checking low warning enables the text box named for low alarm, because
                        ' the two low thresholds share that one box.
                        MskdTxtBx_LowAlrm_Snd2.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd2.Enabled = False
                        NumUpDwn_LowWarn_Snd2.Enabled = False
                        Lbl_Val_LowWarn_Snd2.Enabled = False

                        ' Mirror of the low alarm rule: the shared low-side box goes off only when
                        ' neither low checkbox is checked.
                        If ChckBx_LowAlrmEnb_Snd2.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd2.Enabled = False
                        End If
                    End If

                Case ChckBx_HighWarnEnb_Snd2.Name
                    If ChckBx_HighWarnEnb_Snd2.Checked = True Then
                        TrckBr_HighWarn_Snd2.Enabled = True
                        NumUpDwn_HighWarn_Snd2.Enabled = True
                        Lbl_Val_HighWarn_Snd2.Enabled = True
                        ' High warning has no text box of its own and enables the shared high-side
                        ' box, MskdTxtBx_HighAlrm.
                        MskdTxtBx_HighAlrm_Snd2.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd2.Enabled = False
                        NumUpDwn_HighWarn_Snd2.Enabled = False
                        Lbl_Val_HighWarn_Snd2.Enabled = False

                        ' Clear the shared high-side box only when high alarm is also unchecked;
                        ' otherwise that threshold still needs it.
                        If ChckBx_HighAlrmEnb_Snd2.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd2.Enabled = False
                        End If
                    End If

                Case ChckBx_HighAlrmEnb_Snd2.Name
                    If ChckBx_HighAlrmEnb_Snd2.Checked = True Then
                        TrckBr_HighAlrm_Snd2.Enabled = True
                        NumUpDwn_HighAlrm_Snd2.Enabled = True
                        Lbl_Val_HighAlrm_Snd2.Enabled = True
                        MskdTxtBx_HighAlrm_Snd2.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd2.Enabled = False
                        NumUpDwn_HighAlrm_Snd2.Enabled = False
                        Lbl_Val_HighAlrm_Snd2.Enabled = False

                        ' Same pairing from the other side: unchecking high alarm leaves the
                        ' high-side box enabled while high warning is still checked.
                        If ChckBx_HighWarnEnb_Snd2.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd2.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Applies the sender 2 logic to the sender 3 controls. Each checkbox toggles its own track
    ''' bar, spin box and label, and the shared low-side or high-side text box turns off only once
    ''' both of its checkboxes are clear.
    ''' </summary>
    Private Sub ChckBx_Snd3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        ChckBx_HighAlrmEnb_Snd3.CheckedChanged, _
        ChckBx_LowAlrmEnb_Snd3.CheckedChanged, _
        ChckBx_HighWarnEnb_Snd3.CheckedChanged, _
        ChckBx_LowWarnEnb_Snd3.CheckedChanged

        If AllEvntEnb = True Then
            Dim SenderCheckBox As CheckBox = CType(sender, CheckBox)
            Select Case SenderCheckBox.Name

                Case ChckBx_LowAlrmEnb_Snd3.Name
                    If ChckBx_LowAlrmEnb_Snd3.Checked = True Then
                        TrckBr_LowAlrm_Snd3.Enabled = True
                        NumUpDwn_LowAlrm_Snd3.Enabled = True
                        Lbl_Val_LowAlrm_Snd3.Enabled = True
                        MskdTxtBx_LowAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd3.Enabled = False
                        NumUpDwn_LowAlrm_Snd3.Enabled = False
                        Lbl_Val_LowAlrm_Snd3.Enabled = False

                        ' The low-side box stays on while the other low checkbox of sender 3 is
                        ' still checked.
                        If ChckBx_LowWarnEnb_Snd3.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd3.Enabled = False
                        End If
                    End If

                Case ChckBx_LowWarnEnb_Snd3.Name
                    If ChckBx_LowWarnEnb_Snd3.Checked = True Then
                        TrckBr_LowWarn_Snd3.Enabled = True
                        NumUpDwn_LowWarn_Snd3.Enabled = True
                        Lbl_Val_LowWarn_Snd3.Enabled = True
                        MskdTxtBx_LowAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd3.Enabled = False
                        NumUpDwn_LowWarn_Snd3.Enabled = False
                        Lbl_Val_LowWarn_Snd3.Enabled = False

                        If ChckBx_LowAlrmEnb_Snd3.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd3.Enabled = False
                        End If
                    End If

                Case ChckBx_HighWarnEnb_Snd3.Name
                    If ChckBx_HighWarnEnb_Snd3.Checked = True Then
                        TrckBr_HighWarn_Snd3.Enabled = True
                        NumUpDwn_HighWarn_Snd3.Enabled = True
                        Lbl_Val_HighWarn_Snd3.Enabled = True
                        MskdTxtBx_HighAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd3.Enabled = False
                        NumUpDwn_HighWarn_Snd3.Enabled = False
                        Lbl_Val_HighWarn_Snd3.Enabled = False

                        If ChckBx_HighAlrmEnb_Snd3.Checked = False Then
                            ' High warning of sender 3 keeps the shared high-side box disabled
                            ' only when high alarm is unchecked too.
                            MskdTxtBx_HighAlrm_Snd3.Enabled = False
                        End If
                    End If

                Case ChckBx_HighAlrmEnb_Snd3.Name
                    If ChckBx_HighAlrmEnb_Snd3.Checked = True Then
                        TrckBr_HighAlrm_Snd3.Enabled = True
                        NumUpDwn_HighAlrm_Snd3.Enabled = True
                        Lbl_Val_HighAlrm_Snd3.Enabled = True
                        MskdTxtBx_HighAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd3.Enabled = False
                        NumUpDwn_HighAlrm_Snd3.Enabled = False
                        Lbl_Val_HighAlrm_Snd3.Enabled = False

                        If ChckBx_HighWarnEnb_Snd3.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd3.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sender 4 version of the same enable logic. A change to one sender's checkboxes never touches
    ''' another sender's controls, because each sender has its own handler and control set.
    ''' </summary>
    Private Sub ChckBx_Snd4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        ChckBx_HighAlrmEnb_Snd4.CheckedChanged, _
        ChckBx_LowAlrmEnb_Snd4.CheckedChanged, _
        ChckBx_HighWarnEnb_Snd4.CheckedChanged, _
        ChckBx_LowWarnEnb_Snd4.CheckedChanged

        If AllEvntEnb = True Then
            Dim SenderCheckBox As CheckBox = CType(sender, CheckBox)
            Select Case SenderCheckBox.Name

                Case ChckBx_LowAlrmEnb_Snd4.Name
                    If ChckBx_LowAlrmEnb_Snd4.Checked = True Then
                        TrckBr_LowAlrm_Snd4.Enabled = True
                        NumUpDwn_LowAlrm_Snd4.Enabled = True
                        Lbl_Val_LowAlrm_Snd4.Enabled = True
                        MskdTxtBx_LowAlrm_Snd4.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd4.Enabled = False
                        NumUpDwn_LowAlrm_Snd4.Enabled = False
                        Lbl_Val_LowAlrm_Snd4.Enabled = False

                        ' Pairing rule again: both low checkboxes of sender 4 must be clear before
                        ' the low-side text box is disabled.
                        If ChckBx_LowWarnEnb_Snd4.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd4.Enabled = False
                        End If
                    End If

                Case ChckBx_LowWarnEnb_Snd4.Name
                    If ChckBx_LowWarnEnb_Snd4.Checked = True Then
                        TrckBr_LowWarn_Snd4.Enabled = True
                        NumUpDwn_LowWarn_Snd4.Enabled = True
                        Lbl_Val_LowWarn_Snd4.Enabled = True
                        MskdTxtBx_LowAlrm_Snd4.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd4.Enabled = False
                        NumUpDwn_LowWarn_Snd4.Enabled = False
                        Lbl_Val_LowWarn_Snd4.Enabled = False

                        If ChckBx_LowAlrmEnb_Snd4.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd4.Enabled = False
                        End If
                    End If

                Case ChckBx_HighWarnEnb_Snd4.Name
                    If ChckBx_HighWarnEnb_Snd4.Checked = True Then
                        TrckBr_HighWarn_Snd4.Enabled = True
                        NumUpDwn_HighWarn_Snd4.Enabled = True
                        Lbl_Val_HighWarn_Snd4.Enabled = True
                        MskdTxtBx_HighAlrm_Snd4.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd4.Enabled = False
                        NumUpDwn_HighWarn_Snd4.Enabled = False
                        Lbl_Val_HighWarn_Snd4.Enabled = False

                        If ChckBx_HighAlrmEnb_Snd4.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd4.Enabled = False
                        End If
                    End If

                Case ChckBx_HighAlrmEnb_Snd4.Name
                    If ChckBx_HighAlrmEnb_Snd4.Checked = True Then
                        TrckBr_HighAlrm_Snd4.Enabled = True
                        NumUpDwn_HighAlrm_Snd4.Enabled = True
                        Lbl_Val_HighAlrm_Snd4.Enabled = True
                        MskdTxtBx_HighAlrm_Snd4.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd4.Enabled = False
                        NumUpDwn_HighAlrm_Snd4.Enabled = False
                        Lbl_Val_HighAlrm_Snd4.Enabled = False

                        If ChckBx_HighWarnEnb_Snd4.Checked = False Then
                            ' Unchecking high alarm of sender 4 disables its high-side box only
                            ' when high warning is unchecked as well.
                            MskdTxtBx_HighAlrm_Snd4.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sender 5 version of the enable logic. It follows the same AllEvntEnb gate and the same rule
    ''' of two checkboxes per shared text box.
    ''' </summary>
    Private Sub ChckBx_Snd5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        ChckBx_HighAlrmEnb_Snd5.CheckedChanged, _
        ChckBx_LowAlrmEnb_Snd5.CheckedChanged, _
        ChckBx_HighWarnEnb_Snd5.CheckedChanged, _
        ChckBx_LowWarnEnb_Snd5.CheckedChanged

        If AllEvntEnb = True Then
            Dim SenderCheckBox As CheckBox = CType(sender, CheckBox)
            Select Case SenderCheckBox.Name

                Case ChckBx_LowAlrmEnb_Snd5.Name
                    If ChckBx_LowAlrmEnb_Snd5.Checked = True Then
                        TrckBr_LowAlrm_Snd5.Enabled = True
                        NumUpDwn_LowAlrm_Snd5.Enabled = True
                        Lbl_Val_LowAlrm_Snd5.Enabled = True
                        MskdTxtBx_LowAlrm_Snd5.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd5.Enabled = False
                        NumUpDwn_LowAlrm_Snd5.Enabled = False
                        Lbl_Val_LowAlrm_Snd5.Enabled = False

                        If ChckBx_LowWarnEnb_Snd5.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd5.Enabled = False
                        End If
                    End If

                Case ChckBx_LowWarnEnb_Snd5.Name
                    If ChckBx_LowWarnEnb_Snd5.Checked = True Then
                        TrckBr_LowWarn_Snd5.Enabled = True
                        NumUpDwn_LowWarn_Snd5.Enabled = True
                        Lbl_Val_LowWarn_Snd5.Enabled = True
                        MskdTxtBx_LowAlrm_Snd5.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd5.Enabled = False
                        NumUpDwn_LowWarn_Snd5.Enabled = False
                        Lbl_Val_LowWarn_Snd5.Enabled = False

                        If ChckBx_LowAlrmEnb_Snd5.Checked = False Then
                            ' Low warning of sender 5 leaves the low-side text box on while low
                            ' alarm is still checked.
                            MskdTxtBx_LowAlrm_Snd5.Enabled = False
                        End If
                    End If

                Case ChckBx_HighWarnEnb_Snd5.Name
                    If ChckBx_HighWarnEnb_Snd5.Checked = True Then
                        TrckBr_HighWarn_Snd5.Enabled = True
                        NumUpDwn_HighWarn_Snd5.Enabled = True
                        Lbl_Val_HighWarn_Snd5.Enabled = True
                        MskdTxtBx_HighAlrm_Snd5.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd5.Enabled = False
                        NumUpDwn_HighWarn_Snd5.Enabled = False
                        Lbl_Val_HighWarn_Snd5.Enabled = False

                        If ChckBx_HighAlrmEnb_Snd5.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd5.Enabled = False
                        End If
                    End If

                Case ChckBx_HighAlrmEnb_Snd5.Name
                    If ChckBx_HighAlrmEnb_Snd5.Checked = True Then
                        TrckBr_HighAlrm_Snd5.Enabled = True
                        NumUpDwn_HighAlrm_Snd5.Enabled = True
                        Lbl_Val_HighAlrm_Snd5.Enabled = True
                        MskdTxtBx_HighAlrm_Snd5.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd5.Enabled = False
                        NumUpDwn_HighAlrm_Snd5.Enabled = False
                        Lbl_Val_HighAlrm_Snd5.Enabled = False

                        If ChckBx_HighWarnEnb_Snd5.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd5.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sender 6 version of the enable logic, with identical branches over the sender 6 controls.
    ''' </summary>
    Private Sub ChckBx_Snd6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        ChckBx_HighAlrmEnb_Snd6.CheckedChanged, _
        ChckBx_LowAlrmEnb_Snd6.CheckedChanged, _
        ChckBx_HighWarnEnb_Snd6.CheckedChanged, _
        ChckBx_LowWarnEnb_Snd6.CheckedChanged

        If AllEvntEnb = True Then
            Dim SenderCheckBox As CheckBox = CType(sender, CheckBox)
            Select Case SenderCheckBox.Name

                Case ChckBx_LowAlrmEnb_Snd6.Name
                    If ChckBx_LowAlrmEnb_Snd6.Checked = True Then
                        TrckBr_LowAlrm_Snd6.Enabled = True
                        NumUpDwn_LowAlrm_Snd6.Enabled = True
                        Lbl_Val_LowAlrm_Snd6.Enabled = True
                        MskdTxtBx_LowAlrm_Snd6.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd6.Enabled = False
                        NumUpDwn_LowAlrm_Snd6.Enabled = False
                        Lbl_Val_LowAlrm_Snd6.Enabled = False

                        If ChckBx_LowWarnEnb_Snd6.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd6.Enabled = False
                        End If
                    End If

                Case ChckBx_LowWarnEnb_Snd6.Name
                    If ChckBx_LowWarnEnb_Snd6.Checked = True Then
                        TrckBr_LowWarn_Snd6.Enabled = True
                        NumUpDwn_LowWarn_Snd6.Enabled = True
                        Lbl_Val_LowWarn_Snd6.Enabled = True
                        MskdTxtBx_LowAlrm_Snd6.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd6.Enabled = False
                        NumUpDwn_LowWarn_Snd6.Enabled = False
                        Lbl_Val_LowWarn_Snd6.Enabled = False

                        If ChckBx_LowAlrmEnb_Snd6.Checked = False Then
                            ' Shared low-side box of sender 6 goes off only when both low
                            ' checkboxes are unchecked.
                            MskdTxtBx_LowAlrm_Snd6.Enabled = False
                        End If
                    End If

                Case ChckBx_HighWarnEnb_Snd6.Name
                    If ChckBx_HighWarnEnb_Snd6.Checked = True Then
                        TrckBr_HighWarn_Snd6.Enabled = True
                        NumUpDwn_HighWarn_Snd6.Enabled = True
                        Lbl_Val_HighWarn_Snd6.Enabled = True
                        MskdTxtBx_HighAlrm_Snd6.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd6.Enabled = False
                        NumUpDwn_HighWarn_Snd6.Enabled = False
                        Lbl_Val_HighWarn_Snd6.Enabled = False

                        If ChckBx_HighAlrmEnb_Snd6.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd6.Enabled = False
                        End If
                    End If

                Case ChckBx_HighAlrmEnb_Snd6.Name
                    If ChckBx_HighAlrmEnb_Snd6.Checked = True Then
                        TrckBr_HighAlrm_Snd6.Enabled = True
                        NumUpDwn_HighAlrm_Snd6.Enabled = True
                        Lbl_Val_HighAlrm_Snd6.Enabled = True
                        MskdTxtBx_HighAlrm_Snd6.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd6.Enabled = False
                        NumUpDwn_HighAlrm_Snd6.Enabled = False
                        Lbl_Val_HighAlrm_Snd6.Enabled = False

                        If ChckBx_HighWarnEnb_Snd6.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd6.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sender 7 version of the enable logic. This is the last handler covering senders 2 to 7;
    ''' sender 1's checkboxes are not wired to any handler here.
    ''' </summary>
    Private Sub ChckBx_Snd7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        ChckBx_HighAlrmEnb_Snd7.CheckedChanged, _
        ChckBx_LowAlrmEnb_Snd7.CheckedChanged, _
        ChckBx_HighWarnEnb_Snd7.CheckedChanged, _
        ChckBx_LowWarnEnb_Snd7.CheckedChanged

        If AllEvntEnb = True Then
            Dim SenderCheckBox As CheckBox = CType(sender, CheckBox)
            Select Case SenderCheckBox.Name

                Case ChckBx_LowAlrmEnb_Snd7.Name
                    If ChckBx_LowAlrmEnb_Snd7.Checked = True Then
                        TrckBr_LowAlrm_Snd7.Enabled = True
                        NumUpDwn_LowAlrm_Snd7.Enabled = True
                        Lbl_Val_LowAlrm_Snd7.Enabled = True
                        MskdTxtBx_LowAlrm_Snd7.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd7.Enabled = False
                        NumUpDwn_LowAlrm_Snd7.Enabled = False
                        Lbl_Val_LowAlrm_Snd7.Enabled = False

                        If ChckBx_LowWarnEnb_Snd7.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd7.Enabled = False
                        End If
                    End If

                Case ChckBx_LowWarnEnb_Snd7.Name
                    If ChckBx_LowWarnEnb_Snd7.Checked = True Then
                        TrckBr_LowWarn_Snd7.Enabled = True
                        NumUpDwn_LowWarn_Snd7.Enabled = True
                        Lbl_Val_LowWarn_Snd7.Enabled = True
                        MskdTxtBx_LowAlrm_Snd7.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd7.Enabled = False
                        NumUpDwn_LowWarn_Snd7.Enabled = False
                        Lbl_Val_LowWarn_Snd7.Enabled = False

                        If ChckBx_LowAlrmEnb_Snd7.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd7.Enabled = False
                        End If
                    End If

                Case ChckBx_HighWarnEnb_Snd7.Name
                    If ChckBx_HighWarnEnb_Snd7.Checked = True Then
                        TrckBr_HighWarn_Snd7.Enabled = True
                        NumUpDwn_HighWarn_Snd7.Enabled = True
                        Lbl_Val_HighWarn_Snd7.Enabled = True
                        MskdTxtBx_HighAlrm_Snd7.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd7.Enabled = False
                        NumUpDwn_HighWarn_Snd7.Enabled = False
                        Lbl_Val_HighWarn_Snd7.Enabled = False

                        If ChckBx_HighAlrmEnb_Snd7.Checked = False Then
                            ' The high-side box of sender 7 is disabled only after both high
                            ' checkboxes are cleared.
                            MskdTxtBx_HighAlrm_Snd7.Enabled = False
                        End If
                    End If

                Case ChckBx_HighAlrmEnb_Snd7.Name
                    If ChckBx_HighAlrmEnb_Snd7.Checked = True Then
                        TrckBr_HighAlrm_Snd7.Enabled = True
                        NumUpDwn_HighAlrm_Snd7.Enabled = True
                        Lbl_Val_HighAlrm_Snd7.Enabled = True
                        MskdTxtBx_HighAlrm_Snd7.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd7.Enabled = False
                        NumUpDwn_HighAlrm_Snd7.Enabled = False
                        Lbl_Val_HighAlrm_Snd7.Enabled = False

                        If ChckBx_HighWarnEnb_Snd7.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd7.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub

#End Region '#Region "CheckChanged Events <Snd2 - Snd7>"

#Region "NumUpDwn ValueChanged Events"

    ' IR-784 >>> New GUI for Event configuration
    Private Sub NumUpDwn_Snd1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                        NumUpDwn_LowAlrm_Snd1.ValueChanged, _
                        NumUpDwn_LowWarn_Snd1.ValueChanged, _
                        NumUpDwn_HighWarn_Snd1.ValueChanged, _
                        NumUpDwn_HighAlrm_Snd1.ValueChanged

        ' Skipped while AllEvntEnb is False. When it is True, each Value assignment below raises
        ' ValueChanged on the target spin box if the value actually changes. That re-enters this
        ' handler with the target as sender, which is how a single edit cascades through all four
        ' thresholds.
        If AllEvntEnb = True Then
            Dim numSender As NumericUpDown = CType(sender, NumericUpDown)
            ' NumericUpDown.Value is Decimal. It is taken as Double here for the unit conversion
            ' and the track bar scaling, and the comparisons below widen the other Decimal values
            ' to Double.
            Dim val As Double = Convert.ToDouble(numSender.Value)
            ' Unlike the checkbox handlers, the branches below match literal name strings, so a
            ' spin box renamed in the designer would no longer match any Case.
            Dim nam As String = numSender.Name

            Select Case nam

                Case "NumUpDwn_LowAlrm_Snd1"
                    ' The label text comes from CnvrtUnitToUnitStr, given the new value and entry
                    ' 0 of objSenderChart_Glb.SndTypIx; every branch of this sender 1 handler uses
                    ' that same entry.
                    Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(val, objSenderChart_Glb.SndTypIx(0))
                    ' The track bar works in tenths of the spin value, so 3.5 becomes 35. CType to
                    ' Integer rounds to the nearest whole number, with halves going to the even
                    ' one. The result must lie within the track bar's Minimum and Maximum, or the
                    ' assignment throws ArgumentOutOfRangeException.
                    TrckBr_LowAlrm_Snd1.Value = CType(val * 10, Integer)

                    ' IR-784 : chk Low Alrm > Low Warn
                    If val >= NumUpDwn_LowWarn_Snd1.Value Then
                        ' Pushes low warning to just above the new low alarm. The offsets of 0.1,
                        ' 0.2 and 0.3 keep one step between neighbours: if all three higher values
                        ' were at or below 3.5, low alarm 3.5 ends with 3.6, 3.7 and 3.8. Each
                        ' pushed value must fit the target's Minimum and Maximum, since
                        ' NumericUpDown throws outside its range.
                        NumUpDwn_LowWarn_Snd1.Value = val + 0.1
                    End If

                    ' IR-784 : chk Low Alrm > High Warn
                    If val >= NumUpDwn_HighWarn_Snd1.Value Then
                        ' By the time this check runs, the nested handler for low warning may
                        ' already have moved high warning. Worked case from 1.0/2.0/3.0/4.0 with
                        ' low alarm set to 3.5: low warning becomes 3.6, its handler lifts high
                        ' warning to 3.7, and this test and the next are then false, ending at
                        ' 3.5/3.6/3.7/4.0.
                        NumUpDwn_HighWarn_Snd1.Value = val + 0.2
                    End If

                    ' IR-784 : chk Low Alrm > High Alrm
                    If val >= NumUpDwn_HighAlrm_Snd1.Value Then
                        ' Fires only when the cascade has not already raised high alarm above val.
                        NumUpDwn_HighAlrm_Snd1.Value = val + 0.3
                    End If
                ' Low warning sits between low alarm below and the two high thresholds above, so
                ' its branch pushes in both directions.
                Case "NumUpDwn_LowWarn_Snd1"
                    Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(val, objSenderChart_Glb.SndTypIx(0))
                    ' In Double, 3.6 * 10 is slightly above 36, and CType rounds that to 36 rather
                    ' than truncating, so small floating errors do not shift the track bar.
                    TrckBr_LowWarn_Snd1.Value = CType(val * 10, Integer)

                    ' IR-784 : chk Low Warn > High Warn
                    If val >= NumUpDwn_HighWarn_Snd1.Value Then
                        ' Raising high warning re-enters the handler for high warning, which
                        ' raises high alarm if needed before control returns to the checks below.
                        NumUpDwn_HighWarn_Snd1.Value = val + 0.1
                    End If

                    ' IR-784 : chk Low Warn > High Alrm
                    If val >= NumUpDwn_HighAlrm_Snd1.Value Then
                        NumUpDwn_HighAlrm_Snd1.Value = val + 0.2
                    End If

                    ' IR-784 : chk Low Warn < Low Alrm
                    If val <= NumUpDwn_LowAlrm_Snd1.Value Then
                        ' Pulling low alarm down to val - 0.1 re-enters the handler for low alarm,
                        ' whose upward checks then find low warning already above it and do
                        ' nothing. For example, low warning set to 0.8 with low alarm at 1.0 moves
                        ' low alarm to 0.7.
                        NumUpDwn_LowAlrm_Snd1.Value = val - 0.1
                    End If
                ' High warning pushes high alarm up and both low thresholds down.
                Case "NumUpDwn_HighWarn_Snd1"
                    Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(val, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighWarn_Snd1.Value = CType(val * 10, Integer)

                    ' IR-784 : chk High Warn > High Alrm
                    If val >= NumUpDwn_HighAlrm_Snd1.Value Then
                        ' Only high alarm lies above high warning, so a single upward push of 0.1
                        ' is enough.
                        NumUpDwn_HighAlrm_Snd1.Value = val + 0.1
                    End If

                    ' IR-784 : chk High Warn < Low Warn
                    If val <= NumUpDwn_LowWarn_Snd1.Value Then
                        ' The downward pushes mirror the upward ones. Setting high warning to 2.0
                        ' with low warning 2.5 and low alarm 1.0 gives low warning 1.9, and low
                        ' alarm stays at 1.0 because 2.0 is above it.
                        NumUpDwn_LowWarn_Snd1.Value = val - 0.1
                    End If

                    ' IR-784 : chk High Warn < Low Alrm
                    If val <= NumUpDwn_LowAlrm_Snd1.Value Then
                        ' Offset 0.2 leaves room for low warning between low alarm and high
                        ' warning.
                        NumUpDwn_LowAlrm_Snd1.Value = val - 0.2
                    End If
                ' High alarm is the top threshold, so its branch only pushes the other three
                ' downward, by 0.1, 0.2 and 0.3.
                Case "NumUpDwn_HighAlrm_Snd1"
                    Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(val, objSenderChart_Glb.SndTypIx(0))
                    ' Same tenths scaling as the other branches, which keeps all four track bars
                    ' on one scale.
                    TrckBr_HighAlrm_Snd1.Value = CType(val * 10, Integer)

                    ' IR-784 : chk High Alrm < High Warn
                    If val <= NumUpDwn_HighWarn_Snd1.Value Then
                        ' Lowering high warning re-enters its handler, which may in turn lower low
                        ' warning and low alarm before the next two checks run.
                        NumUpDwn_HighWarn_Snd1.Value = val - 0.1
                    End If

                    ' IR-784 : chk High Alrm < Low Warn
                    If val <= NumUpDwn_LowWarn_Snd1.Value Then
                        ' Fires only when the nested high warning cascade has left low warning at
                        ' or above val.
                        NumUpDwn_LowWarn_Snd1.Value = val - 0.2
                    End If

                    ' IR-784 : chk High Alrm < Low Alrm
                    If val <= NumUpDwn_LowAlrm_Snd1.Value Then
                        ' The value pushed here must stay at or above the low alarm spin box's
                        ' Minimum. For example, high alarm 0.2 would ask low alarm for -0.1, and
                        ' NumericUpDown throws ArgumentOutOfRangeException for values outside its
                        ' range.
                        NumUpDwn_LowAlrm_Snd1.Value = val - 0.3
                    End If
            End Select
        End If
    End Sub

#End Region '#Region "NumUpDwn ValueChanged Events"

End Class
End Namespace
