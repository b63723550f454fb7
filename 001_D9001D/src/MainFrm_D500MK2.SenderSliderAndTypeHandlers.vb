' Keeps each sender's four alarm thresholds (low alarm, low warning, high warning, high alarm) in
' step across three controls: a NumericUpDown, a TrackBar that holds the value in tenths, and a
' label whose text comes from CnvrtUnitToUnitStr. A track bar scroll writes its value divided by
' ten into the matching numeric box. That box's ValueChanged handler, shown here for senders 7 and
' 8, then refreshes the label and bar and pushes the other thresholds so they stay ordered. The
' sender-type combo handlers enable or disable that sender's controls, refill its input-type combo
' from one of three string lists, and store a category 0, 1 or 2 in objSenderChart_Glb.SndTypIx at
' the sender's zero-based slot, which the threshold handlers pass to CnvrtUnitToUnitStr. Every
' handler here does nothing while AllEvntEnb is False, so values set from code with the flag off
' run none of this logic.
Imports System.IO.Ports
Imports System.Xml.Serialization
Imports System.Timers
Imports System.Windows.Forms.DataVisualization.Charting
Imports DK
Imports DKBR
Imports DKDB
Imports DKNET
Imports DKPL
Imports DKPR
Imports DK_MultiControls
Imports CTRV = DK.D500K.CtrlValues
Imports CSetup = DK.D500K.ChartSetup
Imports CMain = DK.D500K.MainChart
Imports DK.D500K.ChartBase
Imports DK.SysConst
Imports DK.D500K.MainChart.D500KMC

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles all four threshold boxes of sender 7 and picks the branch by the sending control's
    ''' Name, so the string literals must match the designer names exactly or no branch runs. Each
    ''' branch shows the new value, moves the matching track bar, then moves any threshold on the
    ''' wrong side by fixed steps of 0.1 so that low alarm &lt; low warning &lt; high warning &lt;
    ''' high alarm holds.
    ''' </summary>
    Private Sub NumUpDwn_Snd7_ValueChanged(sender As Object, e As System.EventArgs) _
        Handles NumUpDwn_LowAlrm_Snd7.ValueChanged, NumUpDwn_HighWarn_Snd7.ValueChanged,
        NumUpDwn_LowWarn_Snd7.ValueChanged, NumUpDwn_HighAlrm_Snd7.ValueChanged
        ' With AllEvntEnb False the handler ends at once, so code can load the four boxes in any
        ' order without the ordering pushes below rewriting them.
        If AllEvntEnb Then
            Dim Fo_Snd7 As NumericUpDown = DirectCast(sender, NumericUpDown)
            ' NumericUpDown.Value is a Decimal; it is widened to Double here, and the offset sums
            ' below are converted back on assignment.
            Dim otpt As Double = Fo_Snd7.Value
            Dim Fo_Name As String = Fo_Snd7.Name
            If (Fo_Name = "NumUpDwn_LowAlrm_Snd7") Then
                Lbl_Val_LowAlrm_Snd7.Text = CnvrtUnitToUnitStr(otpt, objSenderChart_Glb.SndTypIx(6))
                ' The track bar works in whole tenths, and Math.Round rounds halves to even: 2.25
                ' gives 22.5, which rounds to 22, while 2.75 gives 27.5, which rounds to 28. A
                ' result outside the bar's Minimum..Maximum raises ArgumentOutOfRangeException.
                TrckBr_LowAlrm_Snd7.Value = Math.Round(otpt * 10, 0)
                ' Each push writes a box whose own ValueChanged re-enters this handler while
                ' AllEvntEnb is still True, so changes cascade and later tests read the values
                ' left by earlier ones. For example, setting low alarm to 5.0 while the others are
                ' 4.0, 4.5 and 6.0 lifts low warning to 5.1, whose pass lifts high warning to 5.2;
                ' back here 5.0 is below both 5.2 and 6.0, leaving 5.0, 5.1, 5.2, 6.0.
                If (otpt >= NumUpDwn_LowWarn_Snd7.Value) Then : NumUpDwn_LowWarn_Snd7.Value = otpt + 0.1 : End If
                If (otpt >= NumUpDwn_HighWarn_Snd7.Value) Then : NumUpDwn_HighWarn_Snd7.Value = otpt + 0.2 : End If
                If (otpt >= NumUpDwn_HighAlrm_Snd7.Value) Then : NumUpDwn_HighAlrm_Snd7.Value = otpt + 0.3 : End If

            ElseIf (Fo_Name = "NumUpDwn_LowWarn_Snd7") Then
                Lbl_Val_LowWarn_Snd7.Text = CnvrtUnitToUnitStr(otpt, objSenderChart_Glb.SndTypIx(6))
                TrckBr_LowWarn_Snd7.Value = Math.Round(otpt * 10, 0)
                If (otpt >= NumUpDwn_HighWarn_Snd7.Value) Then : NumUpDwn_HighWarn_Snd7.Value = otpt + 0.1 : End If
                If (otpt >= NumUpDwn_HighAlrm_Snd7.Value) Then : NumUpDwn_HighAlrm_Snd7.Value = otpt + 0.2 : End If
                ' A middle threshold pushes both ways: the higher ones up by 0.1 and 0.2, and low
                ' alarm down by 0.1 when it is not strictly below.
                If (otpt <= NumUpDwn_LowAlrm_Snd7.Value) Then : NumUpDwn_LowAlrm_Snd7.Value = otpt - 0.1 : End If

            ElseIf (Fo_Name = "NumUpDwn_HighWarn_Snd7") Then
                Lbl_Val_HighWarn_Snd7.Text = CnvrtUnitToUnitStr(otpt, objSenderChart_Glb.SndTypIx(6))
                TrckBr_HighWarn_Snd7.Value = Math.Round(otpt * 10, 0)
                ' Equal values count as a clash because the tests use >= and <=, so setting high
                ' warning exactly to high alarm still lifts high alarm to 0.1 above it.
                If (otpt >= NumUpDwn_HighAlrm_Snd7.Value) Then : NumUpDwn_HighAlrm_Snd7.Value = otpt + 0.1 : End If
                If (otpt <= NumUpDwn_LowWarn_Snd7.Value) Then : NumUpDwn_LowWarn_Snd7.Value = otpt - 0.1 : End If
                If (otpt <= NumUpDwn_LowAlrm_Snd7.Value) Then : NumUpDwn_LowAlrm_Snd7.Value = otpt - 0.2 : End If

            ElseIf (Fo_Name = "NumUpDwn_HighAlrm_Snd7") Then
                Lbl_Val_HighAlrm_Snd7.Text = CnvrtUnitToUnitStr(otpt, objSenderChart_Glb.SndTypIx(6))
                TrckBr_HighAlrm_Snd7.Value = Math.Round(otpt * 10, 0)
                ' The top threshold only pushes downwards, leaving each lower box 0.1, 0.2 or 0.3
                ' below the new value when it was not already below it. A push under a box's
                ' Minimum raises ArgumentOutOfRangeException from NumericUpDown.
                If (otpt <= NumUpDwn_HighWarn_Snd7.Value) Then : NumUpDwn_HighWarn_Snd7.Value = otpt - 0.1 : End If
                If (otpt <= NumUpDwn_LowWarn_Snd7.Value) Then : NumUpDwn_LowWarn_Snd7.Value = otpt - 0.2 : End If
                If (otpt <= NumUpDwn_LowAlrm_Snd7.Value) Then : NumUpDwn_LowAlrm_Snd7.Value = otpt - 0.3 : End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same ordering logic for sender 8's four boxes, with SndTypIx(7) as the category slot used to
    ''' format the labels.
    ''' </summary>
    Private Sub NumUpDwn_Snd8_ValueChanged(sender As Object, e As System.EventArgs) _
        Handles NumUpDwn_LowAlrm_Snd8.ValueChanged, NumUpDwn_HighWarn_Snd8.ValueChanged,
        NumUpDwn_LowWarn_Snd8.ValueChanged, NumUpDwn_HighAlrm_Snd8.ValueChanged
        ' The same AllEvntEnb gate applies, so with the flag off none of sender 8's boxes push
        ' each other.
        If AllEvntEnb Then
            Dim Fo_Snd8 As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim otpt As Double = Fo_Snd8.Value
            Dim Fo_Name As String = Fo_Snd8.Name
            If (Fo_Name = "NumUpDwn_LowAlrm_Snd8") Then
                Lbl_Val_LowAlrm_Snd8.Text = CnvrtUnitToUnitStr(otpt, objSenderChart_Glb.SndTypIx(7))
                TrckBr_LowAlrm_Snd8.Value = Math.Round(otpt * 10, 0)
                ' As for sender 7, each push re-enters this handler for the pushed box, so one
                ' edit can ripple through all three others.
                If (otpt >= NumUpDwn_LowWarn_Snd8.Value) Then : NumUpDwn_LowWarn_Snd8.Value = otpt + 0.1 : End If
                If (otpt >= NumUpDwn_HighWarn_Snd8.Value) Then : NumUpDwn_HighWarn_Snd8.Value = otpt + 0.2 : End If
                If (otpt >= NumUpDwn_HighAlrm_Snd8.Value) Then : NumUpDwn_HighAlrm_Snd8.Value = otpt + 0.3 : End If

            ElseIf (Fo_Name = "NumUpDwn_LowWarn_Snd8") Then
                Lbl_Val_LowWarn_Snd8.Text = CnvrtUnitToUnitStr(otpt, objSenderChart_Glb.SndTypIx(7))
                TrckBr_LowWarn_Snd8.Value = Math.Round(otpt * 10, 0)
                If (otpt >= NumUpDwn_HighWarn_Snd8.Value) Then : NumUpDwn_HighWarn_Snd8.Value = otpt + 0.1 : End If
                If (otpt >= NumUpDwn_HighAlrm_Snd8.Value) Then : NumUpDwn_HighAlrm_Snd8.Value = otpt + 0.2 : End If
                If (otpt <= NumUpDwn_LowAlrm_Snd8.Value) Then : NumUpDwn_LowAlrm_Snd8.Value = otpt - 0.1 : End If

            ElseIf (Fo_Name = "NumUpDwn_HighWarn_Snd8") Then
                Lbl_Val_HighWarn_Snd8.Text = CnvrtUnitToUnitStr(otpt, objSenderChart_Glb.SndTypIx(7))
                TrckBr_HighWarn_Snd8.Value = Math.Round(otpt * 10, 0)
                If (otpt >= NumUpDwn_HighAlrm_Snd8.Value) Then : NumUpDwn_HighAlrm_Snd8.Value = otpt + 0.1 : End If
                If (otpt <= NumUpDwn_LowWarn_Snd8.Value) Then : NumUpDwn_LowWarn_Snd8.Value = otpt - 0.1 : End If
                If (otpt <= NumUpDwn_LowAlrm_Snd8.Value) Then : NumUpDwn_LowAlrm_Snd8.Value = otpt - 0.2 : End If

            ElseIf (Fo_Name = "NumUpDwn_HighAlrm_Snd8") Then
                Lbl_Val_HighAlrm_Snd8.Text = CnvrtUnitToUnitStr(otpt, objSenderChart_Glb.SndTypIx(7))
                TrckBr_HighAlrm_Snd8.Value = Math.Round(otpt * 10, 0)
                If (otpt <= NumUpDwn_HighWarn_Snd8.Value) Then : NumUpDwn_HighWarn_Snd8.Value = otpt - 0.1 : End If
                If (otpt <= NumUpDwn_LowWarn_Snd8.Value) Then : NumUpDwn_LowWarn_Snd8.Value = otpt - 0.2 : End If
                ' Low alarm is the last one checked, so by then the higher boxes have already been
                ' moved and any cascade they caused has finished.
                If (otpt <= NumUpDwn_LowAlrm_Snd8.Value) Then : NumUpDwn_LowAlrm_Snd8.Value = otpt - 0.3 : End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Maps a scroll of any of sender 1's four bars back to its numeric box by dividing by ten, so
    ''' bar value 37 becomes 3.7. Setting the box raises its ValueChanged, so the box's handler then
    ''' does any label update and ordering. The box's own Minimum and Maximum limit the result.
    ''' </summary>
    Private Sub TrckBr_Snd1_Scroll(sender As Object, e As System.EventArgs) _
        Handles TrckBr_LowAlrm_Snd1.Scroll, TrckBr_LowWarn_Snd1.Scroll,
        TrckBr_HighWarn_Snd1.Scroll, TrckBr_HighAlrm_Snd1.Scroll
        If AllEvntEnb Then
            Dim Tb1 As TrackBar = DirectCast(sender, TrackBar)
            Dim otpt As Double = Tb1.Value
            Dim Tb1_Name As String = Tb1.Name
            If (Tb1_Name = "TrckBr_LowAlrm_Snd1") Then
                ' NumericUpDown raises ValueChanged only when the value actually changes, so a
                ' scroll that lands on the current tenth starts no cascade.
                NumUpDwn_LowAlrm_Snd1.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_LowWarn_Snd1") Then
                NumUpDwn_LowWarn_Snd1.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_HighWarn_Snd1") Then
                NumUpDwn_HighWarn_Snd1.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_HighAlrm_Snd1") Then
                NumUpDwn_HighAlrm_Snd1.Value = otpt / 10
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sender 2's bars, mapped to its boxes by the same divide-by-ten rule.
    ''' </summary>
    Private Sub TrckBr_Snd2_Scroll(sender As Object, e As System.EventArgs) _
        Handles TrckBr_LowAlrm_Snd2.Scroll, TrckBr_LowWarn_Snd2.Scroll,
        TrckBr_HighWarn_Snd2.Scroll, TrckBr_HighAlrm_Snd2.Scroll
        If AllEvntEnb Then
            Dim Tb1 As TrackBar = DirectCast(sender, TrackBar)
            Dim otpt As Double = Tb1.Value
            Dim Tb1_Name As String = Tb1.Name
            If (Tb1_Name = "TrckBr_LowAlrm_Snd2") Then
                NumUpDwn_LowAlrm_Snd2.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_LowWarn_Snd2") Then
                NumUpDwn_LowWarn_Snd2.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_HighWarn_Snd2") Then
                NumUpDwn_HighWarn_Snd2.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_HighAlrm_Snd2") Then
                NumUpDwn_HighAlrm_Snd2.Value = otpt / 10
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sender 3's bars, mapped to its boxes by the same divide-by-ten rule.
    ''' </summary>
    Private Sub TrckBr_Snd3_Scroll(sender As Object, e As System.EventArgs) _
        Handles TrckBr_LowAlrm_Snd3.Scroll, TrckBr_LowWarn_Snd3.Scroll,
        TrckBr_HighWarn_Snd3.Scroll, TrckBr_HighAlrm_Snd3.Scroll
        If AllEvntEnb Then
            Dim Tb1 As TrackBar = DirectCast(sender, TrackBar)
            Dim otpt As Double = Tb1.Value
            Dim Tb1_Name As String = Tb1.Name
            If (Tb1_Name = "TrckBr_LowAlrm_Snd3") Then
                NumUpDwn_LowAlrm_Snd3.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_LowWarn_Snd3") Then
                NumUpDwn_LowWarn_Snd3.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_HighWarn_Snd3") Then
                NumUpDwn_HighWarn_Snd3.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_HighAlrm_Snd3") Then
                NumUpDwn_HighAlrm_Snd3.Value = otpt / 10
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sender 4's bars, mapped to its boxes by the same divide-by-ten rule.
    ''' </summary>
    Private Sub TrckBr_Snd4_Scroll(sender As Object, e As System.EventArgs) _
        Handles TrckBr_LowAlrm_Snd4.Scroll, TrckBr_LowWarn_Snd4.Scroll,
        TrckBr_HighWarn_Snd4.Scroll, TrckBr_HighAlrm_Snd4.Scroll
        If AllEvntEnb Then
            Dim Tb1 As TrackBar = DirectCast(sender, TrackBar)
            Dim otpt As Double = Tb1.Value
            Dim Tb1_Name As String = Tb1.Name
            If (Tb1_Name = "TrckBr_LowAlrm_Snd4") Then
                NumUpDwn_LowAlrm_Snd4.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_LowWarn_Snd4") Then
                NumUpDwn_LowWarn_Snd4.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_HighWarn_Snd4") Then
                NumUpDwn_HighWarn_Snd4.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_HighAlrm_Snd4") Then
                NumUpDwn_HighAlrm_Snd4.Value = otpt / 10
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sender 5's bars, mapped to its boxes by the same divide-by-ten rule.
    ''' </summary>
    Private Sub TrckBr_Snd5_Scroll(sender As Object, e As System.EventArgs) _
        Handles TrckBr_LowAlrm_Snd5.Scroll, TrckBr_LowWarn_Snd5.Scroll,
        TrckBr_HighWarn_Snd5.Scroll, TrckBr_HighAlrm_Snd5.Scroll
        If AllEvntEnb Then
            Dim Tb1 As TrackBar = DirectCast(sender, TrackBar)
            Dim otpt As Double = Tb1.Value
            Dim Tb1_Name As String = Tb1.Name
            If (Tb1_Name = "TrckBr_LowAlrm_Snd5") Then
                NumUpDwn_LowAlrm_Snd5.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_LowWarn_Snd5") Then
                NumUpDwn_LowWarn_Snd5.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_HighWarn_Snd5") Then
                NumUpDwn_HighWarn_Snd5.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_HighAlrm_Snd5") Then
                NumUpDwn_HighAlrm_Snd5.Value = otpt / 10
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sender 6's bars, mapped to its boxes by the same divide-by-ten rule.
    ''' </summary>
    Private Sub TrckBr_Snd6_Scroll(sender As Object, e As System.EventArgs) _
        Handles TrckBr_LowAlrm_Snd6.Scroll, TrckBr_LowWarn_Snd6.Scroll,
        TrckBr_HighWarn_Snd6.Scroll, TrckBr_HighAlrm_Snd6.Scroll
        If AllEvntEnb Then
            Dim Tb1 As TrackBar = DirectCast(sender, TrackBar)
            Dim otpt As Double = Tb1.Value
            Dim Tb1_Name As String = Tb1.Name
            If (Tb1_Name = "TrckBr_LowAlrm_Snd6") Then
                NumUpDwn_LowAlrm_Snd6.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_LowWarn_Snd6") Then
                NumUpDwn_LowWarn_Snd6.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_HighWarn_Snd6") Then
                NumUpDwn_HighWarn_Snd6.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_HighAlrm_Snd6") Then
                NumUpDwn_HighAlrm_Snd6.Value = otpt / 10
            End If
        End If
    End Sub
    ''' <summary>
    ''' For sender 7, the box written here is handled by NumUpDwn_Snd7_ValueChanged, which sets this
    ''' bar back to Math.Round of the value times ten. After a scroll that gives the same integer
    ''' (37, then 3.7, then 37), so the bar does not jump. Assigning TrackBar.Value raises
    ''' ValueChanged but not Scroll, so this handler is not re-entered.
    ''' </summary>
    Private Sub TrckBr_Snd7_Scroll(sender As Object, e As System.EventArgs) _
        Handles TrckBr_LowAlrm_Snd7.Scroll, TrckBr_LowWarn_Snd7.Scroll,
        TrckBr_HighWarn_Snd7.Scroll, TrckBr_HighAlrm_Snd7.Scroll
        If AllEvntEnb Then
            Dim Tb1 As TrackBar = DirectCast(sender, TrackBar)
            Dim otpt As Double = Tb1.Value
            Dim Tb1_Name As String = Tb1.Name
            If (Tb1_Name = "TrckBr_LowAlrm_Snd7") Then
                NumUpDwn_LowAlrm_Snd7.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_LowWarn_Snd7") Then
                NumUpDwn_LowWarn_Snd7.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_HighWarn_Snd7") Then
                NumUpDwn_HighWarn_Snd7.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_HighAlrm_Snd7") Then
                NumUpDwn_HighAlrm_Snd7.Value = otpt / 10
            End If
        End If
    End Sub
    ''' <summary>
    ''' For sender 8, pushes from the ordering rules move the other boxes and, through the same box
    ''' handler, their bars, without raising Scroll on those bars.
    ''' </summary>
    Private Sub TrckBr_Snd8_Scroll(sender As Object, e As System.EventArgs) _
        Handles TrckBr_LowAlrm_Snd8.Scroll, TrckBr_LowWarn_Snd8.Scroll,
        TrckBr_HighWarn_Snd8.Scroll, TrckBr_HighAlrm_Snd8.Scroll
        If AllEvntEnb Then
            Dim Tb1 As TrackBar = DirectCast(sender, TrackBar)
            Dim otpt As Double = Tb1.Value
            Dim Tb1_Name As String = Tb1.Name
            If (Tb1_Name = "TrckBr_LowAlrm_Snd8") Then
                ' Bar 0 gives 0.0, which can push the three higher boxes up to 0.1, 0.2 and 0.3 if
                ' they sat at zero.
                NumUpDwn_LowAlrm_Snd8.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_LowWarn_Snd8") Then
                NumUpDwn_LowWarn_Snd8.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_HighWarn_Snd8") Then
                NumUpDwn_HighWarn_Snd8.Value = otpt / 10
            ElseIf (Tb1_Name = "TrckBr_HighAlrm_Snd8") Then
                NumUpDwn_HighAlrm_Snd8.Value = otpt / 10
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reacts to sender 1's type choice. Index 0 switches the sender's editing controls off. Any
    ''' other index switches them on, picks one of three input-type lists, records category 0, 1 or
    ''' 2 in objSenderChart_Glb.SndTypIx(0), and then refreshes the value labels.
    ''' </summary>
    Private Sub CmbBx_Snd1_SndTyp_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles _
        CmbBx_SndTyp_Snd1.SelectedIndexChanged
        If AllEvntEnb Then
            ' Zero-based slot of sender 1 in SndTypIx. The handlers for senders 2 to 4 use 1 to 3,
            ' matching SndTypIx(6) for sender 7 above.
            Dim Sndr_Ix As Integer = 0
            Dim CmbxIx As Integer = CmbBx_SndTyp_Snd1.SelectedIndex
            ' Index 0 empties the input-type list but leaves SndTypIx as it was and skips the
            ' label refresh.
            If (CmbxIx = 0) Then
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
                ' The name box opens only for indexes 13 and above; lower indexes lock it.
                If (CmbxIx >= 13) Then
                    MskdTxtBx_SndName_Snd1.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd1.Enabled = False
                End If
                Btn_GrphEdit_Snd1.Enabled = True
                CmbBx_InpTyp_Snd1.Enabled = True
                ' The index ranges decide the category: 1, 2 and 13 take SndPresTypeStrXML and 0;
                ' 3, 4, 7 to 12 and 14 take SndTempTypeStrXML and 1; 5, 6 and 15 take
                ' SndPercTypeStrXML and 2. A SelectedIndex of -1, which the combo reports when
                ' nothing is selected, also lands here since -1 < 3. An index above 15 matches no
                ' branch and keeps the old list and category.
                If ((CmbxIx < 3) Or (CmbxIx = 13)) Then
                    ' Clearing first keeps only the new strings; setting SelectedIndex to 0
                    ' afterwards needs that list to hold at least one item.
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray)
                    ' Selecting item 0 raises the input-type combo's SelectedIndexChanged while
                    ' AllEvntEnb is still True, before SndTypIx is written on the next line.
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(Sndr_Ix) = 0
                ElseIf (((CmbxIx < 5) And (CmbxIx > 2)) Or ((CmbxIx > 6) And (CmbxIx < 13)) Or (CmbxIx = 14)) Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(Sndr_Ix) = 1
                ElseIf (((CmbxIx < 7) And (CmbxIx > 4)) Or (CmbxIx = 15)) Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(Sndr_Ix) = 2
                End If
                ' Runs after SndTypIx is written, so the refresh sees the new category.
                Call Rfrsh_Snd1_ValLbl()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sender 2 version of the type handler, writing SndTypIx(1) and calling Rfrsh_Snd2_ValLbl.
    ''' </summary>
    Private Sub CmbBx_Snd2_SndTyp_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles _
        CmbBx_SndTyp_Snd2.SelectedIndexChanged
        If AllEvntEnb Then
            ' Slot 1 must stay aligned with the sender number minus one, or the category lands on
            ' another sender.
            Dim Sndr_Ix As Integer = 1
            Dim CmbxIx As Integer = CmbBx_SndTyp_Snd2.SelectedIndex
            If (CmbxIx = 0) Then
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
                If (CmbxIx >= 13) Then
                    MskdTxtBx_SndName_Snd2.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd2.Enabled = False
                End If
                Btn_GrphEdit_Snd2.Enabled = True
                CmbBx_InpTyp_Snd2.Enabled = True
                If ((CmbxIx < 3) Or (CmbxIx = 13)) Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(Sndr_Ix) = 0
                ElseIf (((CmbxIx < 5) And (CmbxIx > 2)) Or ((CmbxIx > 6) And (CmbxIx < 13)) Or (CmbxIx = 14)) Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(Sndr_Ix) = 1
                ElseIf (((CmbxIx < 7) And (CmbxIx > 4)) Or (CmbxIx = 15)) Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(Sndr_Ix) = 2
                End If
                Call Rfrsh_Snd2_ValLbl()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sender 3 version of the type handler, writing SndTypIx(2).
    ''' </summary>
    Private Sub CmbBx_Snd3_SndTyp_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles _
        CmbBx_SndTyp_Snd3.SelectedIndexChanged
        If AllEvntEnb Then
            Dim Sndr_Ix As Integer = 2
            Dim CmbxIx As Integer = CmbBx_SndTyp_Snd3.SelectedIndex
            If (CmbxIx = 0) Then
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
                If (CmbxIx >= 13) Then
                    MskdTxtBx_SndName_Snd3.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd3.Enabled = False
                End If
                Btn_GrphEdit_Snd3.Enabled = True
                CmbBx_InpTyp_Snd3.Enabled = True
                If ((CmbxIx < 3) Or (CmbxIx = 13)) Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(Sndr_Ix) = 0
                ElseIf (((CmbxIx < 5) And (CmbxIx > 2)) Or ((CmbxIx > 6) And (CmbxIx < 13)) Or (CmbxIx = 14)) Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(Sndr_Ix) = 1
                ElseIf (((CmbxIx < 7) And (CmbxIx > 4)) Or (CmbxIx = 15)) Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(Sndr_Ix) = 2
                End If
                Call Rfrsh_Snd3_ValLbl()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sender 4 version of the type handler, writing SndTypIx(3).
    ''' </summary>
    Private Sub CmbBx_Snd4_SndTyp_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles _
        CmbBx_SndTyp_Snd4.SelectedIndexChanged
        If AllEvntEnb Then
            Dim Sndr_Ix As Integer = 3
            Dim CmbxIx As Integer = CmbBx_SndTyp_Snd4.SelectedIndex
            If (CmbxIx = 0) Then
                GrpBx_Alrm_Snd4.Enabled = False
                GrpBx_Str_Snd4.Enabled = False
                GrpBx_AlrmLvl_Snd4.Enabled = False
                MskdTxtBx_SndName_Snd4.Enabled = False
                Btn_GrphEdit_Snd4.Enabled = False
                CmbBx_InpTyp_Snd4.Enabled = False
                CmbBx_InpTyp_Snd4.Items.Clear()

            Else
                GrpBx_Alrm_Snd4.Enabled = True
                GrpBx_Str_Snd4.Enabled = True
                GrpBx_AlrmLvl_Snd4.Enabled = True
                If (CmbxIx >= 13) Then
                    MskdTxtBx_SndName_Snd4.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd4.Enabled = False
                End If
                Btn_GrphEdit_Snd4.Enabled = True
                CmbBx_InpTyp_Snd4.Enabled = True
                If ((CmbxIx < 3) Or (CmbxIx = 13)) Then
                    CmbBx_InpTyp_Snd4.Items.Clear()
                    CmbBx_InpTyp_Snd4.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd4.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(Sndr_Ix) = 0
                ElseIf (((CmbxIx < 5) And (CmbxIx > 2)) Or ((CmbxIx > 6) And (CmbxIx < 13)) Or (CmbxIx = 14)) Then
                    CmbBx_InpTyp_Snd4.Items.Clear()
                    CmbBx_InpTyp_Snd4.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd4.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(Sndr_Ix) = 1
                ElseIf (((CmbxIx < 7) And (CmbxIx > 4)) Or (CmbxIx = 15)) Then
                    CmbBx_InpTyp_Snd4.Items.Clear()
                    CmbBx_InpTyp_Snd4.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd4.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(Sndr_Ix) = 2
                End If
                ' Reached for every non-zero index, including one above 15 that left the list and
                ' category unchanged.
                Call Rfrsh_Snd4_ValLbl()
            End If
        End If
    End Sub
End Class
End Namespace
