' Keeps the threshold editors on the monitoring/calibration tab enabled or disabled in step with
' their enable check boxes, for channels Snd2 through Snd8. Each channel has one handler wired to
' its four enable check boxes. The handler works out which box fired by its Name and switches that
' threshold's track bar, numeric up-down and value label on or off. The low pair and the high pair
' of each channel share one masked text box, which stays enabled while either box of its pair is
' checked. Every handler does nothing while the flag AllEvntEnb is False.
Imports System.IO.Ports

Imports System
Imports System.Runtime.InteropServices


Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

#Region "En/Disable Timing Control"

#Region "Monitoring/Calibration Setting Tab Enable/Disable Controls "

    ''' <summary>
    ''' One method handles all four enable check boxes of channel Snd2. A box added to this channel
    ''' must appear both in the Handles list and as a new Case below, or its clicks will change
    ''' nothing.
    ''' </summary>
    Private Sub ChckBx_Snd2_CheckedChanged(sender As Object, e As System.EventArgs) Handles _
    ChckBx_LowAlrmEnb_Snd2.CheckedChanged, _
ChckBx_HighAlrmEnb_Snd2.CheckedChanged, _
ChckBx_LowWarnEnb_Snd2.CheckedChanged, _
ChckBx_HighWarnEnb_Snd2.CheckedChanged


        ' Changes raised while AllEvntEnb is False are ignored entirely. Any code that sets
        ' Checked with the flag off must set the matching controls' Enabled states itself, or
        ' those controls keep whatever state they had before.
        If AllEvntEnb = True Then
            ' The cast succeeds here because the Handles list names only CheckBox events. Wiring
            ' an event from any other control type to this method would make DirectCast throw
            ' InvalidCastException.
            Dim _tmpChkBx As CheckBox = DirectCast(sender, CheckBox)

            ' Dispatch compares Name strings, not object references, so it relies on the four
            ' boxes having distinct names. Each Case reads the live Name property, so renaming a
            ' box keeps the match working.
            Select Case _tmpChkBx.Name

                Case ChckBx_LowAlrmEnb_Snd2.Name
                    ' CheckedChanged is raised after Checked has taken its new value, so this test
                    ' sees the state the user just chose.
                    If ChckBx_LowAlrmEnb_Snd2.Checked = True Then

                        ' Checking enables the low alarm's own three controls and the masked text
                        ' box that it shares with the low warning.
                        TrckBr_LowAlrm_Snd2.Enabled = True
                        NumUpDwn_LowAlrm_Snd2.Enabled = True
                        Lbl_Val_LowAlrm_Snd2.Enabled = True
                        MskdTxtBx_LowAlrm_Snd2.Enabled = True

                    Else

                        ' Unchecking always disables the three controls that belong only to the
                        ' low alarm. The shared masked text box is decided separately on the next
                        ' lines.
                        TrckBr_LowAlrm_Snd2.Enabled = False
                        NumUpDwn_LowAlrm_Snd2.Enabled = False
                        Lbl_Val_LowAlrm_Snd2.Enabled = False

                        'When Both LOWALRM and LOWWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_LowWarnEnb_Snd2.Checked = False Then MskdTxtBx_LowAlrm_Snd2.Enabled = False

                    End If

                Case ChckBx_LowWarnEnb_Snd2.Name
                    If ChckBx_LowWarnEnb_Snd2.Checked = True Then

                        TrckBr_LowWarn_Snd2.Enabled = True
                        NumUpDwn_LowWarn_Snd2.Enabled = True
                        Lbl_Val_LowWarn_Snd2.Enabled = True
                        ' The low warning has no masked text box of its own. Enabling it
                        ' re-enables MskdTxtBx_LowAlrm_Snd2, the box shared by the whole low pair.
                        MskdTxtBx_LowAlrm_Snd2.Enabled = True

                    Else

                        ' Example: both low boxes are checked and the user unchecks low alarm, so
                        ' the masked box stays enabled. Unchecking low warning afterwards reaches
                        ' this branch, which finds low alarm unchecked and disables
                        ' MskdTxtBx_LowAlrm_Snd2.
                        TrckBr_LowWarn_Snd2.Enabled = False
                        NumUpDwn_LowWarn_Snd2.Enabled = False
                        Lbl_Val_LowWarn_Snd2.Enabled = False

                        'When Both LOWALRM and LOWWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_LowAlrmEnb_Snd2.Checked = False Then MskdTxtBx_LowAlrm_Snd2.Enabled = False

                    End If

                ' The high side mirrors the low side. MskdTxtBx_HighAlrm_Snd2 is shared by the
                ' high warning and high alarm boxes.
                Case ChckBx_HighWarnEnb_Snd2.Name
                    If ChckBx_HighWarnEnb_Snd2.Checked = True Then

                        TrckBr_HighWarn_Snd2.Enabled = True
                        NumUpDwn_HighWarn_Snd2.Enabled = True
                        Lbl_Val_HighWarn_Snd2.Enabled = True
                        ' Enabling either box of the high pair turns the shared masked text box on
                        ' without checking the partner. Only disabling needs to look at both
                        ' boxes.
                        MskdTxtBx_HighAlrm_Snd2.Enabled = True

                    Else

                        TrckBr_HighWarn_Snd2.Enabled = False
                        NumUpDwn_HighWarn_Snd2.Enabled = False
                        Lbl_Val_HighWarn_Snd2.Enabled = False

                        'When Both HIGHALRM and HIGHWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_HighAlrmEnb_Snd2.Checked = False Then MskdTxtBx_HighAlrm_Snd2.Enabled = False

                    End If

                ' The order of the Cases has no effect on the result, because only one Name can
                ' equal the sender's.
                Case ChckBx_HighAlrmEnb_Snd2.Name
                    If ChckBx_HighAlrmEnb_Snd2.Checked = True Then

                        TrckBr_HighAlrm_Snd2.Enabled = True
                        NumUpDwn_HighAlrm_Snd2.Enabled = True
                        Lbl_Val_HighAlrm_Snd2.Enabled = True
                        MskdTxtBx_HighAlrm_Snd2.Enabled = True

                    Else

                        ' When both high boxes end up unchecked, every high-side editor of Snd2 is
                        ' disabled, including the shared masked text box.
                        TrckBr_HighAlrm_Snd2.Enabled = False
                        NumUpDwn_HighAlrm_Snd2.Enabled = False
                        Lbl_Val_HighAlrm_Snd2.Enabled = False

                        'When Both HIGHALRM and HIGHWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_HighWarnEnb_Snd2.Checked = False Then MskdTxtBx_HighAlrm_Snd2.Enabled = False

                    End If
            End Select

        End If


    End Sub

    ''' <summary>
    ''' Applies the same rules as the Snd2 handler to the Snd3 controls. Each handler touches only
    ''' its own channel's controls, so a Snd3 box never changes another channel's editors.
    ''' </summary>
    Private Sub ChckBx_Snd3_CheckedChanged(sender As Object, e As System.EventArgs) Handles _
           ChckBx_LowAlrmEnb_Snd3.CheckedChanged, _
       ChckBx_HighAlrmEnb_Snd3.CheckedChanged, _
       ChckBx_LowWarnEnb_Snd3.CheckedChanged, _
       ChckBx_HighWarnEnb_Snd3.CheckedChanged


        ' Only the box that changed is processed. The other boxes' editors are not re-read, so the
        ' channel stays consistent only if it was consistent before this event.
        If AllEvntEnb = True Then
            Dim _tmpChkBx As CheckBox = DirectCast(sender, CheckBox)

            ' A Name that matches no Case falls through the Select, and nothing changes.
            Select Case _tmpChkBx.Name

                Case ChckBx_LowAlrmEnb_Snd3.Name
                    If ChckBx_LowAlrmEnb_Snd3.Checked = True Then

                        TrckBr_LowAlrm_Snd3.Enabled = True
                        NumUpDwn_LowAlrm_Snd3.Enabled = True
                        Lbl_Val_LowAlrm_Snd3.Enabled = True
                        ' Checking low alarm enables MskdTxtBx_LowAlrm_Snd3 even if low warning is
                        ' unchecked, because the box serves both low thresholds.
                        MskdTxtBx_LowAlrm_Snd3.Enabled = True

                    Else

                        TrckBr_LowAlrm_Snd3.Enabled = False
                        NumUpDwn_LowAlrm_Snd3.Enabled = False
                        ' The low alarm's track bar, up-down and label are disabled
                        ' unconditionally. Their state does not depend on the low warning.
                        Lbl_Val_LowAlrm_Snd3.Enabled = False

                        'When Both LOWALRM and LOWWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_LowWarnEnb_Snd3.Checked = False Then MskdTxtBx_LowAlrm_Snd3.Enabled = False

                    End If

                Case ChckBx_LowWarnEnb_Snd3.Name
                    If ChckBx_LowWarnEnb_Snd3.Checked = True Then

                        TrckBr_LowWarn_Snd3.Enabled = True
                        NumUpDwn_LowWarn_Snd3.Enabled = True
                        Lbl_Val_LowWarn_Snd3.Enabled = True
                        ' Low warning writes to the low alarm's masked text box, the single value
                        ' entry for the low pair of Snd3.
                        MskdTxtBx_LowAlrm_Snd3.Enabled = True

                    Else

                        TrckBr_LowWarn_Snd3.Enabled = False
                        NumUpDwn_LowWarn_Snd3.Enabled = False
                        Lbl_Val_LowWarn_Snd3.Enabled = False

                        'When Both LOWALRM and LOWWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_LowAlrmEnb_Snd3.Checked = False Then MskdTxtBx_LowAlrm_Snd3.Enabled = False

                    End If

                Case ChckBx_HighWarnEnb_Snd3.Name
                    If ChckBx_HighWarnEnb_Snd3.Checked = True Then

                        TrckBr_HighWarn_Snd3.Enabled = True
                        NumUpDwn_HighWarn_Snd3.Enabled = True
                        Lbl_Val_HighWarn_Snd3.Enabled = True
                        ' High warning has no masked text box of its own and re-enables
                        ' MskdTxtBx_HighAlrm_Snd3, the one shared by the high pair.
                        MskdTxtBx_HighAlrm_Snd3.Enabled = True

                    Else

                        TrckBr_HighWarn_Snd3.Enabled = False
                        NumUpDwn_HighWarn_Snd3.Enabled = False
                        Lbl_Val_HighWarn_Snd3.Enabled = False

                        'When Both HIGHALRM and HIGHWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_HighAlrmEnb_Snd3.Checked = False Then MskdTxtBx_HighAlrm_Snd3.Enabled = False

                    End If

                Case ChckBx_HighAlrmEnb_Snd3.Name
                    If ChckBx_HighAlrmEnb_Snd3.Checked = True Then

                        TrckBr_HighAlrm_Snd3.Enabled = True
                        NumUpDwn_HighAlrm_Snd3.Enabled = True
                        Lbl_Val_HighAlrm_Snd3.Enabled = True
                        MskdTxtBx_HighAlrm_Snd3.Enabled = True

                    Else

                        ' Disabling the high alarm keeps the shared masked text box enabled
                        ' whenever high warning is still checked, tested on the next lines.
                        TrckBr_HighAlrm_Snd3.Enabled = False
                        NumUpDwn_HighAlrm_Snd3.Enabled = False
                        Lbl_Val_HighAlrm_Snd3.Enabled = False

                        'When Both HIGHALRM and HIGHWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_HighWarnEnb_Snd3.Checked = False Then MskdTxtBx_HighAlrm_Snd3.Enabled = False

                    End If
            End Select

        End If


    End Sub

    ''' <summary>
    ''' Same four-box dispatch for channel Snd4. The Handles list and the Case list must name the
    ''' same four check boxes.
    ''' </summary>
    Private Sub ChckBx_Snd4_CheckedChanged(sender As Object, e As System.EventArgs) Handles _
               ChckBx_LowAlrmEnb_Snd4.CheckedChanged, _
           ChckBx_HighAlrmEnb_Snd4.CheckedChanged, _
           ChckBx_LowWarnEnb_Snd4.CheckedChanged, _
           ChckBx_HighWarnEnb_Snd4.CheckedChanged


        ' With AllEvntEnb False, a user click still changes Checked, but the Snd4 editors keep
        ' their previous Enabled state.
        If AllEvntEnb = True Then
            Dim _tmpChkBx As CheckBox = DirectCast(sender, CheckBox)

            Select Case _tmpChkBx.Name

                Case ChckBx_LowAlrmEnb_Snd4.Name
                    If ChckBx_LowAlrmEnb_Snd4.Checked = True Then

                        TrckBr_LowAlrm_Snd4.Enabled = True
                        NumUpDwn_LowAlrm_Snd4.Enabled = True
                        Lbl_Val_LowAlrm_Snd4.Enabled = True
                        ' Enabling is unconditional for all four controls. A later uncheck of this
                        ' box alone does not disable the masked text box while low warning is
                        ' checked.
                        MskdTxtBx_LowAlrm_Snd4.Enabled = True

                    Else

                        TrckBr_LowAlrm_Snd4.Enabled = False
                        NumUpDwn_LowAlrm_Snd4.Enabled = False
                        ' The three low alarm controls go off at once. Only the shared masked text
                        ' box waits on the partner box.
                        Lbl_Val_LowAlrm_Snd4.Enabled = False

                        'When Both LOWALRM and LOWWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_LowWarnEnb_Snd4.Checked = False Then MskdTxtBx_LowAlrm_Snd4.Enabled = False

                    End If

                Case ChckBx_LowWarnEnb_Snd4.Name
                    If ChckBx_LowWarnEnb_Snd4.Checked = True Then

                        TrckBr_LowWarn_Snd4.Enabled = True
                        NumUpDwn_LowWarn_Snd4.Enabled = True
                        Lbl_Val_LowWarn_Snd4.Enabled = True
                        ' Checking low warning re-enables MskdTxtBx_LowAlrm_Snd4 even if an
                        ' earlier uncheck of both low boxes had turned it off.
                        MskdTxtBx_LowAlrm_Snd4.Enabled = True

                    Else

                        ' Unchecking low warning disables only its own three controls, unless the
                        ' next test finds low alarm unchecked as well.
                        TrckBr_LowWarn_Snd4.Enabled = False
                        NumUpDwn_LowWarn_Snd4.Enabled = False
                        Lbl_Val_LowWarn_Snd4.Enabled = False

                        'When Both LOWALRM and LOWWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_LowAlrmEnb_Snd4.Checked = False Then MskdTxtBx_LowAlrm_Snd4.Enabled = False

                    End If

                Case ChckBx_HighWarnEnb_Snd4.Name
                    If ChckBx_HighWarnEnb_Snd4.Checked = True Then

                        TrckBr_HighWarn_Snd4.Enabled = True
                        NumUpDwn_HighWarn_Snd4.Enabled = True
                        Lbl_Val_HighWarn_Snd4.Enabled = True
                        ' The high pair of Snd4 shares MskdTxtBx_HighAlrm_Snd4, so enabling high
                        ' warning turns on that box.
                        MskdTxtBx_HighAlrm_Snd4.Enabled = True

                    Else

                        TrckBr_HighWarn_Snd4.Enabled = False
                        NumUpDwn_HighWarn_Snd4.Enabled = False
                        Lbl_Val_HighWarn_Snd4.Enabled = False

                        'When Both HIGHALRM and HIGHWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_HighAlrmEnb_Snd4.Checked = False Then MskdTxtBx_HighAlrm_Snd4.Enabled = False

                    End If

                Case ChckBx_HighAlrmEnb_Snd4.Name
                    If ChckBx_HighAlrmEnb_Snd4.Checked = True Then

                        TrckBr_HighAlrm_Snd4.Enabled = True
                        NumUpDwn_HighAlrm_Snd4.Enabled = True
                        Lbl_Val_HighAlrm_Snd4.Enabled = True
                        MskdTxtBx_HighAlrm_Snd4.Enabled = True

                    Else

                        ' Unchecking high alarm leaves the masked box alone while high warning is
                        ' checked, and disables it otherwise.
                        TrckBr_HighAlrm_Snd4.Enabled = False
                        NumUpDwn_HighAlrm_Snd4.Enabled = False
                        Lbl_Val_HighAlrm_Snd4.Enabled = False

                        'When Both HIGHALRM and HIGHWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_HighWarnEnb_Snd4.Checked = False Then MskdTxtBx_HighAlrm_Snd4.Enabled = False

                    End If
            End Select

        End If


    End Sub

    ''' <summary>
    ''' Handles the four enable boxes of channel Snd5 with the same rules as the other channels.
    ''' </summary>
    Private Sub ChckBx_Snd5_CheckedChanged(sender As Object, e As System.EventArgs) Handles _
           ChckBx_LowAlrmEnb_Snd5.CheckedChanged, _
       ChckBx_HighAlrmEnb_Snd5.CheckedChanged, _
       ChckBx_LowWarnEnb_Snd5.CheckedChanged, _
       ChckBx_HighWarnEnb_Snd5.CheckedChanged


        ' The whole body is skipped when AllEvntEnb is False, so no branch below runs for such a
        ' change.
        If AllEvntEnb = True Then
            Dim _tmpChkBx As CheckBox = DirectCast(sender, CheckBox)

            Select Case _tmpChkBx.Name

                Case ChckBx_LowAlrmEnb_Snd5.Name
                    If ChckBx_LowAlrmEnb_Snd5.Checked = True Then

                        TrckBr_LowAlrm_Snd5.Enabled = True
                        NumUpDwn_LowAlrm_Snd5.Enabled = True
                        Lbl_Val_LowAlrm_Snd5.Enabled = True
                        ' Example: low warning unchecked, low alarm checked: this branch enables
                        ' all four controls, and the masked text box now follows low alarm alone.
                        MskdTxtBx_LowAlrm_Snd5.Enabled = True

                    Else

                        TrckBr_LowAlrm_Snd5.Enabled = False
                        NumUpDwn_LowAlrm_Snd5.Enabled = False
                        ' These three controls belong only to the low alarm of Snd5 and are never
                        ' touched by the low warning case.
                        Lbl_Val_LowAlrm_Snd5.Enabled = False

                        'When Both LOWALRM and LOWWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_LowWarnEnb_Snd5.Checked = False Then MskdTxtBx_LowAlrm_Snd5.Enabled = False

                    End If

                Case ChckBx_LowWarnEnb_Snd5.Name
                    If ChckBx_LowWarnEnb_Snd5.Checked = True Then

                        TrckBr_LowWarn_Snd5.Enabled = True
                        NumUpDwn_LowWarn_Snd5.Enabled = True
                        Lbl_Val_LowWarn_Snd5.Enabled = True
                        ' Either low box being checked is enough to keep MskdTxtBx_LowAlrm_Snd5
                        ' enabled.
                        MskdTxtBx_LowAlrm_Snd5.Enabled = True

                    Else

                        TrckBr_LowWarn_Snd5.Enabled = False
                        NumUpDwn_LowWarn_Snd5.Enabled = False
                        Lbl_Val_LowWarn_Snd5.Enabled = False

                        'When Both LOWALRM and LOWWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_LowAlrmEnb_Snd5.Checked = False Then MskdTxtBx_LowAlrm_Snd5.Enabled = False

                    End If

                Case ChckBx_HighWarnEnb_Snd5.Name
                    If ChckBx_HighWarnEnb_Snd5.Checked = True Then

                        TrckBr_HighWarn_Snd5.Enabled = True
                        NumUpDwn_HighWarn_Snd5.Enabled = True
                        Lbl_Val_HighWarn_Snd5.Enabled = True
                        MskdTxtBx_HighAlrm_Snd5.Enabled = True

                    Else

                        ' Example: high warning checked, high alarm unchecked: unchecking high
                        ' warning disables its three controls. Because
                        ' ChckBx_HighAlrmEnb_Snd5.Checked is False, MskdTxtBx_HighAlrm_Snd5 is
                        ' disabled too, leaving every high-side editor off.
                        TrckBr_HighWarn_Snd5.Enabled = False
                        NumUpDwn_HighWarn_Snd5.Enabled = False
                        Lbl_Val_HighWarn_Snd5.Enabled = False

                        'When Both HIGHALRM and HIGHWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_HighAlrmEnb_Snd5.Checked = False Then MskdTxtBx_HighAlrm_Snd5.Enabled = False

                    End If

                Case ChckBx_HighAlrmEnb_Snd5.Name
                    If ChckBx_HighAlrmEnb_Snd5.Checked = True Then

                        TrckBr_HighAlrm_Snd5.Enabled = True
                        NumUpDwn_HighAlrm_Snd5.Enabled = True
                        Lbl_Val_HighAlrm_Snd5.Enabled = True
                        ' High alarm enabling always restores the shared masked text box, whatever
                        ' state high warning is in.
                        MskdTxtBx_HighAlrm_Snd5.Enabled = True

                    Else

                        TrckBr_HighAlrm_Snd5.Enabled = False
                        NumUpDwn_HighAlrm_Snd5.Enabled = False
                        Lbl_Val_HighAlrm_Snd5.Enabled = False

                        'When Both HIGHALRM and HIGHWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_HighWarnEnb_Snd5.Checked = False Then MskdTxtBx_HighAlrm_Snd5.Enabled = False

                    End If
            End Select

        End If


    End Sub

    ''' <summary>
    ''' Channel Snd6 follows the identical pattern. A change to the pairing rule must be repeated in
    ''' every channel's handler to keep channels alike.
    ''' </summary>
    Private Sub ChckBx_Snd6_CheckedChanged(sender As Object, e As System.EventArgs) Handles _
           ChckBx_LowAlrmEnb_Snd6.CheckedChanged, _
       ChckBx_HighAlrmEnb_Snd6.CheckedChanged, _
       ChckBx_LowWarnEnb_Snd6.CheckedChanged, _
       ChckBx_HighWarnEnb_Snd6.CheckedChanged


        ' The flag is read on each event, so toggling it takes effect for the next change without
        ' re-wiring handlers.
        If AllEvntEnb = True Then
            Dim _tmpChkBx As CheckBox = DirectCast(sender, CheckBox)

            Select Case _tmpChkBx.Name

                Case ChckBx_LowAlrmEnb_Snd6.Name
                    If ChckBx_LowAlrmEnb_Snd6.Checked = True Then

                        TrckBr_LowAlrm_Snd6.Enabled = True
                        NumUpDwn_LowAlrm_Snd6.Enabled = True
                        Lbl_Val_LowAlrm_Snd6.Enabled = True
                        ' Checking low alarm enables its editors and the low pair's shared masked
                        ' text box.
                        MskdTxtBx_LowAlrm_Snd6.Enabled = True

                    Else

                        TrckBr_LowAlrm_Snd6.Enabled = False
                        NumUpDwn_LowAlrm_Snd6.Enabled = False
                        ' The low alarm's own controls go off regardless of the low warning box.
                        Lbl_Val_LowAlrm_Snd6.Enabled = False

                        'When Both LOWALRM and LOWWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_LowWarnEnb_Snd6.Checked = False Then MskdTxtBx_LowAlrm_Snd6.Enabled = False

                    End If

                Case ChckBx_LowWarnEnb_Snd6.Name
                    If ChckBx_LowWarnEnb_Snd6.Checked = True Then

                        TrckBr_LowWarn_Snd6.Enabled = True
                        NumUpDwn_LowWarn_Snd6.Enabled = True
                        Lbl_Val_LowWarn_Snd6.Enabled = True
                        ' Low warning has no masked text box of its own, so MskdTxtBx_LowAlrm_Snd6
                        ' is the one enabled here.
                        MskdTxtBx_LowAlrm_Snd6.Enabled = True

                    Else

                        TrckBr_LowWarn_Snd6.Enabled = False
                        NumUpDwn_LowWarn_Snd6.Enabled = False
                        Lbl_Val_LowWarn_Snd6.Enabled = False

                        'When Both LOWALRM and LOWWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_LowAlrmEnb_Snd6.Checked = False Then MskdTxtBx_LowAlrm_Snd6.Enabled = False

                    End If

                Case ChckBx_HighWarnEnb_Snd6.Name
                    If ChckBx_HighWarnEnb_Snd6.Checked = True Then

                        TrckBr_HighWarn_Snd6.Enabled = True
                        NumUpDwn_HighWarn_Snd6.Enabled = True
                        Lbl_Val_HighWarn_Snd6.Enabled = True
                        ' The high pair of Snd6 shares MskdTxtBx_HighAlrm_Snd6, enabled when
                        ' either high box is checked.
                        MskdTxtBx_HighAlrm_Snd6.Enabled = True

                    Else

                        TrckBr_HighWarn_Snd6.Enabled = False
                        NumUpDwn_HighWarn_Snd6.Enabled = False
                        Lbl_Val_HighWarn_Snd6.Enabled = False

                        'When Both HIGHALRM and HIGHWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_HighAlrmEnb_Snd6.Checked = False Then MskdTxtBx_HighAlrm_Snd6.Enabled = False

                    End If

                Case ChckBx_HighAlrmEnb_Snd6.Name
                    If ChckBx_HighAlrmEnb_Snd6.Checked = True Then

                        TrckBr_HighAlrm_Snd6.Enabled = True
                        NumUpDwn_HighAlrm_Snd6.Enabled = True
                        Lbl_Val_HighAlrm_Snd6.Enabled = True
                        MskdTxtBx_HighAlrm_Snd6.Enabled = True

                    Else

                        ' Disabling high alarm leaves the shared masked box enabled while high
                        ' warning remains checked.
                        TrckBr_HighAlrm_Snd6.Enabled = False
                        NumUpDwn_HighAlrm_Snd6.Enabled = False
                        Lbl_Val_HighAlrm_Snd6.Enabled = False

                        'When Both HIGHALRM and HIGHWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_HighWarnEnb_Snd6.Checked = False Then MskdTxtBx_HighAlrm_Snd6.Enabled = False

                    End If
            End Select

        End If


    End Sub

    ''' <summary>
    ''' Channel Snd7 uses the same four-box, two-pair rules as the other channels.
    ''' </summary>
    Private Sub ChckBx_Snd7_CheckedChanged(sender As Object, e As System.EventArgs) Handles _
           ChckBx_LowAlrmEnb_Snd7.CheckedChanged, _
       ChckBx_HighAlrmEnb_Snd7.CheckedChanged, _
       ChckBx_LowWarnEnb_Snd7.CheckedChanged, _
       ChckBx_HighWarnEnb_Snd7.CheckedChanged


        ' Ignored changes are not queued or replayed later, so the editors can fall out of step
        ' with their boxes if the flag is off while the user clicks.
        If AllEvntEnb = True Then
            Dim _tmpChkBx As CheckBox = DirectCast(sender, CheckBox)

            Select Case _tmpChkBx.Name

                Case ChckBx_LowAlrmEnb_Snd7.Name
                    If ChckBx_LowAlrmEnb_Snd7.Checked = True Then

                        TrckBr_LowAlrm_Snd7.Enabled = True
                        NumUpDwn_LowAlrm_Snd7.Enabled = True
                        Lbl_Val_LowAlrm_Snd7.Enabled = True
                        ' All four controls come on together when low alarm is checked.
                        MskdTxtBx_LowAlrm_Snd7.Enabled = True

                    Else

                        TrckBr_LowAlrm_Snd7.Enabled = False
                        NumUpDwn_LowAlrm_Snd7.Enabled = False
                        Lbl_Val_LowAlrm_Snd7.Enabled = False

                        'When Both LOWALRM and LOWWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_LowWarnEnb_Snd7.Checked = False Then MskdTxtBx_LowAlrm_Snd7.Enabled = False

                    End If

                Case ChckBx_LowWarnEnb_Snd7.Name
                    If ChckBx_LowWarnEnb_Snd7.Checked = True Then

                        TrckBr_LowWarn_Snd7.Enabled = True
                        NumUpDwn_LowWarn_Snd7.Enabled = True
                        Lbl_Val_LowWarn_Snd7.Enabled = True
                        ' Low warning re-enables the low pair's shared masked text box, named
                        ' after the low alarm.
                        MskdTxtBx_LowAlrm_Snd7.Enabled = True

                    Else

                        TrckBr_LowWarn_Snd7.Enabled = False
                        NumUpDwn_LowWarn_Snd7.Enabled = False
                        Lbl_Val_LowWarn_Snd7.Enabled = False

                        'When Both LOWALRM and LOWWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_LowAlrmEnb_Snd7.Checked = False Then MskdTxtBx_LowAlrm_Snd7.Enabled = False

                    End If

                Case ChckBx_HighWarnEnb_Snd7.Name
                    If ChckBx_HighWarnEnb_Snd7.Checked = True Then

                        TrckBr_HighWarn_Snd7.Enabled = True
                        NumUpDwn_HighWarn_Snd7.Enabled = True
                        Lbl_Val_HighWarn_Snd7.Enabled = True
                        ' Enabling high warning also turns on MskdTxtBx_HighAlrm_Snd7, the shared
                        ' value box of the high pair.
                        MskdTxtBx_HighAlrm_Snd7.Enabled = True

                    Else

                        TrckBr_HighWarn_Snd7.Enabled = False
                        NumUpDwn_HighWarn_Snd7.Enabled = False
                        Lbl_Val_HighWarn_Snd7.Enabled = False

                        'When Both HIGHALRM and HIGHWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_HighAlrmEnb_Snd7.Checked = False Then MskdTxtBx_HighAlrm_Snd7.Enabled = False

                    End If

                Case ChckBx_HighAlrmEnb_Snd7.Name
                    If ChckBx_HighAlrmEnb_Snd7.Checked = True Then

                        TrckBr_HighAlrm_Snd7.Enabled = True
                        NumUpDwn_HighAlrm_Snd7.Enabled = True
                        Lbl_Val_HighAlrm_Snd7.Enabled = True
                        MskdTxtBx_HighAlrm_Snd7.Enabled = True

                    Else

                        ' High alarm's three own controls are disabled. The masked text box
                        ' follows only if high warning is also unchecked.
                        TrckBr_HighAlrm_Snd7.Enabled = False
                        NumUpDwn_HighAlrm_Snd7.Enabled = False
                        Lbl_Val_HighAlrm_Snd7.Enabled = False

                        'When Both HIGHALRM and HIGHWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_HighWarnEnb_Snd7.Checked = False Then MskdTxtBx_HighAlrm_Snd7.Enabled = False

                    End If
            End Select

        End If


    End Sub

    ''' <summary>
    ''' Last channel, Snd8, with the same rules.
    ''' </summary>
    Private Sub ChckBx_Snd8_CheckedChanged(sender As Object, e As System.EventArgs) Handles _
           ChckBx_LowAlrmEnb_Snd8.CheckedChanged, _
       ChckBx_HighAlrmEnb_Snd8.CheckedChanged, _
       ChckBx_LowWarnEnb_Snd8.CheckedChanged, _
       ChckBx_HighWarnEnb_Snd8.CheckedChanged


        ' Nothing below runs unless AllEvntEnb is True at the moment the event fires.
        If AllEvntEnb = True Then
            Dim _tmpChkBx As CheckBox = DirectCast(sender, CheckBox)

            Select Case _tmpChkBx.Name

                Case ChckBx_LowAlrmEnb_Snd8.Name
                    If ChckBx_LowAlrmEnb_Snd8.Checked = True Then

                        TrckBr_LowAlrm_Snd8.Enabled = True
                        NumUpDwn_LowAlrm_Snd8.Enabled = True
                        Lbl_Val_LowAlrm_Snd8.Enabled = True
                        ' Example: both low boxes unchecked, the user checks low alarm: its three
                        ' controls and MskdTxtBx_LowAlrm_Snd8 become enabled, while the low
                        ' warning controls stay disabled.
                        MskdTxtBx_LowAlrm_Snd8.Enabled = True

                    Else

                        TrckBr_LowAlrm_Snd8.Enabled = False
                        NumUpDwn_LowAlrm_Snd8.Enabled = False
                        Lbl_Val_LowAlrm_Snd8.Enabled = False

                        'When Both LOWALRM and LOWWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_LowWarnEnb_Snd8.Checked = False Then MskdTxtBx_LowAlrm_Snd8.Enabled = False

                    End If

                Case ChckBx_LowWarnEnb_Snd8.Name
                    If ChckBx_LowWarnEnb_Snd8.Checked = True Then

                        TrckBr_LowWarn_Snd8.Enabled = True
                        NumUpDwn_LowWarn_Snd8.Enabled = True
                        Lbl_Val_LowWarn_Snd8.Enabled = True
                        ' Checking low warning restores the shared masked box even when low alarm
                        ' is unchecked.
                        MskdTxtBx_LowAlrm_Snd8.Enabled = True

                    Else

                        TrckBr_LowWarn_Snd8.Enabled = False
                        NumUpDwn_LowWarn_Snd8.Enabled = False
                        Lbl_Val_LowWarn_Snd8.Enabled = False

                        'When Both LOWALRM and LOWWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_LowAlrmEnb_Snd8.Checked = False Then MskdTxtBx_LowAlrm_Snd8.Enabled = False

                    End If

                Case ChckBx_HighWarnEnb_Snd8.Name
                    If ChckBx_HighWarnEnb_Snd8.Checked = True Then

                        TrckBr_HighWarn_Snd8.Enabled = True
                        NumUpDwn_HighWarn_Snd8.Enabled = True
                        Lbl_Val_HighWarn_Snd8.Enabled = True
                        ' High warning enabling turns on the masked text box shared with high
                        ' alarm.
                        MskdTxtBx_HighAlrm_Snd8.Enabled = True

                    Else

                        TrckBr_HighWarn_Snd8.Enabled = False
                        NumUpDwn_HighWarn_Snd8.Enabled = False
                        Lbl_Val_HighWarn_Snd8.Enabled = False

                        'When Both HIGHALRM and HIGHWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_HighAlrmEnb_Snd8.Checked = False Then MskdTxtBx_HighAlrm_Snd8.Enabled = False

                    End If

                Case ChckBx_HighAlrmEnb_Snd8.Name
                    If ChckBx_HighAlrmEnb_Snd8.Checked = True Then

                        TrckBr_HighAlrm_Snd8.Enabled = True
                        NumUpDwn_HighAlrm_Snd8.Enabled = True
                        Lbl_Val_HighAlrm_Snd8.Enabled = True
                        MskdTxtBx_HighAlrm_Snd8.Enabled = True

                    Else

                        ' Unchecking high alarm turns off its own three controls. The shared
                        ' masked text box goes off only when high warning is unchecked as well.
                        TrckBr_HighAlrm_Snd8.Enabled = False
                        NumUpDwn_HighAlrm_Snd8.Enabled = False
                        Lbl_Val_HighAlrm_Snd8.Enabled = False

                        'When Both HIGHALRM and HIGHWARN are Disabled then ALARM/WARNING Value controls diabled as well
                        If ChckBx_HighWarnEnb_Snd8.Checked = False Then MskdTxtBx_HighAlrm_Snd8.Enabled = False

                    End If
            End Select

        End If


    End Sub

#End Region

#End Region

End Class
End Namespace
