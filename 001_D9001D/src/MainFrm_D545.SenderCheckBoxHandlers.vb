' Keeps the threshold editors for inputs Snd2 through Snd8 in step with each input's four enable
' check boxes: low alarm, low warning, high warning and high alarm. Each input has one handler
' that receives the CheckedChanged events of all four of its boxes. The handler finds which box
' fired by comparing the sender's Name with each box's Name. It then enables or disables that
' threshold's track bar, numeric up-down and value label as a group. Each side (low or high)
' shares one masked text box between its alarm and its warning, so that box stays enabled while
' either box on that side is checked. Every handler does nothing unless MBVariable.AllEvntEnb is
' True.
Imports System.Data.SqlClient

Imports System.Management
Imports System.IO.Path
Imports System.IO.Ports


Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the four Snd2 enable boxes in one routine, so the branch to run is picked at run
    ''' time from the sender rather than from separate handlers. Only the group owned by the box
    ''' that fired is touched, and the other three groups keep whatever Enabled state they had.
    ''' </summary>
    Private Sub ChckBx_Snd2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd2.CheckedChanged, ChckBx_LowAlrmEnb_Snd2.CheckedChanged, ChckBx_HighWarnEnb_Snd2.CheckedChanged, ChckBx_LowWarnEnb_Snd2.CheckedChanged

        ' While AllEvntEnb is False, toggling any of these boxes, whether in code or by the user,
        ' leaves every related control's Enabled state as it was. The Enabled states then match
        ' the boxes only if something else sets them or the boxes change again once the flag is
        ' True.
        If MBVariable.AllEvntEnb = True Then
            ' The cast relies on the Handles clause above, which attaches only CheckBox controls.
            ' A sender of any other type would make CType throw InvalidCastException here.
            Dim checkboxFromSender As CheckBox = CType(sender, CheckBox)
            ' The branches below compare this Name against each box's Name. Each box therefore
            ' needs a distinct Name, or the first matching branch would run for the wrong box.
            Dim nameFromSender As String = checkboxFromSender.Name

            ' The low alarm branch owns the low alarm track bar, numeric up-down and label
            ' outright. It shares only the low masked text box with the low warning branch.
            If nameFromSender = ChckBx_LowAlrmEnb_Snd2.Name Then
                If ChckBx_LowAlrmEnb_Snd2.Checked = True Then
                    TrckBr_LowAlrm_Snd2.Enabled = True
                    NumUpDwn_LowAlrm_Snd2.Enabled = True
                    Lbl_Val_LowAlrm_Snd2.Enabled = True
                    ' Checking either box on the low side is enough to enable the shared low
                    ' masked text box, so it is enabled here without looking at the partner box.
                    MskdTxtBx_LowAlrm_Snd2.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd2.Enabled = False
                    NumUpDwn_LowAlrm_Snd2.Enabled = False
                    Lbl_Val_LowAlrm_Snd2.Enabled = False
                    ' The shared low box is disabled only when the partner is also clear. Example:
                    ' with both low boxes checked, clearing low alarm greys out its track bar,
                    ' up-down and label, but the masked box stays enabled because low warning is
                    ' still checked. Clearing low warning afterwards disables the masked box as
                    ' well.
                    If (ChckBx_LowWarnEnb_Snd2.Checked = False) Then
                        MskdTxtBx_LowAlrm_Snd2.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_LowWarnEnb_Snd2.Name Then
                If ChckBx_LowWarnEnb_Snd2.Checked = True Then
                    TrckBr_LowWarn_Snd2.Enabled = True
                    NumUpDwn_LowWarn_Snd2.Enabled = True
                    Lbl_Val_LowWarn_Snd2.Enabled = True
                    ' The low warning branch writes to the low alarm masked text box because that
                    ' box is the single text entry shared by both low thresholds. No
                    ' warning-specific masked box is touched.
                    MskdTxtBx_LowAlrm_Snd2.Enabled = True
                Else
                    TrckBr_LowWarn_Snd2.Enabled = False
                    NumUpDwn_LowWarn_Snd2.Enabled = False
                    Lbl_Val_LowWarn_Snd2.Enabled = False
                    ' Mirrors the low alarm branch. When low warning is cleared, the shared box
                    ' stays enabled if low alarm is still checked, so neither branch can disable
                    ' the box while the other threshold is active.
                    If (ChckBx_LowAlrmEnb_Snd2.Checked = False) Then
                        MskdTxtBx_LowAlrm_Snd2.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_HighWarnEnb_Snd2.Name Then
                If ChckBx_HighWarnEnb_Snd2.Checked = True Then
                    TrckBr_HighWarn_Snd2.Enabled = True
                    NumUpDwn_HighWarn_Snd2.Enabled = True
                    Lbl_Val_HighWarn_Snd2.Enabled = True
                    ' The high side follows the same sharing rule. Checking high warning enables
                    ' the high alarm masked text box that both high thresholds use.
                    MskdTxtBx_HighAlrm_Snd2.Enabled = True
                Else
                    TrckBr_HighWarn_Snd2.Enabled = False
                    NumUpDwn_HighWarn_Snd2.Enabled = False
                    Lbl_Val_HighWarn_Snd2.Enabled = False
                    ' The shared high box is disabled only when high alarm is also unchecked.
                    ' Clearing high warning while high alarm stays checked disables only the
                    ' warning's track bar, up-down and label.
                    If (ChckBx_HighAlrmEnb_Snd2.Checked = False) Then
                        MskdTxtBx_HighAlrm_Snd2.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_HighAlrmEnb_Snd2.Name Then
                If ChckBx_HighAlrmEnb_Snd2.Checked = True Then
                    TrckBr_HighAlrm_Snd2.Enabled = True
                    NumUpDwn_HighAlrm_Snd2.Enabled = True
                    Lbl_Val_HighAlrm_Snd2.Enabled = True
                    ' With high alarm checked, the shared high masked box is enabled whatever the
                    ' state of high warning.
                    MskdTxtBx_HighAlrm_Snd2.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd2.Enabled = False
                    NumUpDwn_HighAlrm_Snd2.Enabled = False
                    Lbl_Val_HighAlrm_Snd2.Enabled = False
                    ' Example: high alarm checked and high warning clear. Unchecking high alarm
                    ' finds high warning False, so the shared high box goes disabled together with
                    ' the alarm controls.
                    If (ChckBx_HighWarnEnb_Snd2.Checked = False) Then
                        MskdTxtBx_HighAlrm_Snd2.Enabled = False
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same routine as the Snd2 handler, wired to the four Snd3 boxes and acting only on Snd3
    ''' controls. A change to the enabling rule has to be repeated in every one of these handlers to
    ''' keep the inputs consistent.
    ''' </summary>
    Private Sub ChckBx_Snd3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd3.CheckedChanged, ChckBx_LowAlrmEnb_Snd3.CheckedChanged, ChckBx_HighWarnEnb_Snd3.CheckedChanged, ChckBx_LowWarnEnb_Snd3.CheckedChanged
        ' Gate on the shared event flag. With the flag False, the Snd3 controls keep their current
        ' Enabled values.
        If MBVariable.AllEvntEnb = True Then
            Dim checkboxFromSender As CheckBox = CType(sender, CheckBox)
            Dim nameFromSender As String = checkboxFromSender.Name

            ' The Name comparison selects one of four branches, and at most one runs for each
            ' event.
            If nameFromSender = ChckBx_LowAlrmEnb_Snd3.Name Then
                If ChckBx_LowAlrmEnb_Snd3.Checked = True Then
                    TrckBr_LowAlrm_Snd3.Enabled = True
                    NumUpDwn_LowAlrm_Snd3.Enabled = True
                    Lbl_Val_LowAlrm_Snd3.Enabled = True
                    MskdTxtBx_LowAlrm_Snd3.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd3.Enabled = False
                    NumUpDwn_LowAlrm_Snd3.Enabled = False
                    Lbl_Val_LowAlrm_Snd3.Enabled = False
                    ' The low masked box is shared with low warning. It is disabled only when
                    ' neither low box remains checked.
                    If (ChckBx_LowWarnEnb_Snd3.Checked = False) Then
                        MskdTxtBx_LowAlrm_Snd3.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_LowWarnEnb_Snd3.Name Then
                If ChckBx_LowWarnEnb_Snd3.Checked = True Then
                    TrckBr_LowWarn_Snd3.Enabled = True
                    NumUpDwn_LowWarn_Snd3.Enabled = True
                    Lbl_Val_LowWarn_Snd3.Enabled = True
                    ' Low warning enables the shared low masked box, the same box the low alarm
                    ' branch controls.
                    MskdTxtBx_LowAlrm_Snd3.Enabled = True
                Else
                    TrckBr_LowWarn_Snd3.Enabled = False
                    NumUpDwn_LowWarn_Snd3.Enabled = False
                    Lbl_Val_LowWarn_Snd3.Enabled = False
                    ' If low alarm is still checked, the shared low masked box stays enabled after
                    ' low warning is cleared.
                    If (ChckBx_LowAlrmEnb_Snd3.Checked = False) Then
                        MskdTxtBx_LowAlrm_Snd3.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_HighWarnEnb_Snd3.Name Then
                If ChckBx_HighWarnEnb_Snd3.Checked = True Then
                    TrckBr_HighWarn_Snd3.Enabled = True
                    NumUpDwn_HighWarn_Snd3.Enabled = True
                    Lbl_Val_HighWarn_Snd3.Enabled = True
                    ' High warning enables the shared high masked box without consulting high
                    ' alarm.
                    MskdTxtBx_HighAlrm_Snd3.Enabled = True
                Else
                    TrckBr_HighWarn_Snd3.Enabled = False
                    NumUpDwn_HighWarn_Snd3.Enabled = False
                    Lbl_Val_HighWarn_Snd3.Enabled = False
                    ' Checks high alarm before disabling the shared high box, because that box
                    ' must stay enabled while either high threshold is checked.
                    If (ChckBx_HighAlrmEnb_Snd3.Checked = False) Then
                        MskdTxtBx_HighAlrm_Snd3.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_HighAlrmEnb_Snd3.Name Then
                If ChckBx_HighAlrmEnb_Snd3.Checked = True Then
                    TrckBr_HighAlrm_Snd3.Enabled = True
                    NumUpDwn_HighAlrm_Snd3.Enabled = True
                    Lbl_Val_HighAlrm_Snd3.Enabled = True
                    MskdTxtBx_HighAlrm_Snd3.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd3.Enabled = False
                    NumUpDwn_HighAlrm_Snd3.Enabled = False
                    Lbl_Val_HighAlrm_Snd3.Enabled = False
                    ' When high alarm is cleared, the shared box is disabled only if high warning
                    ' is clear too.
                    If (ChckBx_HighWarnEnb_Snd3.Checked = False) Then
                        MskdTxtBx_HighAlrm_Snd3.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handler for the four Snd4 boxes, built like the Snd2 and Snd3 handlers, with the same
    ''' shared-box rule on each side.
    ''' </summary>
    Private Sub ChckBx_Snd4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd4.CheckedChanged, ChckBx_LowAlrmEnb_Snd4.CheckedChanged, ChckBx_HighWarnEnb_Snd4.CheckedChanged, ChckBx_LowWarnEnb_Snd4.CheckedChanged
        ' Changes made to the boxes while AllEvntEnb is False are not reflected in the Snd4
        ' controls' Enabled states.
        If MBVariable.AllEvntEnb = True Then
            Dim checkboxFromSender As CheckBox = CType(sender, CheckBox)
            Dim nameFromSender As String = checkboxFromSender.Name

            If nameFromSender = ChckBx_LowAlrmEnb_Snd4.Name Then
                If ChckBx_LowAlrmEnb_Snd4.Checked = True Then
                    TrckBr_LowAlrm_Snd4.Enabled = True
                    NumUpDwn_LowAlrm_Snd4.Enabled = True
                    Lbl_Val_LowAlrm_Snd4.Enabled = True
                    ' Enabling never checks the partner box, because one checked box on a side is
                    ' enough to need the shared masked box.
                    MskdTxtBx_LowAlrm_Snd4.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd4.Enabled = False
                    NumUpDwn_LowAlrm_Snd4.Enabled = False
                    Lbl_Val_LowAlrm_Snd4.Enabled = False
                    ' Example: low alarm clear and low warning checked. Unchecking low alarm runs
                    ' this test, finds low warning True and leaves the low masked box enabled.
                    If (ChckBx_LowWarnEnb_Snd4.Checked = False) Then
                        MskdTxtBx_LowAlrm_Snd4.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_LowWarnEnb_Snd4.Name Then
                If ChckBx_LowWarnEnb_Snd4.Checked = True Then
                    TrckBr_LowWarn_Snd4.Enabled = True
                    NumUpDwn_LowWarn_Snd4.Enabled = True
                    Lbl_Val_LowWarn_Snd4.Enabled = True
                    ' Writes to the low alarm masked box, which both low thresholds share.
                    MskdTxtBx_LowAlrm_Snd4.Enabled = True
                Else
                    TrckBr_LowWarn_Snd4.Enabled = False
                    NumUpDwn_LowWarn_Snd4.Enabled = False
                    Lbl_Val_LowWarn_Snd4.Enabled = False
                    ' Disables the shared low box only when low alarm is also unchecked.
                    If (ChckBx_LowAlrmEnb_Snd4.Checked = False) Then
                        MskdTxtBx_LowAlrm_Snd4.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_HighWarnEnb_Snd4.Name Then
                If ChckBx_HighWarnEnb_Snd4.Checked = True Then
                    TrckBr_HighWarn_Snd4.Enabled = True
                    NumUpDwn_HighWarn_Snd4.Enabled = True
                    Lbl_Val_HighWarn_Snd4.Enabled = True
                    ' High warning turns on the shared high masked box.
                    MskdTxtBx_HighAlrm_Snd4.Enabled = True
                Else
                    TrckBr_HighWarn_Snd4.Enabled = False
                    NumUpDwn_HighWarn_Snd4.Enabled = False
                    Lbl_Val_HighWarn_Snd4.Enabled = False
                    ' The shared high box stays enabled while high alarm is still checked.
                    If (ChckBx_HighAlrmEnb_Snd4.Checked = False) Then
                        MskdTxtBx_HighAlrm_Snd4.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_HighAlrmEnb_Snd4.Name Then
                If ChckBx_HighAlrmEnb_Snd4.Checked = True Then
                    TrckBr_HighAlrm_Snd4.Enabled = True
                    NumUpDwn_HighAlrm_Snd4.Enabled = True
                    Lbl_Val_HighAlrm_Snd4.Enabled = True
                    MskdTxtBx_HighAlrm_Snd4.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd4.Enabled = False
                    NumUpDwn_HighAlrm_Snd4.Enabled = False
                    Lbl_Val_HighAlrm_Snd4.Enabled = False
                    ' Disables the shared high box only when high warning is also clear.
                    If (ChckBx_HighWarnEnb_Snd4.Checked = False) Then
                        MskdTxtBx_HighAlrm_Snd4.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handler for the four Snd5 boxes. Its logic matches the other inputs' handlers exactly,
    ''' changing only which controls it names.
    ''' </summary>
    Private Sub ChckBx_Snd5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd5.CheckedChanged, ChckBx_LowAlrmEnb_Snd5.CheckedChanged, ChckBx_HighWarnEnb_Snd5.CheckedChanged, ChckBx_LowWarnEnb_Snd5.CheckedChanged
        ' Nothing below runs unless AllEvntEnb is True.
        If MBVariable.AllEvntEnb = True Then
            Dim checkboxFromSender As CheckBox = CType(sender, CheckBox)
            Dim nameFromSender As String = checkboxFromSender.Name

            If nameFromSender = ChckBx_LowAlrmEnb_Snd5.Name Then
                If ChckBx_LowAlrmEnb_Snd5.Checked = True Then
                    TrckBr_LowAlrm_Snd5.Enabled = True
                    NumUpDwn_LowAlrm_Snd5.Enabled = True
                    Lbl_Val_LowAlrm_Snd5.Enabled = True
                    ' The low masked box is shared, so enabling it here also makes it available
                    ' for editing the low warning value.
                    MskdTxtBx_LowAlrm_Snd5.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd5.Enabled = False
                    NumUpDwn_LowAlrm_Snd5.Enabled = False
                    Lbl_Val_LowAlrm_Snd5.Enabled = False
                    ' The partner test keeps the shared low box enabled while low warning is
                    ' checked.
                    If (ChckBx_LowWarnEnb_Snd5.Checked = False) Then
                        MskdTxtBx_LowAlrm_Snd5.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_LowWarnEnb_Snd5.Name Then
                If ChckBx_LowWarnEnb_Snd5.Checked = True Then
                    TrckBr_LowWarn_Snd5.Enabled = True
                    NumUpDwn_LowWarn_Snd5.Enabled = True
                    Lbl_Val_LowWarn_Snd5.Enabled = True
                    ' Low warning enables the same shared low masked box as low alarm.
                    MskdTxtBx_LowAlrm_Snd5.Enabled = True
                Else
                    TrckBr_LowWarn_Snd5.Enabled = False
                    NumUpDwn_LowWarn_Snd5.Enabled = False
                    Lbl_Val_LowWarn_Snd5.Enabled = False
                    ' When low warning is cleared, the shared low box is disabled only if low
                    ' alarm is clear as well.
                    If (ChckBx_LowAlrmEnb_Snd5.Checked = False) Then
                        MskdTxtBx_LowAlrm_Snd5.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_HighWarnEnb_Snd5.Name Then
                If ChckBx_HighWarnEnb_Snd5.Checked = True Then
                    TrckBr_HighWarn_Snd5.Enabled = True
                    NumUpDwn_HighWarn_Snd5.Enabled = True
                    Lbl_Val_HighWarn_Snd5.Enabled = True
                    ' High warning enables the shared high masked box.
                    MskdTxtBx_HighAlrm_Snd5.Enabled = True
                Else
                    TrckBr_HighWarn_Snd5.Enabled = False
                    NumUpDwn_HighWarn_Snd5.Enabled = False
                    Lbl_Val_HighWarn_Snd5.Enabled = False
                    ' The shared high box stays enabled while high alarm is checked.
                    If (ChckBx_HighAlrmEnb_Snd5.Checked = False) Then
                        MskdTxtBx_HighAlrm_Snd5.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_HighAlrmEnb_Snd5.Name Then
                If ChckBx_HighAlrmEnb_Snd5.Checked = True Then
                    TrckBr_HighAlrm_Snd5.Enabled = True
                    NumUpDwn_HighAlrm_Snd5.Enabled = True
                    Lbl_Val_HighAlrm_Snd5.Enabled = True
                    MskdTxtBx_HighAlrm_Snd5.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd5.Enabled = False
                    NumUpDwn_HighAlrm_Snd5.Enabled = False
                    Lbl_Val_HighAlrm_Snd5.Enabled = False
                    ' Example: both high boxes clear after this uncheck, so this test passes and
                    ' the shared high box is disabled.
                    If (ChckBx_HighWarnEnb_Snd5.Checked = False) Then
                        MskdTxtBx_HighAlrm_Snd5.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handler for the four Snd6 boxes. It applies the per-threshold enabling and the shared
    ''' masked-box rule to the Snd6 controls only.
    ''' </summary>
    Private Sub ChckBx_Snd6_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd6.CheckedChanged, ChckBx_LowAlrmEnb_Snd6.CheckedChanged, ChckBx_HighWarnEnb_Snd6.CheckedChanged, ChckBx_LowWarnEnb_Snd6.CheckedChanged
        ' With the flag False, Snd6 box changes leave the controls' Enabled states untouched.
        If MBVariable.AllEvntEnb = True Then
            Dim checkboxFromSender As CheckBox = CType(sender, CheckBox)
            Dim nameFromSender As String = checkboxFromSender.Name

            If nameFromSender = ChckBx_LowAlrmEnb_Snd6.Name Then
                If ChckBx_LowAlrmEnb_Snd6.Checked = True Then
                    TrckBr_LowAlrm_Snd6.Enabled = True
                    NumUpDwn_LowAlrm_Snd6.Enabled = True
                    Lbl_Val_LowAlrm_Snd6.Enabled = True
                    MskdTxtBx_LowAlrm_Snd6.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd6.Enabled = False
                    NumUpDwn_LowAlrm_Snd6.Enabled = False
                    Lbl_Val_LowAlrm_Snd6.Enabled = False
                    ' Keeps the shared low box enabled while low warning is checked.
                    If (ChckBx_LowWarnEnb_Snd6.Checked = False) Then
                        MskdTxtBx_LowAlrm_Snd6.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_LowWarnEnb_Snd6.Name Then
                If ChckBx_LowWarnEnb_Snd6.Checked = True Then
                    TrckBr_LowWarn_Snd6.Enabled = True
                    NumUpDwn_LowWarn_Snd6.Enabled = True
                    Lbl_Val_LowWarn_Snd6.Enabled = True
                    ' Enables the low masked box shared by both low thresholds.
                    MskdTxtBx_LowAlrm_Snd6.Enabled = True
                Else
                    TrckBr_LowWarn_Snd6.Enabled = False
                    NumUpDwn_LowWarn_Snd6.Enabled = False
                    Lbl_Val_LowWarn_Snd6.Enabled = False
                    ' The shared low box is disabled only when both low boxes are clear.
                    If (ChckBx_LowAlrmEnb_Snd6.Checked = False) Then
                        MskdTxtBx_LowAlrm_Snd6.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_HighWarnEnb_Snd6.Name Then
                If ChckBx_HighWarnEnb_Snd6.Checked = True Then
                    TrckBr_HighWarn_Snd6.Enabled = True
                    NumUpDwn_HighWarn_Snd6.Enabled = True
                    Lbl_Val_HighWarn_Snd6.Enabled = True
                    ' Enables the shared high masked box.
                    MskdTxtBx_HighAlrm_Snd6.Enabled = True
                Else
                    TrckBr_HighWarn_Snd6.Enabled = False
                    NumUpDwn_HighWarn_Snd6.Enabled = False
                    Lbl_Val_HighWarn_Snd6.Enabled = False
                    ' Checks high alarm before disabling the shared high box.
                    If (ChckBx_HighAlrmEnb_Snd6.Checked = False) Then
                        MskdTxtBx_HighAlrm_Snd6.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_HighAlrmEnb_Snd6.Name Then
                If ChckBx_HighAlrmEnb_Snd6.Checked = True Then
                    TrckBr_HighAlrm_Snd6.Enabled = True
                    NumUpDwn_HighAlrm_Snd6.Enabled = True
                    Lbl_Val_HighAlrm_Snd6.Enabled = True
                    MskdTxtBx_HighAlrm_Snd6.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd6.Enabled = False
                    NumUpDwn_HighAlrm_Snd6.Enabled = False
                    Lbl_Val_HighAlrm_Snd6.Enabled = False
                    ' Disables the shared high box only when high warning is also unchecked.
                    If (ChckBx_HighWarnEnb_Snd6.Checked = False) Then
                        MskdTxtBx_HighAlrm_Snd6.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handler for the four Snd7 boxes, with the same four branches and the same partner checks on
    ''' the shared masked boxes.
    ''' </summary>
    Private Sub ChckBx_Snd7_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd7.CheckedChanged, ChckBx_LowAlrmEnb_Snd7.CheckedChanged, ChckBx_HighWarnEnb_Snd7.CheckedChanged, ChckBx_LowWarnEnb_Snd7.CheckedChanged
        ' Skipped entirely while AllEvntEnb is False.
        If MBVariable.AllEvntEnb = True Then
            Dim checkboxFromSender As CheckBox = CType(sender, CheckBox)
            Dim nameFromSender As String = checkboxFromSender.Name

            If nameFromSender = ChckBx_LowAlrmEnb_Snd7.Name Then
                If ChckBx_LowAlrmEnb_Snd7.Checked = True Then
                    TrckBr_LowAlrm_Snd7.Enabled = True
                    NumUpDwn_LowAlrm_Snd7.Enabled = True
                    Lbl_Val_LowAlrm_Snd7.Enabled = True
                    MskdTxtBx_LowAlrm_Snd7.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd7.Enabled = False
                    NumUpDwn_LowAlrm_Snd7.Enabled = False
                    Lbl_Val_LowAlrm_Snd7.Enabled = False
                    ' The shared low box is disabled only if low warning is clear as well.
                    If (ChckBx_LowWarnEnb_Snd7.Checked = False) Then
                        MskdTxtBx_LowAlrm_Snd7.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_LowWarnEnb_Snd7.Name Then
                If ChckBx_LowWarnEnb_Snd7.Checked = True Then
                    TrckBr_LowWarn_Snd7.Enabled = True
                    NumUpDwn_LowWarn_Snd7.Enabled = True
                    Lbl_Val_LowWarn_Snd7.Enabled = True
                    ' Low warning enables the shared low alarm masked box.
                    MskdTxtBx_LowAlrm_Snd7.Enabled = True
                Else
                    TrckBr_LowWarn_Snd7.Enabled = False
                    NumUpDwn_LowWarn_Snd7.Enabled = False
                    Lbl_Val_LowWarn_Snd7.Enabled = False
                    ' Leaves the shared low box enabled while low alarm is checked.
                    If (ChckBx_LowAlrmEnb_Snd7.Checked = False) Then
                        MskdTxtBx_LowAlrm_Snd7.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_HighWarnEnb_Snd7.Name Then
                If ChckBx_HighWarnEnb_Snd7.Checked = True Then
                    TrckBr_HighWarn_Snd7.Enabled = True
                    NumUpDwn_HighWarn_Snd7.Enabled = True
                    Lbl_Val_HighWarn_Snd7.Enabled = True
                    ' High warning enables the shared high alarm masked box.
                    MskdTxtBx_HighAlrm_Snd7.Enabled = True
                Else
                    TrckBr_HighWarn_Snd7.Enabled = False
                    NumUpDwn_HighWarn_Snd7.Enabled = False
                    Lbl_Val_HighWarn_Snd7.Enabled = False
                    ' The shared high box stays enabled while high alarm is checked.
                    If (ChckBx_HighAlrmEnb_Snd7.Checked = False) Then
                        MskdTxtBx_HighAlrm_Snd7.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_HighAlrmEnb_Snd7.Name Then
                If ChckBx_HighAlrmEnb_Snd7.Checked = True Then
                    TrckBr_HighAlrm_Snd7.Enabled = True
                    NumUpDwn_HighAlrm_Snd7.Enabled = True
                    Lbl_Val_HighAlrm_Snd7.Enabled = True
                    MskdTxtBx_HighAlrm_Snd7.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd7.Enabled = False
                    NumUpDwn_HighAlrm_Snd7.Enabled = False
                    Lbl_Val_HighAlrm_Snd7.Enabled = False
                    ' Disables the shared high box only when neither high box is checked.
                    If (ChckBx_HighWarnEnb_Snd7.Checked = False) Then
                        MskdTxtBx_HighAlrm_Snd7.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handler for the four Snd8 boxes, the last input in the range, following the same pattern as
    ''' the Snd2 handler.
    ''' </summary>
    Private Sub ChckBx_Snd8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd8.CheckedChanged, ChckBx_LowAlrmEnb_Snd8.CheckedChanged, ChckBx_HighWarnEnb_Snd8.CheckedChanged, ChckBx_LowWarnEnb_Snd8.CheckedChanged
        ' With the flag False, Snd8 box changes do not alter any Enabled state.
        If MBVariable.AllEvntEnb = True Then
            Dim checkboxFromSender As CheckBox = CType(sender, CheckBox)
            Dim nameFromSender As String = checkboxFromSender.Name

            If nameFromSender = ChckBx_LowAlrmEnb_Snd8.Name Then
                If ChckBx_LowAlrmEnb_Snd8.Checked = True Then
                    TrckBr_LowAlrm_Snd8.Enabled = True
                    NumUpDwn_LowAlrm_Snd8.Enabled = True
                    Lbl_Val_LowAlrm_Snd8.Enabled = True
                    MskdTxtBx_LowAlrm_Snd8.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd8.Enabled = False
                    NumUpDwn_LowAlrm_Snd8.Enabled = False
                    Lbl_Val_LowAlrm_Snd8.Enabled = False
                    ' Keeps the shared low box enabled while low warning is checked.
                    If (ChckBx_LowWarnEnb_Snd8.Checked = False) Then
                        MskdTxtBx_LowAlrm_Snd8.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_LowWarnEnb_Snd8.Name Then
                If ChckBx_LowWarnEnb_Snd8.Checked = True Then
                    TrckBr_LowWarn_Snd8.Enabled = True
                    NumUpDwn_LowWarn_Snd8.Enabled = True
                    Lbl_Val_LowWarn_Snd8.Enabled = True
                    ' Low warning enables the shared low masked box.
                    MskdTxtBx_LowAlrm_Snd8.Enabled = True
                Else
                    TrckBr_LowWarn_Snd8.Enabled = False
                    NumUpDwn_LowWarn_Snd8.Enabled = False
                    Lbl_Val_LowWarn_Snd8.Enabled = False
                    ' The shared low box is disabled only once low alarm is also clear.
                    If (ChckBx_LowAlrmEnb_Snd8.Checked = False) Then
                        MskdTxtBx_LowAlrm_Snd8.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_HighWarnEnb_Snd8.Name Then
                If ChckBx_HighWarnEnb_Snd8.Checked = True Then
                    TrckBr_HighWarn_Snd8.Enabled = True
                    NumUpDwn_HighWarn_Snd8.Enabled = True
                    Lbl_Val_HighWarn_Snd8.Enabled = True
                    ' High warning enables the shared high masked box.
                    MskdTxtBx_HighAlrm_Snd8.Enabled = True
                Else
                    TrckBr_HighWarn_Snd8.Enabled = False
                    NumUpDwn_HighWarn_Snd8.Enabled = False
                    Lbl_Val_HighWarn_Snd8.Enabled = False
                    ' The shared high box stays enabled while high alarm is checked.
                    If (ChckBx_HighAlrmEnb_Snd8.Checked = False) Then
                        MskdTxtBx_HighAlrm_Snd8.Enabled = False
                    End If
                End If

            ElseIf nameFromSender = ChckBx_HighAlrmEnb_Snd8.Name Then
                If ChckBx_HighAlrmEnb_Snd8.Checked = True Then
                    TrckBr_HighAlrm_Snd8.Enabled = True
                    NumUpDwn_HighAlrm_Snd8.Enabled = True
                    Lbl_Val_HighAlrm_Snd8.Enabled = True
                    MskdTxtBx_HighAlrm_Snd8.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd8.Enabled = False
                    NumUpDwn_HighAlrm_Snd8.Enabled = False
                    Lbl_Val_HighAlrm_Snd8.Enabled = False
                    ' Example: unchecking high alarm while high warning is still checked disables
                    ' only the alarm's track bar, up-down and label, and the shared high box stays
                    ' enabled.
                    If (ChckBx_HighWarnEnb_Snd8.Checked = False) Then
                        MskdTxtBx_HighAlrm_Snd8.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub

End Class
End Namespace
