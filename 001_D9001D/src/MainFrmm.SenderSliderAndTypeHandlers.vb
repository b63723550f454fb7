' Keeps each sender's four limit controls (low alarm, low warning, high warning, high alarm) in
' step across NumericUpDown spinners, TrackBars and value labels, and sets up a sender's inputs
' when its type is chosen. Track bars hold tenths as integers, so a scroll writes Value/10 into
' the matching spinner. The spinner handlers for senders 7 and 8 write Value*10 back, refresh the
' label through CnvrtUnitToUnitStr and push the neighbouring limits apart. The type combo handlers
' for senders 1 to 4 enable or disable the sender's controls, fill its input-type list from one of
' three lists, and store a category code 0, 1 or 2 in objSenderChart_Glb.SndTypIx, the array the
' spinner handlers read. Every handler does nothing while AllEvntEnb is False.
Imports D9001D.MBClass
Imports D9001D.MBLangClass
Imports D9001D.MBVariable

Imports D9001D.FileLoadSave
Imports D9001D.CommProtocolMB
Imports D9001D.MainControlModule
Imports D9001D.IOAdrMap
Imports D9001D.SerialPortModul
Imports D9001D.MeasAppVar
Imports D9001D.ChartClass
Imports D9001D.ReportClass
Imports D9001D.Info_xml

Imports System.IO.Ports
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Drawing.Printing
Imports Microsoft.Win32

Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form


#Region "Form Snd1"

    ''' <summary>
    ''' One handler serves all four sender-7 spinners, so pushing a neighbour's value re-enters this
    ''' same method for that neighbour, and the pushes cascade until the order low alarm &lt; low
    ''' warning &lt; high warning &lt; high alarm holds again. Example: with 4.0, 4.5, 6.0 above it,
    ''' raising low alarm to 5.0 sets low warning to 5.1. That nested call sets high warning to 5.2.
    ''' Back in the outer call, 5.0 is no longer &gt;= 5.2 and 6.0 stays, which leaves 5.0, 5.1,
    ''' 5.2, 6.0.
    ''' </summary>
    Private Sub NumUpDwn_Snd7_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_LowAlrm_Snd7.ValueChanged,
        NumUpDwn_LowWarn_Snd7.ValueChanged,
        NumUpDwn_HighWarn_Snd7.ValueChanged,
        NumUpDwn_HighAlrm_Snd7.ValueChanged

        ' While the flag is False, setting these spinners in code changes only their own value,
        ' with no label, track bar or neighbour updates.
        If AllEvntEnb Then
            ' The Handles list names only NumericUpDown controls, so the cast holds for every
            ' event routed here.
            Dim SenderNumUpDwn As NumericUpDown = CType(sender, NumericUpDown)

            ' Value is Decimal; the Double copy is what the unit conversion, the track bar scaling
            ' and the comparisons below use.
            Dim ValueDbl As Double = Convert.ToDouble(SenderNumUpDwn.Value)
            ' The branch is picked by comparing the control's Name to literal strings, so renaming
            ' a control in the designer makes its events fall through every branch with no effect.
            Dim NameStr As String = CStr(SenderNumUpDwn.Name)

            If NameStr = "NumUpDwn_LowAlrm_Snd7" Then
                ' SndTypIx is zero-based, so index 6 belongs to sender 7; it holds the category
                ' code (0, 1 or 2) stored by the sender-type combo handlers.
                Lbl_Val_LowAlrm_Snd7.Text = CnvrtUnitToUnitStr(ValueDbl, objSenderChart_Glb.SndTypIx(6))
                ' CInt rounds to the nearest integer rather than truncating, so 2.3 * 10 evaluated
                ' as 22.999... still gives 23. TrackBar.Value throws outside Minimum..Maximum, so
                ' the bar's range must be ten times the spinner's.
                TrckBr_LowAlrm_Snd7.Value = CInt(ValueDbl * 10)

                ' Pushes up only when the other limit is not already above, stepping 0.1 per level
                ' so the limits stay distinct; a limit already higher is left alone.
                If ValueDbl >= Convert.ToDouble(NumUpDwn_LowWarn_Snd7.Value) Then
                    NumUpDwn_LowWarn_Snd7.Value = CDec(ValueDbl + 0.1)
                End If
                ' The 0.2 offset keeps high warning above the low warning that was just pushed to
                ' value + 0.1.
                If ValueDbl >= Convert.ToDouble(NumUpDwn_HighWarn_Snd7.Value) Then
                    NumUpDwn_HighWarn_Snd7.Value = CDec(ValueDbl + 0.2)
                End If
                ' NumericUpDown.Value throws outside its Minimum..Maximum, so the upper spinners'
                ' ranges must leave room for value + 0.3 when low alarm is near the top.
                If ValueDbl >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd7.Value) Then
                    NumUpDwn_HighAlrm_Snd7.Value = CDec(ValueDbl + 0.3)
                End If
            ElseIf NameStr = "NumUpDwn_LowWarn_Snd7" Then
                ' The low-warning branch is squeezed from both sides: the two upper limits go up
                ' and low alarm goes down.
                Lbl_Val_LowWarn_Snd7.Text = CnvrtUnitToUnitStr(ValueDbl, objSenderChart_Glb.SndTypIx(6))
                TrckBr_LowWarn_Snd7.Value = CInt(ValueDbl * 10)

                ' Example: low warning 7.0 against high warning 6.8 sets high warning to 7.1,
                ' whose own nested call then checks high alarm.
                If ValueDbl >= Convert.ToDouble(NumUpDwn_HighWarn_Snd7.Value) Then
                    NumUpDwn_HighWarn_Snd7.Value = CDec(ValueDbl + 0.1)
                End If
                If ValueDbl >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd7.Value) Then
                    NumUpDwn_HighAlrm_Snd7.Value = CDec(ValueDbl + 0.2)
                End If
                ' Uses <= here, so an equal low alarm is also pushed down to keep a strict 0.1
                ' gap.
                If ValueDbl <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd7.Value) Then
                    NumUpDwn_LowAlrm_Snd7.Value = CDec(ValueDbl - 0.1)
                End If
            ElseIf NameStr = "NumUpDwn_HighWarn_Snd7" Then
                ' High warning can move both neighbours: high alarm up by 0.1, and the two low
                ' limits down by 0.1 and 0.2.
                Lbl_Val_HighWarn_Snd7.Text = CnvrtUnitToUnitStr(ValueDbl, objSenderChart_Glb.SndTypIx(6))
                TrckBr_HighWarn_Snd7.Value = CInt(ValueDbl * 10)

                If ValueDbl >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd7.Value) Then
                    NumUpDwn_HighAlrm_Snd7.Value = CDec(ValueDbl + 0.1)
                End If
                ' Example: high warning set to 3.0 with low warning 3.4 and low alarm 2.0 makes
                ' low warning 2.9. The nested call leaves low alarm, since 2.9 > 2.0, and the
                ' check on the next line then finds 3.0 > 2.0 as well.
                If ValueDbl <= Convert.ToDouble(NumUpDwn_LowWarn_Snd7.Value) Then
                    NumUpDwn_LowWarn_Snd7.Value = CDec(ValueDbl - 0.1)
                End If
                If ValueDbl <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd7.Value) Then
                    NumUpDwn_LowAlrm_Snd7.Value = CDec(ValueDbl - 0.2)
                End If
            ElseIf NameStr = "NumUpDwn_HighAlrm_Snd7" Then
                ' High alarm is the top of the order, so this branch only pushes the three lower
                ' limits down.
                Lbl_Val_HighAlrm_Snd7.Text = CnvrtUnitToUnitStr(ValueDbl, objSenderChart_Glb.SndTypIx(6))
                TrckBr_HighAlrm_Snd7.Value = CInt(ValueDbl * 10)

                ' The offsets 0.1, 0.2 and 0.3 mirror the low-alarm branch; the lower spinners'
                ' Minimum must allow value - 0.3, or the Value setter throws.
                If ValueDbl <= Convert.ToDouble(NumUpDwn_HighWarn_Snd7.Value) Then
                    NumUpDwn_HighWarn_Snd7.Value = CDec(ValueDbl - 0.1)
                End If
                If ValueDbl <= Convert.ToDouble(NumUpDwn_LowWarn_Snd7.Value) Then
                    NumUpDwn_LowWarn_Snd7.Value = CDec(ValueDbl - 0.2)
                End If
                If ValueDbl <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd7.Value) Then
                    NumUpDwn_LowAlrm_Snd7.Value = CDec(ValueDbl - 0.3)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Works like the sender-7 handler, but reads SndTypIx(7) and drives the sender-8 label, track
    ''' bar and spinners; its pushes also re-enter this method through the shared Handles list.
    ''' </summary>
    Private Sub NumUpDwn_Snd8_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_LowAlrm_Snd8.ValueChanged,
        NumUpDwn_LowWarn_Snd8.ValueChanged,
        NumUpDwn_HighWarn_Snd8.ValueChanged,
        NumUpDwn_HighAlrm_Snd8.ValueChanged
        ' Gated by the same AllEvntEnb flag as every other handler here.
        If AllEvntEnb Then
            Dim SenderNumUpDwn As NumericUpDown = CType(sender, NumericUpDown)

            ' Decimal to Double for the scaling and comparisons; the tenths scale matches the 0.1
            ' push steps.
            Dim ValueDbl As Double = Convert.ToDouble(SenderNumUpDwn.Value)
            Dim NameStr As String = CStr(SenderNumUpDwn.Name)

            ' Dispatch by literal control name, the same as for sender 7.
            If NameStr = "NumUpDwn_LowAlrm_Snd8" Then
                ' Index 7 is the zero-based slot for sender 8 in SndTypIx.
                Lbl_Val_LowAlrm_Snd8.Text = CnvrtUnitToUnitStr(ValueDbl, objSenderChart_Glb.SndTypIx(7))
                ' Round-trips with TrckBr_Snd8_Scroll, which divides by 10.
                TrckBr_LowAlrm_Snd8.Value = CInt(ValueDbl * 10)

                ' Same ascending push: + 0.1, + 0.2 and + 0.3 for the three higher limits when
                ' they are not above this value.
                If ValueDbl >= Convert.ToDouble(NumUpDwn_LowWarn_Snd8.Value) Then
                    NumUpDwn_LowWarn_Snd8.Value = CDec(ValueDbl + 0.1)
                End If
                If ValueDbl >= Convert.ToDouble(NumUpDwn_HighWarn_Snd8.Value) Then
                    NumUpDwn_HighWarn_Snd8.Value = CDec(ValueDbl + 0.2)
                End If
                If ValueDbl >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd8.Value) Then
                    NumUpDwn_HighAlrm_Snd8.Value = CDec(ValueDbl + 0.3)
                End If
            ElseIf NameStr = "NumUpDwn_LowWarn_Snd8" Then
                ' Low warning raises high warning and high alarm, and lowers low alarm.
                Lbl_Val_LowWarn_Snd8.Text = CnvrtUnitToUnitStr(ValueDbl, objSenderChart_Glb.SndTypIx(7))
                TrckBr_LowWarn_Snd8.Value = CInt(ValueDbl * 10)

                If ValueDbl >= Convert.ToDouble(NumUpDwn_HighWarn_Snd8.Value) Then
                    NumUpDwn_HighWarn_Snd8.Value = CDec(ValueDbl + 0.1)
                End If
                If ValueDbl >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd8.Value) Then
                    NumUpDwn_HighAlrm_Snd8.Value = CDec(ValueDbl + 0.2)
                End If
                ' An equal low alarm is pushed to value - 0.1.
                If ValueDbl <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd8.Value) Then
                    NumUpDwn_LowAlrm_Snd8.Value = CDec(ValueDbl - 0.1)
                End If
            ElseIf NameStr = "NumUpDwn_HighWarn_Snd8" Then
                ' High warning raises high alarm by 0.1 and lowers both low limits by 0.1 and 0.2.
                Lbl_Val_HighWarn_Snd8.Text = CnvrtUnitToUnitStr(ValueDbl, objSenderChart_Glb.SndTypIx(7))
                TrckBr_HighWarn_Snd8.Value = CInt(ValueDbl * 10)

                If ValueDbl >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd8.Value) Then
                    NumUpDwn_HighAlrm_Snd8.Value = CDec(ValueDbl + 0.1)
                End If
                If ValueDbl <= Convert.ToDouble(NumUpDwn_LowWarn_Snd8.Value) Then
                    NumUpDwn_LowWarn_Snd8.Value = CDec(ValueDbl - 0.1)
                End If
                If ValueDbl <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd8.Value) Then
                    NumUpDwn_LowAlrm_Snd8.Value = CDec(ValueDbl - 0.2)
                End If
            ElseIf NameStr = "NumUpDwn_HighAlrm_Snd8" Then
                ' High alarm only pushes the three lower limits down, by 0.1, 0.2 and 0.3.
                Lbl_Val_HighAlrm_Snd8.Text = CnvrtUnitToUnitStr(ValueDbl, objSenderChart_Glb.SndTypIx(7))
                TrckBr_HighAlrm_Snd8.Value = CInt(ValueDbl * 10)

                If ValueDbl <= Convert.ToDouble(NumUpDwn_HighWarn_Snd8.Value) Then
                    NumUpDwn_HighWarn_Snd8.Value = CDec(ValueDbl - 0.1)
                End If
                If ValueDbl <= Convert.ToDouble(NumUpDwn_LowWarn_Snd8.Value) Then
                    NumUpDwn_LowWarn_Snd8.Value = CDec(ValueDbl - 0.2)
                End If
                ' This nested set re-enters the handler for low alarm, which then only refreshes
                ' its label and bar, since every limit is now above it.
                If ValueDbl <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd8.Value) Then
                    NumUpDwn_LowAlrm_Snd8.Value = CDec(ValueDbl - 0.3)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Turns a track bar position in tenths into the matching spinner value. Example: position 37
    ''' gives 3.7. Setting the spinner raises its ValueChanged event, so any handler bound to it
    ''' does the label update and limit ordering.
    ''' </summary>
    Private Sub TrckBr_Snd1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd1.Scroll,
         TrckBr_LowWarn_Snd1.Scroll,
         TrckBr_HighWarn_Snd1.Scroll,
         TrckBr_HighAlrm_Snd1.Scroll
        If AllEvntEnb Then
            ' Only TrackBars are listed in Handles, so the cast holds.
            Dim SenderTrckBr As TrackBar = CType(sender, TrackBar)
            ' The Integer position widens to Double so the division by 10 keeps its fraction.
            Dim ValueDbl As Double = SenderTrckBr.Value
            ' The branch is chosen by literal control name; a renamed bar would match none and do
            ' nothing.
            Dim NameStr As String = CStr(SenderTrckBr.Name)

            If NameStr = "TrckBr_LowAlrm_Snd1" Then
                ' CDec keeps the quotient as a Decimal such as 3.7; the spinner must be able to
                ' hold position / 10, or its Value setter throws.
                NumUpDwn_LowAlrm_Snd1.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_LowWarn_Snd1" Then
                NumUpDwn_LowWarn_Snd1.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_HighWarn_Snd1" Then
                NumUpDwn_HighWarn_Snd1.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_HighAlrm_Snd1" Then
                NumUpDwn_HighAlrm_Snd1.Value = CDec(ValueDbl / 10)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same position / 10 mapping for sender 2's four bars.
    ''' </summary>
    Private Sub TrckBr_Snd2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd2.Scroll,
        TrckBr_LowWarn_Snd2.Scroll,
        TrckBr_HighWarn_Snd2.Scroll,
        TrckBr_HighAlrm_Snd2.Scroll
        If AllEvntEnb Then
            Dim SenderTrckBr As TrackBar = CType(sender, TrackBar)
            Dim ValueDbl As Double = SenderTrckBr.Value
            Dim NameStr As String = CStr(SenderTrckBr.Name)

            ' Positions are tenths, so 125 becomes 12.5 in the spinner.
            If NameStr = "TrckBr_LowAlrm_Snd2" Then
                NumUpDwn_LowAlrm_Snd2.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_LowWarn_Snd2" Then
                NumUpDwn_LowWarn_Snd2.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_HighWarn_Snd2" Then
                NumUpDwn_HighWarn_Snd2.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_HighAlrm_Snd2" Then
                NumUpDwn_HighAlrm_Snd2.Value = CDec(ValueDbl / 10)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same position / 10 mapping for sender 3's four bars.
    ''' </summary>
    Private Sub TrckBr_Snd3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd3.Scroll,
        TrckBr_LowWarn_Snd3.Scroll,
        TrckBr_HighWarn_Snd3.Scroll,
        TrckBr_HighAlrm_Snd3.Scroll
        If AllEvntEnb Then
            Dim SenderTrckBr As TrackBar = CType(sender, TrackBar)
            Dim ValueDbl As Double = SenderTrckBr.Value
            Dim NameStr As String = CStr(SenderTrckBr.Name)

            If NameStr = "TrckBr_LowAlrm_Snd3" Then
                NumUpDwn_LowAlrm_Snd3.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_LowWarn_Snd3" Then
                NumUpDwn_LowWarn_Snd3.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_HighWarn_Snd3" Then
                NumUpDwn_HighWarn_Snd3.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_HighAlrm_Snd3" Then
                NumUpDwn_HighAlrm_Snd3.Value = CDec(ValueDbl / 10)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same position / 10 mapping for sender 4's four bars.
    ''' </summary>
    Private Sub TrckBr_Snd4_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd4.Scroll,
        TrckBr_LowWarn_Snd4.Scroll,
        TrckBr_HighWarn_Snd4.Scroll,
        TrckBr_HighAlrm_Snd4.Scroll
        If AllEvntEnb Then
            Dim SenderTrckBr As TrackBar = CType(sender, TrackBar)
            Dim ValueDbl As Double = SenderTrckBr.Value
            Dim NameStr As String = CStr(SenderTrckBr.Name)

            If NameStr = "TrckBr_LowAlrm_Snd4" Then
                NumUpDwn_LowAlrm_Snd4.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_LowWarn_Snd4" Then
                NumUpDwn_LowWarn_Snd4.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_HighWarn_Snd4" Then
                NumUpDwn_HighWarn_Snd4.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_HighAlrm_Snd4" Then
                NumUpDwn_HighAlrm_Snd4.Value = CDec(ValueDbl / 10)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same position / 10 mapping for sender 5's four bars.
    ''' </summary>
    Private Sub TrckBr_Snd5_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd5.Scroll,
        TrckBr_LowWarn_Snd5.Scroll,
        TrckBr_HighWarn_Snd5.Scroll,
        TrckBr_HighAlrm_Snd5.Scroll
        If AllEvntEnb Then
            Dim SenderTrckBr As TrackBar = CType(sender, TrackBar)
            Dim ValueDbl As Double = SenderTrckBr.Value
            Dim NameStr As String = CStr(SenderTrckBr.Name)

            If NameStr = "TrckBr_LowAlrm_Snd5" Then
                NumUpDwn_LowAlrm_Snd5.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_LowWarn_Snd5" Then
                NumUpDwn_LowWarn_Snd5.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_HighWarn_Snd5" Then
                NumUpDwn_HighWarn_Snd5.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_HighAlrm_Snd5" Then
                NumUpDwn_HighAlrm_Snd5.Value = CDec(ValueDbl / 10)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same position / 10 mapping for sender 6's four bars.
    ''' </summary>
    Private Sub TrckBr_Snd6_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd6.Scroll,
        TrckBr_LowWarn_Snd6.Scroll,
        TrckBr_HighWarn_Snd6.Scroll,
        TrckBr_HighAlrm_Snd6.Scroll
        If AllEvntEnb Then
            Dim SenderTrckBr As TrackBar = CType(sender, TrackBar)
            Dim ValueDbl As Double = SenderTrckBr.Value
            Dim NameStr As String = CStr(SenderTrckBr.Name)

            If NameStr = "TrckBr_LowAlrm_Snd6" Then
                NumUpDwn_LowAlrm_Snd6.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_LowWarn_Snd6" Then
                NumUpDwn_LowWarn_Snd6.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_HighWarn_Snd6" Then
                NumUpDwn_HighWarn_Snd6.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_HighAlrm_Snd6" Then
                NumUpDwn_HighAlrm_Snd6.Value = CDec(ValueDbl / 10)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sender 7's spinner handler writes CInt(value * 10) back into this bar. TrackBar raises
    ''' Scroll for user movement, not for a Value set in code, so that write-back does not loop into
    ''' this method.
    ''' </summary>
    Private Sub TrckBr_Snd7_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd7.Scroll,
         TrckBr_LowWarn_Snd7.Scroll,
         TrckBr_HighWarn_Snd7.Scroll,
         TrckBr_HighAlrm_Snd7.Scroll
        If AllEvntEnb Then
            Dim SenderTrckBr As TrackBar = CType(sender, TrackBar)
            Dim ValueDbl As Double = SenderTrckBr.Value
            Dim NameStr As String = CStr(SenderTrckBr.Name)

            If NameStr = "TrckBr_LowAlrm_Snd7" Then
                ' Setting the spinner can push the other three sender-7 limits, and each pushed
                ' spinner moves its own bar in turn.
                NumUpDwn_LowAlrm_Snd7.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_LowWarn_Snd7" Then
                NumUpDwn_LowWarn_Snd7.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_HighWarn_Snd7" Then
                NumUpDwn_HighWarn_Snd7.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_HighAlrm_Snd7" Then
                NumUpDwn_HighAlrm_Snd7.Value = CDec(ValueDbl / 10)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same round trip as for sender 7: the sender-8 spinner handler writes the scaled value back
    ''' into these bars without raising Scroll.
    ''' </summary>
    Private Sub TrckBr_Snd8_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd8.Scroll,
        TrckBr_LowWarn_Snd8.Scroll,
        TrckBr_HighWarn_Snd8.Scroll,
        TrckBr_HighAlrm_Snd8.Scroll
        If AllEvntEnb Then
            Dim SenderTrckBr As TrackBar = CType(sender, TrackBar)
            Dim ValueDbl As Double = SenderTrckBr.Value
            Dim NameStr As String = CStr(SenderTrckBr.Name)

            If NameStr = "TrckBr_LowAlrm_Snd8" Then
                ' Example: position 50 sets 5.0, and the spinner handler then checks the higher
                ' limits.
                NumUpDwn_LowAlrm_Snd8.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_LowWarn_Snd8" Then
                NumUpDwn_LowWarn_Snd8.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_HighWarn_Snd8" Then
                NumUpDwn_HighWarn_Snd8.Value = CDec(ValueDbl / 10)
            ElseIf NameStr = "TrckBr_HighAlrm_Snd8" Then
                NumUpDwn_HighAlrm_Snd8.Value = CDec(ValueDbl / 10)
            End If
        End If
    End Sub
#End Region

#Region "Form Trend"

    ''' <summary>
    ''' Applies a newly chosen type to sender 1. Index 0 turns the sender off; any other index turns
    ''' its controls on and picks a category. SenderIx 0 is sender 1's zero-based slot in SndTypIx,
    ''' the slot the spinner handlers read as SndTyp index N - 1.
    ''' </summary>
    Private Sub CmbBx_Snd1_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd1.SelectedIndexChanged
        If AllEvntEnb Then
            Dim SenderIx As Integer = 0
            ' After Items.Clear or with nothing chosen this is -1, which takes the enabled path
            ' and, being < 3, the pressure branch.
            Dim CmbBx_SndTypIx_Int As Integer = CmbBx_SndTyp_Snd1.SelectedIndex
            ' Index 0 disables the alarm, storage and alarm-level groups, the name box, the
            ' graph-edit button and the input-type list, and leaves SndTypIx as it was.
            If CmbBx_SndTypIx_Int = 0 Then
                GrpBx_Alrm_Snd1.Enabled = False
                GrpBx_Str_Snd1.Enabled = False
                GrpBx_AlrmLvl_Snd1.Enabled = False
                MskdTxtBx_SndName_Snd1.Enabled = False
                Btn_GrphEdit_Snd1.Enabled = False
                CmbBx_InpTyp_Snd1.Enabled = False
                ' Clearing the list also resets its SelectedIndex to -1.
                CmbBx_InpTyp_Snd1.Items.Clear()
            Else
                GrpBx_Alrm_Snd1.Enabled = True
                GrpBx_Str_Snd1.Enabled = True
                GrpBx_AlrmLvl_Snd1.Enabled = True
                ' The name box is editable only for indexes 13 and up; lower types keep it
                ' disabled.
                If CmbBx_SndTypIx_Int >= 13 Then
                    MskdTxtBx_SndName_Snd1.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd1.Enabled = False
                End If
                Btn_GrphEdit_Snd1.Enabled = True
                CmbBx_InpTyp_Snd1.Enabled = True

                ' Pressure covers indexes 1 and 2 (0 never reaches here) plus 13; category code 0.
                If CmbBx_SndTypIx_Int < 3 Or CmbBx_SndTypIx_Int = 13 Then
                    'Presuure 1-2
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    ' Items are replaced, not merged: Clear runs first, so choosing a type again
                    ' does not duplicate entries.
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray)
                    ' SelectedIndex 0 throws on an empty list, so SndPresTypeStrXML must hold at
                    ' least one entry. The set also raises the input-type list's
                    ' SelectedIndexChanged.
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    ' Category code 0 is what the spinner handlers pass to CnvrtUnitToUnitStr for
                    ' this sender.
                    objSenderChart_Glb.SndTypIx(SenderIx) = 0
                ElseIf CmbBx_SndTypIx_Int < 5 And CmbBx_SndTypIx_Int > 2 Or CmbBx_SndTypIx_Int > 6 And CmbBx_SndTypIx_Int < 13 Or CmbBx_SndTypIx_Int = 14 Then
                    'Temp 1-2
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    ' And binds tighter than Or in VB, so the temperature test reads as 3–4, 7–12
                    ' or 14; category code 1.
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderIx) = 1
                ElseIf CmbBx_SndTypIx_Int < 7 And CmbBx_SndTypIx_Int > 4 Or CmbBx_SndTypIx_Int = 15 Then
                    'Percent
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    ' Percent covers indexes 5–6 and 15; category code 2.
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderIx) = 2
                End If
                ' An index above 15 matches no branch, so the input-type list keeps its old items
                ' and SndTypIx its old code; the label refresh still runs. The refresh is called
                ' only on the enabled path, after the code is stored.
                Rfrsh_Snd1_ValLbl()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same type handling as sender 1, for sender 2's controls and SndTypIx slot 1.
    ''' </summary>
    Private Sub CmbBx_Snd2_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd2.SelectedIndexChanged
        If AllEvntEnb Then
            Dim SenderIx As Integer = 1
            Dim CmbBx_SndTypIx_Int As Integer = CmbBx_SndTyp_Snd2.SelectedIndex
            If CmbBx_SndTypIx_Int = 0 Then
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
                If CmbBx_SndTypIx_Int >= 13 Then
                    MskdTxtBx_SndName_Snd2.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd2.Enabled = False
                End If
                Btn_GrphEdit_Snd2.Enabled = True
                CmbBx_InpTyp_Snd2.Enabled = True

                ' Same index ranges: 1–2 and 13 give pressure, 3–4, 7–12 and 14 give temperature,
                ' 5–6 and 15 give percent.
                If CmbBx_SndTypIx_Int < 3 Or CmbBx_SndTypIx_Int = 13 Then
                    'Presuure 1-2
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderIx) = 0
                ElseIf CmbBx_SndTypIx_Int < 5 And CmbBx_SndTypIx_Int > 2 Or CmbBx_SndTypIx_Int > 6 And CmbBx_SndTypIx_Int < 13 Or CmbBx_SndTypIx_Int = 14 Then
                    'Temp 1-2
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderIx) = 1
                ElseIf CmbBx_SndTypIx_Int < 7 And CmbBx_SndTypIx_Int > 4 Or CmbBx_SndTypIx_Int = 15 Then
                    'Percent
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderIx) = 2
                End If
                ' Refreshes sender 2's labels once its enabled state and category are in place.
                Rfrsh_Snd2_ValLbl()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same type handling as sender 1, for sender 3's controls and SndTypIx slot 2.
    ''' </summary>
    Private Sub CmbBx_Snd3_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd3.SelectedIndexChanged
        If AllEvntEnb Then
            Dim SenderIx As Integer = 2
            Dim CmbBx_SndTypIx_Int As Integer = CmbBx_SndTyp_Snd3.SelectedIndex
            If CmbBx_SndTypIx_Int = 0 Then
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
                If CmbBx_SndTypIx_Int >= 13 Then
                    MskdTxtBx_SndName_Snd3.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd3.Enabled = False
                End If
                Btn_GrphEdit_Snd3.Enabled = True
                CmbBx_InpTyp_Snd3.Enabled = True

                If CmbBx_SndTypIx_Int < 3 Or CmbBx_SndTypIx_Int = 13 Then
                    'Presuure 1-2
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    ' Slot 2 feeds the unit conversion for sender 3's spinners.
                    objSenderChart_Glb.SndTypIx(SenderIx) = 0
                ElseIf CmbBx_SndTypIx_Int < 5 And CmbBx_SndTypIx_Int > 2 Or CmbBx_SndTypIx_Int > 6 And CmbBx_SndTypIx_Int < 13 Or CmbBx_SndTypIx_Int = 14 Then
                    'Temp 1-2
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderIx) = 1
                ElseIf CmbBx_SndTypIx_Int < 7 And CmbBx_SndTypIx_Int > 4 Or CmbBx_SndTypIx_Int = 15 Then
                    'Percent
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderIx) = 2
                End If
                Rfrsh_Snd3_ValLbl()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same type handling as sender 1, for sender 4's controls and SndTypIx slot 3.
    ''' </summary>
    Private Sub CmbBx_Snd4_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd4.SelectedIndexChanged
        If AllEvntEnb Then
            Dim SenderIx As Integer = 3
            Dim CmbBx_SndTypIx_Int As Integer = CmbBx_SndTyp_Snd4.SelectedIndex
            If CmbBx_SndTypIx_Int = 0 Then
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
                If CmbBx_SndTypIx_Int >= 13 Then
                    MskdTxtBx_SndName_Snd4.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd4.Enabled = False
                End If
                Btn_GrphEdit_Snd4.Enabled = True
                CmbBx_InpTyp_Snd4.Enabled = True

                If CmbBx_SndTypIx_Int < 3 Or CmbBx_SndTypIx_Int = 13 Then
                    'Presuure 1-2
                    CmbBx_InpTyp_Snd4.Items.Clear()
                    CmbBx_InpTyp_Snd4.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd4.SelectedIndex = 0
                    ' Slot 3 is sender 4's entry in SndTypIx.
                    objSenderChart_Glb.SndTypIx(SenderIx) = 0
                ElseIf CmbBx_SndTypIx_Int < 5 And CmbBx_SndTypIx_Int > 2 Or CmbBx_SndTypIx_Int > 6 And CmbBx_SndTypIx_Int < 13 Or CmbBx_SndTypIx_Int = 14 Then
                    'Temp 1-2
                    CmbBx_InpTyp_Snd4.Items.Clear()
                    CmbBx_InpTyp_Snd4.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd4.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderIx) = 1
                ElseIf CmbBx_SndTypIx_Int < 7 And CmbBx_SndTypIx_Int > 4 Or CmbBx_SndTypIx_Int = 15 Then
                    'Percent
                    CmbBx_InpTyp_Snd4.Items.Clear()
                    CmbBx_InpTyp_Snd4.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd4.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderIx) = 2
                End If
                ' Refreshes sender 4's labels after the category is stored.
                Rfrsh_Snd4_ValLbl()
            End If
        End If
    End Sub

#End Region

End Class
End Namespace
