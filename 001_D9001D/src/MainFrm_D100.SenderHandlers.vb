' Event handlers for the main form's three sender panels. Each panel has four thresholds: low
' alarm, low warning, high warning and high alarm. Each threshold has a NumericUpDown, a TrackBar,
' a value label and enable checkboxes. The NumericUpDown holds the value: a TrackBar scroll writes
' its position divided by 10 into it, and its ValueChanged handler updates the label and the
' TrackBar and pushes the other thresholds so that the order is kept. The sender-type combo
' enables the panel, fills the input-type combo and records the type in
' objSenderChart_Glb.SndTypIx. The input-type combo then calls FindIndexSetSenderTable and
' SetMaxValSndCntrl. Every handler does nothing while AllEvntEnb is False.
Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports AxWMPLib
Imports System.Management
Imports Microsoft.Win32

Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form

#Region "Widget Event Functions(s)"

    ''' <summary>
    ''' Enables or disables the TrackBar, NumericUpDown and value label of the one sender-3
    ''' threshold whose checkbox changed. On the low side, one masked text box is shared by both low
    ''' checkboxes, and on the high side one box is shared by both high checkboxes.
    ''' </summary>
    Private Sub ChckBx_Snd3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_LowAlrmEnb_Snd3.CheckedChanged, ChckBx_LowWarnEnb_Snd3.CheckedChanged, ChckBx_HighWarnEnb_Snd3.CheckedChanged, ChckBx_HighAlrmEnb_Snd3.CheckedChanged
        If AllEvntEnb Then
            Dim SenderCheckBox As CheckBox = (sender)
            ' Cases compare against each checkbox's Name property rather than a literal string, so
            ' renaming a checkbox in the designer keeps this dispatch working.
            Select Case SenderCheckBox.Name
                Case ChckBx_LowAlrmEnb_Snd3.Name
                    If ChckBx_LowAlrmEnb_Snd3.Checked Then
                        TrckBr_LowAlrm_Snd3.Enabled = True
                        NumUpDwn_LowAlrm_Snd3.Enabled = True
                        Lbl_Val_LowAlrm_Snd3.Enabled = True
                        MskdTxtBx_LowAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd3.Enabled = False
                        NumUpDwn_LowAlrm_Snd3.Enabled = False
                        Lbl_Val_LowAlrm_Snd3.Enabled = False
                        ' The shared low masked box stays enabled while either low checkbox is
                        ' checked. For example, unchecking low alarm while low warning is still
                        ' checked leaves MskdTxtBx_LowAlrm_Snd3 enabled.
                        If Not ChckBx_LowWarnEnb_Snd3.Checked Then
                            MskdTxtBx_LowAlrm_Snd3.Enabled = False
                        End If
                    End If
                Case ChckBx_LowWarnEnb_Snd3.Name
                    If ChckBx_LowWarnEnb_Snd3.Checked Then
                        TrckBr_LowWarn_Snd3.Enabled = True
                        NumUpDwn_LowWarn_Snd3.Enabled = True
                        Lbl_Val_LowWarn_Snd3.Enabled = True
                        ' Checking low warning enables MskdTxtBx_LowAlrm_Snd3, the same box the
                        ' low-alarm case uses; no separate low-warning box is touched here.
                        MskdTxtBx_LowAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd3.Enabled = False
                        NumUpDwn_LowWarn_Snd3.Enabled = False
                        Lbl_Val_LowWarn_Snd3.Enabled = False
                        If Not ChckBx_LowAlrmEnb_Snd3.Checked Then
                            MskdTxtBx_LowAlrm_Snd3.Enabled = False
                        End If
                    End If
                Case ChckBx_HighWarnEnb_Snd3.Name
                    If ChckBx_HighWarnEnb_Snd3.Checked Then
                        TrckBr_HighWarn_Snd3.Enabled = True
                        NumUpDwn_HighWarn_Snd3.Enabled = True
                        Lbl_Val_HighWarn_Snd3.Enabled = True
                        ' The high side mirrors the low side: both high checkboxes drive
                        ' MskdTxtBx_HighAlrm_Snd3, and it is disabled only when both are
                        ' unchecked.
                        MskdTxtBx_HighAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd3.Enabled = False
                        NumUpDwn_HighWarn_Snd3.Enabled = False
                        Lbl_Val_HighWarn_Snd3.Enabled = False
                        If Not ChckBx_HighAlrmEnb_Snd3.Checked Then
                            MskdTxtBx_HighAlrm_Snd3.Enabled = False
                        End If
                    End If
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
                        If Not ChckBx_HighWarnEnb_Snd3.Checked Then
                            MskdTxtBx_HighAlrm_Snd3.Enabled = False
                        End If
                    End If

            End Select
        End If
    End Sub

#End Region

#Region "NumUpDwn_Snd1"

    ''' <summary>
    ''' Keeps sender 1's thresholds in the order LowAlrm &lt; LowWarn &lt; HighWarn &lt; HighAlrm.
    ''' The changed value is shown in its label, converted by CnvrtUnitToUnitStr with sender 1's
    ''' type from SndTypIx(0), and mirrored on its TrackBar. Any neighbour that is now out of order
    ''' is then moved past it in steps of 0.1. Each such assignment raises that control's
    ''' ValueChanged again, so the fix-up cascades through this same handler.
    ''' </summary>
    Private Sub NumUpDwn_Snd1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_LowAlrm_Snd1.ValueChanged, NumUpDwn_LowWarn_Snd1.ValueChanged, NumUpDwn_HighWarn_Snd1.ValueChanged, NumUpDwn_HighAlrm_Snd1.ValueChanged

        If AllEvntEnb Then
            Dim SenderNmrcUpDwn As NumericUpDown = (sender)
            ' The Decimal Value is read as a Double. The offsets below are added in Double and
            ' converted back to Decimal on assignment, so 5 + 0.1 arrives as 5.1.
            Dim SenderNmrcValue As Double = SenderNmrcUpDwn.Value
            Select Case SenderNmrcUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd1"
                    Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(SenderNmrcValue, objSenderChart_Glb.SndTypIx(0))
                    ' The TrackBar works in tenths, so 3.7 becomes position 37. The
                    ' Double-to-Integer conversion rounds, and TrackBar.Value throws when set
                    ' outside its Minimum and Maximum, so the bar's range must cover ten times the
                    ' up-down range.
                    TrckBr_LowAlrm_Snd1.Value = SenderNmrcValue * 10

                    ' The comparison is >=, so an equal value also counts as a collision. Trace
                    ' with LowWarn 4.0, HighWarn 4.5 and HighAlrm 6.0, then LowAlrm set to 5.0.
                    ' LowWarn becomes 5.1, and its nested call raises HighWarn to 5.2. Back here,
                    ' 5.0 is below 5.2 and 6.0, so the result is 5.0, 5.1, 5.2, 6.0.
                    If SenderNmrcValue >= NumUpDwn_LowWarn_Snd1.Value Then
                        NumUpDwn_LowWarn_Snd1.Value = SenderNmrcValue + 0.1
                    End If

                    If SenderNmrcValue >= NumUpDwn_HighWarn_Snd1.Value Then
                        NumUpDwn_HighWarn_Snd1.Value = SenderNmrcValue + 0.2
                    End If

                    If SenderNmrcValue >= NumUpDwn_HighAlrm_Snd1.Value Then
                        NumUpDwn_HighAlrm_Snd1.Value = SenderNmrcValue + 0.3
                    End If

                ' A middle threshold pushes the higher thresholds up and the lower ones down, so
                ' it can cascade in both directions.
                Case "NumUpDwn_LowWarn_Snd1"
                    Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(SenderNmrcValue, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_LowWarn_Snd1.Value = SenderNmrcValue * 10

                    If SenderNmrcValue >= NumUpDwn_HighWarn_Snd1.Value Then
                        NumUpDwn_HighWarn_Snd1.Value = SenderNmrcValue + 0.1
                    End If
                    If SenderNmrcValue >= NumUpDwn_HighAlrm_Snd1.Value Then
                        NumUpDwn_HighAlrm_Snd1.Value = SenderNmrcValue + 0.2
                    End If

                    ' Setting a value below the NumericUpDown's Minimum throws
                    ' ArgumentOutOfRangeException, so pushing LowAlrm down needs room under the
                    ' lowered LowWarn.
                    If SenderNmrcValue <= NumUpDwn_LowAlrm_Snd1.Value Then
                        NumUpDwn_LowAlrm_Snd1.Value = SenderNmrcValue - 0.1
                    End If

                Case "NumUpDwn_HighWarn_Snd1"
                    Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(SenderNmrcValue, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighWarn_Snd1.Value = SenderNmrcValue * 10

                    If SenderNmrcValue >= NumUpDwn_HighAlrm_Snd1.Value Then
                        NumUpDwn_HighAlrm_Snd1.Value = SenderNmrcValue + 0.1
                    End If

                    If SenderNmrcValue <= NumUpDwn_LowWarn_Snd1.Value Then
                        NumUpDwn_LowWarn_Snd1.Value = SenderNmrcValue - 0.1
                    End If

                    If SenderNmrcValue <= NumUpDwn_LowAlrm_Snd1.Value Then
                        NumUpDwn_LowAlrm_Snd1.Value = SenderNmrcValue - 0.2
                    End If

                ' High alarm only pushes downward, with gaps of 0.1, 0.2 and 0.3 so the three
                ' lower thresholds stay distinct and ordered when each one collides.
                Case "NumUpDwn_HighAlrm_Snd1"
                    Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(SenderNmrcValue, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighAlrm_Snd1.Value = SenderNmrcValue * 10

                    If SenderNmrcValue <= NumUpDwn_HighWarn_Snd1.Value Then
                        NumUpDwn_HighWarn_Snd1.Value = SenderNmrcValue - 0.1
                    End If

                    If SenderNmrcValue <= NumUpDwn_LowWarn_Snd1.Value Then
                        NumUpDwn_LowWarn_Snd1.Value = SenderNmrcValue - 0.2
                    End If

                    If SenderNmrcValue <= NumUpDwn_LowAlrm_Snd1.Value Then
                        NumUpDwn_LowAlrm_Snd1.Value = SenderNmrcValue - 0.3
                    End If

            End Select
        End If
    End Sub

#End Region

#Region "NumUpDwn_Snd2"

    ''' <summary>
    ''' Same ordering and cascade rules as the sender 1 handler, applied to sender 2's controls,
    ''' with labels converted using SndTypIx(1).
    ''' </summary>
    Private Sub NumUpDwn_Snd2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_LowAlrm_Snd2.ValueChanged, NumUpDwn_LowWarn_Snd2.ValueChanged, NumUpDwn_HighWarn_Snd2.ValueChanged, NumUpDwn_HighAlrm_Snd2.ValueChanged
        If AllEvntEnb Then
            Dim SenderNmrcUpDwn As NumericUpDown = (sender)
            Dim SenderNmrcValue As Double = SenderNmrcUpDwn.Value
            Select Case SenderNmrcUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd2"
                    Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(SenderNmrcValue, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_LowAlrm_Snd2.Value = SenderNmrcValue * 10

                    If SenderNmrcValue >= NumUpDwn_LowWarn_Snd2.Value Then
                        NumUpDwn_LowWarn_Snd2.Value = SenderNmrcValue + 0.1
                    End If

                    If SenderNmrcValue >= NumUpDwn_HighWarn_Snd2.Value Then
                        NumUpDwn_HighWarn_Snd2.Value = SenderNmrcValue + 0.2
                    End If

                    If SenderNmrcValue >= NumUpDwn_HighAlrm_Snd2.Value Then
                        NumUpDwn_HighAlrm_Snd2.Value = SenderNmrcValue + 0.3
                    End If

                Case "NumUpDwn_LowWarn_Snd2"
                    Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(SenderNmrcValue, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_LowWarn_Snd2.Value = SenderNmrcValue * 10

                    If SenderNmrcValue >= NumUpDwn_HighWarn_Snd2.Value Then
                        NumUpDwn_HighWarn_Snd2.Value = SenderNmrcValue + 0.1
                    End If

                    If SenderNmrcValue >= NumUpDwn_HighAlrm_Snd2.Value Then
                        NumUpDwn_HighAlrm_Snd2.Value = SenderNmrcValue + 0.2
                    End If

                    If SenderNmrcValue <= NumUpDwn_LowAlrm_Snd2.Value Then
                        NumUpDwn_LowAlrm_Snd2.Value = SenderNmrcValue - 0.1
                    End If

                Case "NumUpDwn_HighWarn_Snd2"
                    Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(SenderNmrcValue, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighWarn_Snd2.Value = SenderNmrcValue * 10

                    If SenderNmrcValue >= NumUpDwn_HighAlrm_Snd2.Value Then
                        NumUpDwn_HighAlrm_Snd2.Value = SenderNmrcValue + 0.1
                    End If

                    If SenderNmrcValue <= NumUpDwn_LowWarn_Snd2.Value Then
                        NumUpDwn_LowWarn_Snd2.Value = SenderNmrcValue - 0.1
                    End If

                    If SenderNmrcValue <= NumUpDwn_LowAlrm_Snd2.Value Then
                        NumUpDwn_LowAlrm_Snd2.Value = SenderNmrcValue - 0.2
                    End If

                Case "NumUpDwn_HighAlrm_Snd2"
                    Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(SenderNmrcValue, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighAlrm_Snd2.Value = SenderNmrcValue * 10

                    If SenderNmrcValue <= NumUpDwn_HighWarn_Snd2.Value Then
                        NumUpDwn_HighWarn_Snd2.Value = SenderNmrcValue - 0.1
                    End If

                    If SenderNmrcValue <= NumUpDwn_LowWarn_Snd2.Value Then
                        NumUpDwn_LowWarn_Snd2.Value = SenderNmrcValue - 0.2
                    End If

                    If SenderNmrcValue <= NumUpDwn_LowAlrm_Snd2.Value Then
                        NumUpDwn_LowAlrm_Snd2.Value = SenderNmrcValue - 0.3
                    End If

            End Select
        End If
    End Sub

#End Region

#Region "NumUpDwn_Snd3"

    ''' <summary>
    ''' Same ordering and cascade rules as the sender 1 handler, applied to sender 3's controls,
    ''' with labels converted using SndTypIx(2).
    ''' </summary>
    Private Sub NumUpDwn_Snd3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_LowAlrm_Snd3.ValueChanged, NumUpDwn_LowWarn_Snd3.ValueChanged, NumUpDwn_HighWarn_Snd3.ValueChanged, NumUpDwn_HighAlrm_Snd3.ValueChanged
        If AllEvntEnb Then
            Dim SenderNmrcUpDwn As NumericUpDown = (sender)
            Dim SenderNmrcValue As Double = SenderNmrcUpDwn.Value
            Select Case SenderNmrcUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd3"
                    Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(SenderNmrcValue, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_LowAlrm_Snd3.Value = SenderNmrcValue * 10

                    If SenderNmrcValue >= NumUpDwn_LowWarn_Snd3.Value Then
                        NumUpDwn_LowWarn_Snd3.Value = SenderNmrcValue + 0.1
                    End If

                    If SenderNmrcValue >= NumUpDwn_HighWarn_Snd3.Value Then
                        NumUpDwn_HighWarn_Snd3.Value = SenderNmrcValue + 0.2
                    End If

                    If SenderNmrcValue >= NumUpDwn_HighAlrm_Snd3.Value Then
                        NumUpDwn_HighAlrm_Snd3.Value = SenderNmrcValue + 0.3
                    End If

                Case "NumUpDwn_LowWarn_Snd3"
                    Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(SenderNmrcValue, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_LowWarn_Snd3.Value = SenderNmrcValue * 10

                    If SenderNmrcValue >= NumUpDwn_HighWarn_Snd3.Value Then
                        NumUpDwn_HighWarn_Snd3.Value = SenderNmrcValue + 0.1
                    End If

                    If SenderNmrcValue >= NumUpDwn_HighAlrm_Snd3.Value Then
                        NumUpDwn_HighAlrm_Snd3.Value = SenderNmrcValue + 0.2
                    End If

                    If SenderNmrcValue <= NumUpDwn_LowAlrm_Snd3.Value Then
                        NumUpDwn_LowAlrm_Snd3.Value = SenderNmrcValue - 0.1
                    End If

                Case "NumUpDwn_HighWarn_Snd3"
                    Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(SenderNmrcValue, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighWarn_Snd3.Value = SenderNmrcValue * 10

                    If SenderNmrcValue >= NumUpDwn_HighAlrm_Snd3.Value Then
                        NumUpDwn_HighAlrm_Snd3.Value = SenderNmrcValue + 0.1
                    End If

                    If SenderNmrcValue <= NumUpDwn_LowWarn_Snd3.Value Then
                        NumUpDwn_LowWarn_Snd3.Value = SenderNmrcValue - 0.1
                    End If

                    If SenderNmrcValue <= NumUpDwn_LowAlrm_Snd3.Value Then
                        NumUpDwn_LowAlrm_Snd3.Value = SenderNmrcValue - 0.2
                    End If

                Case "NumUpDwn_HighAlrm_Snd3"
                    Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(SenderNmrcValue, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighAlrm_Snd3.Value = SenderNmrcValue * 10

                    If SenderNmrcValue <= NumUpDwn_HighWarn_Snd3.Value Then
                        NumUpDwn_HighWarn_Snd3.Value = SenderNmrcValue - 0.1
                    End If

                    If SenderNmrcValue <= NumUpDwn_LowWarn_Snd3.Value Then
                        NumUpDwn_LowWarn_Snd3.Value = SenderNmrcValue - 0.2
                    End If

                    If SenderNmrcValue <= NumUpDwn_LowAlrm_Snd3.Value Then
                        NumUpDwn_LowAlrm_Snd3.Value = SenderNmrcValue - 0.3
                    End If

            End Select
        End If
    End Sub

#End Region

#Region "TrckBr_Snd1"
    ''' <summary>
    ''' Converts a sender 1 TrackBar position in tenths into the matching NumericUpDown value. That
    ''' control's ValueChanged handler then updates the label, writes the same position back to the
    ''' bar and enforces the threshold order. Scroll is raised only when the user moves the slider,
    ''' not when code sets TrackBar.Value, so the write-back does not loop.
    ''' </summary>
    Private Sub TrckBr_Snd1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd1.Scroll, TrckBr_LowWarn_Snd1.Scroll, TrckBr_HighWarn_Snd1.Scroll, TrckBr_HighAlrm_Snd1.Scroll
        If AllEvntEnb Then
            Dim SenderTrckBr As TrackBar = (sender)
            Dim SenderTackBarValue As Double = SenderTrckBr.Value
            Select Case SenderTrckBr.Name
                Case "TrckBr_LowAlrm_Snd1"
                    ' For example, position 37 becomes 3.7. Dividing by 10 in Double is the
                    ' reverse of the multiply by 10 in the ValueChanged handler.
                    NumUpDwn_LowAlrm_Snd1.Value = SenderTackBarValue / 10
                Case "TrckBr_LowWarn_Snd1"
                    NumUpDwn_LowWarn_Snd1.Value = SenderTackBarValue / 10
                Case "TrckBr_HighWarn_Snd1"
                    NumUpDwn_HighWarn_Snd1.Value = SenderTackBarValue / 10
                Case "TrckBr_HighAlrm_Snd1"
                    NumUpDwn_HighAlrm_Snd1.Value = SenderTackBarValue / 10
            End Select
        End If

    End Sub

#End Region

#Region "TrckBr_Snd2"
    ''' <summary>
    ''' Sender 2 version of the TrackBar-to-NumericUpDown mapping, with the same divide by 10.
    ''' </summary>
    Private Sub TrckBr_Snd2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd2.Scroll, TrckBr_HighAlrm_Snd2.Scroll, TrckBr_HighWarn_Snd2.Scroll, TrckBr_LowWarn_Snd2.Scroll
        If AllEvntEnb Then
            Dim SenderTrckBr As TrackBar = (sender)
            Dim SenderTackBarValue As Double = SenderTrckBr.Value
            Select Case SenderTrckBr.Name
                Case "TrckBr_LowAlrm_Snd2"
                    NumUpDwn_LowAlrm_Snd2.Value = SenderTackBarValue / 10
                Case "TrckBr_LowWarn_Snd2"
                    NumUpDwn_LowWarn_Snd2.Value = SenderTackBarValue / 10
                Case "TrckBr_HighWarn_Snd2"
                    NumUpDwn_HighWarn_Snd2.Value = SenderTackBarValue / 10
                Case "TrckBr_HighAlrm_Snd2"
                    NumUpDwn_HighAlrm_Snd2.Value = SenderTackBarValue / 10
            End Select
        End If
    End Sub

#End Region

#Region "TrckBr_Snd3"
    ''' <summary>
    ''' Sender 3 version of the TrackBar-to-NumericUpDown mapping, with the same divide by 10.
    ''' </summary>
    Private Sub TrckBr_Snd3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd3.Scroll, TrckBr_LowWarn_Snd3.Scroll, TrckBr_HighWarn_Snd3.Scroll, TrckBr_HighAlrm_Snd3.Scroll
        If AllEvntEnb Then
            Dim SenderTrckBr As TrackBar = (sender)
            Dim SenderTackBarValue As Double = SenderTrckBr.Value
            Select Case SenderTrckBr.Name
                Case "TrckBr_LowAlrm_Snd3"
                    NumUpDwn_LowAlrm_Snd3.Value = SenderTackBarValue / 10
                Case "TrckBr_LowWarn_Snd3"
                    NumUpDwn_LowWarn_Snd3.Value = SenderTackBarValue / 10
                Case "TrckBr_HighWarn_Snd3"
                    NumUpDwn_HighWarn_Snd3.Value = SenderTackBarValue / 10
                Case "TrckBr_HighAlrm_Snd3"
                    NumUpDwn_HighAlrm_Snd3.Value = SenderTackBarValue / 10
            End Select
        End If
    End Sub

#End Region

#Region "CmbBx_Snd1"
    ''' <summary>
    ''' Reacts to sender 1's type selection. Index 0 disables the panel. Any other index enables it,
    ''' picks one of three input-type lists by index range, records the matching TypeSenderEnum in
    ''' SndTypIx(0) and refreshes the value labels.
    ''' </summary>
    Private Sub CmbBx_Snd1_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd1.SelectedIndexChanged
        If AllEvntEnb Then
            ' This index selects the slot of objSenderChart_Glb.SndTypIx belonging to sender 1.
            Dim SenderCntrl_Indx As Integer = 0

            Dim CmbBx_Snd_SndTyp_Indx As Integer = CmbBx_SndTyp_Snd1.SelectedIndex
            Select Case CmbBx_Snd_SndTyp_Indx
                ' In the disabled case the input-type list is emptied but SndTypIx(0) is not
                ' changed, so it keeps the type last chosen.
                Case 0 'Disabled
                    GrpBx_Alrm_Snd1.Enabled = False
                    GrpBx_Str_Snd1.Enabled = False
                    GrpBx_AlrmLvl_Snd1.Enabled = False
                    MskdTxtBx_SndName_Snd1.Enabled = False
                    Btn_GrphEdit_Snd1.Enabled = False
                    CmbBx_InpTyp_Snd1.Enabled = False

                    CmbBx_InpTyp_Snd1.Items.Clear()
                Case Else
                    GrpBx_Alrm_Snd1.Enabled = True
                    GrpBx_Str_Snd1.Enabled = True
                    GrpBx_AlrmLvl_Snd1.Enabled = True

                    ' The sender name box is editable only for type indices 13 and above.
                    If CmbBx_Snd_SndTyp_Indx >= 13 Then
                        MskdTxtBx_SndName_Snd1.Enabled = True
                    Else
                        MskdTxtBx_SndName_Snd1.Enabled = False
                    End If


                    Btn_GrphEdit_Snd1.Enabled = True
                    CmbBx_InpTyp_Snd1.Enabled = True

                    ' Pressure covers indices 1, 2 and 13, since index 0 never reaches this
                    ' branch.
                    If CmbBx_Snd_SndTyp_Indx < 3 Or CmbBx_Snd_SndTyp_Indx = 13 Then 'Pressure
                        CmbBx_InpTyp_Snd1.Items.Clear()
                        CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray())
                        ' Clear leaves SelectedIndex at -1, so this assignment changes the index
                        ' and raises the input-type handler. FindIndexSetSenderTable and
                        ' SetMaxValSndCntrl therefore run before SndTypIx is assigned on the next
                        ' statement.
                        CmbBx_InpTyp_Snd1.SelectedIndex = 0

                        'Keep track of all sender types
                        objSenderChart_Glb.SndTypIx(SenderCntrl_Indx) = TypeSenderEnum.PresType

                    ElseIf (CmbBx_Snd_SndTyp_Indx < 5 And CmbBx_Snd_SndTyp_Indx > 2) Or (CmbBx_Snd_SndTyp_Indx > 6 And CmbBx_Snd_SndTyp_Indx < 13) Or CmbBx_Snd_SndTyp_Indx = 14 Then 'Temperature
                        ' Temperature covers indices 3, 4, 7 to 12, and 14.
                        CmbBx_InpTyp_Snd1.Items.Clear()
                        CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray())
                        CmbBx_InpTyp_Snd1.SelectedIndex = 0

                        'Keep track of all sender types
                        objSenderChart_Glb.SndTypIx(SenderCntrl_Indx) = TypeSenderEnum.TempType

                    ElseIf (CmbBx_Snd_SndTyp_Indx < 7 And CmbBx_Snd_SndTyp_Indx > 4) Or CmbBx_Snd_SndTyp_Indx = 15 Then 'Percentage
                        ' Percentage covers indices 5, 6 and 15. An index that matches none of the
                        ' three ranges leaves the input-type list and SndTypIx(0) as they were.
                        CmbBx_InpTyp_Snd1.Items.Clear()
                        CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray())
                        CmbBx_InpTyp_Snd1.SelectedIndex = 0

                        'Keep track of all sender types
                        objSenderChart_Glb.SndTypIx(SenderCntrl_Indx) = TypeSenderEnum.PercType

                    End If

                    ' Runs after the type has been recorded in SndTypIx, so the refresh sees the
                    ' newly chosen sender category.
                    Rfrsh_Snd1_ValLbl()


            End Select

        End If
    End Sub

    ''' <summary>
    ''' Sender 2 version of the type selection, with the same index ranges, writing to SndTypIx(1).
    ''' </summary>
    Private Sub CmbBx_Snd2_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd2.SelectedIndexChanged
        If AllEvntEnb Then
            Dim SenderCntrl_Indx As Integer = 1

            Dim CmbBx_Snd_SndTyp_Indx As Integer = CmbBx_SndTyp_Snd2.SelectedIndex
            Select Case CmbBx_Snd_SndTyp_Indx
                Case 0 'Disabled
                    GrpBx_Alrm_Snd2.Enabled = False
                    GrpBx_Str_Snd2.Enabled = False
                    GrpBx_AlrmLvl_Snd2.Enabled = False
                    MskdTxtBx_SndName_Snd2.Enabled = False
                    Btn_GrphEdit_Snd2.Enabled = False
                    CmbBx_InpTyp_Snd2.Enabled = False

                    CmbBx_InpTyp_Snd2.Items.Clear()
                Case Else
                    GrpBx_Alrm_Snd2.Enabled = True
                    GrpBx_Str_Snd2.Enabled = True
                    GrpBx_AlrmLvl_Snd2.Enabled = True

                    If CmbBx_Snd_SndTyp_Indx >= 13 Then
                        MskdTxtBx_SndName_Snd2.Enabled = True
                    Else
                        MskdTxtBx_SndName_Snd2.Enabled = False
                    End If

                    Btn_GrphEdit_Snd2.Enabled = True
                    CmbBx_InpTyp_Snd2.Enabled = True

                    If CmbBx_Snd_SndTyp_Indx < 3 Or CmbBx_Snd_SndTyp_Indx = 13 Then 'Pressure
                        CmbBx_InpTyp_Snd2.Items.Clear()
                        CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray())
                        CmbBx_InpTyp_Snd2.SelectedIndex = 0

                        'Keep track of all sender types
                        objSenderChart_Glb.SndTypIx(SenderCntrl_Indx) = TypeSenderEnum.PresType

                    ElseIf (CmbBx_Snd_SndTyp_Indx < 5 And CmbBx_Snd_SndTyp_Indx > 2) Or (CmbBx_Snd_SndTyp_Indx > 6 And CmbBx_Snd_SndTyp_Indx < 13) Or CmbBx_Snd_SndTyp_Indx = 14 Then 'Temperature
                        CmbBx_InpTyp_Snd2.Items.Clear()
                        CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray())
                        CmbBx_InpTyp_Snd2.SelectedIndex = 0

                        'Keep track of all sender types
                        objSenderChart_Glb.SndTypIx(SenderCntrl_Indx) = TypeSenderEnum.TempType

                    ElseIf (CmbBx_Snd_SndTyp_Indx < 7 And CmbBx_Snd_SndTyp_Indx > 4) Or CmbBx_Snd_SndTyp_Indx = 15 Then 'Percentage
                        CmbBx_InpTyp_Snd2.Items.Clear()
                        CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray())
                        CmbBx_InpTyp_Snd2.SelectedIndex = 0

                        'Keep track of all sender types
                        objSenderChart_Glb.SndTypIx(SenderCntrl_Indx) = TypeSenderEnum.PercType

                    End If

                    Rfrsh_Snd2_ValLbl()


            End Select

        End If
    End Sub

    ''' <summary>
    ''' Sender 3 version of the type selection, with the same index ranges, writing to SndTypIx(2).
    ''' </summary>
    Private Sub CmbBx_Snd3_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd3.SelectedIndexChanged
        If AllEvntEnb Then
            Dim SenderCntrl_Indx As Integer = 2

            Dim CmbBx_Snd_SndTyp_Indx As Integer = CmbBx_SndTyp_Snd3.SelectedIndex
            Select Case CmbBx_Snd_SndTyp_Indx
                Case 0 'Disabled
                    GrpBx_Alrm_Snd3.Enabled = False
                    GrpBx_Str_Snd3.Enabled = False
                    GrpBx_AlrmLvl_Snd3.Enabled = False
                    MskdTxtBx_SndName_Snd3.Enabled = False
                    Btn_GrphEdit_Snd3.Enabled = False
                    CmbBx_InpTyp_Snd3.Enabled = False

                    CmbBx_InpTyp_Snd3.Items.Clear()
                Case Else
                    GrpBx_Alrm_Snd3.Enabled = True
                    GrpBx_Str_Snd3.Enabled = True
                    GrpBx_AlrmLvl_Snd3.Enabled = True

                    If CmbBx_Snd_SndTyp_Indx >= 13 Then
                        MskdTxtBx_SndName_Snd3.Enabled = True
                    Else
                        MskdTxtBx_SndName_Snd3.Enabled = False
                    End If

                    Btn_GrphEdit_Snd3.Enabled = True
                    CmbBx_InpTyp_Snd3.Enabled = True

                    If CmbBx_Snd_SndTyp_Indx < 3 Or CmbBx_Snd_SndTyp_Indx = 13 Then 'Pressure
                        CmbBx_InpTyp_Snd3.Items.Clear()
                        CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray())
                        CmbBx_InpTyp_Snd3.SelectedIndex = 0
                        'Keep track of all sender types
                        objSenderChart_Glb.SndTypIx(SenderCntrl_Indx) = TypeSenderEnum.PresType

                    ElseIf (CmbBx_Snd_SndTyp_Indx < 5 And CmbBx_Snd_SndTyp_Indx > 2) Or (CmbBx_Snd_SndTyp_Indx > 6 And CmbBx_Snd_SndTyp_Indx < 13) Or CmbBx_Snd_SndTyp_Indx = 14 Then 'Temperature
                        CmbBx_InpTyp_Snd3.Items.Clear()
                        CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray())
                        CmbBx_InpTyp_Snd3.SelectedIndex = 0
                        'Keep track of all sender types
                        objSenderChart_Glb.SndTypIx(SenderCntrl_Indx) = TypeSenderEnum.TempType

                    ElseIf (CmbBx_Snd_SndTyp_Indx < 7 And CmbBx_Snd_SndTyp_Indx > 4) Or CmbBx_Snd_SndTyp_Indx = 15 Then 'Percentage
                        CmbBx_InpTyp_Snd3.Items.Clear()
                        CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray())
                        CmbBx_InpTyp_Snd3.SelectedIndex = 0
                        'Keep track of all sender types
                        objSenderChart_Glb.SndTypIx(SenderCntrl_Indx) = TypeSenderEnum.PercType

                    End If

                    Rfrsh_Snd3_ValLbl()

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Handles a new input type for sender 1, which uses chart index 0. SelectedItem must not be
    ''' Nothing here, since calling ToString on it would throw.
    ''' </summary>
    Private Sub CmbBx_Snd1_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd1.SelectedIndexChanged
        If AllEvntEnb Then
            Dim ChartIndex As Integer = 0
            ' The "---" entry skips the table lookup, so the previously set sender table stays in
            ' place.
            If Not CmbBx_InpTyp_Snd1.SelectedItem.ToString = "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd1.SelectedItem.ToString, ChartIndex)

            End If
            ' Runs even for "---", so the control maximums for chart 0 are recomputed on every
            ' selection.
            SetMaxValSndCntrl(ChartIndex)

        End If
    End Sub

    ''' <summary>
    ''' Sender 2 input-type handler, using chart index 1, with the same "---" rule.
    ''' </summary>
    Private Sub CmbBx_Snd2_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd2.SelectedIndexChanged
        If AllEvntEnb Then
            Dim ChartIndex As Integer = 1
            If Not CmbBx_InpTyp_Snd2.SelectedItem.ToString = "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd2.SelectedItem.ToString, ChartIndex)

            End If
            SetMaxValSndCntrl(ChartIndex)

        End If
    End Sub

    ''' <summary>
    ''' Sender 3 input-type handler, using chart index 2, with the same "---" rule.
    ''' </summary>
    Private Sub CmbBx_Snd3_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd3.SelectedIndexChanged
        If AllEvntEnb Then
            Dim ChartIndex As Integer = 2
            If Not CmbBx_InpTyp_Snd3.SelectedItem.ToString = "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd3.SelectedItem.ToString, ChartIndex)

            End If
            SetMaxValSndCntrl(ChartIndex)

        End If
    End Sub
#End Region


End Class
End Namespace
