' Keeps each configuration value on this form shown the same way in a numeric box and its paired
' track bar. The values cover charge-fuel thresholds, cranking settings, pump limits, tank and
' consumption, cooler, heater and fan on/off temperatures, service intervals, J1939 settings, and
' generator nominal voltage and frequency. For each pair, a ValueChanged handler pushes the
' numeric value to the bar, and a Scroll handler pushes the bar value back. TrackBar raises Scroll
' only when the user moves it, and NumericUpDown raises ValueChanged only on a real change, so a
' round trip ends after one pass. Every handler checks the shared AllEvntEnb flag first and does
' nothing while it is False. Some bars hold tenths of the numeric value (×10 one way, ÷10 the
' other).
Imports System.IO.Ports
Imports Microsoft.Win32

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits Form

    ''' <summary>
    ''' One handler serves both charge-fuel track bars and picks the target box by the sender's
    ''' Name, so renaming a bar in the designer silently stops its mirroring. The bars hold tenths:
    ''' a bar value of 125 becomes 12.5 in the box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ChrgFl_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_VFlShtDwn_Chrg.Scroll,
    TrckBr_Cnfg_VFlWrn_Chrg.Scroll
        ' While AllEvntEnb is False the bar moves on its own and the box keeps its old value until
        ' the next sync.
        If AllEvntEnb Then
            Dim CurScrlBr = CType(sender, TrackBar)
            Dim CurrVal As Double = CurScrlBr.Value

            ' The Name strings must match the designer names exactly, since an unmatched name
            ' falls through the Select Case and does nothing.
            Select Case CurScrlBr.Name
                Case "TrckBr_Cnfg_VFlShtDwn_Chrg"
                    NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = Convert.ToDecimal(CurrVal / 10)
                Case "TrckBr_Cnfg_VFlWrn_Chrg"
                    NumUpDwn_Cnfg_VFlWrn_Chrg.Value = Convert.ToDecimal(CurrVal / 10)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' This pair uses a 1:1 scale, so the box and the bar need the same Minimum and Maximum.
    ''' Assigning a value outside a control's range throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlDly_Chrg_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_VFlDly_Chrg.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_VFlDly_Chrg.Value = NumUpDwn_Cnfg_VFlDly_Chrg.Value
    End Sub

    Private Sub TrckBr_Cnfg_VFlDly_Chrg_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_VFlDly_Chrg.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_VFlDly_Chrg.Value = TrckBr_Cnfg_VFlDly_Chrg.Value
    End Sub

    ''' <summary>
    ''' After mirroring the cranking voltage value, RfrshDisplydVal is called. Both directions call
    ''' it, so a refresh happens whichever control the user touched.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Vlt_CrnkCt_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_Vlt_CrnkCt.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Vlt_CrnkCt.Value = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Vlt_CrnkCt_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_Vlt_CrnkCt.Scroll
        If AllEvntEnb Then
            ' Setting the box here raises its ValueChanged, but that handler only writes the bar's
            ' Value, which raises no Scroll, so the chain stops there.
            NumUpDwn_Cnfg_Vlt_CrnkCt.Value = TrckBr_Cnfg_Vlt_CrnkCt.Value
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Frq_CrnkCt_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_Frq_CrnkCt.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_Frq_CrnkCt.Value = NumUpDwn_Cnfg_Frq_CrnkCt.Value
    End Sub

    Private Sub TrckBr_Cnfg_Frq_CrnkCt_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_Frq_CrnkCt.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_Frq_CrnkCt.Value = TrckBr_Cnfg_Frq_CrnkCt.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm_CrnkCt_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_Rpm_CrnkCt.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_Rpm_CrnkCt.Value = NumUpDwn_Cnfg_Rpm_CrnkCt.Value
    End Sub

    Private Sub TrckBr_Cnfg_Rpm_CrnkCt_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_Rpm_CrnkCt.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_Rpm_CrnkCt.Value = TrckBr_Cnfg_Rpm_CrnkCt.Value
    End Sub

    ''' <summary>
    ''' The bar stores tenths, so a box value of 12.6 sets the bar to 126. A box value with more
    ''' than one decimal place is rounded when converted to the Integer bar value, for example 12.34
    ''' gives 123.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgVlt_CrnkCt_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_ChrgVlt_CrnkCt.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_ChrgVlt_CrnkCt.Value = NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_ChrgVlt_CrnkCt_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_ChrgVlt_CrnkCt.Scroll
        ' CDec before the division keeps the result exact in Decimal: 126 / 10 gives 12.6 rather
        ' than a Double approximation.
        If AllEvntEnb Then NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value = CDec(TrckBr_Cnfg_ChrgVlt_CrnkCt.Value) / 10
    End Sub

    ''' <summary>
    ''' Besides its own bar, the cranking timer value is copied into a second numeric box,
    ''' NumUpDwn_Cnfg_Crnk_Tmr, so both places show the same number. That box must accept the same
    ''' range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Tmr_Crnk_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_Tmr_Crnk.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value
            NumUpDwn_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Tmr_Crnk_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_Tmr_Crnk.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Tmr_Crnk.Value
            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Tmr_Crnk.Value
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the cranking timer: the rest timer value also goes to
    ''' NumUpDwn_Cnfg_WtSqCrnk_Tmr from both the box and the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RestTmr_Crnk_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_RestTmr_Crnk.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RestTmr_Crnk_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_RestTmr_Crnk.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_RestTmr_Crnk.Value
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_RestTmr_Crnk.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_DlyOilPrs_CrnkC_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_DlyOilPrs_CrnkC.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_DlyOilPrs_CrnkC.Value = NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value
    End Sub

    Private Sub TrckBr_Cnfg_DlyOilPrs_CrnkC_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_DlyOilPrs_CrnkC.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value = TrckBr_Cnfg_DlyOilPrs_CrnkC.Value
    End Sub

    ''' <summary>
    ''' Keeps the pump low limit strictly below the high limit. Raising the low limit to or past the
    ''' high limit pushes the high limit to low + 1. Lowering the high limit to or below the low
    ''' limit pulls the low limit to high − 1. Example: with high at 45, setting low to 50 makes
    ''' high 51.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PmpLim_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_LLim_Pmp.ValueChanged,
    NumUpDwn_Cnfg_HLim_Pmp.ValueChanged
        If AllEvntEnb Then
            Dim CurNumUpDwn = CType(sender, NumericUpDown)
            Dim NumUpDwnVal As Double = CDbl(CurNumUpDwn.Value)

            Select Case CurNumUpDwn.Name
                Case "NumUpDwn_Cnfg_LLim_Pmp"
                    TrckBr_Cnfg_LLim_Pmp.Value = NumUpDwnVal
                    ' The write to the other limit box raises this same handler for that box. That
                    ' call mirrors its bar, then finds the order already correct, so the
                    ' adjustment happens once. Low + 1 must not exceed the high box's Maximum, or
                    ' the assignment throws.
                    If NumUpDwnVal >= NumUpDwn_Cnfg_HLim_Pmp.Value Then
                        NumUpDwn_Cnfg_HLim_Pmp.Value = NumUpDwnVal + 1
                    End If
                Case "NumUpDwn_Cnfg_HLim_Pmp"
                    TrckBr_Cnfg_HLim_Pmp.Value = NumUpDwnVal
                    ' For the same reason, high − 1 must stay at or above the low box's Minimum.
                    If NumUpDwnVal <= NumUpDwn_Cnfg_LLim_Pmp.Value Then
                        NumUpDwn_Cnfg_LLim_Pmp.Value = NumUpDwnVal - 1
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The bars only copy into the boxes. The limit-ordering rule then runs in the boxes'
    ''' ValueChanged handler, which also moves the other bar when it corrects the other limit.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PmpLim_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_LLim_Pmp.Scroll,
    TrckBr_Cnfg_HLim_Pmp.Scroll
        If AllEvntEnb Then
            Dim CurScrlBr = CType(sender, TrackBar)
            Dim CurrVal As Double = CurScrlBr.Value

            Select Case CurScrlBr.Name
                Case "TrckBr_Cnfg_LLim_Pmp"
                    NumUpDwn_Cnfg_LLim_Pmp.Value = CurrVal
                Case "TrckBr_Cnfg_HLim_Pmp"
                    NumUpDwn_Cnfg_HLim_Pmp.Value = CurrVal
            End Select
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Vlm_Tnk_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_Vlm_Tnk.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_Vlm_Tnk.Value = NumUpDwn_Cnfg_Vlm_Tnk.Value
    End Sub

    Private Sub TrckBr_Cnfg_Vlm_Tnk_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_Vlm_Tnk.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_Vlm_Tnk.Value = TrckBr_Cnfg_Vlm_Tnk.Value
    End Sub

    ''' <summary>
    ''' The hourly consumption bar holds tenths: 3.5 in the box is 35 on the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Hrly_Cnsmp_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_Hrly_Cnsmp.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_Hrly_Cnsmp.Value = NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_Hrly_Cnsmp_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_Hrly_Cnsmp.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_Hrly_Cnsmp.Value = CDec(TrckBr_Cnfg_Hrly_Cnsmp.Value) / 10
    End Sub

    ''' <summary>
    ''' Cooler thresholds keep the on value strictly above the off value. An on value at or below
    ''' off drags off to on − 1, and an off value at or above on pushes on to off + 1. Example: off
    ''' at 80, setting on to 78 makes off 77.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColrOnOff_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_TOn_Colr.ValueChanged,
    NumUpDwn_Cnfg_TOf_Colr.ValueChanged
        If AllEvntEnb Then
            Dim CurNumUpDwn = CType(sender, NumericUpDown)
            Dim NumUpDwnVal As Double = CDbl(CurNumUpDwn.Value)

            Select Case CurNumUpDwn.Name
                Case "NumUpDwn_Cnfg_TOn_Colr"
                    TrckBr_Cnfg_TOn_Colr.Value = NumUpDwnVal
                    ' The comparison is inclusive, so equal values are also separated by one unit.
                    If NumUpDwnVal <= NumUpDwn_Cnfg_TOf_Colr.Value Then
                        NumUpDwn_Cnfg_TOf_Colr.Value = NumUpDwnVal - 1
                    End If
                Case "NumUpDwn_Cnfg_TOf_Colr"
                    TrckBr_Cnfg_TOf_Colr.Value = NumUpDwnVal
                    If NumUpDwnVal >= NumUpDwn_Cnfg_TOn_Colr.Value Then
                        NumUpDwn_Cnfg_TOn_Colr.Value = NumUpDwnVal + 1
                    End If
            End Select
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ColrOnOff_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_TOn_Colr.Scroll,
    TrckBr_Cnfg_TOf_Colr.Scroll
        If AllEvntEnb Then
            Dim CurScrlBr = CType(sender, TrackBar)
            Dim CurrVal As Double = CurScrlBr.Value

            Select Case CurScrlBr.Name
                Case "TrckBr_Cnfg_TOn_Colr"
                    NumUpDwn_Cnfg_TOn_Colr.Value = CurrVal
                Case "TrckBr_Cnfg_TOf_Colr"
                    NumUpDwn_Cnfg_TOf_Colr.Value = CurrVal
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Heater thresholds run the other way from the cooler: the on value must stay strictly below
    ''' the off value. Example: off at 20, setting on to 22 makes off 23. The same range limits
    ''' apply, since on + 1 or off − 1 must fit the other box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HtrOnOff_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_TOn_Htr.ValueChanged,
    NumUpDwn_Cnfg_TOf_Htr.ValueChanged
        If AllEvntEnb Then
            Dim CurNumUpDwn = CType(sender, NumericUpDown)
            Dim NumUpDwnVal As Double = CDbl(CurNumUpDwn.Value)

            Select Case CurNumUpDwn.Name
                Case "NumUpDwn_Cnfg_TOn_Htr"
                    TrckBr_Cnfg_TOn_Htr.Value = NumUpDwnVal
                    If NumUpDwnVal >= NumUpDwn_Cnfg_TOf_Htr.Value Then
                        NumUpDwn_Cnfg_TOf_Htr.Value = NumUpDwnVal + 1
                    End If
                Case "NumUpDwn_Cnfg_TOf_Htr"
                    TrckBr_Cnfg_TOf_Htr.Value = NumUpDwnVal
                    If NumUpDwnVal <= NumUpDwn_Cnfg_TOn_Htr.Value Then
                        NumUpDwn_Cnfg_TOn_Htr.Value = NumUpDwnVal - 1
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The bars only write the boxes. The ordering between the heater on and off values is enforced
    ''' by the boxes' ValueChanged handler above.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HtrOnOff_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_TOn_Htr.Scroll,
    TrckBr_Cnfg_TOf_Htr.Scroll
        If AllEvntEnb Then
            Dim CurScrlBr = CType(sender, TrackBar)
            Dim CurrVal As Double = CurScrlBr.Value

            Select Case CurScrlBr.Name
                Case "TrckBr_Cnfg_TOn_Htr"
                    NumUpDwn_Cnfg_TOn_Htr.Value = CurrVal
                Case "TrckBr_Cnfg_TOf_Htr"
                    NumUpDwn_Cnfg_TOf_Htr.Value = CurrVal
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The fan overrun timer is mirrored to its bar and also copied into
    ''' NumUpDwn_Cnfg_ColFnOvrRn_Tmr from either control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrRnTmr_Fan_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_OvrRnTmr_Fan.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_OvrRnTmr_Fan_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_OvrRnTmr_Fan.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub

    ''' <summary>
    ''' Canopy fan thresholds follow the cooler rule: the on temperature stays at least one unit
    ''' above the off temperature. Example: on at 40, setting off to 40 moves on to 41.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Cnpy_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_FnTOn_Cnpy.ValueChanged,
    NumUpDwn_Cnfg_FnTOf_Cnpy.ValueChanged
        If AllEvntEnb Then
            Dim CurNumUpDwn = CType(sender, NumericUpDown)
            Dim NumUpDwnVal As Double = CDbl(CurNumUpDwn.Value)

            Select Case CurNumUpDwn.Name
                Case "NumUpDwn_Cnfg_FnTOn_Cnpy"
                    TrckBr_Cnfg_FnTOn_Cnpy.Value = NumUpDwnVal
                    If NumUpDwnVal <= NumUpDwn_Cnfg_FnTOf_Cnpy.Value Then
                        NumUpDwn_Cnfg_FnTOf_Cnpy.Value = NumUpDwnVal - 1
                    End If
                Case "NumUpDwn_Cnfg_FnTOf_Cnpy"
                    TrckBr_Cnfg_FnTOf_Cnpy.Value = NumUpDwnVal
                    If NumUpDwnVal >= NumUpDwn_Cnfg_FnTOn_Cnpy.Value Then
                        NumUpDwn_Cnfg_FnTOn_Cnpy.Value = NumUpDwnVal + 1
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The bars write only the boxes. The on/off ordering is applied in the boxes' ValueChanged
    ''' handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FnOnOff_Cnpy_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_FnTOn_Cnpy.Scroll,
    TrckBr_Cnfg_FnTOf_Cnpy.Scroll
        If AllEvntEnb Then
            Dim CurScrlBr = CType(sender, TrackBar)
            Dim CurrVal As Double = CurScrlBr.Value

            Select Case CurScrlBr.Name
                Case "TrckBr_Cnfg_FnTOn_Cnpy"
                    NumUpDwn_Cnfg_FnTOn_Cnpy.Value = CurrVal
                Case "TrckBr_Cnfg_FnTOf_Cnpy"
                    NumUpDwn_Cnfg_FnTOf_Cnpy.Value = CurrVal
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Ambient fan thresholds use the same on-above-off rule as the canopy fan, with the same
    ''' one-unit gap and the same need for on + 1 and off − 1 to stay within each box's range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Amb_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_FnTOn_Amb.ValueChanged,
    NumUpDwn_Cnfg_FnTOf_Amb.ValueChanged
        If AllEvntEnb Then
            Dim CurNumUpDwn = CType(sender, NumericUpDown)
            Dim NumUpDwnVal As Double = CDbl(CurNumUpDwn.Value)

            Select Case CurNumUpDwn.Name
                Case "NumUpDwn_Cnfg_FnTOn_Amb"
                    TrckBr_Cnfg_FnTOn_Amb.Value = NumUpDwnVal
                    If NumUpDwnVal <= NumUpDwn_Cnfg_FnTOf_Amb.Value Then
                        NumUpDwn_Cnfg_FnTOf_Amb.Value = NumUpDwnVal - 1
                    End If
                Case "NumUpDwn_Cnfg_FnTOf_Amb"
                    TrckBr_Cnfg_FnTOf_Amb.Value = NumUpDwnVal
                    If NumUpDwnVal >= NumUpDwn_Cnfg_FnTOn_Amb.Value Then
                        NumUpDwn_Cnfg_FnTOn_Amb.Value = NumUpDwnVal + 1
                    End If
            End Select
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FnOnOff_Amb_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_FnTOn_Amb.Scroll,
    TrckBr_Cnfg_FnTOf_Amb.Scroll
        If AllEvntEnb Then
            Dim CurScrlBr = CType(sender, TrackBar)
            Dim CurrVal As Double = CurScrlBr.Value

            Select Case CurScrlBr.Name
                Case "TrckBr_Cnfg_FnTOn_Amb"
                    NumUpDwn_Cnfg_FnTOn_Amb.Value = CurrVal
                Case "TrckBr_Cnfg_FnTOf_Amb"
                    NumUpDwn_Cnfg_FnTOf_Amb.Value = CurrVal
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The three service interval pairs (hours and months for 1 to 3) are plain 1:1 mirrors with no
    ''' cross-checks between intervals.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc1_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_HrTSrvc1.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_HrTSrvc1.Value = NumUpDwn_Cnfg_HrTSrvc1.Value
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc1_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_HrTSrvc1.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_HrTSrvc1.Value = TrckBr_Cnfg_HrTSrvc1.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc1_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_MtTSrvc1.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_MtTSrvc1.Value = NumUpDwn_Cnfg_MtTSrvc1.Value
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc1_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_MtTSrvc1.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_MtTSrvc1.Value = TrckBr_Cnfg_MtTSrvc1.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_HrTSrvc2_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_HrTSrvc2.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_HrTSrvc2.Value = NumUpDwn_Cnfg_HrTSrvc2.Value
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc2_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_HrTSrvc2.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_HrTSrvc2.Value = TrckBr_Cnfg_HrTSrvc2.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc2_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_MtTSrvc2.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_MtTSrvc2.Value = NumUpDwn_Cnfg_MtTSrvc2.Value
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc2_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_MtTSrvc2.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_MtTSrvc2.Value = TrckBr_Cnfg_MtTSrvc2.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_HrTSrvc3_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_HrTSrvc3.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_HrTSrvc3.Value = NumUpDwn_Cnfg_HrTSrvc3.Value
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc3_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_HrTSrvc3.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_HrTSrvc3.Value = TrckBr_Cnfg_HrTSrvc3.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc3_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_MtTSrvc3.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_MtTSrvc3.Value = NumUpDwn_Cnfg_MtTSrvc3.Value
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc3_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_MtTSrvc3.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_MtTSrvc3.Value = TrckBr_Cnfg_MtTSrvc3.Value
    End Sub

    ''' <summary>
    ''' The J1939 speed adjustment bar holds tenths, like the other ×10 pairs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SpdAdj_J1939_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_SpdAdj_J1939.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_SpdAdj_J1939.Value = NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_SpdAdj_J1939_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_SpdAdj_J1939.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_SpdAdj_J1939.Value = CDec(TrckBr_Cnfg_SpdAdj_J1939.Value) / 10
    End Sub

    Private Sub NumUpDwn_Cnfg_HAirWrn_J1939_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_HAirWrn_J1939.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_HAirWrn_J1939.Value = NumUpDwn_Cnfg_HAirWrn_J1939.Value
    End Sub

    Private Sub TrckBr_Cnfg_HAirWrn_J1939_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_HAirWrn_J1939.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_HAirWrn_J1939.Value = TrckBr_Cnfg_HAirWrn_J1939.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_HAirShd_J1939_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_HAirShd_J1939.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_HAirShd_J1939.Value = NumUpDwn_Cnfg_HAirShd_J1939.Value
    End Sub

    Private Sub TrckBr_Cnfg_HAirShd_J1939_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_HAirShd_J1939.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_HAirShd_J1939.Value = TrckBr_Cnfg_HAirShd_J1939.Value
    End Sub

    ''' <summary>
    ''' The J1939 low-coolant warning and shutdown values both use tenths on their bars. Warning and
    ''' shutdown are mirrored independently, with no ordering enforced between them.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColWrn_J1939_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_LColWrn_J1939.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_LColWrn_J1939.Value = NumUpDwn_Cnfg_LColWrn_J1939.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg__LColWrn_J1939_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_LColWrn_J1939.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_LColWrn_J1939.Value = CDec(TrckBr_Cnfg_LColWrn_J1939.Value) / 10
    End Sub

    Private Sub NumUpDwn_Cnfg__LColShd_J1939_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_LColShd_J1939.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg__LColShd_J1939.Value = NumUpDwn_Cnfg_LColShd_J1939.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg__LColShd_J1939_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg__LColShd_J1939.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_LColShd_J1939.Value = CDec(TrckBr_Cnfg__LColShd_J1939.Value) / 10
    End Sub

    ''' <summary>
    ''' A phase-neutral nominal voltage change does four things. It scales to the bar in tenths (230
    ''' becomes 2300). It derives the phase-phase box as the value times CoefPhNTPhPh. It reruns the
    ''' generator and mains voltage-limit label routines with the argument 255. Then it refreshes
    ''' displayed values.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt1_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_GnNomVlt1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt1.Value = NumUpDwn_Cnfg_GnNomVlt1.Value * 10
            ' Writing the phase-phase box raises its ValueChanged, which converts back with 1.732.
            ' The chain stops once the back-converted value equals the current phase-neutral
            ' value, because NumericUpDown raises nothing when the value is unchanged.
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = CDbl(NumUpDwn_Cnfg_GnNomVlt1.Value) * CoefPhNTPhPh
            ' The label routines run after the phase-phase box is updated, so they run with both
            ' nominal voltages already changed.
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomVlt1_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_GnNomVlt1.Scroll
        If AllEvntEnb Then
            ' Setting the box raises its ValueChanged, which also derives the phase-phase value.
            ' The bar itself is already at the new position.
            NumUpDwn_Cnfg_GnNomVlt1.Value = CDec(TrckBr_Cnfg_GnNomVlt1.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' A phase-phase edit updates its bar in tenths, then derives the phase-neutral value by
    ''' dividing by 1.732D. Example: 400 / 1.732 ≈ 230.95, so the phase-phase bar gets 4000 and the
    ''' phase-neutral box gets about 230.95.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh1_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_GnNomVltPhPh1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh1.Value = NumUpDwn_Cnfg_GnNomVltPhPh1.Value * 10
            Dim PhNVal As Decimal = NumUpDwn_Cnfg_GnNomVltPhPh1.Value / 1.732D
            ' The derived value is clamped to the phase-neutral box's Minimum and Maximum, because
            ' an out-of-range assignment would throw. This lets a phase-phase entry outside the
            ' matching range still land on the nearest allowed phase-neutral value.
            If PhNVal < NumUpDwn_Cnfg_GnNomVlt1.Minimum Then PhNVal = NumUpDwn_Cnfg_GnNomVlt1.Minimum
            If PhNVal > NumUpDwn_Cnfg_GnNomVlt1.Maximum Then PhNVal = NumUpDwn_Cnfg_GnNomVlt1.Maximum
            ' If this changes the phase-neutral value, that box's handler runs the limit-label
            ' routines and the display refresh. This branch never calls them directly.
            NumUpDwn_Cnfg_GnNomVlt1.Value = PhNVal
        End If
    End Sub

    ''' <summary>
    ''' Only the phase-phase box is written here. Its ValueChanged handler derives the phase-neutral
    ''' value and triggers the rest.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh1_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_GnNomVltPhPh1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh1.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Nominal frequency is stored in tenths on the bar (50.0 becomes 500). Each change reruns the
    ''' generator and mains frequency-limit label routines with 255, from both the box and the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq1_ValueChanged(sender As Object, e As EventArgs) Handles _
    NumUpDwn_Cnfg_GnNomFrq1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq1.Value = NumUpDwn_Cnfg_GnNomFrq1.Value * 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomFrq1_Scroll(sender As Object, e As EventArgs) Handles _
    TrckBr_Cnfg_GnNomFrq1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq1.Value = CDec(TrckBr_Cnfg_GnNomFrq1.Value) / 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

End Class
End Namespace
