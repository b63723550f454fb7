Option Explicit On

Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits Form

    ''' <summary>
    ''' Same times-100 rule as the other two-decimal pairs: box 0.50 sets TrackBar189 to 50. Setting
    ''' the slider raises no Scroll, so this runs once per change of the box.
    ''' </summary>
    Private Sub NumericUpDown189_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown189.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar189.Value = NumericUpDown189.Value * 100
    End Sub


    ''' <summary>
    ''' Scroll is raised only when the user drags the slider or uses the keyboard on it, not when
    ''' code sets TrackBar190.Value. So the write-back in NumericUpDown190_ValueChanged stops the
    ''' round trip instead of bouncing between the two controls. Slider 125 shows as 1.25 in the
    ''' box. The D suffix keeps the division in Decimal, so 125 / 100D is exactly 1.25 with no
    ''' Double step. The result must lie inside the box's Minimum..Maximum, or NumericUpDown throws
    ''' ArgumentOutOfRangeException and nothing here catches it.
    ''' </summary>
    Private Sub TrackBar190_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar190.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown190.Value = TrackBar190.Value / 100D
    End Sub

    ''' <summary>
    ''' Box 1.25 puts the slider at 125. The Decimal product is narrowed to the Integer
    ''' TrackBar.Value without an explicit conversion, which rounds to nearest and sends halves to
    ''' even. A box that allows three decimals would turn 0.125 into 12 and 0.135 into 14, and the
    ''' box keeps its own value. The slider range must be the box range times 100, for example box
    ''' 0.00 to 10.00 with slider 0 to 1000. A product outside it makes TrackBar throw
    ''' ArgumentOutOfRangeException. A box Maximum above 21474836.47 overflows the Integer.
    ''' </summary>
    Private Sub NumericUpDown190_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown190.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar190.Value = NumericUpDown190.Value * 100
    End Sub

    ''' <summary>
    ''' Two-decimal pair: slider 300 shows 3.00 in NumericUpDown191.
    ''' </summary>
    Private Sub TrackBar191_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar191.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown191.Value = TrackBar191.Value / 100D
    End Sub

    ''' <summary>
    ''' Box 3.00 puts TrackBar191 at 300; slider range equals box range times 100.
    ''' </summary>
    Private Sub NumericUpDown191_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown191.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar191.Value = NumericUpDown191.Value * 100
    End Sub

    ''' <summary>
    ''' Scale 1: slider and box carry the same number, so their Minimum and Maximum must be equal.
    ''' NumericUpDown throws if the slider can reach a value outside the box range.
    ''' </summary>
    Private Sub TrackBar192_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar192.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown192.Value = TrackBar192.Value
    End Sub

    ''' <summary>
    ''' Box 7 puts the slider at 7. A box with decimal places has its fraction rounded away, halves
    ''' to even, so 2.5 gives 2 and 3.5 gives 4.
    ''' </summary>
    Private Sub NumericUpDown192_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown192.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar192.Value = NumericUpDown192.Value
    End Sub

    Private Sub TrackBar197_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar197.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown197.Value = TrackBar197.Value / 100D
    End Sub

    Private Sub NumericUpDown197_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown197.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar197.Value = NumericUpDown197.Value * 100
    End Sub

    Private Sub TrackBar196_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar196.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown196.Value = TrackBar196.Value / 100D
    End Sub

    ''' <summary>
    ''' The _1 on the method name does not matter; the Handles clause wires it to
    ''' NumericUpDown196.ValueChanged. Box 1.25 puts TrackBar196 at 125.
    ''' </summary>
    Private Sub NumericUpDown196_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown196.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar196.Value = NumericUpDown196.Value * 100
    End Sub

    ''' <summary>
    ''' One-to-one pair; slider and box ranges must be equal.
    ''' </summary>
    Private Sub TrackBar193_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar193.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown193.Value = TrackBar193.Value
    End Sub

    ''' <summary>
    ''' A box fraction rounds to the nearest whole step, halves to even.
    ''' </summary>
    Private Sub NumericUpDown193_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown193.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar193.Value = NumericUpDown193.Value
    End Sub

    Private Sub TrackBar195_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar195.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown195.Value = TrackBar195.Value / 100D
    End Sub

    ''' <summary>
    ''' Box 0.05 puts TrackBar195 at 5; slider range equals box range times 100.
    ''' </summary>
    Private Sub NumericUpDown195_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown195.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar195.Value = NumericUpDown195.Value * 100
    End Sub


    ''' <summary>
    ''' The numbers differ in this pair: TrackBar267 drives NumericUpDown268, not NumericUpDown267.
    ''' Match by the names in the code, not by the number. One to one, scale 1, so slider 5 shows 5.
    ''' </summary>
    Private Sub TrackBar267_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar267.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown268.Value = TrackBar267.Value
    End Sub

    ''' <summary>
    ''' Writes back to TrackBar267, the partner of NumericUpDown268. A fractional box value is
    ''' rounded to a whole slider step, halves to even.
    ''' </summary>
    Private Sub NumericUpDown268_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown268.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar267.Value = NumericUpDown268.Value
    End Sub

    Private Sub TrackBar269_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar269.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown269.Value = TrackBar269.Value / 100D
    End Sub

    Private Sub NumericUpDown269_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown269.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar269.Value = NumericUpDown269.Value * 100
    End Sub

    ''' <summary>
    ''' Crossed pair: TrackBar268 drives NumericUpDown267, scaled by 100, so slider 250 shows 2.50.
    ''' </summary>
    Private Sub TrackBar268_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar268.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown267.Value = TrackBar268.Value / 100D
    End Sub

    ''' <summary>
    ''' The _1 on the method name has no effect. The Handles clause alone wires this to
    ''' NumericUpDown267.ValueChanged and must stay if the method is renamed. Box 2.50 puts
    ''' TrackBar268 at 250.
    ''' </summary>
    Private Sub NumericUpDown267_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown267.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar268.Value = NumericUpDown267.Value * 100
    End Sub

    ''' <summary>
    ''' Crossed pair: TrackBar270 drives NumericUpDown271, one to one.
    ''' </summary>
    Private Sub TrackBar270_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar270.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown271.Value = TrackBar270.Value
    End Sub

    ''' <summary>
    ''' Writes back to TrackBar270, the partner of NumericUpDown271.
    ''' </summary>
    Private Sub NumericUpDown271_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown271.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar270.Value = NumericUpDown271.Value
    End Sub

    Private Sub TrackBar272_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar272.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown272.Value = TrackBar272.Value / 100D
    End Sub

    Private Sub NumericUpDown272_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown272.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar272.Value = NumericUpDown272.Value * 100
    End Sub

    Private Sub TrackBar199_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar199.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown199.Value = TrackBar199.Value
    End Sub

    Private Sub NumericUpDown199_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown199.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar199.Value = NumericUpDown199.Value
    End Sub

    Private Sub TrackBar200_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar200.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown200.Value = TrackBar200.Value / 100D
    End Sub

    Private Sub NumericUpDown200_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown200.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar200.Value = NumericUpDown200.Value * 100
    End Sub

    Private Sub TrackBar201_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar201.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown201.Value = TrackBar201.Value / 100D
    End Sub

    Private Sub NumericUpDown201_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown201.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar201.Value = NumericUpDown201.Value * 100
    End Sub

    Private Sub TrackBar194_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar194.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown194.Value = TrackBar194.Value
    End Sub

    Private Sub NumericUpDown194_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown194.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar194.Value = NumericUpDown194.Value
    End Sub

    Private Sub TrackBar198_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar198.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown198.Value = TrackBar198.Value / 100D
    End Sub

    Private Sub NumericUpDown198_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown198.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar198.Value = NumericUpDown198.Value * 100
    End Sub

    ''' <summary>
    ''' Crossed pair: TrackBar274 drives NumericUpDown275, one to one.
    ''' </summary>
    Private Sub TrackBar274_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar274.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown275.Value = TrackBar274.Value
    End Sub

    ''' <summary>
    ''' Writes back to TrackBar274, the partner of NumericUpDown275.
    ''' </summary>
    Private Sub NumericUpDown275_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown275.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar274.Value = NumericUpDown275.Value
    End Sub

    Private Sub TrackBar276_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar276.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown276.Value = TrackBar276.Value / 100D
    End Sub

    Private Sub NumericUpDown276_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown276.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar276.Value = NumericUpDown276.Value * 100
    End Sub

    ''' <summary>
    ''' Crossed pair: TrackBar275 drives NumericUpDown274, scaled by 100.
    ''' </summary>
    Private Sub TrackBar275_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar275.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown274.Value = TrackBar275.Value / 100D
    End Sub

    ''' <summary>
    ''' Handles clause wires this to NumericUpDown274; the _1 suffix plays no part. Box 0.75 puts
    ''' TrackBar275 at 75.
    ''' </summary>
    Private Sub NumericUpDown274_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown274.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar275.Value = NumericUpDown274.Value * 100
    End Sub

    ''' <summary>
    ''' Crossed pair: TrackBar271 drives NumericUpDown270, one to one.
    ''' </summary>
    Private Sub TrackBar271_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar271.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown270.Value = TrackBar271.Value
    End Sub

    ''' <summary>
    ''' Writes back to TrackBar271, the partner of NumericUpDown270.
    ''' </summary>
    Private Sub NumericUpDown270_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown270.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar271.Value = NumericUpDown270.Value
    End Sub

    Private Sub TrackBar273_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar273.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown273.Value = TrackBar273.Value / 100D
    End Sub

    Private Sub NumericUpDown273_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown273.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar273.Value = NumericUpDown273.Value * 100
    End Sub

    Private Sub TrackBar204_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar204.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown204.Value = TrackBar204.Value
    End Sub

    Private Sub NumericUpDown204_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown204.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar204.Value = NumericUpDown204.Value
    End Sub

    Private Sub TrackBar205_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar205.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown205.Value = TrackBar205.Value / 100D
    End Sub

    Private Sub NumericUpDown205_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown205.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar205.Value = NumericUpDown205.Value * 100
    End Sub

    Private Sub TrackBar206_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar206.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown206.Value = TrackBar206.Value / 100D
    End Sub

    Private Sub NumericUpDown206_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown206.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar206.Value = NumericUpDown206.Value * 100
    End Sub

    Private Sub TrackBar202_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar202.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown202.Value = TrackBar202.Value
    End Sub

    Private Sub NumericUpDown202_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown202.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar202.Value = NumericUpDown202.Value
    End Sub

    Private Sub TrackBar203_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar203.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown203.Value = TrackBar203.Value / 100D
    End Sub

    Private Sub NumericUpDown203_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown203.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar203.Value = NumericUpDown203.Value * 100
    End Sub

    ''' <summary>
    ''' Crossed pair: TrackBar279 drives NumericUpDown280, one to one.
    ''' </summary>
    Private Sub TrackBar279_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar279.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown280.Value = TrackBar279.Value
    End Sub

    ''' <summary>
    ''' Writes back to TrackBar279, the partner of NumericUpDown280.
    ''' </summary>
    Private Sub NumericUpDown280_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown280.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar279.Value = NumericUpDown280.Value
    End Sub

    Private Sub TrackBar281_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar281.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown281.Value = TrackBar281.Value / 100D
    End Sub

    Private Sub NumericUpDown281_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown281.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar281.Value = NumericUpDown281.Value * 100
    End Sub

    ''' <summary>
    ''' Crossed pair: TrackBar280 drives NumericUpDown279, scaled by 100.
    ''' </summary>
    Private Sub TrackBar280_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar280.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown279.Value = TrackBar280.Value / 100D
    End Sub

    ''' <summary>
    ''' Handles clause wires this to NumericUpDown279 regardless of the _1 suffix. Box 3.10 puts
    ''' TrackBar280 at 310.
    ''' </summary>
    Private Sub NumericUpDown279_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown279.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar280.Value = NumericUpDown279.Value * 100
    End Sub

    Private Sub TrackBar277_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar277.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown277.Value = TrackBar277.Value
    End Sub

    Private Sub NumericUpDown277_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown277.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar277.Value = NumericUpDown277.Value
    End Sub

    Private Sub TrackBar278_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar278.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown278.Value = TrackBar278.Value / 100D
    End Sub

    Private Sub NumericUpDown278_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown278.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar278.Value = NumericUpDown278.Value * 100
    End Sub

    Private Sub TrackBar207_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar207.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown207.Value = TrackBar207.Value
    End Sub

    Private Sub NumericUpDown207_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown207.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar207.Value = NumericUpDown207.Value
    End Sub

    Private Sub TrackBar208_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar208.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown208.Value = TrackBar208.Value
    End Sub

    Private Sub NumericUpDown208_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown208.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar208.Value = NumericUpDown208.Value
    End Sub

    Private Sub TrackBar209_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar209.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown209.Value = TrackBar209.Value / 100D
    End Sub

    Private Sub NumericUpDown209_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown209.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar209.Value = NumericUpDown209.Value * 100
    End Sub

    Private Sub TrackBar212_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar212.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown212.Value = TrackBar212.Value / 100D
    End Sub

    Private Sub NumericUpDown212_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown212.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar212.Value = NumericUpDown212.Value * 100
    End Sub

    Private Sub TrackBar210_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar210.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown210.Value = TrackBar210.Value / 100D
    End Sub

    Private Sub NumericUpDown210_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown210.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar210.Value = NumericUpDown210.Value * 100
    End Sub

    Private Sub TrackBar211_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar211.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown211.Value = TrackBar211.Value
    End Sub

    Private Sub NumericUpDown211_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown211.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar211.Value = NumericUpDown211.Value
    End Sub

    Private Sub TrackBar215_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar215.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown215.Value = TrackBar215.Value / 100D
    End Sub

    Private Sub NumericUpDown215_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown215.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar215.Value = NumericUpDown215.Value * 100
    End Sub

    Private Sub TrackBar213_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar213.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown213.Value = TrackBar213.Value / 100D
    End Sub

    Private Sub NumericUpDown213_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown213.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar213.Value = NumericUpDown213.Value * 100
    End Sub

    Private Sub TrackBar214_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar214.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown214.Value = TrackBar214.Value
    End Sub

    Private Sub NumericUpDown214_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown214.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar214.Value = NumericUpDown214.Value
    End Sub

    Private Sub TrackBar216_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar216.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown216.Value = TrackBar216.Value
    End Sub

    Private Sub NumericUpDown216_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown216.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar216.Value = NumericUpDown216.Value
    End Sub

    ''' <summary>
    ''' Scale 10 rather than 100, so the box holds one decimal: slider 37 shows 3.7. 10D keeps the
    ''' result in Decimal.
    ''' </summary>
    Private Sub TrackBar217_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar217.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown217.Value = TrackBar217.Value / 10D
    End Sub

    ''' <summary>
    ''' Box 3.7 puts TrackBar217 at 37. The slider range must be the box range times 10. A second
    ''' decimal, as in 3.75, rounds to 38 and the box keeps 3.75.
    ''' </summary>
    Private Sub NumericUpDown217_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown217.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar217.Value = NumericUpDown217.Value * 10
    End Sub

    Private Sub TrackBar218_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar218.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown218.Value = TrackBar218.Value / 100D
    End Sub

    Private Sub NumericUpDown218_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown218.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar218.Value = NumericUpDown218.Value * 100
    End Sub

    Private Sub TrackBar219_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar219.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown219.Value = TrackBar219.Value
    End Sub

    Private Sub NumericUpDown219_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown219.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar219.Value = NumericUpDown219.Value
    End Sub

    Private Sub TrackBar220_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar220.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown220.Value = TrackBar220.Value / 100D
    End Sub

    Private Sub NumericUpDown220_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown220.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar220.Value = NumericUpDown220.Value * 100
    End Sub

    Private Sub TrackBar221_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar221.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown221.Value = TrackBar221.Value
    End Sub

    Private Sub NumericUpDown221_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown221.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar221.Value = NumericUpDown221.Value
    End Sub

    ''' <summary>
    ''' Scale 10: slider 15 shows 1.5 in NumericUpDown222.
    ''' </summary>
    Private Sub TrackBar222_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar222.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown222.Value = TrackBar222.Value / 10D
    End Sub

    ''' <summary>
    ''' Box 1.5 puts TrackBar222 at 15; the slider range must be the box range times 10.
    ''' </summary>
    Private Sub NumericUpDown222_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown222.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar222.Value = NumericUpDown222.Value * 10
    End Sub

    Private Sub TrackBar223_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar223.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown223.Value = TrackBar223.Value / 100D
    End Sub

    Private Sub NumericUpDown223_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown223.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar223.Value = NumericUpDown223.Value * 100
    End Sub

    Private Sub TrackBar224_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar224.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown224.Value = TrackBar224.Value
    End Sub

    Private Sub NumericUpDown224_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown224.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar224.Value = NumericUpDown224.Value
    End Sub

    Private Sub TrackBar225_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar225.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown225.Value = TrackBar225.Value / 100D
    End Sub

    Private Sub NumericUpDown225_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown225.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar225.Value = NumericUpDown225.Value * 100
    End Sub

    Private Sub TrackBar233_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar233.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown233.Value = TrackBar233.Value
    End Sub

    Private Sub NumericUpDown233_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown233.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar233.Value = NumericUpDown233.Value
    End Sub

    ''' <summary>
    ''' Scale 10: slider 42 shows 4.2 in NumericUpDown234.
    ''' </summary>
    Private Sub TrackBar234_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar234.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown234.Value = TrackBar234.Value / 10D
    End Sub

    ''' <summary>
    ''' Box 4.2 puts TrackBar234 at 42; the slider range must be the box range times 10.
    ''' </summary>
    Private Sub NumericUpDown234_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown234.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar234.Value = NumericUpDown234.Value * 10
    End Sub

    Private Sub TrackBar235_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar235.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown235.Value = TrackBar235.Value / 100D
    End Sub

    Private Sub NumericUpDown235_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown235.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar235.Value = NumericUpDown235.Value * 100
    End Sub

    Private Sub TrackBar231_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar231.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown231.Value = TrackBar231.Value
    End Sub

    Private Sub NumericUpDown231_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown231.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar231.Value = NumericUpDown231.Value
    End Sub

    Private Sub TrackBar232_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar232.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown232.Value = TrackBar232.Value / 100D
    End Sub

    Private Sub NumericUpDown232_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown232.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar232.Value = NumericUpDown232.Value * 100
    End Sub

    Private Sub TrackBar228_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar228.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown228.Value = TrackBar228.Value
    End Sub

    Private Sub NumericUpDown228_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown228.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar228.Value = NumericUpDown228.Value
    End Sub

    ''' <summary>
    ''' Scale 10: slider 8 shows 0.8 in NumericUpDown229.
    ''' </summary>
    Private Sub TrackBar229_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar229.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown229.Value = TrackBar229.Value / 10D
    End Sub

    ''' <summary>
    ''' Box 0.8 puts TrackBar229 at 8; the slider range must be the box range times 10.
    ''' </summary>
    Private Sub NumericUpDown229_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown229.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar229.Value = NumericUpDown229.Value * 10
    End Sub

    Private Sub TrackBar230_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar230.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown230.Value = TrackBar230.Value / 100D
    End Sub

    Private Sub NumericUpDown230_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown230.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar230.Value = NumericUpDown230.Value * 100
    End Sub

    Private Sub TrackBar226_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar226.Scroll
        'Update each control depending on us incase the Value was changed by either control

        '2011-11-25 v110 Corrected cross-Change TrackBar224.Value.. to TackBar226.Value..
        NumericUpDown226.Value = TrackBar226.Value
    End Sub

    Private Sub NumericUpDown226_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown226.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar226.Value = NumericUpDown226.Value
    End Sub

    Private Sub TrackBar227_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar227.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown227.Value = TrackBar227.Value / 100D
    End Sub

    Private Sub NumericUpDown227_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown227.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar227.Value = NumericUpDown227.Value * 100
    End Sub

    ''' <summary>
    ''' One-to-one pair with TrackBar244_Scroll further down. Method order in the class has no
    ''' effect on wiring. Box 12 puts the slider at 12.
    ''' </summary>
    Private Sub NumericUpDown244_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown244.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar244.Value = NumericUpDown244.Value
    End Sub


    '(TB/NUD)= 243, Par (461, 462, 463, 464, 465, 466, 467, 468, 469, 470)
    Private Sub TrackBar243_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar243.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown243.Value = TrackBar243.Value
    End Sub


    Private Sub NumericUpDown243_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown243.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar243.Value = NumericUpDown243.Value
    End Sub

    '(TB/NUD)= 244, Par (471, 472, 473, 474, 475, 476, 477, 478, 479, 480)
    Private Sub TrackBar244_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar244.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown244.Value = TrackBar244.Value
    End Sub


    '(TB/NUD)= 245, Par (481, 482, 483, 484, 485, 486, 487, 488, 489, 490)
    Private Sub TrackBar245_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar245.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown245.Value = TrackBar245.Value / 100D
    End Sub

    ''' <summary>
    ''' Box 0.40 puts TrackBar245 at 40; slider range equals box range times 100.
    ''' </summary>
    Private Sub NumericUpDown245_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown245.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar245.Value = NumericUpDown245.Value * 100
    End Sub

    '(TB/NUD)= 241, Par (491, 492, 493, 494, 495, 496, 497, 498, 499, 500)
    Private Sub TrackBar241_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar241.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown241.Value = TrackBar241.Value
    End Sub

    Private Sub NumericUpDown241_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown241.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar241.Value = NumericUpDown241.Value
    End Sub

    '(TB/NUD)= 242, Par (501, 502, 503, 504, 505, 506, 507, 508, 509, 510)
    Private Sub TrackBar242_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar242.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown242.Value = TrackBar242.Value / 100D
    End Sub

    ''' <summary>
    ''' Box 1.10 puts TrackBar242 at 110; slider range equals box range times 100.
    ''' </summary>
    Private Sub NumericUpDown242_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown242.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar242.Value = NumericUpDown242.Value * 100
    End Sub

    '(TB/NUD)= 238, Par (511, 512, 513, 514, 515, 516, 517, 518, 519, 520)
    Private Sub TrackBar238_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar238.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown238.Value = TrackBar238.Value
    End Sub

    Private Sub NumericUpDown238_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown238.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar238.Value = NumericUpDown238.Value
    End Sub

    '(TB/NUD)= 239, Par (521, 522, 523, 524, 525, 526, 527, 528, 529, 530)
    Private Sub TrackBar239_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar239.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown239.Value = TrackBar239.Value / 10D
    End Sub

    ''' <summary>
    ''' Box 2.5 puts TrackBar239 at 25. This pair uses scale 10, unlike its neighbours at 100, so
    ''' the slider range must be the box range times 10.
    ''' </summary>
    Private Sub NumericUpDown239_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown239.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar239.Value = NumericUpDown239.Value * 10
    End Sub

    '(TB/NUD)= 240, Par (531, 532, 533, 534, 535, 536, 537, 538, 539, 540)
    Private Sub TrackBar240_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar240.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown240.Value = TrackBar240.Value / 100D
    End Sub

    ''' <summary>
    ''' Box 0.20 puts TrackBar240 at 20; slider range equals box range times 100.
    ''' </summary>
    Private Sub NumericUpDown240_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown240.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar240.Value = NumericUpDown240.Value * 100
    End Sub

    '(TB/NUD)= 236, Par (541, 542, 543, 544, 545, 546, 547, 548, 549, 550)
    Private Sub TrackBar236_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar236.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown236.Value = TrackBar236.Value
    End Sub

    Private Sub NumericUpDown236_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown236.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar236.Value = NumericUpDown236.Value
    End Sub

    '(TB/NUD)= 237, Par (551, 552, 553, 554, 555, 556, 557, 558, 559, 560)
    Private Sub TrackBar237_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar237.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown237.Value = TrackBar237.Value / 100D
    End Sub

    Private Sub NumericUpDown237_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown237.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar237.Value = NumericUpDown237.Value * 100
    End Sub

    '(TB/NUD)= 246, Par (561, 562, 563, 564, 565, 566, 567, 568, 569, 570)
    Private Sub TrackBar246_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar246.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown246.Value = TrackBar246.Value
    End Sub

    Private Sub NumericUpDown246_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown246.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar246.Value = NumericUpDown246.Value
    End Sub

    '(TB/NUD)= 247, Par (571, 572, 573, 574, 575, 576, 577, 578, 579, 580)
    Private Sub TrackBar247_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar247.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown247.Value = TrackBar247.Value / 100D
    End Sub

    Private Sub NumericUpDown247_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown247.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar247.Value = NumericUpDown247.Value * 100
    End Sub

    '(TB/NUD)= 248, Par (581, 582, 583, 584, 585, 586, 587, 588, 589, 590)
    Private Sub TrackBar248_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar248.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown248.Value = TrackBar248.Value
    End Sub

    Private Sub NumericUpDown248_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown248.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar248.Value = NumericUpDown248.Value
    End Sub

    '(TB/NUD)= 249, Par (591, 592, 593, 594, 595, 596, 597, 598, 599, 600)
    Private Sub TrackBar249_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar249.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown249.Value = TrackBar249.Value / 100D
    End Sub

    Private Sub NumericUpDown249_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown249.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar249.Value = NumericUpDown249.Value * 100
    End Sub

    '(TB/NUD)= 250, Par (601, 602, 603, 604, 605, 606, 607, 608, 609, 610)
    Private Sub TrackBar250_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar250.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown250.Value = TrackBar250.Value
    End Sub

    Private Sub NumericUpDown250_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown250.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar250.Value = NumericUpDown250.Value
    End Sub

    '(TB/NUD)= 251, Par (611, 612, 613, 614, 615, 616, 617, 618, 619, 620)
    Private Sub TrackBar251_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar251.Scroll
        'Update each control depending on us incase the Value was changed by either control
        NumericUpDown251.Value = TrackBar251.Value / 100D
    End Sub

    Private Sub NumericUpDown251_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown251.ValueChanged
        'Update each control depending on us incase the Value was changed by either control
        TrackBar251.Value = NumericUpDown251.Value * 100
    End Sub


    ''' <summary>
    ''' Picking an entry in the first phase overcurrent list enables or disables the controls of
    ''' group box 1 to match.
    ''' </summary>
    Private Sub CmbBx_PF_PhsOvCurr_Fnc_A_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_PF_PhsOvCurr_Fnc_A.SelectedIndexChanged
        ' Any exception raised while the group box controls are switched is caught here and does
        ' not leave this handler.
        Try
            'Local Vars
            Dim Select_ndx As Integer = -1
            ' SelectedIndex is -1 when no entry is selected, the same as the starting value. The
            ' index goes to ChngEnableCompPhsOvCurr_GrpBx1 unchanged, -1 included.
            Select_ndx = CmbBx_PF_PhsOvCurr_Fnc_A.SelectedIndex

            'change visibility and on/off state of groupbox components
            ChngEnableCompPhsOvCurr_GrpBx1(Select_ndx)
        Catch ex As Exception
            If (False) Then
                MessageBox.Show("frmGlobalMain_OG0201/CmbBx_PF_PhsOvCurr_Fnc_A_SelectedIndexChanged()" & vbNewLine & ex.Message, _
                                MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox4 drives group box 2 the same way the first list drives group box 1.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        ' Exceptions from the group box 2 switch are caught here and go no further.
        Try
            'Local Vars
            Dim Select_ndx As Integer = -1
            ' -1 means no selection and is passed to ChngEnableCompPhsOvCurr_GrpBx2 unchanged.
            Select_ndx = ComboBox4.SelectedIndex

            'change visibility and on/off state of groupbox components
            ChngEnableCompPhsOvCurr_GrpBx2(Select_ndx)
        Catch ex As Exception
            If (False) Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox4_SelectedIndexChanged()" & vbNewLine & ex.Message, _
                    MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox7 drives group box 3 the same way.
    ''' </summary>
    Private Sub ComboBox7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox7.SelectedIndexChanged
        ' Exceptions from the group box 3 switch are caught here and go no further.
        Try
            'Local Vars
            Dim Select_ndx As Integer = -1
            ' -1 means no selection and is passed to ChngEnableCompPhsOvCurr_GrpBx3 unchanged.
            Select_ndx = ComboBox7.SelectedIndex

            'change visibility and on/off state of groupbox components
            ChngEnableCompPhsOvCurr_GrpBx3(Select_ndx)
        Catch ex As Exception
            If (False) Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox7_SelectedIndexChanged()" & vbNewLine & ex.Message, _
                    MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
        End Try
    End Sub

End Class
End Namespace
