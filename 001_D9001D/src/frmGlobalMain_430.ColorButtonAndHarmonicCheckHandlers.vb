' Handles the color buttons, THD scale buttons and harmonic check boxes on the spectrum and THD
' panels of the main form. Each color button opens the single shared Color_Dialog modally. Only
' when the user confirms with OK does it recolor one named series on Chart1 or Chart_THD, and
' paint the button itself in the same color so it works as a swatch. The two scale buttons step
' THDScaleValue between 1 and 7 and rebuild Chart_THD's Y-axis range from it. Each harmonic check
' box records its channel's on or off state in HarmonicScopeChannles and toggles that series'
' legend entry. When a box becomes checked, it also sets MBRegisterDataVar to the channel's
' zero-based index and then calls SetMBVars followed by Glb_WriteSingleRegister.
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form


#Region "kbTest_Spectrum_Scope"

    ''' <summary>
    ''' Button numbers run five above series numbers: Btn_SelectColor7 colors "I2", and each later
    ''' button keeps that offset up to Btn_SelectColor35 and "I30". Keep this offset when adding or
    ''' renumbering a button. The series is found by its name string, so the text here must match
    ''' the series name on Chart1 exactly.
    ''' </summary>
    Private Sub Btn_SelectColor7_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor7.Click
        ' ShowDialog blocks until the dialog closes. Cancel or closing the window returns a result
        ' other than OK, and then neither the series nor the button changes. Because every color
        ' button shares Color_Dialog, the dialog opens on whatever color was last confirmed
        ' through any of them.
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I2").Color = Color_Dialog.Color
            ' Both targets get the same Color value. The button stays a true swatch of the series
            ' only as long as nothing else sets either one, since this handler is what keeps them
            ' in step.
            Btn_SelectColor7.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for "I3": confirm in the dialog first, then recolor the series and the button
    ''' together.
    ''' </summary>
    Private Sub Btn_SelectColor8_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor8.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I3").Color = Color_Dialog.Color
            Btn_SelectColor8.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor9_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor9.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I4").Color = Color_Dialog.Color
            Btn_SelectColor9.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' Btn_SelectColor10 minus five gives 10 − 5 = 5, hence series "I5".
    ''' </summary>
    Private Sub Btn_SelectColor10_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor10.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I5").Color = Color_Dialog.Color
            Btn_SelectColor10.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor11_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor11.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I6").Color = Color_Dialog.Color
            Btn_SelectColor11.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' Each handler hardcodes both its button and its series name. Copying one to make another
    ''' means changing both names, or the color lands on the wrong control.
    ''' </summary>
    Private Sub Btn_SelectColor12_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor12.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I7").Color = Color_Dialog.Color
            Btn_SelectColor12.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor13_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor13.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I8").Color = Color_Dialog.Color
            Btn_SelectColor13.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor14_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor14.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I9").Color = Color_Dialog.Color
            Btn_SelectColor14.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' Worked check of the offset: 15 − 5 = 10, so this button targets "I10".
    ''' </summary>
    Private Sub Btn_SelectColor15_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor15.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I10").Color = Color_Dialog.Color
            Btn_SelectColor15.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor16_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor16.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I11").Color = Color_Dialog.Color
            Btn_SelectColor16.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor17_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor17.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I12").Color = Color_Dialog.Color
            Btn_SelectColor17.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor18_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor18.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I13").Color = Color_Dialog.Color
            Btn_SelectColor18.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor19_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor19.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I14").Color = Color_Dialog.Color
            Btn_SelectColor19.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' Btn_SelectColor20 maps to "I15" by the same five-step offset.
    ''' </summary>
    Private Sub Btn_SelectColor20_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor20.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I15").Color = Color_Dialog.Color
            Btn_SelectColor20.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor21_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor21.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I16").Color = Color_Dialog.Color
            Btn_SelectColor21.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor22_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor22.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I17").Color = Color_Dialog.Color
            Btn_SelectColor22.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor23_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor23.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I18").Color = Color_Dialog.Color
            Btn_SelectColor23.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor24_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor24.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I19").Color = Color_Dialog.Color
            Btn_SelectColor24.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' Btn_SelectColor25 gives 25 − 5 = 20, so "I20".
    ''' </summary>
    Private Sub Btn_SelectColor25_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor25.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I20").Color = Color_Dialog.Color
            Btn_SelectColor25.BackColor = Color_Dialog.Color
        End If
    End Sub


    ''' <summary>
    ''' The offset continues unchanged for the upper series. Btn_SelectColor26 through
    ''' Btn_SelectColor35 color "I21" through "I30".
    ''' </summary>
    Private Sub Btn_SelectColor26_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor26.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I21").Color = Color_Dialog.Color
            Btn_SelectColor26.BackColor = Color_Dialog.Color
        End If
    End Sub


    Private Sub Btn_SelectColor27_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor27.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I22").Color = Color_Dialog.Color
            Btn_SelectColor27.BackColor = Color_Dialog.Color
        End If
    End Sub


    Private Sub Btn_SelectColor28_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor28.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I23").Color = Color_Dialog.Color
            Btn_SelectColor28.BackColor = Color_Dialog.Color
        End If
    End Sub


    Private Sub Btn_SelectColor29_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor29.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I24").Color = Color_Dialog.Color
            Btn_SelectColor29.BackColor = Color_Dialog.Color
        End If
    End Sub


    ''' <summary>
    ''' 30 − 5 = 25, so this button colors "I25", the highest I-series that also has a harmonic
    ''' check box below.
    ''' </summary>
    Private Sub Btn_SelectColor30_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor30.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I25").Color = Color_Dialog.Color
            Btn_SelectColor30.BackColor = Color_Dialog.Color
        End If
    End Sub


    Private Sub Btn_SelectColor31_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor31.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I26").Color = Color_Dialog.Color
            Btn_SelectColor31.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor32_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor32.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I27").Color = Color_Dialog.Color
            Btn_SelectColor32.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' Btn_SelectColor33 gives 33 − 5 = 28, so series "I28".
    ''' </summary>
    Private Sub Btn_SelectColor33_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor33.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I28").Color = Color_Dialog.Color
            Btn_SelectColor33.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor34_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor34.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I29").Color = Color_Dialog.Color
            Btn_SelectColor34.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' Last spectrum color button: 35 − 5 = 30, so "I30".
    ''' </summary>
    Private Sub Btn_SelectColor35_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor35.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I30").Color = Color_Dialog.Color
            Btn_SelectColor35.BackColor = Color_Dialog.Color
        End If
    End Sub


    ' ###########      THD Scope        ###########
    Private Sub Btn_THD_Scl_Up_Click(sender As System.Object, e As System.EventArgs) Handles Btn_THD_Scl_Up.Click
        ' THDScaleValue moves in steps of one and stops at 7. Pressing Up at 7 leaves it at 7, but
        ' the axis limits below are still rewritten. Example: at 3, one press gives 4 and the axis
        ' top becomes 400. The guard only caps growth, so it keeps the value in range only if it
        ' already started at or below 7.
        If (THDScaleValue < 7) Then
            THDScaleValue += 1
        End If

        ' The axis top is 100 per scale step, so the reachable ranges run from 0–100 up to 0–700.
        ' Assigning Maximum a number fixes the axis top instead of letting the chart scale it
        ' automatically.
        Chart_THD.ChartAreas.Item(0).AxisY.Maximum = (THDScaleValue * 100)

        ' Multiplying by zero always gives 0, so the axis bottom stays at zero for every scale
        ' step.
        Chart_THD.ChartAreas.Item(0).AxisY.Minimum = (THDScaleValue * 0)


    End Sub


    Private Sub Btn_THD_Scl_Down_Click(sender As System.Object, e As System.EventArgs) Handles Btn_THD_Scl_Down.Click

        ' The lower bound is 1, so the axis never shrinks below 0–100. Pressing Down at 1 leaves
        ' the value unchanged but still rewrites the limits. Example: from 2, one press gives 1
        ' and a top of 100.
        If (THDScaleValue > 1) Then
            THDScaleValue -= 1
        End If

        ' Uses the same formula as the Up handler. Both must agree, because whichever button was
        ' pressed last sets the range.
        Chart_THD.ChartAreas.Item(0).AxisY.Maximum = (THDScaleValue * 100)


        ' As in the Up handler, this always evaluates to 0.
        Chart_THD.ChartAreas.Item(0).AxisY.Minimum = (THDScaleValue * 0)


    End Sub

    ''' <summary>
    ''' The THD color buttons change series on Chart_THD, not Chart1. Chart1 has series with some of
    ''' the same names ("I1", "I2", "I3"), but choosing a color here leaves the spectrum chart's
    ''' colors unchanged.
    ''' </summary>
    Private Sub Btn_SelectTHDColor_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("V1").Color = Color_Dialog.Color
            Btn_SelectTHDColor.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' These suffixes are not offset from the series names as on the spectrum buttons. The
    ''' unsuffixed button targets "V1", suffix 1 "V2", 2 "V3", 3 to 5 "U12", "U23", "U31", and 6 to
    ''' 8 "I1" to "I3".
    ''' </summary>
    Private Sub Btn_SelectTHDColor1_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor1.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("V2").Color = Color_Dialog.Color
            Btn_SelectTHDColor1.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor2_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor2.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("V3").Color = Color_Dialog.Color
            Btn_SelectTHDColor2.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' Suffix 3 moves from the V names to "U12". Use this table, not arithmetic, when adding a
    ''' button.
    ''' </summary>
    Private Sub Btn_SelectTHDColor3_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor3.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("U12").Color = Color_Dialog.Color
            Btn_SelectTHDColor3.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor4_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor4.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("U23").Color = Color_Dialog.Color
            Btn_SelectTHDColor4.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor5_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor5.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("U31").Color = Color_Dialog.Color
            Btn_SelectTHDColor5.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' Suffix 6 targets "I1" on Chart_THD. Btn_SelectColor6, if it exists, is not involved; only
    ''' Chart_THD's series changes.
    ''' </summary>
    Private Sub Btn_SelectTHDColor6_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor6.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("I1").Color = Color_Dialog.Color
            Btn_SelectTHDColor6.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor7_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor7.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("I2").Color = Color_Dialog.Color
            Btn_SelectTHDColor7.BackColor = Color_Dialog.Color
        End If
    End Sub


    ''' <summary>
    ''' Highest THD color button, targeting "I3"; it uses the same dialog and OK check as every
    ''' other color handler.
    ''' </summary>
    Private Sub Btn_SelectTHDColor8_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor8.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("I3").Color = Color_Dialog.Color
            Btn_SelectTHDColor8.BackColor = Color_Dialog.Color
        End If
    End Sub

    ' New harmonic Pane cHeck box
    Private Sub Chk_Harmonics_L1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_L1.CheckedChanged

        ' The slot is the box's position minus one, so the array is zero-based. The 31 boxes fill
        ' slots 0 to 30 in the order V1, V2, V3, U12, U23, U31, then I1 to I25. The slot is
        ' written on both check and uncheck, so it always mirrors the box.
        HarmonicScopeChannles(1 - 1) = Chk_Harmonics_L1.Checked

        ' Only the legend entry follows the box. This handler does not change the series' points
        ' or its Enabled state, so it does not itself hide the plotted series.
        Chart1.Series("V1").IsVisibleInLegend = Chk_Harmonics_L1.Checked

        ' Only a change to checked leads to the register write. Unchecking just clears the slot
        ' and the legend entry. WinForms raises CheckedChanged whenever Checked changes, including
        ' from code, so checking a box programmatically sends the same write.
        If HarmonicScopeChannles(1 - 1) = True Then
            ' The channel index (0 for V1) goes into the shared MBRegisterDataVar before SetMBVars
            ' and the write are called. Any later handler overwrites it with its own index.
            MBRegisterDataVar = 1 - 1
            ' Every harmonic handler passes these same three arguments. Channels differ only in
            ' the MBRegisterDataVar value set just before.
            SetMBVars(&H4015, &H1, &H1)
            ' Takes no arguments. Keep it after the MBRegisterDataVar assignment and the SetMBVars
            ' call, the order used in every harmonic handler.
            Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_L2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_L2.CheckedChanged

        ' Second box: slot 1, legend of "V2", and on checking MBRegisterDataVar = 1.
        HarmonicScopeChannles(2 - 1) = Chk_Harmonics_L2.Checked

        Chart1.Series("V2").IsVisibleInLegend = Chk_Harmonics_L2.Checked

        If HarmonicScopeChannles(2 - 1) = True Then
            MBRegisterDataVar = 2 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, connects this to Chk_Harmonics_L3. Renaming the
    ''' method does not change which box triggers it.
    ''' </summary>
    Private Sub Chk_Harmnonics_L3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_L3.CheckedChanged

        HarmonicScopeChannles(3 - 1) = Chk_Harmonics_L3.Checked

        Chart1.Series("V3").IsVisibleInLegend = Chk_Harmonics_L3.Checked

        ' Third box, so slot 2 and a written value of 2 when checked.
        If HarmonicScopeChannles(3 - 1) = True Then
            MBRegisterDataVar = 3 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    ''' <summary>
    ''' U12 is the fourth box, so it uses slot 3 and value 3. The three U boxes take slots 3, 4 and
    ''' 5.
    ''' </summary>
    Private Sub Chk_Harmonics_U12_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_U12.CheckedChanged

        HarmonicScopeChannles(4 - 1) = Chk_Harmonics_U12.Checked

        Chart1.Series("U12").IsVisibleInLegend = Chk_Harmonics_U12.Checked

        If HarmonicScopeChannles(4 - 1) = True Then
            MBRegisterDataVar = 4 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    ''' <summary>
    ''' U23 follows as the fifth box: slot 4, value 4.
    ''' </summary>
    Private Sub Chk_Harmonics_U23_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_U23.CheckedChanged

        HarmonicScopeChannles(5 - 1) = Chk_Harmonics_U23.Checked

        Chart1.Series("U23").IsVisibleInLegend = Chk_Harmonics_U23.Checked

        If HarmonicScopeChannles(5 - 1) = True Then
            MBRegisterDataVar = 5 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    ''' <summary>
    ''' U31 closes the U group at slot 5, value 5.
    ''' </summary>
    Private Sub Chk_Harmonics_U31_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_U31.CheckedChanged

        HarmonicScopeChannles(6 - 1) = Chk_Harmonics_U31.Checked

        Chart1.Series("U31").IsVisibleInLegend = Chk_Harmonics_U31.Checked

        If HarmonicScopeChannles(6 - 1) = True Then
            MBRegisterDataVar = 6 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_I1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I1.CheckedChanged

        HarmonicScopeChannles(7 - 1) = Chk_Harmonics_I1.Checked

        Chart1.Series("I1").IsVisibleInLegend = Chk_Harmonics_I1.Checked

        If HarmonicScopeChannles(7 - 1) = True Then
            MBRegisterDataVar = 7 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    ''' <summary>
    ''' I2 → 2 + 5 = 7 for both the array slot and MBRegisterDataVar.
    ''' </summary>
    Private Sub Chk_Harmonics_I2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I2.CheckedChanged

        HarmonicScopeChannles(8 - 1) = Chk_Harmonics_I2.Checked

        Chart1.Series("I2").IsVisibleInLegend = Chk_Harmonics_I2.Checked

        If HarmonicScopeChannles(8 - 1) = True Then
            MBRegisterDataVar = 8 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_I3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I3.CheckedChanged

        HarmonicScopeChannles(9 - 1) = Chk_Harmonics_I3.Checked

        Chart1.Series("I3").IsVisibleInLegend = Chk_Harmonics_I3.Checked

        If HarmonicScopeChannles(9 - 1) = True Then
            MBRegisterDataVar = 9 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    ''' <summary>
    ''' I4 → 4 + 5 = 9. The written value always equals the array index set two statements earlier.
    ''' </summary>
    Private Sub Chk_Harmonics_I4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I4.CheckedChanged

        HarmonicScopeChannles(10 - 1) = Chk_Harmonics_I4.Checked

        Chart1.Series("I4").IsVisibleInLegend = Chk_Harmonics_I4.Checked

        If HarmonicScopeChannles(10 - 1) = True Then
            MBRegisterDataVar = 10 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_I5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I5.CheckedChanged

        HarmonicScopeChannles(11 - 1) = Chk_Harmonics_I5.Checked

        Chart1.Series("I5").IsVisibleInLegend = Chk_Harmonics_I5.Checked

        If HarmonicScopeChannles(11 - 1) = True Then
            MBRegisterDataVar = 11 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_I6_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I6.CheckedChanged

        HarmonicScopeChannles(12 - 1) = Chk_Harmonics_I6.Checked

        Chart1.Series("I6").IsVisibleInLegend = Chk_Harmonics_I6.Checked

        If HarmonicScopeChannles(12 - 1) = True Then
            MBRegisterDataVar = 12 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    ''' <summary>
    ''' I7 → 7 + 5 = 12.
    ''' </summary>
    Private Sub Chk_Harmonics_I7_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I7.CheckedChanged

        HarmonicScopeChannles(13 - 1) = Chk_Harmonics_I7.Checked

        Chart1.Series("I7").IsVisibleInLegend = Chk_Harmonics_I7.Checked

        If HarmonicScopeChannles(13 - 1) = True Then
            MBRegisterDataVar = 13 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_I8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I8.CheckedChanged

        HarmonicScopeChannles(14 - 1) = Chk_Harmonics_I8.Checked

        Chart1.Series("I8").IsVisibleInLegend = Chk_Harmonics_I8.Checked

        If HarmonicScopeChannles(14 - 1) = True Then
            MBRegisterDataVar = 14 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_I9_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I9.CheckedChanged

        HarmonicScopeChannles(15 - 1) = Chk_Harmonics_I9.Checked

        Chart1.Series("I9").IsVisibleInLegend = Chk_Harmonics_I9.Checked

        If HarmonicScopeChannles(15 - 1) = True Then
            MBRegisterDataVar = 15 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    ''' <summary>
    ''' I10 → 10 + 5 = 15. Like every handler here, it sets the slot before the check, so the If
    ''' reads the value just stored rather than an older one.
    ''' </summary>
    Private Sub Chk_Harmonics_I10_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I10.CheckedChanged

        HarmonicScopeChannles(16 - 1) = Chk_Harmonics_I10.Checked

        Chart1.Series("I10").IsVisibleInLegend = Chk_Harmonics_I10.Checked

        If HarmonicScopeChannles(16 - 1) = True Then
            MBRegisterDataVar = 16 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_I11_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I11.CheckedChanged

        HarmonicScopeChannles(17 - 1) = Chk_Harmonics_I11.Checked

        Chart1.Series("I11").IsVisibleInLegend = Chk_Harmonics_I11.Checked

        If HarmonicScopeChannles(17 - 1) = True Then
            MBRegisterDataVar = 17 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_I12_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I12.CheckedChanged

        HarmonicScopeChannles(18 - 1) = Chk_Harmonics_I12.Checked

        Chart1.Series("I12").IsVisibleInLegend = Chk_Harmonics_I12.Checked

        If HarmonicScopeChannles(18 - 1) = True Then
            MBRegisterDataVar = 18 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    ''' <summary>
    ''' I13 → 13 + 5 = 18.
    ''' </summary>
    Private Sub Chk_Harmonics_I13_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I13.CheckedChanged

        HarmonicScopeChannles(19 - 1) = Chk_Harmonics_I13.Checked

        Chart1.Series("I13").IsVisibleInLegend = Chk_Harmonics_I13.Checked

        If HarmonicScopeChannles(19 - 1) = True Then
            MBRegisterDataVar = 19 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_I14_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I14.CheckedChanged

        HarmonicScopeChannles(20 - 1) = Chk_Harmonics_I14.Checked

        Chart1.Series("I14").IsVisibleInLegend = Chk_Harmonics_I14.Checked

        If HarmonicScopeChannles(20 - 1) = True Then
            MBRegisterDataVar = 20 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_I15_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I15.CheckedChanged

        HarmonicScopeChannles(21 - 1) = Chk_Harmonics_I15.Checked

        Chart1.Series("I15").IsVisibleInLegend = Chk_Harmonics_I15.Checked

        If HarmonicScopeChannles(21 - 1) = True Then
            MBRegisterDataVar = 21 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    ''' <summary>
    ''' I16 → 16 + 5 = 21.
    ''' </summary>
    Private Sub Chk_Harmonics_I16_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I16.CheckedChanged

        HarmonicScopeChannles(22 - 1) = Chk_Harmonics_I16.Checked

        Chart1.Series("I16").IsVisibleInLegend = Chk_Harmonics_I16.Checked

        If HarmonicScopeChannles(22 - 1) = True Then
            MBRegisterDataVar = 22 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_I17_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I17.CheckedChanged

        HarmonicScopeChannles(23 - 1) = Chk_Harmonics_I17.Checked

        Chart1.Series("I17").IsVisibleInLegend = Chk_Harmonics_I17.Checked

        If HarmonicScopeChannles(23 - 1) = True Then
            MBRegisterDataVar = 23 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_I18_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I18.CheckedChanged

        HarmonicScopeChannles(24 - 1) = Chk_Harmonics_I18.Checked

        Chart1.Series("I18").IsVisibleInLegend = Chk_Harmonics_I18.Checked

        If HarmonicScopeChannles(24 - 1) = True Then
            MBRegisterDataVar = 24 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    ''' <summary>
    ''' I19 → 19 + 5 = 24.
    ''' </summary>
    Private Sub Chk_Harmonics_I19_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I19.CheckedChanged

        HarmonicScopeChannles(25 - 1) = Chk_Harmonics_I19.Checked

        Chart1.Series("I19").IsVisibleInLegend = Chk_Harmonics_I19.Checked

        If HarmonicScopeChannles(25 - 1) = True Then
            MBRegisterDataVar = 25 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_I20_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I20.CheckedChanged

        HarmonicScopeChannles(26 - 1) = Chk_Harmonics_I20.Checked

        Chart1.Series("I20").IsVisibleInLegend = Chk_Harmonics_I20.Checked

        If HarmonicScopeChannles(26 - 1) = True Then
            MBRegisterDataVar = 26 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    ''' <summary>
    ''' I21 → 21 + 5 = 26. The legend series name and the check box name must both change together
    ''' when copying this block.
    ''' </summary>
    Private Sub Chk_Harmonics_I21_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I21.CheckedChanged

        HarmonicScopeChannles(27 - 1) = Chk_Harmonics_I21.Checked

        Chart1.Series("I21").IsVisibleInLegend = Chk_Harmonics_I21.Checked

        If HarmonicScopeChannles(27 - 1) = True Then
            MBRegisterDataVar = 27 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_I22_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I22.CheckedChanged

        HarmonicScopeChannles(28 - 1) = Chk_Harmonics_I22.Checked

        Chart1.Series("I22").IsVisibleInLegend = Chk_Harmonics_I22.Checked

        If HarmonicScopeChannles(28 - 1) = True Then
            MBRegisterDataVar = 28 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_I23_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I23.CheckedChanged

        HarmonicScopeChannles(29 - 1) = Chk_Harmonics_I23.Checked

        Chart1.Series("I23").IsVisibleInLegend = Chk_Harmonics_I23.Checked

        If HarmonicScopeChannles(29 - 1) = True Then
            MBRegisterDataVar = 29 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    ''' <summary>
    ''' I24 → 24 + 5 = 29.
    ''' </summary>
    Private Sub Chk_Harmonics_I24_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I24.CheckedChanged

        HarmonicScopeChannles(30 - 1) = Chk_Harmonics_I24.Checked

        Chart1.Series("I24").IsVisibleInLegend = Chk_Harmonics_I24.Checked

        If HarmonicScopeChannles(30 - 1) = True Then
            MBRegisterDataVar = 30 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

    ''' <summary>
    ''' I25 → 25 + 5 = 30, the highest slot written by any handler in this region. A further box
    ''' would need slot 31 and must fit within HarmonicScopeChannles' declared size.
    ''' </summary>
    Private Sub Chk_Harmonics_I25_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I25.CheckedChanged

        HarmonicScopeChannles(31 - 1) = Chk_Harmonics_I25.Checked

        Chart1.Series("I25").IsVisibleInLegend = Chk_Harmonics_I25.Checked


        ' As elsewhere, unchecking I25 clears slot 30 and the legend entry but sends no register
        ' write.
        If HarmonicScopeChannles(31 - 1) = True Then
            MBRegisterDataVar = 31 - 1
            SetMBVars(&H4015, &H1, &H1)
            Glb_WriteSingleRegister()
        End If
    End Sub

#End Region

End Class
End Namespace
