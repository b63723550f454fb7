' Keeps pairs of TrackBar and NumericUpDown controls on this form showing the same setting, each
' pair with a fixed integer scale of 1, 10, 100 or 1000 between the bar's integer position and the
' box's decimal value. A box's ValueChanged handler multiplies its Value by the scale and writes
' the bar's Value, and a bar's Scroll handler divides the bar's position by the scale in Decimal
' and writes the box's Value. Scroll is raised by user movement of the bar and not by assigning
' Value, so a box-driven write does not bounce back. A bar-driven change runs the box's handler
' once, and that handler writes back the same integer. The only state touched is the controls' own
' Value properties, so the pairs are independent of each other and no call order between them
' matters.
Imports System.IO.Ports
Imports System.Math
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

#Region "Track bar (Scroll) bindings"
    ''' <summary>
    ''' Turns the bar's integer position into the box's decimal by dividing by 100, so position 250
    ''' gives 2.50. CDec forces Decimal division, because Integer / Integer in Visual Basic yields a
    ''' Double, which cannot hold values such as 0.37 exactly.
    ''' </summary>
    Private Sub TrackBar120_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar120.Scroll
        ' NumericUpDown throws ArgumentOutOfRangeException for a Value outside its
        ' Minimum..Maximum, so the box's range must cover the bar's range divided by 100.
        NumericUpDown120.Value = CDec(TrackBar120.Value) / 100
    End Sub
    ''' <summary>
    ''' Multiplies by 100 so that two decimal places map onto whole bar positions, e.g. 1.25 becomes
    ''' 125. The Decimal product is converted implicitly to the Integer Value with halves rounded to
    ''' even, so 1.235 (123.5) and 1.245 (124.5) both become 124.
    ''' </summary>
    Private Sub NumericUpDown119_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown119.ValueChanged
        ' TrackBar throws ArgumentOutOfRangeException for a result outside its Minimum..Maximum,
        ' so the bar's limits must be at least the box's limits times 100. Assigning Value here
        ' raises no Scroll event, which is why this write does not loop back into the handler
        ' below.
        TrackBar119.Value = NumericUpDown119.Value * 100
    End Sub
    ''' <summary>
    ''' When the user drags the bar, this write raises NumericUpDown119_ValueChanged. That handler
    ''' computes position / 100 * 100, which is the same integer, so the bar stays where the user
    ''' left it.
    ''' </summary>
    Private Sub TrackBar119_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar119.Scroll
        NumericUpDown119.Value = CDec(TrackBar119.Value) / 100
    End Sub
    ''' <summary>
    ''' Same x100 binding as pair 119: 0.05 in the box puts the bar at 5, and anything finer than
    ''' hundredths is rounded away on the bar side only.
    ''' </summary>
    Private Sub NumericUpDown122_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown122.ValueChanged
        TrackBar122.Value = NumericUpDown122.Value * 100
    End Sub
    ''' <summary>
    ''' A bar at position 0 gives a box value of 0, so when the bar's Minimum is zero the box's
    ''' Minimum must allow zero as well.
    ''' </summary>
    Private Sub TrackBar122_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar122.Scroll
        NumericUpDown122.Value = CDec(TrackBar122.Value) / 100
    End Sub
    ''' <summary>
    ''' Pair 121 also uses x100; a box value of 10.5 puts the bar at 1050.
    ''' </summary>
    Private Sub NumericUpDown121_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown121.ValueChanged
        TrackBar121.Value = NumericUpDown121.Value * 100
    End Sub
    ''' <summary>
    ''' Position 1050 divided by 100 in Decimal gives exactly 10.5, so the box shows the value the
    ''' bar was set from.
    ''' </summary>
    Private Sub TrackBar121_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar121.Scroll
        NumericUpDown121.Value = CDec(TrackBar121.Value) / 100
    End Sub
    ''' <summary>
    ''' No scale for this pair: the bar's position equals the box's value. A fractional box value is
    ''' still converted to Integer with halves rounded to even, so 2.5 gives 2 and 3.5 gives 4.
    ''' </summary>
    Private Sub NumericUpDown130_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown130.ValueChanged
        TrackBar130.Value = NumericUpDown130.Value
    End Sub
    ''' <summary>
    ''' Widening Integer to Decimal is exact, so this 1:1 pair needs neither CDec nor a division;
    ''' position 40 shows as 40.
    ''' </summary>
    Private Sub TrackBar130_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar130.Scroll
        NumericUpDown130.Value = TrackBar130.Value
    End Sub
    ''' <summary>
    ''' Unlike pairs 130 and 128 on either side, pair 129 uses the x100 scale, so its box carries
    ''' hundredths; 0.75 gives bar position 75.
    ''' </summary>
    Private Sub NumericUpDown129_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown129.ValueChanged
        TrackBar129.Value = NumericUpDown129.Value * 100
    End Sub
    ''' <summary>
    ''' Scroll fires for mouse drags and for keyboard movement of the bar, so each SmallChange or
    ''' LargeChange step moves this box by that step divided by 100.
    ''' </summary>
    Private Sub TrackBar129_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar129.Scroll
        NumericUpDown129.Value = CDec(TrackBar129.Value) / 100
    End Sub
    ''' <summary>
    ''' 1:1 again. The bar and box must share the same Minimum and Maximum, or the assignment throws
    ''' ArgumentOutOfRangeException whenever one control accepts a value the other does not.
    ''' </summary>
    Private Sub NumericUpDown128_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown128.ValueChanged
        TrackBar128.Value = NumericUpDown128.Value
    End Sub
    Private Sub TrackBar128_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar128.Scroll
        NumericUpDown128.Value = TrackBar128.Value
    End Sub
    ''' <summary>
    ''' Pairs 127, 124, 126, 134, 132, 131, 123 and 125 below all bind 1:1 like pair 128; only pair
    ''' 133 in this run scales by 100.
    ''' </summary>
    Private Sub NumericUpDown127_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown127.ValueChanged
        TrackBar127.Value = NumericUpDown127.Value
    End Sub
    Private Sub TrackBar127_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar127.Scroll
        NumericUpDown127.Value = TrackBar127.Value
    End Sub
    ''' <summary>
    ''' A box value of 15 puts TrackBar124 at position 15, with no conversion beyond Decimal to
    ''' Integer.
    ''' </summary>
    Private Sub NumericUpDown124_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown124.ValueChanged
        TrackBar124.Value = NumericUpDown124.Value
    End Sub
    Private Sub TrackBar124_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar124.Scroll
        NumericUpDown124.Value = TrackBar124.Value
    End Sub
    Private Sub NumericUpDown126_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown126.ValueChanged
        TrackBar126.Value = NumericUpDown126.Value
    End Sub
    Private Sub TrackBar126_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar126.Scroll
        NumericUpDown126.Value = TrackBar126.Value
    End Sub
    ''' <summary>
    ''' Pair 134 is 1:1, so a bar step of 1 changes the box by exactly 1.
    ''' </summary>
    Private Sub NumericUpDown134_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown134.ValueChanged
        TrackBar134.Value = NumericUpDown134.Value
    End Sub
    Private Sub TrackBar134_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar134.Scroll
        NumericUpDown134.Value = TrackBar134.Value
    End Sub
    ''' <summary>
    ''' Pair 133 breaks the 1:1 run with the x100 scale, e.g. 3.3 in the box gives bar position 330.
    ''' </summary>
    Private Sub NumericUpDown133_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown133.ValueChanged
        TrackBar133.Value = NumericUpDown133.Value * 100
    End Sub
    ''' <summary>
    ''' Position 330 becomes 3.30 through Decimal division; a bar Maximum of 1000 would let this box
    ''' reach 10.00.
    ''' </summary>
    Private Sub TrackBar133_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar133.Scroll
        NumericUpDown133.Value = CDec(TrackBar133.Value) / 100
    End Sub
    Private Sub NumericUpDown132_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown132.ValueChanged
        TrackBar132.Value = NumericUpDown132.Value
    End Sub
    Private Sub TrackBar132_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar132.Scroll
        NumericUpDown132.Value = TrackBar132.Value
    End Sub
    ''' <summary>
    ''' Pair 131 is 1:1; its box value is written to the bar unchanged when it is a whole number.
    ''' </summary>
    Private Sub NumericUpDown131_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown131.ValueChanged
        TrackBar131.Value = NumericUpDown131.Value
    End Sub
    Private Sub TrackBar131_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar131.Scroll
        NumericUpDown131.Value = TrackBar131.Value
    End Sub
    Private Sub NumericUpDown123_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown123.ValueChanged
        TrackBar123.Value = NumericUpDown123.Value
    End Sub
    Private Sub TrackBar123_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar123.Scroll
        NumericUpDown123.Value = TrackBar123.Value
    End Sub
    ''' <summary>
    ''' Pair 125 ends the first 1:1 run; like the others it only works when both controls allow the
    ''' same range of whole numbers.
    ''' </summary>
    Private Sub NumericUpDown125_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown125.ValueChanged
        TrackBar125.Value = NumericUpDown125.Value
    End Sub
    Private Sub TrackBar125_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar125.Scroll
        NumericUpDown125.Value = TrackBar125.Value
    End Sub
    ''' <summary>
    ''' Pairs 140, 138, 137, 135, 136, 149 and 141 bind 1:1, while pair 139 among them uses x100.
    ''' </summary>
    Private Sub NumericUpDown140_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown140.ValueChanged
        TrackBar140.Value = NumericUpDown140.Value
    End Sub
    Private Sub TrackBar140_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar140.Scroll
        NumericUpDown140.Value = TrackBar140.Value
    End Sub
    ''' <summary>
    ''' For pair 139, 0.01 in the box is the smallest change that moves the bar by one position; a
    ''' change of 0.004 rounds away and leaves the bar where it was.
    ''' </summary>
    Private Sub NumericUpDown139_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown139.ValueChanged
        TrackBar139.Value = NumericUpDown139.Value * 100
    End Sub
    ''' <summary>
    ''' Position 1 gives 0.01 here, so the bar's SmallChange sets how many hundredths one arrow-key
    ''' press adds to the box.
    ''' </summary>
    Private Sub TrackBar139_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar139.Scroll
        NumericUpDown139.Value = CDec(TrackBar139.Value) / 100
    End Sub
    Private Sub NumericUpDown138_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown138.ValueChanged
        TrackBar138.Value = NumericUpDown138.Value
    End Sub
    Private Sub TrackBar138_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar138.Scroll
        NumericUpDown138.Value = TrackBar138.Value
    End Sub
    Private Sub NumericUpDown137_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown137.ValueChanged
        TrackBar137.Value = NumericUpDown137.Value
    End Sub
    Private Sub TrackBar137_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar137.Scroll
        NumericUpDown137.Value = TrackBar137.Value
    End Sub
    Private Sub NumericUpDown135_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown135.ValueChanged
        TrackBar135.Value = NumericUpDown135.Value
    End Sub
    Private Sub TrackBar135_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar135.Scroll
        NumericUpDown135.Value = TrackBar135.Value
    End Sub
    Private Sub NumericUpDown136_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown136.ValueChanged
        TrackBar136.Value = NumericUpDown136.Value
    End Sub
    Private Sub TrackBar136_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar136.Scroll
        NumericUpDown136.Value = TrackBar136.Value
    End Sub
    ''' <summary>
    ''' Pair 149 is 1:1; a value the bar cannot reach still makes the assignment throw rather than
    ''' clamp.
    ''' </summary>
    Private Sub NumericUpDown149_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown149.ValueChanged
        TrackBar149.Value = NumericUpDown149.Value
    End Sub
    Private Sub TrackBar149_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar149.Scroll
        NumericUpDown149.Value = TrackBar149.Value
    End Sub
    Private Sub NumericUpDown141_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown141.ValueChanged
        TrackBar141.Value = NumericUpDown141.Value
    End Sub
    Private Sub TrackBar141_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar141.Scroll
        NumericUpDown141.Value = TrackBar141.Value
    End Sub
    ''' <summary>
    ''' Pairs 145 and 148 use x100, e.g. 0.5 gives position 50, ahead of pair 147 at x1000 and pair
    ''' 146 at x10.
    ''' </summary>
    Private Sub NumericUpDown145_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown145.ValueChanged
        TrackBar145.Value = NumericUpDown145.Value * 100
    End Sub
    Private Sub TrackBar145_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar145.Scroll
        NumericUpDown145.Value = CDec(TrackBar145.Value) / 100
    End Sub
    Private Sub NumericUpDown148_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown148.ValueChanged
        TrackBar148.Value = NumericUpDown148.Value * 100
    End Sub
    Private Sub TrackBar148_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar148.Scroll
        NumericUpDown148.Value = CDec(TrackBar148.Value) / 100
    End Sub
    ''' <summary>
    ''' Scale 1000 maps three decimal places onto bar positions: 0.125 becomes 125, and 0.0004
    ''' rounds to 0. The product must also fit in an Integer, since a larger Decimal raises
    ''' OverflowException during the implicit conversion.
    ''' </summary>
    Private Sub NumericUpDown147_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown147.ValueChanged
        TrackBar147.Value = NumericUpDown147.Value * 1000
    End Sub
    ''' <summary>
    ''' Position 7 becomes 0.007. Dividing a Decimal by the Integer 1000 keeps the result in
    ''' Decimal, so no binary rounding enters the box.
    ''' </summary>
    Private Sub TrackBar147_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar147.Scroll
        NumericUpDown147.Value = CDec(TrackBar147.Value) / 1000
    End Sub
    ''' <summary>
    ''' Scale 10 keeps one decimal place: 2.5 becomes 25, and 2.45 becomes 24 because 24.5 rounds to
    ''' the even integer.
    ''' </summary>
    Private Sub NumericUpDown146_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown146.ValueChanged
        TrackBar146.Value = NumericUpDown146.Value * 10
    End Sub
    ''' <summary>
    ''' Position 25 becomes 2.5, and multiplying it back by 10 in the box handler gives 25 again, so
    ''' the pair settles after one round trip.
    ''' </summary>
    Private Sub TrackBar146_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar146.Scroll
        NumericUpDown146.Value = CDec(TrackBar146.Value) / 10
    End Sub
    ''' <summary>
    ''' Pairs 143, 151, 150, 144, 142, 154, 152, 153, 255, 256, 261 and 262 below all use the x100
    ''' scale, with the same range and rounding rules as pair 119.
    ''' </summary>
    Private Sub NumericUpDown143_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown143.ValueChanged
        TrackBar143.Value = NumericUpDown143.Value * 100
    End Sub
    Private Sub TrackBar143_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar143.Scroll
        NumericUpDown143.Value = CDec(TrackBar143.Value) / 100
    End Sub
    Private Sub NumericUpDown151_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown151.ValueChanged
        TrackBar151.Value = NumericUpDown151.Value * 100
    End Sub
    Private Sub TrackBar151_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar151.Scroll
        NumericUpDown151.Value = CDec(TrackBar151.Value) / 100
    End Sub
    ''' <summary>
    ''' Negative box values carry through as well: -0.5 gives position -50, which needs a bar
    ''' Minimum of -50 or lower.
    ''' </summary>
    Private Sub NumericUpDown150_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown150.ValueChanged
        TrackBar150.Value = NumericUpDown150.Value * 100
    End Sub
    Private Sub TrackBar150_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar150.Scroll
        NumericUpDown150.Value = CDec(TrackBar150.Value) / 100
    End Sub
    Private Sub NumericUpDown144_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown144.ValueChanged
        TrackBar144.Value = NumericUpDown144.Value * 100
    End Sub
    Private Sub TrackBar144_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar144.Scroll
        NumericUpDown144.Value = CDec(TrackBar144.Value) / 100
    End Sub
    Private Sub NumericUpDown142_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown142.ValueChanged
        TrackBar142.Value = NumericUpDown142.Value * 100
    End Sub
    Private Sub TrackBar142_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar142.Scroll
        NumericUpDown142.Value = CDec(TrackBar142.Value) / 100
    End Sub
    ''' <summary>
    ''' For pair 154, 4.99 in the box gives position 499; the bar's Maximum must reach the box's
    ''' Maximum times 100 for the top value to be accepted.
    ''' </summary>
    Private Sub NumericUpDown154_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown154.ValueChanged
        TrackBar154.Value = NumericUpDown154.Value * 100
    End Sub
    Private Sub TrackBar154_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar154.Scroll
        NumericUpDown154.Value = CDec(TrackBar154.Value) / 100
    End Sub
    Private Sub NumericUpDown152_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown152.ValueChanged
        TrackBar152.Value = NumericUpDown152.Value * 100
    End Sub
    Private Sub TrackBar152_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar152.Scroll
        NumericUpDown152.Value = CDec(TrackBar152.Value) / 100
    End Sub
    Private Sub NumericUpDown153_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown153.ValueChanged
        TrackBar153.Value = NumericUpDown153.Value * 100
    End Sub
    Private Sub TrackBar153_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar153.Scroll
        NumericUpDown153.Value = CDec(TrackBar153.Value) / 100
    End Sub
    ''' <summary>
    ''' Pair 255 keeps the x100 rule; 12.34 becomes 1234.
    ''' </summary>
    Private Sub NumericUpDown255_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown255.ValueChanged
        TrackBar255.Value = NumericUpDown255.Value * 100
    End Sub
    Private Sub TrackBar255_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar255.Scroll
        NumericUpDown255.Value = CDec(TrackBar255.Value) / 100
    End Sub
    Private Sub NumericUpDown256_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown256.ValueChanged
        TrackBar256.Value = NumericUpDown256.Value * 100
    End Sub
    Private Sub TrackBar256_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar256.Scroll
        NumericUpDown256.Value = CDec(TrackBar256.Value) / 100
    End Sub
    Private Sub NumericUpDown261_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown261.ValueChanged
        TrackBar261.Value = NumericUpDown261.Value * 100
    End Sub
    Private Sub TrackBar261_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar261.Scroll
        NumericUpDown261.Value = CDec(TrackBar261.Value) / 100
    End Sub
    ''' <summary>
    ''' Pair 262 closes the first run of twelve x100 pairs; 0.1 gives position 10.
    ''' </summary>
    Private Sub NumericUpDown262_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown262.ValueChanged
        TrackBar262.Value = NumericUpDown262.Value * 100
    End Sub
    Private Sub TrackBar262_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar262.Scroll
        NumericUpDown262.Value = CDec(TrackBar262.Value) / 100
    End Sub
    ''' <summary>
    ''' Pairs 168 and 163 return to 1:1, then 164 and 167 use x100, 166 uses x1000 and 165 uses x10.
    ''' This is the same scale sequence as pairs 149, 141, 145, 148, 147 and 146.
    ''' </summary>
    Private Sub NumericUpDown168_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown168.ValueChanged
        TrackBar168.Value = NumericUpDown168.Value
    End Sub
    Private Sub TrackBar168_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar168.Scroll
        NumericUpDown168.Value = TrackBar168.Value
    End Sub
    Private Sub NumericUpDown163_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown163.ValueChanged
        TrackBar163.Value = NumericUpDown163.Value
    End Sub
    Private Sub TrackBar163_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar163.Scroll
        NumericUpDown163.Value = TrackBar163.Value
    End Sub
    ''' <summary>
    ''' Pair 164 at x100: 7.07 becomes 707.
    ''' </summary>
    Private Sub NumericUpDown164_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown164.ValueChanged
        TrackBar164.Value = NumericUpDown164.Value * 100
    End Sub
    Private Sub TrackBar164_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar164.Scroll
        NumericUpDown164.Value = CDec(TrackBar164.Value) / 100
    End Sub
    Private Sub NumericUpDown167_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown167.ValueChanged
        TrackBar167.Value = NumericUpDown167.Value * 100
    End Sub
    Private Sub TrackBar167_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar167.Scroll
        NumericUpDown167.Value = CDec(TrackBar167.Value) / 100
    End Sub
    ''' <summary>
    ''' A box value of 0.25 gives position 250. As with pair 147, the box's Maximum times 1000 must
    ''' stay within both the bar's Maximum and the Integer range.
    ''' </summary>
    Private Sub NumericUpDown166_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown166.ValueChanged
        TrackBar166.Value = NumericUpDown166.Value * 1000
    End Sub
    ''' <summary>
    ''' Position 250 divided by 1000 gives 0.25, so one bar step here equals 0.001 in the box.
    ''' </summary>
    Private Sub TrackBar166_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar166.Scroll
        NumericUpDown166.Value = CDec(TrackBar166.Value) / 1000
    End Sub
    ''' <summary>
    ''' Pair 165 at x10: 0.3 becomes 3, and 0.35 becomes 4 because 3.5 rounds to the even integer 4.
    ''' </summary>
    Private Sub NumericUpDown165_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown165.ValueChanged
        TrackBar165.Value = NumericUpDown165.Value * 10
    End Sub
    Private Sub TrackBar165_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar165.Scroll
        NumericUpDown165.Value = CDec(TrackBar165.Value) / 10
    End Sub
    ''' <summary>
    ''' Pairs 159, 162, 161, 160, 157, 158, 155, 156, 257, 258, 264 and 263 below form a second run
    ''' of twelve x100 bindings, matching the run that starts with pair 143.
    ''' </summary>
    Private Sub NumericUpDown159_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown159.ValueChanged
        TrackBar159.Value = NumericUpDown159.Value * 100
    End Sub
    Private Sub TrackBar159_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar159.Scroll
        NumericUpDown159.Value = CDec(TrackBar159.Value) / 100
    End Sub
    Private Sub NumericUpDown162_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown162.ValueChanged
        TrackBar162.Value = NumericUpDown162.Value * 100
    End Sub
    Private Sub TrackBar162_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar162.Scroll
        NumericUpDown162.Value = CDec(TrackBar162.Value) / 100
    End Sub
    Private Sub NumericUpDown161_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown161.ValueChanged
        TrackBar161.Value = NumericUpDown161.Value * 100
    End Sub
    Private Sub TrackBar161_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar161.Scroll
        NumericUpDown161.Value = CDec(TrackBar161.Value) / 100
    End Sub
    ''' <summary>
    ''' Pair 160 at x100: 2.005 gives 200.5, which rounds to the even 200, so the bar cannot tell
    ''' 2.005 from 2.00.
    ''' </summary>
    Private Sub NumericUpDown160_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown160.ValueChanged
        TrackBar160.Value = NumericUpDown160.Value * 100
    End Sub
    Private Sub TrackBar160_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar160.Scroll
        NumericUpDown160.Value = CDec(TrackBar160.Value) / 100
    End Sub
    Private Sub NumericUpDown157_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown157.ValueChanged
        TrackBar157.Value = NumericUpDown157.Value * 100
    End Sub
    Private Sub TrackBar157_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar157.Scroll
        NumericUpDown157.Value = CDec(TrackBar157.Value) / 100
    End Sub
    Private Sub NumericUpDown158_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown158.ValueChanged
        TrackBar158.Value = NumericUpDown158.Value * 100
    End Sub
    Private Sub TrackBar158_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar158.Scroll
        NumericUpDown158.Value = CDec(TrackBar158.Value) / 100
    End Sub
    ''' <summary>
    ''' Pair 155 at x100; as in every pair, the box-side write raises no Scroll event, so
    ''' TrackBar155_Scroll runs only on user movement.
    ''' </summary>
    Private Sub NumericUpDown155_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown155.ValueChanged
        TrackBar155.Value = NumericUpDown155.Value * 100
    End Sub
    Private Sub TrackBar155_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar155.Scroll
        NumericUpDown155.Value = CDec(TrackBar155.Value) / 100
    End Sub
    Private Sub NumericUpDown156_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown156.ValueChanged
        TrackBar156.Value = NumericUpDown156.Value * 100
    End Sub
    Private Sub TrackBar156_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar156.Scroll
        NumericUpDown156.Value = CDec(TrackBar156.Value) / 100
    End Sub
    Private Sub NumericUpDown257_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown257.ValueChanged
        TrackBar257.Value = NumericUpDown257.Value * 100
    End Sub
    Private Sub TrackBar257_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar257.Scroll
        NumericUpDown257.Value = CDec(TrackBar257.Value) / 100
    End Sub
    Private Sub NumericUpDown258_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown258.ValueChanged
        TrackBar258.Value = NumericUpDown258.Value * 100
    End Sub
    Private Sub TrackBar258_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar258.Scroll
        NumericUpDown258.Value = CDec(TrackBar258.Value) / 100
    End Sub
    ''' <summary>
    ''' Pair 264 at x100: 0.99 gives 99.
    ''' </summary>
    Private Sub NumericUpDown264_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown264.ValueChanged
        TrackBar264.Value = NumericUpDown264.Value * 100
    End Sub
    Private Sub TrackBar264_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar264.Scroll
        NumericUpDown264.Value = CDec(TrackBar264.Value) / 100
    End Sub
    Private Sub NumericUpDown263_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown263.ValueChanged
        TrackBar263.Value = NumericUpDown263.Value * 100
    End Sub
    Private Sub TrackBar263_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar263.Scroll
        NumericUpDown263.Value = CDec(TrackBar263.Value) / 100
    End Sub
    ''' <summary>
    ''' The third block repeats the scale sequence: 182 and 177 at 1:1, 178 and 181 at x100, 180 at
    ''' x1000 and 179 at x10, followed by twelve x100 pairs from 173 to 265.
    ''' </summary>
    Private Sub NumericUpDown182_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown182.ValueChanged
        TrackBar182.Value = NumericUpDown182.Value
    End Sub
    Private Sub TrackBar182_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar182.Scroll
        NumericUpDown182.Value = TrackBar182.Value
    End Sub
    Private Sub NumericUpDown177_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown177.ValueChanged
        TrackBar177.Value = NumericUpDown177.Value
    End Sub
    Private Sub TrackBar177_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar177.Scroll
        NumericUpDown177.Value = TrackBar177.Value
    End Sub
    ''' <summary>
    ''' Pair 178 at x100: 6.5 gives position 650.
    ''' </summary>
    Private Sub NumericUpDown178_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown178.ValueChanged
        TrackBar178.Value = NumericUpDown178.Value * 100
    End Sub
    Private Sub TrackBar178_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar178.Scroll
        NumericUpDown178.Value = CDec(TrackBar178.Value) / 100
    End Sub
    Private Sub NumericUpDown181_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown181.ValueChanged
        TrackBar181.Value = NumericUpDown181.Value * 100
    End Sub
    Private Sub TrackBar181_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar181.Scroll
        NumericUpDown181.Value = CDec(TrackBar181.Value) / 100
    End Sub
    ''' <summary>
    ''' Scale 1000: 1.5 in the box needs a bar Maximum of at least 1500, and 0.0015 rounds to
    ''' position 2, the even neighbour of 1.5.
    ''' </summary>
    Private Sub NumericUpDown180_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown180.ValueChanged
        TrackBar180.Value = NumericUpDown180.Value * 1000
    End Sub
    ''' <summary>
    ''' Position 1500 gives 1.5 after Decimal division by 1000.
    ''' </summary>
    Private Sub TrackBar180_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar180.Scroll
        NumericUpDown180.Value = CDec(TrackBar180.Value) / 1000
    End Sub
    ''' <summary>
    ''' Pair 179 at x10: 9.9 gives 99.
    ''' </summary>
    Private Sub NumericUpDown179_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown179.ValueChanged
        TrackBar179.Value = NumericUpDown179.Value * 10
    End Sub
    Private Sub TrackBar179_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar179.Scroll
        NumericUpDown179.Value = CDec(TrackBar179.Value) / 10
    End Sub
    ''' <summary>
    ''' Pairs 173, 176, 175, 174, 171, 172, 169, 170, 259, 260, 266 and 265 below are the third run
    ''' of twelve x100 bindings.
    ''' </summary>
    Private Sub NumericUpDown173_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown173.ValueChanged
        TrackBar173.Value = NumericUpDown173.Value * 100
    End Sub
    Private Sub TrackBar173_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar173.Scroll
        NumericUpDown173.Value = CDec(TrackBar173.Value) / 100
    End Sub
    Private Sub NumericUpDown176_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown176.ValueChanged
        TrackBar176.Value = NumericUpDown176.Value * 100
    End Sub
    Private Sub TrackBar176_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar176.Scroll
        NumericUpDown176.Value = CDec(TrackBar176.Value) / 100
    End Sub
    Private Sub NumericUpDown175_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown175.ValueChanged
        TrackBar175.Value = NumericUpDown175.Value * 100
    End Sub
    Private Sub TrackBar175_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar175.Scroll
        NumericUpDown175.Value = CDec(TrackBar175.Value) / 100
    End Sub
    Private Sub NumericUpDown174_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown174.ValueChanged
        TrackBar174.Value = NumericUpDown174.Value * 100
    End Sub
    Private Sub TrackBar174_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar174.Scroll
        NumericUpDown174.Value = CDec(TrackBar174.Value) / 100
    End Sub
    ''' <summary>
    ''' Pair 171 at x100: 0.25 becomes 25, and dragging to 26 writes 0.26 back to the box.
    ''' </summary>
    Private Sub NumericUpDown171_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown171.ValueChanged
        TrackBar171.Value = NumericUpDown171.Value * 100
    End Sub
    Private Sub TrackBar171_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar171.Scroll
        NumericUpDown171.Value = CDec(TrackBar171.Value) / 100
    End Sub
    Private Sub NumericUpDown172_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown172.ValueChanged
        TrackBar172.Value = NumericUpDown172.Value * 100
    End Sub
    Private Sub TrackBar172_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar172.Scroll
        NumericUpDown172.Value = CDec(TrackBar172.Value) / 100
    End Sub
    Private Sub NumericUpDown169_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown169.ValueChanged
        TrackBar169.Value = NumericUpDown169.Value * 100
    End Sub
    Private Sub TrackBar169_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar169.Scroll
        NumericUpDown169.Value = CDec(TrackBar169.Value) / 100
    End Sub
    Private Sub NumericUpDown170_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown170.ValueChanged
        TrackBar170.Value = NumericUpDown170.Value * 100
    End Sub
    Private Sub TrackBar170_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar170.Scroll
        NumericUpDown170.Value = CDec(TrackBar170.Value) / 100
    End Sub
    ''' <summary>
    ''' Pair 259 at x100; a box Value outside the range that TrackBar259 can represent throws as
    ''' soon as it is typed.
    ''' </summary>
    Private Sub NumericUpDown259_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown259.ValueChanged
        TrackBar259.Value = NumericUpDown259.Value * 100
    End Sub
    Private Sub TrackBar259_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar259.Scroll
        NumericUpDown259.Value = CDec(TrackBar259.Value) / 100
    End Sub
    Private Sub NumericUpDown260_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown260.ValueChanged
        TrackBar260.Value = NumericUpDown260.Value * 100
    End Sub
    Private Sub TrackBar260_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar260.Scroll
        NumericUpDown260.Value = CDec(TrackBar260.Value) / 100
    End Sub
    Private Sub NumericUpDown266_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown266.ValueChanged
        TrackBar266.Value = NumericUpDown266.Value * 100
    End Sub
    Private Sub TrackBar266_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar266.Scroll
        NumericUpDown266.Value = CDec(TrackBar266.Value) / 100
    End Sub
    ''' <summary>
    ''' Pair 265 at x100 ends the third run; position 100 gives 1.00.
    ''' </summary>
    Private Sub NumericUpDown265_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown265.ValueChanged
        TrackBar265.Value = NumericUpDown265.Value * 100
    End Sub
    Private Sub TrackBar265_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar265.Scroll
        NumericUpDown265.Value = CDec(TrackBar265.Value) / 100
    End Sub
    ''' <summary>
    ''' From pair 183 on, each Scroll handler comes before its ValueChanged handler; declaration
    ''' order has no effect, because Handles binds each method to its own event. Position 45 gives
    ''' 4.5.
    ''' </summary>
    Private Sub TrackBar183_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar183.Scroll
        NumericUpDown183.Value = CDec(TrackBar183.Value) / 10
    End Sub
    ''' <summary>
    ''' Scale 10: 4.5 in the box gives 45.
    ''' </summary>
    Private Sub NumericUpDown183_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown183.ValueChanged
        TrackBar183.Value = NumericUpDown183.Value * 10
    End Sub
    ''' <summary>
    ''' Pair 184 at x100: position 12 gives 0.12.
    ''' </summary>
    Private Sub TrackBar184_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar184.Scroll
        NumericUpDown184.Value = CDec(TrackBar184.Value) / 100
    End Sub
    Private Sub NumericUpDown184_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown184.ValueChanged
        TrackBar184.Value = NumericUpDown184.Value * 100
    End Sub
    ''' <summary>
    ''' Pairs 183 and 185 scale by 10 while 184, 186, 187 and 188 scale by 100, so neighbouring
    ''' boxes here differ in how many decimal places move their bars.
    ''' </summary>
    Private Sub TrackBar185_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar185.Scroll
        NumericUpDown185.Value = CDec(TrackBar185.Value) / 10
    End Sub
    ''' <summary>
    ''' Pair 185 at x10: 0.07 becomes 0.7, which rounds to position 1.
    ''' </summary>
    Private Sub NumericUpDown185_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown185.ValueChanged
        TrackBar185.Value = NumericUpDown185.Value * 10
    End Sub
    Private Sub TrackBar186_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar186.Scroll
        NumericUpDown186.Value = CDec(TrackBar186.Value) / 100
    End Sub
    Private Sub NumericUpDown186_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown186.ValueChanged
        TrackBar186.Value = NumericUpDown186.Value * 100
    End Sub
    ''' <summary>
    ''' Pair 187 at x100: position 300 gives 3.00.
    ''' </summary>
    Private Sub TrackBar187_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar187.Scroll
        NumericUpDown187.Value = CDec(TrackBar187.Value) / 100
    End Sub
    Private Sub NumericUpDown187_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown187.ValueChanged
        TrackBar187.Value = NumericUpDown187.Value * 100
    End Sub
    ''' <summary>
    ''' Pair 188 at x100: position 1 gives 0.01, and the box handler turns that back into 1.
    ''' </summary>
    Private Sub TrackBar188_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar188.Scroll
        NumericUpDown188.Value = CDec(TrackBar188.Value) / 100
    End Sub
    Private Sub NumericUpDown188_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown188.ValueChanged
        TrackBar188.Value = NumericUpDown188.Value * 100
    End Sub
    ''' <summary>
    ''' Divides by 100 as the other x100 pairs do, e.g. position 5 gives 0.05, so NumericUpDown189
    ''' must accept hundredths within the bar's range divided by 100.
    ''' </summary>
    Private Sub TrackBar189_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar189.Scroll
        NumericUpDown189.Value = CDec(TrackBar189.Value) / 100
    End Sub
#End Region ' Track bars (scroll) data binding 
End Class
End Namespace
