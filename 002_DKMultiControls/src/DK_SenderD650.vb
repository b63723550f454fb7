''' <summary>
''' Keeps the sender form's low and high alarm and warning threshold controls enabled only while
''' their enable checkboxes are checked. A single handler serves all four checkboxes and sets the
''' Enabled state of the matching track bar, up-down and value label. Each side has one masked text
''' box that both of its checkboxes share. That box stays enabled while either checkbox on its side
''' is checked.
''' </summary>
Public Class DK_SenderD650

    Private Sub ChckBx_Snd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_LowAlrmEnb_Snd.CheckedChanged, ChckBx_LowWarnEnb_Snd.CheckedChanged, ChckBx_HighWarnEnb_Snd.CheckedChanged, ChckBx_HighAlrmEnb_Snd.CheckedChanged

        ' The cast only holds because this handler is wired solely to the four checkbox events.
        Dim ChckBx As CheckBox = CType(sender, CheckBox)
        ' The sender is matched by control name, so the four checkbox names must stay distinct.
        Select Case ChckBx.Name

            Case ChckBx_LowAlrmEnb_Snd.Name
                If ChckBx_LowAlrmEnb_Snd.Checked Then
                    TrckBr_LowAlrm_Snd.Enabled = True
                    NumUpDwn_LowAlrm_Snd.Enabled = True
                    Lbl_Val_LowAlrm_Snd.Enabled = True
                    MskdTxtBx_LowAlrm_Snd.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd.Enabled = False
                    NumUpDwn_LowAlrm_Snd.Enabled = False
                    Lbl_Val_LowAlrm_Snd.Enabled = False
                    ' For example, unchecking low alarm while low warning is still checked leaves
                    ' the shared low text box enabled.
                    If Not ChckBx_LowWarnEnb_Snd.Checked Then MskdTxtBx_LowAlrm_Snd.Enabled = False
                End If

            Case ChckBx_LowWarnEnb_Snd.Name
                If ChckBx_LowWarnEnb_Snd.Checked Then
                    TrckBr_LowWarn_Snd.Enabled = True
                    NumUpDwn_LowWarn_Snd.Enabled = True
                    Lbl_Val_LowWarn_Snd.Enabled = True
                    ' The low warning checkbox re-enables the same low text box as low alarm,
                    ' since both share it.
                    MskdTxtBx_LowAlrm_Snd.Enabled = True
                Else
                    TrckBr_LowWarn_Snd.Enabled = False
                    NumUpDwn_LowWarn_Snd.Enabled = False
                    Lbl_Val_LowWarn_Snd.Enabled = False
                    If Not ChckBx_LowAlrmEnb_Snd.Checked Then MskdTxtBx_LowAlrm_Snd.Enabled = False
                End If

            Case ChckBx_HighWarnEnb_Snd.Name
                If ChckBx_HighWarnEnb_Snd.Checked Then
                    TrckBr_HighWarn_Snd.Enabled = True
                    NumUpDwn_HighWarn_Snd.Enabled = True
                    Lbl_Val_HighWarn_Snd.Enabled = True
                    MskdTxtBx_HighAlrm_Snd.Enabled = True
                Else
                    TrckBr_HighWarn_Snd.Enabled = False
                    NumUpDwn_HighWarn_Snd.Enabled = False
                    Lbl_Val_HighWarn_Snd.Enabled = False
                    ' Mirrors the low side: the high text box is disabled only once both high
                    ' checkboxes are unchecked.
                    If Not ChckBx_HighAlrmEnb_Snd.Checked Then MskdTxtBx_HighAlrm_Snd.Enabled = False
                End If

            Case ChckBx_HighAlrmEnb_Snd.Name
                If ChckBx_HighAlrmEnb_Snd.Checked Then
                    TrckBr_HighAlrm_Snd.Enabled = True
                    NumUpDwn_HighAlrm_Snd.Enabled = True
                    Lbl_Val_HighAlrm_Snd.Enabled = True
                    MskdTxtBx_HighAlrm_Snd.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd.Enabled = False
                    NumUpDwn_HighAlrm_Snd.Enabled = False
                    Lbl_Val_HighAlrm_Snd.Enabled = False
                    If Not ChckBx_HighWarnEnb_Snd.Checked Then MskdTxtBx_HighAlrm_Snd.Enabled = False
                End If

        End Select

    End Sub

End Class
