' Keeps each numeric up-down box and its track bar showing the same setting, with the track bar
' holding an integer equal to the box's decimal value times a fixed factor: 100 for most pairs,
' and 1000, 10 or 1 for a few. A ValueChanged handler scales the box's value up into the track
' bar, and a Scroll handler scales the track bar's position down into the box. Scroll is raised
' when the user moves the slider and not when code sets TrackBar.Value, so the round trip ends
' after one step: scrolling sets the box, and the box's ValueChanged writes the same integer back
' to the track bar. Each track bar's Minimum and Maximum have to match its box's range times that
' pair's factor, or these assignments throw.
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mouse or keyboard movement of the slider raises Scroll, but code that sets TrackBar48.Value
    ''' does not. This keeps the box-to-bar handlers from calling back into this one.
    ''' </summary>
    Private Sub TrackBar48_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar48.Scroll
        ' CDec keeps the division in Decimal, so position 237 gives exactly 2.37. Dividing two
        ' Integers with / in Visual Basic would give a Double.
        NumericUpDown48.Value = CDec(TrackBar48.Value) / 100
    End Sub

    ''' <summary>
    ''' Typing, spin-button clicks and code assignments all raise this event, including the
    ''' assignment from TrackBar47_Scroll, so every change to the box reaches the track bar through
    ''' here.
    ''' </summary>
    Private Sub NumericUpDown47_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown47.ValueChanged
        ' The Decimal product is narrowed to the Integer property by rounding to nearest, with
        ' ties to even. For example, 1.234 gives 123.4 and then 123, and 0.125 gives 12.5 and then
        ' 12.
        TrackBar47.Value = NumericUpDown47.Value * 100
    End Sub

    ''' <summary>
    ''' Scrolling to 150 sets the box to 1.50. The box's ValueChanged then assigns 150 back to
    ''' TrackBar47, and because that assignment comes from code it raises no Scroll, so the exchange
    ''' stops there.
    ''' </summary>
    Private Sub TrackBar47_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar47.Scroll
        NumericUpDown47.Value = CDec(TrackBar47.Value) / 100
    End Sub

    ''' <summary>
    ''' Setting TrackBar44.Value outside its Minimum..Maximum throws ArgumentOutOfRangeException.
    ''' The track bar's limits must therefore be the box's limits times 100: a box allowing 0.00 to
    ''' 5.00 needs a track bar running from 0 to 500.
    ''' </summary>
    Private Sub NumericUpDown44_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown44.ValueChanged
        TrackBar44.Value = NumericUpDown44.Value * 100
    End Sub

    ''' <summary>
    ''' Each unit of position here is 0.01 in the box, so this slider's SmallChange and LargeChange
    ''' count hundredths of the box's unit.
    ''' </summary>
    Private Sub TrackBar44_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar44.Scroll
        NumericUpDown44.Value = CDec(TrackBar44.Value) / 100
    End Sub

    Private Sub NumericUpDown43_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown43.ValueChanged
        ' If the scaled product falls outside Integer range, the narrowing conversion raises
        ' OverflowException before the track bar's own range check is reached.
        TrackBar43.Value = NumericUpDown43.Value * 100
    End Sub

    ''' <summary>
    ''' The box's Value setter rejects anything outside its Minimum..Maximum with
    ''' ArgumentOutOfRangeException. A track bar whose range is wider than the box's scaled range
    ''' makes this handler throw near the ends of the slider.
    ''' </summary>
    Private Sub TrackBar43_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar43.Scroll
        NumericUpDown43.Value = CDec(TrackBar43.Value) / 100
    End Sub

    ''' <summary>
    ''' This pair uses a factor of 1000 instead of 100, which keeps three decimal places. A box
    ''' value of 0.125 puts the track bar at 125, and the track bar's limits must be a thousand
    ''' times the box's.
    ''' </summary>
    Private Sub NumericUpDown42_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown42.ValueChanged
        TrackBar42.Value = NumericUpDown42.Value * 1000
    End Sub

    ''' <summary>
    ''' The divisor must stay equal to the factor in NumericUpDown42_ValueChanged. If they differed,
    ''' say 100 here, scrolling to 125 would set the box to 1.25, and the write-back would then move
    ''' the slider to 1250.
    ''' </summary>
    Private Sub TrackBar42_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar42.Scroll
        NumericUpDown42.Value = CDec(TrackBar42.Value) / 1000
    End Sub

    ''' <summary>
    ''' Negative values scale the same way, so -0.75 becomes -75. This only works if the track bar's
    ''' Minimum reaches that far.
    ''' </summary>
    Private Sub NumericUpDown41_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown41.ValueChanged
        TrackBar41.Value = NumericUpDown41.Value * 100
    End Sub

    ''' <summary>
    ''' One drag can raise Scroll many times. Each raise costs one update of the box and one
    ''' write-back to the track bar.
    ''' </summary>
    Private Sub TrackBar41_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar41.Scroll
        NumericUpDown41.Value = CDec(TrackBar41.Value) / 100
    End Sub

    ''' <summary>
    ''' An exception thrown here is not caught in this handler. It propagates to whatever raised the
    ''' event, including any code that assigned the box's Value.
    ''' </summary>
    Private Sub NumericUpDown40_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown40.ValueChanged
        TrackBar40.Value = NumericUpDown40.Value * 100
    End Sub

    ''' <summary>
    ''' Decimal division carries the sign unchanged, so position -5 shows as -0.05.
    ''' </summary>
    Private Sub TrackBar40_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar40.Scroll
        NumericUpDown40.Value = CDec(TrackBar40.Value) / 100
    End Sub

    Private Sub NumericUpDown39_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown39.ValueChanged
        TrackBar39.Value = NumericUpDown39.Value * 100
    End Sub

    Private Sub TrackBar39_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar39.Scroll
        NumericUpDown39.Value = CDec(TrackBar39.Value) / 100
    End Sub

    Private Sub NumericUpDown38_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown38.ValueChanged
        TrackBar38.Value = NumericUpDown38.Value * 100
    End Sub

    Private Sub TrackBar38_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar38.Scroll
        NumericUpDown38.Value = CDec(TrackBar38.Value) / 100
    End Sub

    ''' <summary>
    ''' Spin clicks change the box by its Increment before this handler runs. With an Increment of
    ''' 0.05, each click moves the track bar by 5 positions.
    ''' </summary>
    Private Sub NumericUpDown46_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown46.ValueChanged
        TrackBar46.Value = NumericUpDown46.Value * 100
    End Sub

    ''' <summary>
    ''' PageUp and PageDown on the focused slider move it by LargeChange positions and raise Scroll.
    ''' With a LargeChange of 25, the box shifts by 0.25.
    ''' </summary>
    Private Sub TrackBar46_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar46.Scroll
        NumericUpDown46.Value = CDec(TrackBar46.Value) / 100
    End Sub

    Private Sub NumericUpDown45_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown45.ValueChanged
        TrackBar45.Value = NumericUpDown45.Value * 100
    End Sub

    Private Sub TrackBar45_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar45.Scroll
        NumericUpDown45.Value = CDec(TrackBar45.Value) / 100
    End Sub

    ''' <summary>
    ''' A new TrackBar has a default Maximum of 10. If the box's Value is assigned before this track
    ''' bar's range is widened, a box value of 0.11 scales to 11 and throws here.
    ''' </summary>
    Private Sub NumericUpDown37_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown37.ValueChanged
        TrackBar37.Value = NumericUpDown37.Value * 100
    End Sub

    Private Sub TrackBar37_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar37.Scroll
        NumericUpDown37.Value = CDec(TrackBar37.Value) / 100
    End Sub

    Private Sub NumericUpDown36_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown36.ValueChanged
        TrackBar36.Value = NumericUpDown36.Value * 100
    End Sub

    Private Sub TrackBar36_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar36.Scroll
        NumericUpDown36.Value = CDec(TrackBar36.Value) / 100
    End Sub

    ''' <summary>
    ''' This pair copies the value across unscaled, so one slider step is one whole unit in the box.
    ''' The Integer widens to Decimal with no loss.
    ''' </summary>
    Private Sub TrackBar254_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar254.Scroll
        NumericUpDown254.Value = TrackBar254.Value
    End Sub

    ''' <summary>
    ''' The Decimal still rounds to nearest with ties to even when it is assigned to the Integer
    ''' property. If the box held 2.5, the track bar would go to 2; if it held 3.5, the track bar
    ''' would go to 4.
    ''' </summary>
    Private Sub NumericUpDown254_ValueChanged(ByVal sende As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown254.ValueChanged
        TrackBar254.Value = NumericUpDown254.Value
    End Sub

    Private Sub NumericUpDown60_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown60.ValueChanged
        TrackBar60.Value = NumericUpDown60.Value * 100
    End Sub

    Private Sub TrackBar60_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar60.Scroll
        NumericUpDown60.Value = CDec(TrackBar60.Value) / 100
    End Sub

    Private Sub NumericUpDown59_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown59.ValueChanged
        TrackBar59.Value = NumericUpDown59.Value * 100
    End Sub

    Private Sub TrackBar59_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar59.Scroll
        NumericUpDown59.Value = CDec(TrackBar59.Value) / 100
    End Sub

    ''' <summary>
    ''' The smallest nonzero step with factor 1000 is 0.001. A box value of 0.0015 scales to 1.5 and
    ''' rounds to 2, and 0.0025 scales to 2.5 and also rounds to 2.
    ''' </summary>
    Private Sub NumericUpDown58_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown58.ValueChanged
        TrackBar58.Value = NumericUpDown58.Value * 1000
    End Sub

    ''' <summary>
    ''' Position 1 divided by 1000 stays in Decimal, so the box receives exactly 0.001.
    ''' </summary>
    Private Sub TrackBar58_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar58.Scroll
        NumericUpDown58.Value = CDec(TrackBar58.Value) / 1000
    End Sub

    Private Sub NumericUpDown57_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown57.ValueChanged
        TrackBar57.Value = NumericUpDown57.Value * 100
    End Sub

    Private Sub TrackBar57_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar57.Scroll
        NumericUpDown57.Value = CDec(TrackBar57.Value) / 100
    End Sub

    Private Sub NumericUpDown55_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown55.ValueChanged
        TrackBar55.Value = NumericUpDown55.Value * 100
    End Sub

    Private Sub TrackBar55_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar55.Scroll
        NumericUpDown55.Value = CDec(TrackBar55.Value) / 100
    End Sub

    Private Sub NumericUpDown54_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown54.ValueChanged
        TrackBar54.Value = NumericUpDown54.Value * 100
    End Sub

    Private Sub TrackBar54_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar54.Scroll
        NumericUpDown54.Value = CDec(TrackBar54.Value) / 100
    End Sub

    ''' <summary>
    ''' Setting the box to the value it already holds raises no ValueChanged. The box-to-bar path
    ''' therefore runs once per real change, not once per assignment.
    ''' </summary>
    Private Sub NumericUpDown61_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown61.ValueChanged
        TrackBar61.Value = NumericUpDown61.Value * 100
    End Sub

    Private Sub TrackBar61_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar61.Scroll
        NumericUpDown61.Value = CDec(TrackBar61.Value) / 100
    End Sub

    Private Sub NumericUpDown56_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown56.ValueChanged
        TrackBar56.Value = NumericUpDown56.Value * 100
    End Sub

    Private Sub TrackBar56_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar56.Scroll
        NumericUpDown56.Value = CDec(TrackBar56.Value) / 100
    End Sub

    Private Sub NumericUpDown69_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown69.ValueChanged
        TrackBar69.Value = NumericUpDown69.Value * 100
    End Sub

    Private Sub TrackBar69_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar69.Scroll
        NumericUpDown69.Value = CDec(TrackBar69.Value) / 100
    End Sub

    Private Sub NumericUpDown68_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown68.ValueChanged
        TrackBar68.Value = NumericUpDown68.Value * 100
    End Sub

    Private Sub TrackBar68_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar68.Scroll
        NumericUpDown68.Value = CDec(TrackBar68.Value) / 100
    End Sub

    ''' <summary>
    ''' Position 2500 gives a box value of 2.5. Multiplying back gives 2500.0, which converts to
    ''' exactly 2500 with no rounding, so the write-back leaves the slider where the user put it.
    ''' </summary>
    Private Sub NumericUpDown67_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown67.ValueChanged
        TrackBar67.Value = NumericUpDown67.Value * 1000
    End Sub

    Private Sub TrackBar67_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar67.Scroll
        NumericUpDown67.Value = CDec(TrackBar67.Value) / 1000
    End Sub

    Private Sub NumericUpDown66_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown66.ValueChanged
        TrackBar66.Value = NumericUpDown66.Value * 100
    End Sub

    Private Sub TrackBar66_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar66.Scroll
        NumericUpDown66.Value = CDec(TrackBar66.Value) / 100
    End Sub

    Private Sub NumericUpDown65_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown65.ValueChanged
        TrackBar65.Value = NumericUpDown65.Value * 100
    End Sub

    Private Sub TrackBar65_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar65.Scroll
        NumericUpDown65.Value = CDec(TrackBar65.Value) / 100
    End Sub

    Private Sub NumericUpDown64_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown64.ValueChanged
        TrackBar64.Value = NumericUpDown64.Value * 100
    End Sub

    Private Sub TrackBar64_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar64.Scroll
        NumericUpDown64.Value = CDec(TrackBar64.Value) / 100
    End Sub

    Private Sub NumericUpDown63_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown63.ValueChanged
        TrackBar63.Value = NumericUpDown63.Value * 100
    End Sub

    Private Sub TrackBar63_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar63.Scroll
        NumericUpDown63.Value = CDec(TrackBar63.Value) / 100
    End Sub

    Private Sub NumericUpDown62_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown62.ValueChanged
        TrackBar62.Value = NumericUpDown62.Value * 100
    End Sub

    Private Sub TrackBar62_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar62.Scroll
        NumericUpDown62.Value = CDec(TrackBar62.Value) / 100
    End Sub

    Private Sub NumericUpDown77_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown77.ValueChanged
        TrackBar77.Value = NumericUpDown77.Value * 100
    End Sub

    Private Sub TrackBar77_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar77.Scroll
        NumericUpDown77.Value = CDec(TrackBar77.Value) / 100
    End Sub

    Private Sub NumericUpDown76_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown76.ValueChanged
        TrackBar76.Value = NumericUpDown76.Value * 100
    End Sub

    Private Sub TrackBar76_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar76.Scroll
        NumericUpDown76.Value = CDec(TrackBar76.Value) / 100
    End Sub

    ''' <summary>
    ''' With factor 1000, the track bar's Maximum caps the box: a Maximum of 10000 allows box values
    ''' up to 10.000.
    ''' </summary>
    Private Sub NumericUpDown75_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown75.ValueChanged
        TrackBar75.Value = NumericUpDown75.Value * 1000
    End Sub

    ''' <summary>
    ''' Position 4321 shows as 4.321, so the box needs at least three DecimalPlaces to display it in
    ''' full.
    ''' </summary>
    Private Sub TrackBar75_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar75.Scroll
        NumericUpDown75.Value = CDec(TrackBar75.Value) / 1000
    End Sub

    Private Sub NumericUpDown74_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown74.ValueChanged
        TrackBar74.Value = NumericUpDown74.Value * 100
    End Sub

    Private Sub TrackBar74_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar74.Scroll
        NumericUpDown74.Value = CDec(TrackBar74.Value) / 100
    End Sub

    Private Sub NumericUpDown73_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown73.ValueChanged
        TrackBar73.Value = NumericUpDown73.Value * 100
    End Sub

    Private Sub TrackBar73_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar73.Scroll
        NumericUpDown73.Value = CDec(TrackBar73.Value) / 100
    End Sub

    Private Sub NumericUpDown72_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown72.ValueChanged
        TrackBar72.Value = NumericUpDown72.Value * 100
    End Sub

    Private Sub TrackBar72_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar72.Scroll
        NumericUpDown72.Value = CDec(TrackBar72.Value) / 100
    End Sub

    Private Sub NumericUpDown71_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown71.ValueChanged
        TrackBar71.Value = NumericUpDown71.Value * 100
    End Sub

    Private Sub TrackBar71_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar71.Scroll
        NumericUpDown71.Value = CDec(TrackBar71.Value) / 100
    End Sub

    Private Sub NumericUpDown70_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown70.ValueChanged
        TrackBar70.Value = NumericUpDown70.Value * 100
    End Sub

    Private Sub TrackBar70_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar70.Scroll
        NumericUpDown70.Value = CDec(TrackBar70.Value) / 100
    End Sub

    Private Sub NumericUpDown79_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown79.ValueChanged
        TrackBar79.Value = NumericUpDown79.Value * 100
    End Sub

    Private Sub TrackBar79_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar79.Scroll
        NumericUpDown79.Value = CDec(TrackBar79.Value) / 100
    End Sub

    ''' <summary>
    ''' There is no scaling in this pair: a box value of 12 and a slider position of 12 are the same
    ''' number.
    ''' </summary>
    Private Sub NumericUpDown78_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown78.ValueChanged
        TrackBar78.Value = NumericUpDown78.Value
    End Sub

    ''' <summary>
    ''' The Integer position widens implicitly to Decimal, which never loses precision, so no CDec
    ''' is needed for this unscaled copy.
    ''' </summary>
    Private Sub TrackBar78_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar78.Scroll
        NumericUpDown78.Value = TrackBar78.Value
    End Sub

    Private Sub NumericUpDown81_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown81.ValueChanged
        TrackBar81.Value = NumericUpDown81.Value * 100
    End Sub

    Private Sub TrackBar81_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar81.Scroll
        NumericUpDown81.Value = CDec(TrackBar81.Value) / 100
    End Sub

    ''' <summary>
    ''' Any fraction in this unscaled box is lost to rounding on the way to the slider, with ties to
    ''' even: 7.5 becomes 8 and 6.5 becomes 6.
    ''' </summary>
    Private Sub NumericUpDown80_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown80.ValueChanged
        TrackBar80.Value = NumericUpDown80.Value
    End Sub

    Private Sub TrackBar80_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar80.Scroll
        NumericUpDown80.Value = TrackBar80.Value
    End Sub

    Private Sub NumericUpDown83_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown83.ValueChanged
        TrackBar83.Value = NumericUpDown83.Value * 100
    End Sub

    Private Sub TrackBar83_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar83.Scroll
        NumericUpDown83.Value = CDec(TrackBar83.Value) / 100
    End Sub

    Private Sub NumericUpDown82_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown82.ValueChanged
        TrackBar82.Value = NumericUpDown82.Value
    End Sub

    Private Sub TrackBar82_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar82.Scroll
        NumericUpDown82.Value = TrackBar82.Value
    End Sub

    Private Sub NumericUpDown90_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown90.ValueChanged
        TrackBar90.Value = NumericUpDown90.Value * 100
    End Sub

    Private Sub TrackBar90_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar90.Scroll
        NumericUpDown90.Value = CDec(TrackBar90.Value) / 100
    End Sub

    ''' <summary>
    ''' Factor 10 keeps one decimal place. A box value of 3.7 becomes 37, while 3.75 becomes 37.5
    ''' and rounds to the even 38.
    ''' </summary>
    Private Sub NumericUpDown92_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown92.ValueChanged
        TrackBar92.Value = NumericUpDown92.Value * 10
    End Sub

    ''' <summary>
    ''' Position 37 divided by 10 in Decimal gives exactly 3.7. Multiplying that back in the
    ''' write-back returns 37 unchanged.
    ''' </summary>
    Private Sub TrackBar92_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar92.Scroll
        NumericUpDown92.Value = CDec(TrackBar92.Value) / 10
    End Sub

    Private Sub NumericUpDown89_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown89.ValueChanged
        TrackBar89.Value = NumericUpDown89.Value * 100
    End Sub

    Private Sub TrackBar89_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar89.Scroll
        NumericUpDown89.Value = CDec(TrackBar89.Value) / 100
    End Sub

    ''' <summary>
    ''' With an Integer track bar and factor 1000, the largest box value that can be scaled is about
    ''' 2147483.647. Anything larger overflows during conversion, before the range check.
    ''' </summary>
    Private Sub NumericUpDown88_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown88.ValueChanged
        TrackBar88.Value = NumericUpDown88.Value * 1000
    End Sub

    Private Sub TrackBar88_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar88.Scroll
        NumericUpDown88.Value = CDec(TrackBar88.Value) / 1000
    End Sub

    Private Sub NumericUpDown87_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown87.ValueChanged
        TrackBar87.Value = NumericUpDown87.Value * 100
    End Sub

    Private Sub TrackBar87_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar87.Scroll
        NumericUpDown87.Value = CDec(TrackBar87.Value) / 100
    End Sub

    Private Sub NumericUpDown86_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown86.ValueChanged
        TrackBar86.Value = NumericUpDown86.Value * 100
    End Sub

    Private Sub TrackBar86_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar86.Scroll
        NumericUpDown86.Value = CDec(TrackBar86.Value) / 100
    End Sub

    Private Sub NumericUpDown91_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown91.ValueChanged
        TrackBar91.Value = NumericUpDown91.Value * 100
    End Sub

    Private Sub TrackBar91_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar91.Scroll
        NumericUpDown91.Value = CDec(TrackBar91.Value) / 100
    End Sub

    ''' <summary>
    ''' Code that fills these boxes one after another moves each matching slider at the moment its
    ''' box is assigned. Each box must get its value after its track bar's range is set.
    ''' </summary>
    Private Sub NumericUpDown85_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown85.ValueChanged
        TrackBar85.Value = NumericUpDown85.Value * 100
    End Sub

    Private Sub TrackBar85_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar85.Scroll
        NumericUpDown85.Value = CDec(TrackBar85.Value) / 100
    End Sub

    Private Sub NumericUpDown84_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown84.ValueChanged
        TrackBar84.Value = NumericUpDown84.Value * 100
    End Sub

    Private Sub TrackBar84_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar84.Scroll
        NumericUpDown84.Value = CDec(TrackBar84.Value) / 100
    End Sub

    Private Sub NumericUpDown94_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown94.ValueChanged
        TrackBar94.Value = NumericUpDown94.Value * 100
    End Sub

    Private Sub TrackBar94_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar94.Scroll
        NumericUpDown94.Value = CDec(TrackBar94.Value) / 100
    End Sub

    Private Sub NumericUpDown93_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown93.ValueChanged
        TrackBar93.Value = NumericUpDown93.Value * 100
    End Sub

    Private Sub TrackBar93_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar93.Scroll
        NumericUpDown93.Value = CDec(TrackBar93.Value) / 100
    End Sub

    Private Sub NumericUpDown105_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown105.ValueChanged
        TrackBar105.Value = NumericUpDown105.Value * 100
    End Sub

    Private Sub TrackBar105_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar105.Scroll
        NumericUpDown105.Value = CDec(TrackBar105.Value) / 100
    End Sub

    ''' <summary>
    ''' Half-steps do not all round the same way under factor 10. A box value of 0.25 scales to 2.5
    ''' and rounds to 2, while 0.35 scales to 3.5 and rounds to 4.
    ''' </summary>
    Private Sub NumericUpDown97_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown97.ValueChanged
        TrackBar97.Value = NumericUpDown97.Value * 10
    End Sub

    ''' <summary>
    ''' Each slider step here is 0.1 in the box, ten times coarser than in the hundredth-based
    ''' pairs.
    ''' </summary>
    Private Sub TrackBar97_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar97.Scroll
        NumericUpDown97.Value = CDec(TrackBar97.Value) / 10
    End Sub

    Private Sub NumericUpDown104_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown104.ValueChanged
        TrackBar104.Value = NumericUpDown104.Value * 100
    End Sub

    Private Sub TrackBar104_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar104.Scroll
        NumericUpDown104.Value = CDec(TrackBar104.Value) / 100
    End Sub

    ''' <summary>
    ''' A box value of 0.1234 scales to 123.4 and rounds to 123, so a fourth decimal place never
    ''' reaches the slider.
    ''' </summary>
    Private Sub NumericUpDown103_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown103.ValueChanged
        TrackBar103.Value = NumericUpDown103.Value * 1000
    End Sub

    Private Sub TrackBar103_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar103.Scroll
        NumericUpDown103.Value = CDec(TrackBar103.Value) / 1000
    End Sub

    Private Sub NumericUpDown102_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown102.ValueChanged
        TrackBar102.Value = NumericUpDown102.Value * 100
    End Sub

    Private Sub TrackBar102_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar102.Scroll
        NumericUpDown102.Value = CDec(TrackBar102.Value) / 100
    End Sub

    Private Sub NumericUpDown101_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown101.ValueChanged
        TrackBar101.Value = NumericUpDown101.Value * 100
    End Sub

    Private Sub TrackBar101_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar101.Scroll
        NumericUpDown101.Value = CDec(TrackBar101.Value) / 100
    End Sub

    Private Sub NumericUpDown98_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown98.ValueChanged
        TrackBar98.Value = NumericUpDown98.Value * 100
    End Sub

    Private Sub TrackBar98_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar98.Scroll
        NumericUpDown98.Value = CDec(TrackBar98.Value) / 100
    End Sub

    ''' <summary>
    ''' The box's Value is read once and scaled, so the slider always reflects the box's committed
    ''' value rather than any text still being typed.
    ''' </summary>
    Private Sub NumericUpDown100_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown100.ValueChanged
        TrackBar100.Value = NumericUpDown100.Value * 100
    End Sub

    Private Sub TrackBar100_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar100.Scroll
        NumericUpDown100.Value = CDec(TrackBar100.Value) / 100
    End Sub

    Private Sub NumericUpDown99_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown99.ValueChanged
        TrackBar99.Value = NumericUpDown99.Value * 100
    End Sub

    Private Sub TrackBar99_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar99.Scroll
        NumericUpDown99.Value = CDec(TrackBar99.Value) / 100
    End Sub

    Private Sub NumericUpDown96_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown96.ValueChanged
        TrackBar96.Value = NumericUpDown96.Value * 100
    End Sub

    Private Sub TrackBar96_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar96.Scroll
        NumericUpDown96.Value = CDec(TrackBar96.Value) / 100
    End Sub

    Private Sub NumericUpDown95_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown95.ValueChanged
        TrackBar95.Value = NumericUpDown95.Value * 100
    End Sub

    Private Sub TrackBar95_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar95.Scroll
        NumericUpDown95.Value = CDec(TrackBar95.Value) / 100
    End Sub

    Private Sub NumericUpDown116_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown116.ValueChanged
        TrackBar116.Value = NumericUpDown116.Value * 100
    End Sub

    Private Sub TrackBar116_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar116.Scroll
        NumericUpDown116.Value = CDec(TrackBar116.Value) / 100
    End Sub

    ''' <summary>
    ''' Only one decimal place survives factor 10. A box value of 12.34 scales to 123.4 and becomes
    ''' 123, and a later scroll to that position shows 12.3.
    ''' </summary>
    Private Sub NumericUpDown108_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown108.ValueChanged
        TrackBar108.Value = NumericUpDown108.Value * 10
    End Sub

    Private Sub TrackBar108_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar108.Scroll
        NumericUpDown108.Value = CDec(TrackBar108.Value) / 10
    End Sub

    Private Sub NumericUpDown115_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown115.ValueChanged
        TrackBar115.Value = NumericUpDown115.Value * 100
    End Sub

    Private Sub TrackBar115_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar115.Scroll
        NumericUpDown115.Value = CDec(TrackBar115.Value) / 100
    End Sub

    ''' <summary>
    ''' Position 999 shows as 0.999, and position 1000 gives a Decimal equal to 1.
    ''' </summary>
    Private Sub NumericUpDown114_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown114.ValueChanged
        TrackBar114.Value = NumericUpDown114.Value * 1000
    End Sub

    Private Sub TrackBar114_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar114.Scroll
        NumericUpDown114.Value = CDec(TrackBar114.Value) / 1000
    End Sub

    Private Sub NumericUpDown113_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown113.ValueChanged
        TrackBar113.Value = NumericUpDown113.Value * 100
    End Sub

    Private Sub TrackBar113_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar113.Scroll
        NumericUpDown113.Value = CDec(TrackBar113.Value) / 100
    End Sub

    Private Sub NumericUpDown112_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown112.ValueChanged
        TrackBar112.Value = NumericUpDown112.Value * 100
    End Sub

    Private Sub TrackBar112_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar112.Scroll
        NumericUpDown112.Value = CDec(TrackBar112.Value) / 100
    End Sub

    Private Sub NumericUpDown109_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown109.ValueChanged
        TrackBar109.Value = NumericUpDown109.Value * 100
    End Sub

    Private Sub TrackBar109_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar109.Scroll
        NumericUpDown109.Value = CDec(TrackBar109.Value) / 100
    End Sub

    Private Sub NumericUpDown111_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown111.ValueChanged
        TrackBar111.Value = NumericUpDown111.Value * 100
    End Sub

    Private Sub TrackBar111_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar111.Scroll
        NumericUpDown111.Value = CDec(TrackBar111.Value) / 100
    End Sub

    ''' <summary>
    ''' If two handlers here ever named the same control, both would run for one event. Each pair
    ''' here lists its own controls in its Handles clause, which keeps the updates one-to-one.
    ''' </summary>
    Private Sub NumericUpDown110_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown110.ValueChanged
        TrackBar110.Value = NumericUpDown110.Value * 100
    End Sub

    Private Sub TrackBar110_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar110.Scroll
        NumericUpDown110.Value = CDec(TrackBar110.Value) / 100
    End Sub

    Private Sub NumericUpDown107_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown107.ValueChanged
        TrackBar107.Value = NumericUpDown107.Value * 100
    End Sub

    Private Sub TrackBar107_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar107.Scroll
        NumericUpDown107.Value = CDec(TrackBar107.Value) / 100
    End Sub

    Private Sub NumericUpDown106_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown106.ValueChanged
        TrackBar106.Value = NumericUpDown106.Value * 100
    End Sub

    Private Sub TrackBar106_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar106.Scroll
        NumericUpDown106.Value = CDec(TrackBar106.Value) / 100
    End Sub

    Private Sub NumericUpDown118_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown118.ValueChanged
        TrackBar118.Value = NumericUpDown118.Value * 100
    End Sub

    Private Sub TrackBar118_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar118.Scroll
        NumericUpDown118.Value = CDec(TrackBar118.Value) / 100
    End Sub

    Private Sub NumericUpDown117_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown117.ValueChanged
        TrackBar117.Value = NumericUpDown117.Value * 100
    End Sub

    Private Sub TrackBar117_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar117.Scroll
        NumericUpDown117.Value = CDec(TrackBar117.Value) / 100
    End Sub

    ''' <summary>
    ''' This handler keeps TrackBar120 at the box's value times 100, so a box value of 0.42 puts the
    ''' slider at 42. The same range rule holds: the track bar's limits must be the box's limits
    ''' times 100.
    ''' </summary>
    Private Sub NumericUpDown120_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown120.ValueChanged
        TrackBar120.Value = NumericUpDown120.Value * 100
    End Sub

End Class
End Namespace
