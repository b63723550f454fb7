' Five near-identical routines each reset the form's harmonic selection controls. For each
' harmonic check box they handle, they untick it and disable it, then disable its paired
' colour-picker button. The controls come in 36 pairs (L1 to L3, U12 to U31 and I1 to I30), and
' each routine handles 35 of them, leaving exactly one current pair alone. RemoveScopeCheckBoxN
' skips check box I(N-6) together with Btn_SelectColor(N-1), so routines 14 to 18 skip I8 to I12.
' The routines share no state beyond the form's controls, return nothing, and can be called in any
' order; the end state is the union of what each one clears.
Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

#Region "Remove Scope Check Box"

    ''' <summary>
    ''' Clears every harmonic pair except I8 and its button Btn_SelectColor13, which keep whatever
    ''' Checked and Enabled state they already had. Nothing here sets Enabled back to True, so a
    ''' pair disabled earlier stays disabled. Example: N = 14 gives 14 - 6 = 8 for the skipped check
    ''' box and 14 - 1 = 13 for its button.
    ''' </summary>
    Private Sub RemoveScopeCheckBox14()

        'Harmonic Tree
        Me.Chk_Harmonics_L1.Checked = False
        ' Disabling right after unticking leaves the box both clear and out of the user's reach,
        ' so it stays off until other code sets Enabled back to True. Assigning False to a box
        ' that is already clear or already disabled changes nothing, so repeated calls end in the
        ' same state.
        Me.Chk_Harmonics_L1.Enabled = False
        ' The unsuffixed Btn_SelectColor belongs to L1. The button suffixes then run 1, 2, 3 and
        ' so on down the list, one less than the position of the check box. Only Enabled is set,
        ' so the button's other properties stay as they were.
        Me.Btn_SelectColor.Enabled = False

        Me.Chk_Harmonics_L2.Checked = False
        Me.Chk_Harmonics_L2.Enabled = False
        ' L2 takes button 1 and L3 takes button 2, keeping the same pairing by position.
        Me.Btn_SelectColor1.Enabled = False

        Me.Chk_Harmonics_L3.Checked = False
        Me.Chk_Harmonics_L3.Enabled = False
        Me.Btn_SelectColor2.Enabled = False

        ' The three U boxes take buttons 3 to 5, continuing the count after the L boxes.
        Me.Chk_Harmonics_U12.Checked = False
        Me.Chk_Harmonics_U12.Enabled = False
        Me.Btn_SelectColor3.Enabled = False

        Me.Chk_Harmonics_U23.Checked = False
        Me.Chk_Harmonics_U23.Enabled = False
        Me.Btn_SelectColor4.Enabled = False

        Me.Chk_Harmonics_U31.Checked = False
        Me.Chk_Harmonics_U31.Enabled = False
        Me.Btn_SelectColor5.Enabled = False

        ' From here the current boxes follow the rule that I_k pairs with Btn_SelectColor(k+5),
        ' for example I1 with 6 and I7 with 12. Keep that offset when adding or moving a pair,
        ' both in this routine and in its four siblings.
        Me.Chk_Harmonics_I1.Checked = False
        Me.Chk_Harmonics_I1.Enabled = False
        Me.Btn_SelectColor6.Enabled = False

        Me.Chk_Harmonics_I2.Checked = False
        Me.Chk_Harmonics_I2.Enabled = False
        Me.Btn_SelectColor7.Enabled = False

        Me.Chk_Harmonics_I3.Checked = False
        Me.Chk_Harmonics_I3.Enabled = False
        Me.Btn_SelectColor8.Enabled = False

        Me.Chk_Harmonics_I4.Checked = False
        Me.Chk_Harmonics_I4.Enabled = False
        Me.Btn_SelectColor9.Enabled = False

        Me.Chk_Harmonics_I5.Checked = False
        Me.Chk_Harmonics_I5.Enabled = False
        Me.Btn_SelectColor10.Enabled = False

        Me.Chk_Harmonics_I6.Checked = False
        Me.Chk_Harmonics_I6.Enabled = False
        Me.Btn_SelectColor11.Enabled = False

        Me.Chk_Harmonics_I7.Checked = False
        Me.Chk_Harmonics_I7.Enabled = False
        Me.Btn_SelectColor12.Enabled = False

        ' The list jumps from I7 to I9. I8 and Btn_SelectColor13 are the pair this routine leaves
        ' untouched, matching 13 = 8 + 5.
        Me.Chk_Harmonics_I9.Checked = False
        Me.Chk_Harmonics_I9.Enabled = False
        Me.Btn_SelectColor14.Enabled = False

        Me.Chk_Harmonics_I10.Checked = False
        Me.Chk_Harmonics_I10.Enabled = False
        Me.Btn_SelectColor15.Enabled = False

        Me.Chk_Harmonics_I11.Checked = False
        Me.Chk_Harmonics_I11.Enabled = False
        Me.Btn_SelectColor16.Enabled = False

        Me.Chk_Harmonics_I12.Checked = False
        Me.Chk_Harmonics_I12.Enabled = False
        Me.Btn_SelectColor17.Enabled = False

        Me.Chk_Harmonics_I13.Checked = False
        Me.Chk_Harmonics_I13.Enabled = False
        Me.Btn_SelectColor18.Enabled = False

        Me.Chk_Harmonics_I14.Checked = False
        Me.Chk_Harmonics_I14.Enabled = False
        Me.Btn_SelectColor19.Enabled = False

        Me.Chk_Harmonics_I15.Checked = False
        Me.Chk_Harmonics_I15.Enabled = False
        Me.Btn_SelectColor20.Enabled = False

        Me.Chk_Harmonics_I16.Checked = False
        Me.Chk_Harmonics_I16.Enabled = False
        Me.Btn_SelectColor21.Enabled = False

        Me.Chk_Harmonics_I17.Checked = False
        Me.Chk_Harmonics_I17.Enabled = False
        Me.Btn_SelectColor22.Enabled = False

        Me.Chk_Harmonics_I18.Checked = False
        Me.Chk_Harmonics_I18.Enabled = False
        Me.Btn_SelectColor23.Enabled = False

        Me.Chk_Harmonics_I19.Checked = False
        Me.Chk_Harmonics_I19.Enabled = False
        Me.Btn_SelectColor24.Enabled = False

        Me.Chk_Harmonics_I20.Checked = False
        Me.Chk_Harmonics_I20.Enabled = False
        Me.Btn_SelectColor25.Enabled = False

        Me.Chk_Harmonics_I21.Checked = False
        Me.Chk_Harmonics_I21.Enabled = False
        Me.Btn_SelectColor26.Enabled = False

        Me.Chk_Harmonics_I22.Checked = False
        Me.Chk_Harmonics_I22.Enabled = False
        Me.Btn_SelectColor27.Enabled = False

        Me.Chk_Harmonics_I23.Checked = False
        Me.Chk_Harmonics_I23.Enabled = False
        Me.Btn_SelectColor28.Enabled = False

        Me.Chk_Harmonics_I24.Checked = False
        Me.Chk_Harmonics_I24.Enabled = False
        Me.Btn_SelectColor29.Enabled = False

        Me.Chk_Harmonics_I25.Checked = False
        Me.Chk_Harmonics_I25.Enabled = False
        Me.Btn_SelectColor30.Enabled = False

        Me.Chk_Harmonics_I26.Checked = False
        Me.Chk_Harmonics_I26.Enabled = False
        Me.Btn_SelectColor31.Enabled = False

        Me.Chk_Harmonics_I27.Checked = False
        Me.Chk_Harmonics_I27.Enabled = False
        Me.Btn_SelectColor32.Enabled = False

        Me.Chk_Harmonics_I28.Checked = False
        Me.Chk_Harmonics_I28.Enabled = False
        Me.Btn_SelectColor33.Enabled = False

        Me.Chk_Harmonics_I29.Checked = False
        Me.Chk_Harmonics_I29.Enabled = False
        Me.Btn_SelectColor34.Enabled = False

        Me.Chk_Harmonics_I30.Checked = False
        Me.Chk_Harmonics_I30.Enabled = False
        ' Last pair, I30 with 35 (30 + 5). All 35 assignments above are independent, so their
        ' order affects only the sequence in which the boxes change, not the end state.
        Me.Btn_SelectColor35.Enabled = False

    End Sub

    ''' <summary>
    ''' Same reset as RemoveScopeCheckBox14, except that I8 and Btn_SelectColor13 are cleared here,
    ''' and I9 with Btn_SelectColor14 is the pair left alone (15 - 6 = 9, 15 - 1 = 14). Calling both
    ''' routines leaves every pair cleared, since each one clears the pair the other skips.
    ''' </summary>
    Private Sub RemoveScopeCheckBox15()

        'Harmonic Tree
        Me.Chk_Harmonics_L1.Checked = False
        Me.Chk_Harmonics_L1.Enabled = False
        Me.Btn_SelectColor.Enabled = False

        Me.Chk_Harmonics_L2.Checked = False
        Me.Chk_Harmonics_L2.Enabled = False
        Me.Btn_SelectColor1.Enabled = False

        Me.Chk_Harmonics_L3.Checked = False
        Me.Chk_Harmonics_L3.Enabled = False
        Me.Btn_SelectColor2.Enabled = False

        Me.Chk_Harmonics_U12.Checked = False
        Me.Chk_Harmonics_U12.Enabled = False
        Me.Btn_SelectColor3.Enabled = False

        Me.Chk_Harmonics_U23.Checked = False
        Me.Chk_Harmonics_U23.Enabled = False
        Me.Btn_SelectColor4.Enabled = False

        Me.Chk_Harmonics_U31.Checked = False
        Me.Chk_Harmonics_U31.Enabled = False
        Me.Btn_SelectColor5.Enabled = False

        Me.Chk_Harmonics_I1.Checked = False
        Me.Chk_Harmonics_I1.Enabled = False
        Me.Btn_SelectColor6.Enabled = False

        Me.Chk_Harmonics_I2.Checked = False
        Me.Chk_Harmonics_I2.Enabled = False
        Me.Btn_SelectColor7.Enabled = False

        Me.Chk_Harmonics_I3.Checked = False
        Me.Chk_Harmonics_I3.Enabled = False
        Me.Btn_SelectColor8.Enabled = False

        Me.Chk_Harmonics_I4.Checked = False
        Me.Chk_Harmonics_I4.Enabled = False
        Me.Btn_SelectColor9.Enabled = False

        Me.Chk_Harmonics_I5.Checked = False
        Me.Chk_Harmonics_I5.Enabled = False
        Me.Btn_SelectColor10.Enabled = False

        Me.Chk_Harmonics_I6.Checked = False
        Me.Chk_Harmonics_I6.Enabled = False
        Me.Btn_SelectColor11.Enabled = False

        Me.Chk_Harmonics_I7.Checked = False
        Me.Chk_Harmonics_I7.Enabled = False
        Me.Btn_SelectColor12.Enabled = False

        ' I8 and Btn_SelectColor13 are included here, unlike in RemoveScopeCheckBox14.
        Me.Chk_Harmonics_I8.Checked = False
        Me.Chk_Harmonics_I8.Enabled = False
        Me.Btn_SelectColor13.Enabled = False

        ' The jump from I8 to I10 marks the skipped pair, I9 with Btn_SelectColor14 (9 + 5 = 14).
        Me.Chk_Harmonics_I10.Checked = False
        Me.Chk_Harmonics_I10.Enabled = False
        Me.Btn_SelectColor15.Enabled = False

        Me.Chk_Harmonics_I11.Checked = False
        Me.Chk_Harmonics_I11.Enabled = False
        Me.Btn_SelectColor16.Enabled = False

        Me.Chk_Harmonics_I12.Checked = False
        Me.Chk_Harmonics_I12.Enabled = False
        Me.Btn_SelectColor17.Enabled = False

        Me.Chk_Harmonics_I13.Checked = False
        Me.Chk_Harmonics_I13.Enabled = False
        Me.Btn_SelectColor18.Enabled = False

        Me.Chk_Harmonics_I14.Checked = False
        Me.Chk_Harmonics_I14.Enabled = False
        Me.Btn_SelectColor19.Enabled = False

        Me.Chk_Harmonics_I15.Checked = False
        Me.Chk_Harmonics_I15.Enabled = False
        Me.Btn_SelectColor20.Enabled = False

        Me.Chk_Harmonics_I16.Checked = False
        Me.Chk_Harmonics_I16.Enabled = False
        Me.Btn_SelectColor21.Enabled = False

        Me.Chk_Harmonics_I17.Checked = False
        Me.Chk_Harmonics_I17.Enabled = False
        Me.Btn_SelectColor22.Enabled = False

        Me.Chk_Harmonics_I18.Checked = False
        Me.Chk_Harmonics_I18.Enabled = False
        Me.Btn_SelectColor23.Enabled = False

        Me.Chk_Harmonics_I19.Checked = False
        Me.Chk_Harmonics_I19.Enabled = False
        Me.Btn_SelectColor24.Enabled = False

        Me.Chk_Harmonics_I20.Checked = False
        Me.Chk_Harmonics_I20.Enabled = False
        Me.Btn_SelectColor25.Enabled = False

        Me.Chk_Harmonics_I21.Checked = False
        Me.Chk_Harmonics_I21.Enabled = False
        Me.Btn_SelectColor26.Enabled = False

        Me.Chk_Harmonics_I22.Checked = False
        Me.Chk_Harmonics_I22.Enabled = False
        Me.Btn_SelectColor27.Enabled = False

        Me.Chk_Harmonics_I23.Checked = False
        Me.Chk_Harmonics_I23.Enabled = False
        Me.Btn_SelectColor28.Enabled = False

        Me.Chk_Harmonics_I24.Checked = False
        Me.Chk_Harmonics_I24.Enabled = False
        Me.Btn_SelectColor29.Enabled = False

        Me.Chk_Harmonics_I25.Checked = False
        Me.Chk_Harmonics_I25.Enabled = False
        Me.Btn_SelectColor30.Enabled = False

        Me.Chk_Harmonics_I26.Checked = False
        Me.Chk_Harmonics_I26.Enabled = False
        Me.Btn_SelectColor31.Enabled = False

        Me.Chk_Harmonics_I27.Checked = False
        Me.Chk_Harmonics_I27.Enabled = False
        Me.Btn_SelectColor32.Enabled = False

        Me.Chk_Harmonics_I28.Checked = False
        Me.Chk_Harmonics_I28.Enabled = False
        Me.Btn_SelectColor33.Enabled = False

        Me.Chk_Harmonics_I29.Checked = False
        Me.Chk_Harmonics_I29.Enabled = False
        Me.Btn_SelectColor34.Enabled = False

        Me.Chk_Harmonics_I30.Checked = False
        Me.Chk_Harmonics_I30.Enabled = False
        Me.Btn_SelectColor35.Enabled = False

    End Sub

    ''' <summary>
    ''' Leaves I10 and Btn_SelectColor15 alone (16 - 6 = 10, 16 - 1 = 15) and clears every other
    ''' pair, including I8 and I9, which the two routines above skip.
    ''' </summary>
    Private Sub RemoveScopeCheckBox16()

        'Harmonic Tree
        Me.Chk_Harmonics_L1.Checked = False
        Me.Chk_Harmonics_L1.Enabled = False
        Me.Btn_SelectColor.Enabled = False

        Me.Chk_Harmonics_L2.Checked = False
        Me.Chk_Harmonics_L2.Enabled = False
        Me.Btn_SelectColor1.Enabled = False

        Me.Chk_Harmonics_L3.Checked = False
        Me.Chk_Harmonics_L3.Enabled = False
        Me.Btn_SelectColor2.Enabled = False

        Me.Chk_Harmonics_U12.Checked = False
        Me.Chk_Harmonics_U12.Enabled = False
        Me.Btn_SelectColor3.Enabled = False

        Me.Chk_Harmonics_U23.Checked = False
        Me.Chk_Harmonics_U23.Enabled = False
        Me.Btn_SelectColor4.Enabled = False

        Me.Chk_Harmonics_U31.Checked = False
        Me.Chk_Harmonics_U31.Enabled = False
        Me.Btn_SelectColor5.Enabled = False

        Me.Chk_Harmonics_I1.Checked = False
        Me.Chk_Harmonics_I1.Enabled = False
        Me.Btn_SelectColor6.Enabled = False

        Me.Chk_Harmonics_I2.Checked = False
        Me.Chk_Harmonics_I2.Enabled = False
        Me.Btn_SelectColor7.Enabled = False

        Me.Chk_Harmonics_I3.Checked = False
        Me.Chk_Harmonics_I3.Enabled = False
        Me.Btn_SelectColor8.Enabled = False

        Me.Chk_Harmonics_I4.Checked = False
        Me.Chk_Harmonics_I4.Enabled = False
        Me.Btn_SelectColor9.Enabled = False

        Me.Chk_Harmonics_I5.Checked = False
        Me.Chk_Harmonics_I5.Enabled = False
        Me.Btn_SelectColor10.Enabled = False

        Me.Chk_Harmonics_I6.Checked = False
        Me.Chk_Harmonics_I6.Enabled = False
        Me.Btn_SelectColor11.Enabled = False

        Me.Chk_Harmonics_I7.Checked = False
        Me.Chk_Harmonics_I7.Enabled = False
        Me.Btn_SelectColor12.Enabled = False

        Me.Chk_Harmonics_I8.Checked = False
        Me.Chk_Harmonics_I8.Enabled = False
        Me.Btn_SelectColor13.Enabled = False

        Me.Chk_Harmonics_I9.Checked = False
        Me.Chk_Harmonics_I9.Enabled = False
        Me.Btn_SelectColor14.Enabled = False

        ' I10 and Btn_SelectColor15 are missing between I9 and I11. That gap is the only
        ' difference from the routines before and after this one.
        Me.Chk_Harmonics_I11.Checked = False
        Me.Chk_Harmonics_I11.Enabled = False
        Me.Btn_SelectColor16.Enabled = False

        Me.Chk_Harmonics_I12.Checked = False
        Me.Chk_Harmonics_I12.Enabled = False
        Me.Btn_SelectColor17.Enabled = False

        Me.Chk_Harmonics_I13.Checked = False
        Me.Chk_Harmonics_I13.Enabled = False
        Me.Btn_SelectColor18.Enabled = False

        Me.Chk_Harmonics_I14.Checked = False
        Me.Chk_Harmonics_I14.Enabled = False
        Me.Btn_SelectColor19.Enabled = False

        Me.Chk_Harmonics_I15.Checked = False
        Me.Chk_Harmonics_I15.Enabled = False
        Me.Btn_SelectColor20.Enabled = False

        Me.Chk_Harmonics_I16.Checked = False
        Me.Chk_Harmonics_I16.Enabled = False
        Me.Btn_SelectColor21.Enabled = False

        Me.Chk_Harmonics_I17.Checked = False
        Me.Chk_Harmonics_I17.Enabled = False
        Me.Btn_SelectColor22.Enabled = False

        Me.Chk_Harmonics_I18.Checked = False
        Me.Chk_Harmonics_I18.Enabled = False
        Me.Btn_SelectColor23.Enabled = False

        Me.Chk_Harmonics_I19.Checked = False
        Me.Chk_Harmonics_I19.Enabled = False
        Me.Btn_SelectColor24.Enabled = False

        Me.Chk_Harmonics_I20.Checked = False
        Me.Chk_Harmonics_I20.Enabled = False
        Me.Btn_SelectColor25.Enabled = False

        Me.Chk_Harmonics_I21.Checked = False
        Me.Chk_Harmonics_I21.Enabled = False
        Me.Btn_SelectColor26.Enabled = False

        Me.Chk_Harmonics_I22.Checked = False
        Me.Chk_Harmonics_I22.Enabled = False
        Me.Btn_SelectColor27.Enabled = False

        Me.Chk_Harmonics_I23.Checked = False
        Me.Chk_Harmonics_I23.Enabled = False
        Me.Btn_SelectColor28.Enabled = False

        Me.Chk_Harmonics_I24.Checked = False
        Me.Chk_Harmonics_I24.Enabled = False
        Me.Btn_SelectColor29.Enabled = False

        Me.Chk_Harmonics_I25.Checked = False
        Me.Chk_Harmonics_I25.Enabled = False
        Me.Btn_SelectColor30.Enabled = False

        Me.Chk_Harmonics_I26.Checked = False
        Me.Chk_Harmonics_I26.Enabled = False
        Me.Btn_SelectColor31.Enabled = False

        Me.Chk_Harmonics_I27.Checked = False
        Me.Chk_Harmonics_I27.Enabled = False
        Me.Btn_SelectColor32.Enabled = False

        Me.Chk_Harmonics_I28.Checked = False
        Me.Chk_Harmonics_I28.Enabled = False
        Me.Btn_SelectColor33.Enabled = False

        Me.Chk_Harmonics_I29.Checked = False
        Me.Chk_Harmonics_I29.Enabled = False
        Me.Btn_SelectColor34.Enabled = False

        Me.Chk_Harmonics_I30.Checked = False
        Me.Chk_Harmonics_I30.Enabled = False
        Me.Btn_SelectColor35.Enabled = False

    End Sub

    ''' <summary>
    ''' Leaves I11 and Btn_SelectColor16 alone (17 - 6 = 11, 17 - 1 = 16). Every other one of the 36
    ''' pairs ends unticked, with both its check box and its button disabled.
    ''' </summary>
    Private Sub RemoveScopeCheckBox17()

        'Harmonic Tree
        Me.Chk_Harmonics_L1.Checked = False
        Me.Chk_Harmonics_L1.Enabled = False
        Me.Btn_SelectColor.Enabled = False

        Me.Chk_Harmonics_L2.Checked = False
        Me.Chk_Harmonics_L2.Enabled = False
        Me.Btn_SelectColor1.Enabled = False

        Me.Chk_Harmonics_L3.Checked = False
        Me.Chk_Harmonics_L3.Enabled = False
        Me.Btn_SelectColor2.Enabled = False

        Me.Chk_Harmonics_U12.Checked = False
        Me.Chk_Harmonics_U12.Enabled = False
        Me.Btn_SelectColor3.Enabled = False

        Me.Chk_Harmonics_U23.Checked = False
        Me.Chk_Harmonics_U23.Enabled = False
        Me.Btn_SelectColor4.Enabled = False

        Me.Chk_Harmonics_U31.Checked = False
        Me.Chk_Harmonics_U31.Enabled = False
        Me.Btn_SelectColor5.Enabled = False

        Me.Chk_Harmonics_I1.Checked = False
        Me.Chk_Harmonics_I1.Enabled = False
        Me.Btn_SelectColor6.Enabled = False

        Me.Chk_Harmonics_I2.Checked = False
        Me.Chk_Harmonics_I2.Enabled = False
        Me.Btn_SelectColor7.Enabled = False

        Me.Chk_Harmonics_I3.Checked = False
        Me.Chk_Harmonics_I3.Enabled = False
        Me.Btn_SelectColor8.Enabled = False

        Me.Chk_Harmonics_I4.Checked = False
        Me.Chk_Harmonics_I4.Enabled = False
        Me.Btn_SelectColor9.Enabled = False

        Me.Chk_Harmonics_I5.Checked = False
        Me.Chk_Harmonics_I5.Enabled = False
        Me.Btn_SelectColor10.Enabled = False

        Me.Chk_Harmonics_I6.Checked = False
        Me.Chk_Harmonics_I6.Enabled = False
        Me.Btn_SelectColor11.Enabled = False

        Me.Chk_Harmonics_I7.Checked = False
        Me.Chk_Harmonics_I7.Enabled = False
        Me.Btn_SelectColor12.Enabled = False

        Me.Chk_Harmonics_I8.Checked = False
        Me.Chk_Harmonics_I8.Enabled = False
        Me.Btn_SelectColor13.Enabled = False

        Me.Chk_Harmonics_I9.Checked = False
        Me.Chk_Harmonics_I9.Enabled = False
        Me.Btn_SelectColor14.Enabled = False

        Me.Chk_Harmonics_I10.Checked = False
        Me.Chk_Harmonics_I10.Enabled = False
        Me.Btn_SelectColor15.Enabled = False

        ' Skipped here: I11 with Btn_SelectColor16, so the list goes straight from I10 to I12.
        Me.Chk_Harmonics_I12.Checked = False
        Me.Chk_Harmonics_I12.Enabled = False
        Me.Btn_SelectColor17.Enabled = False

        Me.Chk_Harmonics_I13.Checked = False
        Me.Chk_Harmonics_I13.Enabled = False
        Me.Btn_SelectColor18.Enabled = False

        Me.Chk_Harmonics_I14.Checked = False
        Me.Chk_Harmonics_I14.Enabled = False
        Me.Btn_SelectColor19.Enabled = False

        Me.Chk_Harmonics_I15.Checked = False
        Me.Chk_Harmonics_I15.Enabled = False
        Me.Btn_SelectColor20.Enabled = False

        Me.Chk_Harmonics_I16.Checked = False
        Me.Chk_Harmonics_I16.Enabled = False
        Me.Btn_SelectColor21.Enabled = False

        Me.Chk_Harmonics_I17.Checked = False
        Me.Chk_Harmonics_I17.Enabled = False
        Me.Btn_SelectColor22.Enabled = False

        Me.Chk_Harmonics_I18.Checked = False
        Me.Chk_Harmonics_I18.Enabled = False
        Me.Btn_SelectColor23.Enabled = False

        Me.Chk_Harmonics_I19.Checked = False
        Me.Chk_Harmonics_I19.Enabled = False
        Me.Btn_SelectColor24.Enabled = False

        Me.Chk_Harmonics_I20.Checked = False
        Me.Chk_Harmonics_I20.Enabled = False
        Me.Btn_SelectColor25.Enabled = False

        Me.Chk_Harmonics_I21.Checked = False
        Me.Chk_Harmonics_I21.Enabled = False
        Me.Btn_SelectColor26.Enabled = False

        Me.Chk_Harmonics_I22.Checked = False
        Me.Chk_Harmonics_I22.Enabled = False
        Me.Btn_SelectColor27.Enabled = False

        Me.Chk_Harmonics_I23.Checked = False
        Me.Chk_Harmonics_I23.Enabled = False
        Me.Btn_SelectColor28.Enabled = False

        Me.Chk_Harmonics_I24.Checked = False
        Me.Chk_Harmonics_I24.Enabled = False
        Me.Btn_SelectColor29.Enabled = False

        Me.Chk_Harmonics_I25.Checked = False
        Me.Chk_Harmonics_I25.Enabled = False
        Me.Btn_SelectColor30.Enabled = False

        Me.Chk_Harmonics_I26.Checked = False
        Me.Chk_Harmonics_I26.Enabled = False
        Me.Btn_SelectColor31.Enabled = False

        Me.Chk_Harmonics_I27.Checked = False
        Me.Chk_Harmonics_I27.Enabled = False
        Me.Btn_SelectColor32.Enabled = False

        Me.Chk_Harmonics_I28.Checked = False
        Me.Chk_Harmonics_I28.Enabled = False
        Me.Btn_SelectColor33.Enabled = False

        Me.Chk_Harmonics_I29.Checked = False
        Me.Chk_Harmonics_I29.Enabled = False
        Me.Btn_SelectColor34.Enabled = False

        Me.Chk_Harmonics_I30.Checked = False
        Me.Chk_Harmonics_I30.Enabled = False
        ' The last button disabled is 35, so the button numbers used across these routines run
        ' from unsuffixed through 35, one per check box.
        Me.Btn_SelectColor35.Enabled = False

    End Sub

    ''' <summary>
    ''' Last routine in the series. It leaves I12 and Btn_SelectColor17 alone (18 - 6 = 12, 18 - 1 =
    ''' 17) and clears every other pair, including I1 to I11 and I13 to I30.
    ''' </summary>
    Private Sub RemoveScopeCheckBox18()

        'Harmonic Tree
        Me.Chk_Harmonics_L1.Checked = False
        Me.Chk_Harmonics_L1.Enabled = False
        Me.Btn_SelectColor.Enabled = False

        Me.Chk_Harmonics_L2.Checked = False
        Me.Chk_Harmonics_L2.Enabled = False
        Me.Btn_SelectColor1.Enabled = False

        Me.Chk_Harmonics_L3.Checked = False
        Me.Chk_Harmonics_L3.Enabled = False
        Me.Btn_SelectColor2.Enabled = False

        Me.Chk_Harmonics_U12.Checked = False
        Me.Chk_Harmonics_U12.Enabled = False
        Me.Btn_SelectColor3.Enabled = False

        Me.Chk_Harmonics_U23.Checked = False
        Me.Chk_Harmonics_U23.Enabled = False
        Me.Btn_SelectColor4.Enabled = False

        Me.Chk_Harmonics_U31.Checked = False
        Me.Chk_Harmonics_U31.Enabled = False
        Me.Btn_SelectColor5.Enabled = False

        Me.Chk_Harmonics_I1.Checked = False
        Me.Chk_Harmonics_I1.Enabled = False
        Me.Btn_SelectColor6.Enabled = False

        Me.Chk_Harmonics_I2.Checked = False
        Me.Chk_Harmonics_I2.Enabled = False
        Me.Btn_SelectColor7.Enabled = False

        Me.Chk_Harmonics_I3.Checked = False
        Me.Chk_Harmonics_I3.Enabled = False
        Me.Btn_SelectColor8.Enabled = False

        Me.Chk_Harmonics_I4.Checked = False
        Me.Chk_Harmonics_I4.Enabled = False
        Me.Btn_SelectColor9.Enabled = False

        Me.Chk_Harmonics_I5.Checked = False
        Me.Chk_Harmonics_I5.Enabled = False
        Me.Btn_SelectColor10.Enabled = False

        Me.Chk_Harmonics_I6.Checked = False
        Me.Chk_Harmonics_I6.Enabled = False
        Me.Btn_SelectColor11.Enabled = False

        Me.Chk_Harmonics_I7.Checked = False
        Me.Chk_Harmonics_I7.Enabled = False
        Me.Btn_SelectColor12.Enabled = False

        Me.Chk_Harmonics_I8.Checked = False
        Me.Chk_Harmonics_I8.Enabled = False
        Me.Btn_SelectColor13.Enabled = False

        Me.Chk_Harmonics_I9.Checked = False
        Me.Chk_Harmonics_I9.Enabled = False
        Me.Btn_SelectColor14.Enabled = False

        Me.Chk_Harmonics_I10.Checked = False
        Me.Chk_Harmonics_I10.Enabled = False
        Me.Btn_SelectColor15.Enabled = False

        Me.Chk_Harmonics_I11.Checked = False
        Me.Chk_Harmonics_I11.Enabled = False
        Me.Btn_SelectColor16.Enabled = False

        ' The gap from I11 to I13 is the omitted pair, I12 with Btn_SelectColor17. Because each
        ' routine spells out its 35 pairs in full, adding, renaming or removing a harmonic control
        ' means editing all five lists in the same way.
        Me.Chk_Harmonics_I13.Checked = False
        Me.Chk_Harmonics_I13.Enabled = False
        Me.Btn_SelectColor18.Enabled = False

        Me.Chk_Harmonics_I14.Checked = False
        Me.Chk_Harmonics_I14.Enabled = False
        Me.Btn_SelectColor19.Enabled = False

        Me.Chk_Harmonics_I15.Checked = False
        Me.Chk_Harmonics_I15.Enabled = False
        Me.Btn_SelectColor20.Enabled = False

        Me.Chk_Harmonics_I16.Checked = False
        Me.Chk_Harmonics_I16.Enabled = False
        Me.Btn_SelectColor21.Enabled = False

        Me.Chk_Harmonics_I17.Checked = False
        Me.Chk_Harmonics_I17.Enabled = False
        Me.Btn_SelectColor22.Enabled = False

        Me.Chk_Harmonics_I18.Checked = False
        Me.Chk_Harmonics_I18.Enabled = False
        Me.Btn_SelectColor23.Enabled = False

        Me.Chk_Harmonics_I19.Checked = False
        Me.Chk_Harmonics_I19.Enabled = False
        Me.Btn_SelectColor24.Enabled = False

        Me.Chk_Harmonics_I20.Checked = False
        Me.Chk_Harmonics_I20.Enabled = False
        Me.Btn_SelectColor25.Enabled = False

        Me.Chk_Harmonics_I21.Checked = False
        Me.Chk_Harmonics_I21.Enabled = False
        Me.Btn_SelectColor26.Enabled = False

        Me.Chk_Harmonics_I22.Checked = False
        Me.Chk_Harmonics_I22.Enabled = False
        Me.Btn_SelectColor27.Enabled = False

        Me.Chk_Harmonics_I23.Checked = False
        Me.Chk_Harmonics_I23.Enabled = False
        Me.Btn_SelectColor28.Enabled = False

        Me.Chk_Harmonics_I24.Checked = False
        Me.Chk_Harmonics_I24.Enabled = False
        Me.Btn_SelectColor29.Enabled = False

        Me.Chk_Harmonics_I25.Checked = False
        Me.Chk_Harmonics_I25.Enabled = False
        Me.Btn_SelectColor30.Enabled = False

        Me.Chk_Harmonics_I26.Checked = False
        Me.Chk_Harmonics_I26.Enabled = False
        Me.Btn_SelectColor31.Enabled = False

        Me.Chk_Harmonics_I27.Checked = False
        Me.Chk_Harmonics_I27.Enabled = False
        Me.Btn_SelectColor32.Enabled = False

        Me.Chk_Harmonics_I28.Checked = False
        Me.Chk_Harmonics_I28.Enabled = False
        Me.Btn_SelectColor33.Enabled = False

        Me.Chk_Harmonics_I29.Checked = False
        Me.Chk_Harmonics_I29.Enabled = False
        Me.Btn_SelectColor34.Enabled = False

        Me.Chk_Harmonics_I30.Checked = False
        Me.Chk_Harmonics_I30.Enabled = False
        ' After this line every pair except I12 is unticked and disabled. This routine never reads
        ' or writes I12 or Btn_SelectColor17, so they keep whatever state earlier code left them
        ' in.
        Me.Btn_SelectColor35.Enabled = False

    End Sub
#End Region


End Class
End Namespace
