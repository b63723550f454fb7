' Five near-identical routines on the main form switch off the harmonics selection panel, each
' leaving exactly one current-harmonic row untouched. A row is a Chk_Harmonics_* check box plus
' the Btn_SelectColor* button beside it; every touched row has its box unticked and greyed out and
' its button disabled. Routine N spares Chk_Harmonics_I(N-6) with Btn_SelectColor(N-1), so
' RemoveScopeCheckBox24 spares I18 and RemoveScopeCheckBox28 spares I22. The routines share no
' state besides the form's controls, need no call order among themselves, and give the same result
' when run again. Nothing here turns a row back on, so the spared row keeps whatever Checked and
' Enabled values it had before.
Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form


#Region "Disable Harminics Controls"
    ''' <summary>
    ''' Switches off 35 of the 36 harmonic rows, sparing only Chk_Harmonics_I18 and
    ''' Btn_SelectColor23. The spared row is neither ticked nor re-enabled here, so if it was
    ''' disabled beforehand it stays disabled; anything that needs it usable must set that
    ''' elsewhere. The six L and U rows come first, then I1 to I30 in ascending order with I18
    ''' missing.
    ''' </summary>
    Private Sub RemoveScopeCheckBox24()

        ' Unticking happens before disabling in every row. Assigning False to Checked raises the
        ' box's CheckedChanged event only when it was True, so any handler wired to it runs while
        ' the box is still enabled; a second call finds every box already False and raises no
        ' events.
        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False
        ' The first row pairs with the unsuffixed Btn_SelectColor; from here on each button number
        ' runs one behind the row's position, L2 with 1 and L3 with 2. Only Enabled is set on
        ' buttons, so their other properties stay as they were.
        Btn_SelectColor.Enabled = False


        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False


        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False


        ' The three U rows take buttons 3, 4 and 5, which keeps the six L and U rows on buttons up
        ' to 5 and leaves 6 onward for the current rows.
        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False
        Btn_SelectColor3.Enabled = False


        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False
        Btn_SelectColor4.Enabled = False


        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False
        Btn_SelectColor5.Enabled = False


        ' Current rows pair by the rule Chk_Harmonics_In with Btn_SelectColor(n+5): I1 takes 6
        ' here, and at the end I30 takes 35. Keep that offset when editing a row, since a
        ' mismatched number disables a button that belongs to a different row.
        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False
        Btn_SelectColor6.Enabled = False


        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False
        Btn_SelectColor7.Enabled = False


        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False
        Btn_SelectColor8.Enabled = False


        Chk_Harmonics_I4.Checked = False
        Chk_Harmonics_I4.Enabled = False
        Btn_SelectColor9.Enabled = False


        Chk_Harmonics_I5.Checked = False
        Chk_Harmonics_I5.Enabled = False
        Btn_SelectColor10.Enabled = False


        Chk_Harmonics_I6.Checked = False
        Chk_Harmonics_I6.Enabled = False
        Btn_SelectColor11.Enabled = False


        Chk_Harmonics_I7.Checked = False
        Chk_Harmonics_I7.Enabled = False
        Btn_SelectColor12.Enabled = False


        Chk_Harmonics_I8.Checked = False
        Chk_Harmonics_I8.Enabled = False
        Btn_SelectColor13.Enabled = False


        Chk_Harmonics_I9.Checked = False
        Chk_Harmonics_I9.Enabled = False
        Btn_SelectColor14.Enabled = False


        Chk_Harmonics_I10.Checked = False
        Chk_Harmonics_I10.Enabled = False
        Btn_SelectColor15.Enabled = False


        Chk_Harmonics_I11.Checked = False
        Chk_Harmonics_I11.Enabled = False
        Btn_SelectColor16.Enabled = False


        Chk_Harmonics_I12.Checked = False
        Chk_Harmonics_I12.Enabled = False
        Btn_SelectColor17.Enabled = False


        Chk_Harmonics_I13.Checked = False
        Chk_Harmonics_I13.Enabled = False
        Btn_SelectColor18.Enabled = False


        Chk_Harmonics_I14.Checked = False
        Chk_Harmonics_I14.Enabled = False
        Btn_SelectColor19.Enabled = False


        Chk_Harmonics_I15.Checked = False
        Chk_Harmonics_I15.Enabled = False
        Btn_SelectColor20.Enabled = False


        Chk_Harmonics_I16.Checked = False
        Chk_Harmonics_I16.Enabled = False
        Btn_SelectColor21.Enabled = False


        ' I17 with button 22 is the last row before the gap: the next block jumps to I19, so
        ' Chk_Harmonics_I18 and Btn_SelectColor23 are the pair this routine never touches.
        Chk_Harmonics_I17.Checked = False
        Chk_Harmonics_I17.Enabled = False
        Btn_SelectColor22.Enabled = False


        ' Resuming after the spared row, the offset still holds: 19 + 5 gives Btn_SelectColor24,
        ' so skipping the row skips both its check box and its button.
        Chk_Harmonics_I19.Checked = False
        Chk_Harmonics_I19.Enabled = False
        Btn_SelectColor24.Enabled = False


        Chk_Harmonics_I20.Checked = False
        Chk_Harmonics_I20.Enabled = False
        Btn_SelectColor25.Enabled = False


        Chk_Harmonics_I21.Checked = False
        Chk_Harmonics_I21.Enabled = False
        Btn_SelectColor26.Enabled = False


        Chk_Harmonics_I22.Checked = False
        Chk_Harmonics_I22.Enabled = False
        Btn_SelectColor27.Enabled = False


        Chk_Harmonics_I23.Checked = False
        Chk_Harmonics_I23.Enabled = False
        Btn_SelectColor28.Enabled = False


        Chk_Harmonics_I24.Checked = False
        Chk_Harmonics_I24.Enabled = False
        Btn_SelectColor29.Enabled = False


        Chk_Harmonics_I25.Checked = False
        Chk_Harmonics_I25.Enabled = False
        Btn_SelectColor30.Enabled = False


        Chk_Harmonics_I26.Checked = False
        Chk_Harmonics_I26.Enabled = False
        Btn_SelectColor31.Enabled = False


        Chk_Harmonics_I27.Checked = False
        Chk_Harmonics_I27.Enabled = False
        Btn_SelectColor32.Enabled = False


        Chk_Harmonics_I28.Checked = False
        Chk_Harmonics_I28.Enabled = False
        Btn_SelectColor33.Enabled = False


        Chk_Harmonics_I29.Checked = False
        Chk_Harmonics_I29.Enabled = False
        Btn_SelectColor34.Enabled = False


        Chk_Harmonics_I30.Checked = False
        Chk_Harmonics_I30.Enabled = False
        ' The final row closes the run at I30 and button 35, the highest numbers any routine here
        ' touches; a row added beyond I30 would need a block in each of the five routines.
        Btn_SelectColor35.Enabled = False

    End Sub

    ''' <summary>
    ''' Same treatment as RemoveScopeCheckBox24, but the spared pair moves up one to
    ''' Chk_Harmonics_I19 and Btn_SelectColor24, matching the rule 25 - 6 = 19 for the box and 25 -
    ''' 1 = 24 for the button. I18 and button 23, spared by the previous routine, are switched off
    ''' here.
    ''' </summary>
    Private Sub RemoveScopeCheckBox25()

        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False
        Btn_SelectColor.Enabled = False


        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False


        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False


        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False
        Btn_SelectColor3.Enabled = False


        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False
        Btn_SelectColor4.Enabled = False


        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False
        Btn_SelectColor5.Enabled = False


        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False
        Btn_SelectColor6.Enabled = False


        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False
        Btn_SelectColor7.Enabled = False


        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False
        Btn_SelectColor8.Enabled = False


        Chk_Harmonics_I4.Checked = False
        Chk_Harmonics_I4.Enabled = False
        Btn_SelectColor9.Enabled = False


        Chk_Harmonics_I5.Checked = False
        Chk_Harmonics_I5.Enabled = False
        Btn_SelectColor10.Enabled = False


        Chk_Harmonics_I6.Checked = False
        Chk_Harmonics_I6.Enabled = False
        Btn_SelectColor11.Enabled = False


        Chk_Harmonics_I7.Checked = False
        Chk_Harmonics_I7.Enabled = False
        Btn_SelectColor12.Enabled = False


        Chk_Harmonics_I8.Checked = False
        Chk_Harmonics_I8.Enabled = False
        Btn_SelectColor13.Enabled = False


        Chk_Harmonics_I9.Checked = False
        Chk_Harmonics_I9.Enabled = False
        Btn_SelectColor14.Enabled = False


        Chk_Harmonics_I10.Checked = False
        Chk_Harmonics_I10.Enabled = False
        Btn_SelectColor15.Enabled = False


        Chk_Harmonics_I11.Checked = False
        Chk_Harmonics_I11.Enabled = False
        Btn_SelectColor16.Enabled = False


        Chk_Harmonics_I12.Checked = False
        Chk_Harmonics_I12.Enabled = False
        Btn_SelectColor17.Enabled = False


        Chk_Harmonics_I13.Checked = False
        Chk_Harmonics_I13.Enabled = False
        Btn_SelectColor18.Enabled = False


        Chk_Harmonics_I14.Checked = False
        Chk_Harmonics_I14.Enabled = False
        Btn_SelectColor19.Enabled = False


        Chk_Harmonics_I15.Checked = False
        Chk_Harmonics_I15.Enabled = False
        Btn_SelectColor20.Enabled = False


        Chk_Harmonics_I16.Checked = False
        Chk_Harmonics_I16.Enabled = False
        Btn_SelectColor21.Enabled = False


        Chk_Harmonics_I17.Checked = False
        Chk_Harmonics_I17.Enabled = False
        Btn_SelectColor22.Enabled = False


        ' This I18 block is the one RemoveScopeCheckBox24 lacks. Calling RemoveScopeCheckBox24
        ' after this routine leaves I18 off as well, because neither routine sets any property to
        ' True; after both calls every row is switched off.
        Chk_Harmonics_I18.Checked = False
        Chk_Harmonics_I18.Enabled = False
        Btn_SelectColor23.Enabled = False


        ' The listing jumps from I18 to I20 with button 25, leaving I19 and Btn_SelectColor24 as
        ' this routine's only untouched pair.
        Chk_Harmonics_I20.Checked = False
        Chk_Harmonics_I20.Enabled = False
        Btn_SelectColor25.Enabled = False


        Chk_Harmonics_I21.Checked = False
        Chk_Harmonics_I21.Enabled = False
        Btn_SelectColor26.Enabled = False


        Chk_Harmonics_I22.Checked = False
        Chk_Harmonics_I22.Enabled = False
        Btn_SelectColor27.Enabled = False


        Chk_Harmonics_I23.Checked = False
        Chk_Harmonics_I23.Enabled = False
        Btn_SelectColor28.Enabled = False


        Chk_Harmonics_I24.Checked = False
        Chk_Harmonics_I24.Enabled = False
        Btn_SelectColor29.Enabled = False


        Chk_Harmonics_I25.Checked = False
        Chk_Harmonics_I25.Enabled = False
        Btn_SelectColor30.Enabled = False


        Chk_Harmonics_I26.Checked = False
        Chk_Harmonics_I26.Enabled = False
        Btn_SelectColor31.Enabled = False


        Chk_Harmonics_I27.Checked = False
        Chk_Harmonics_I27.Enabled = False
        Btn_SelectColor32.Enabled = False


        Chk_Harmonics_I28.Checked = False
        Chk_Harmonics_I28.Enabled = False
        Btn_SelectColor33.Enabled = False


        Chk_Harmonics_I29.Checked = False
        Chk_Harmonics_I29.Enabled = False
        Btn_SelectColor34.Enabled = False


        Chk_Harmonics_I30.Checked = False
        Chk_Harmonics_I30.Enabled = False
        Btn_SelectColor35.Enabled = False

    End Sub

    ''' <summary>
    ''' Spares Chk_Harmonics_I20 and Btn_SelectColor25 (26 - 6 = 20, 26 - 1 = 25) and switches off
    ''' every other row, including I18 and I19, which the two previous routines spare.
    ''' </summary>
    Private Sub RemoveScopeCheckBox26()

        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False
        Btn_SelectColor.Enabled = False


        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False


        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False


        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False
        Btn_SelectColor3.Enabled = False


        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False
        Btn_SelectColor4.Enabled = False


        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False
        Btn_SelectColor5.Enabled = False


        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False
        Btn_SelectColor6.Enabled = False


        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False
        Btn_SelectColor7.Enabled = False


        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False
        Btn_SelectColor8.Enabled = False


        Chk_Harmonics_I4.Checked = False
        Chk_Harmonics_I4.Enabled = False
        Btn_SelectColor9.Enabled = False


        Chk_Harmonics_I5.Checked = False
        Chk_Harmonics_I5.Enabled = False
        Btn_SelectColor10.Enabled = False


        Chk_Harmonics_I6.Checked = False
        Chk_Harmonics_I6.Enabled = False
        Btn_SelectColor11.Enabled = False


        Chk_Harmonics_I7.Checked = False
        Chk_Harmonics_I7.Enabled = False
        Btn_SelectColor12.Enabled = False


        Chk_Harmonics_I8.Checked = False
        Chk_Harmonics_I8.Enabled = False
        Btn_SelectColor13.Enabled = False


        Chk_Harmonics_I9.Checked = False
        Chk_Harmonics_I9.Enabled = False
        Btn_SelectColor14.Enabled = False


        Chk_Harmonics_I10.Checked = False
        Chk_Harmonics_I10.Enabled = False
        Btn_SelectColor15.Enabled = False


        Chk_Harmonics_I11.Checked = False
        Chk_Harmonics_I11.Enabled = False
        Btn_SelectColor16.Enabled = False


        Chk_Harmonics_I12.Checked = False
        Chk_Harmonics_I12.Enabled = False
        Btn_SelectColor17.Enabled = False


        Chk_Harmonics_I13.Checked = False
        Chk_Harmonics_I13.Enabled = False
        Btn_SelectColor18.Enabled = False


        Chk_Harmonics_I14.Checked = False
        Chk_Harmonics_I14.Enabled = False
        Btn_SelectColor19.Enabled = False


        Chk_Harmonics_I15.Checked = False
        Chk_Harmonics_I15.Enabled = False
        Btn_SelectColor20.Enabled = False


        Chk_Harmonics_I16.Checked = False
        Chk_Harmonics_I16.Enabled = False
        Btn_SelectColor21.Enabled = False


        Chk_Harmonics_I17.Checked = False
        Chk_Harmonics_I17.Enabled = False
        Btn_SelectColor22.Enabled = False


        ' I18 and I19 both appear in this routine, so the run is contiguous from I1 up to the
        ' single gap at I20.
        Chk_Harmonics_I18.Checked = False
        Chk_Harmonics_I18.Enabled = False
        Btn_SelectColor23.Enabled = False


        Chk_Harmonics_I19.Checked = False
        Chk_Harmonics_I19.Enabled = False
        Btn_SelectColor24.Enabled = False


        ' Here the gap falls: I19 with button 24 is followed directly by I21 with button 26, so
        ' I20 and Btn_SelectColor25 keep their prior state.
        Chk_Harmonics_I21.Checked = False
        Chk_Harmonics_I21.Enabled = False
        Btn_SelectColor26.Enabled = False


        Chk_Harmonics_I22.Checked = False
        Chk_Harmonics_I22.Enabled = False
        Btn_SelectColor27.Enabled = False


        Chk_Harmonics_I23.Checked = False
        Chk_Harmonics_I23.Enabled = False
        Btn_SelectColor28.Enabled = False


        Chk_Harmonics_I24.Checked = False
        Chk_Harmonics_I24.Enabled = False
        Btn_SelectColor29.Enabled = False


        Chk_Harmonics_I25.Checked = False
        Chk_Harmonics_I25.Enabled = False
        Btn_SelectColor30.Enabled = False


        Chk_Harmonics_I26.Checked = False
        Chk_Harmonics_I26.Enabled = False
        Btn_SelectColor31.Enabled = False


        Chk_Harmonics_I27.Checked = False
        Chk_Harmonics_I27.Enabled = False
        Btn_SelectColor32.Enabled = False


        Chk_Harmonics_I28.Checked = False
        Chk_Harmonics_I28.Enabled = False
        Btn_SelectColor33.Enabled = False


        Chk_Harmonics_I29.Checked = False
        Chk_Harmonics_I29.Enabled = False
        Btn_SelectColor34.Enabled = False


        Chk_Harmonics_I30.Checked = False
        Chk_Harmonics_I30.Enabled = False
        Btn_SelectColor35.Enabled = False

    End Sub

    ''' <summary>
    ''' Spares Chk_Harmonics_I21 and Btn_SelectColor26 (27 - 6 = 21, 27 - 1 = 26); apart from that
    ''' one pair it sets exactly the same properties as the other four routines.
    ''' </summary>
    Private Sub RemoveScopeCheckBox27()

        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False
        Btn_SelectColor.Enabled = False


        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False


        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False


        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False
        Btn_SelectColor3.Enabled = False


        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False
        Btn_SelectColor4.Enabled = False


        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False
        Btn_SelectColor5.Enabled = False


        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False
        Btn_SelectColor6.Enabled = False


        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False
        Btn_SelectColor7.Enabled = False


        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False
        Btn_SelectColor8.Enabled = False


        Chk_Harmonics_I4.Checked = False
        Chk_Harmonics_I4.Enabled = False
        Btn_SelectColor9.Enabled = False


        Chk_Harmonics_I5.Checked = False
        Chk_Harmonics_I5.Enabled = False
        Btn_SelectColor10.Enabled = False


        Chk_Harmonics_I6.Checked = False
        Chk_Harmonics_I6.Enabled = False
        Btn_SelectColor11.Enabled = False


        Chk_Harmonics_I7.Checked = False
        Chk_Harmonics_I7.Enabled = False
        Btn_SelectColor12.Enabled = False


        Chk_Harmonics_I8.Checked = False
        Chk_Harmonics_I8.Enabled = False
        Btn_SelectColor13.Enabled = False


        Chk_Harmonics_I9.Checked = False
        Chk_Harmonics_I9.Enabled = False
        Btn_SelectColor14.Enabled = False


        Chk_Harmonics_I10.Checked = False
        Chk_Harmonics_I10.Enabled = False
        Btn_SelectColor15.Enabled = False


        Chk_Harmonics_I11.Checked = False
        Chk_Harmonics_I11.Enabled = False
        Btn_SelectColor16.Enabled = False


        Chk_Harmonics_I12.Checked = False
        Chk_Harmonics_I12.Enabled = False
        Btn_SelectColor17.Enabled = False


        Chk_Harmonics_I13.Checked = False
        Chk_Harmonics_I13.Enabled = False
        Btn_SelectColor18.Enabled = False


        Chk_Harmonics_I14.Checked = False
        Chk_Harmonics_I14.Enabled = False
        Btn_SelectColor19.Enabled = False


        Chk_Harmonics_I15.Checked = False
        Chk_Harmonics_I15.Enabled = False
        Btn_SelectColor20.Enabled = False


        Chk_Harmonics_I16.Checked = False
        Chk_Harmonics_I16.Enabled = False
        Btn_SelectColor21.Enabled = False


        Chk_Harmonics_I17.Checked = False
        Chk_Harmonics_I17.Enabled = False
        Btn_SelectColor22.Enabled = False


        Chk_Harmonics_I18.Checked = False
        Chk_Harmonics_I18.Enabled = False
        Btn_SelectColor23.Enabled = False


        Chk_Harmonics_I19.Checked = False
        Chk_Harmonics_I19.Enabled = False
        Btn_SelectColor24.Enabled = False


        ' I20 with button 25, spared by RemoveScopeCheckBox26, is switched off here just before
        ' the gap.
        Chk_Harmonics_I20.Checked = False
        Chk_Harmonics_I20.Enabled = False
        Btn_SelectColor25.Enabled = False


        ' The jump from I20 to I22 leaves I21 and Btn_SelectColor26 untouched; I22 resumes the n +
        ' 5 pairing with button 27.
        Chk_Harmonics_I22.Checked = False
        Chk_Harmonics_I22.Enabled = False
        Btn_SelectColor27.Enabled = False


        Chk_Harmonics_I23.Checked = False
        Chk_Harmonics_I23.Enabled = False
        Btn_SelectColor28.Enabled = False


        Chk_Harmonics_I24.Checked = False
        Chk_Harmonics_I24.Enabled = False
        Btn_SelectColor29.Enabled = False


        Chk_Harmonics_I25.Checked = False
        Chk_Harmonics_I25.Enabled = False
        Btn_SelectColor30.Enabled = False


        Chk_Harmonics_I26.Checked = False
        Chk_Harmonics_I26.Enabled = False
        Btn_SelectColor31.Enabled = False


        Chk_Harmonics_I27.Checked = False
        Chk_Harmonics_I27.Enabled = False
        Btn_SelectColor32.Enabled = False


        Chk_Harmonics_I28.Checked = False
        Chk_Harmonics_I28.Enabled = False
        Btn_SelectColor33.Enabled = False


        Chk_Harmonics_I29.Checked = False
        Chk_Harmonics_I29.Enabled = False
        Btn_SelectColor34.Enabled = False


        Chk_Harmonics_I30.Checked = False
        Chk_Harmonics_I30.Enabled = False
        Btn_SelectColor35.Enabled = False

    End Sub

    ''' <summary>
    ''' Last of the series, sparing Chk_Harmonics_I22 and Btn_SelectColor27 (28 - 6 = 22, 28 - 1 =
    ''' 27). Because no routine here spares a row above I22 or below I18, the six L and U rows, I1
    ''' to I17 and I23 to I30 are switched off by every one of the five routines.
    ''' </summary>
    Private Sub RemoveScopeCheckBox28()

        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False
        Btn_SelectColor.Enabled = False


        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False


        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False


        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False
        Btn_SelectColor3.Enabled = False


        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False
        Btn_SelectColor4.Enabled = False


        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False
        Btn_SelectColor5.Enabled = False


        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False
        Btn_SelectColor6.Enabled = False


        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False
        Btn_SelectColor7.Enabled = False


        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False
        Btn_SelectColor8.Enabled = False


        Chk_Harmonics_I4.Checked = False
        Chk_Harmonics_I4.Enabled = False
        Btn_SelectColor9.Enabled = False


        Chk_Harmonics_I5.Checked = False
        Chk_Harmonics_I5.Enabled = False
        Btn_SelectColor10.Enabled = False


        Chk_Harmonics_I6.Checked = False
        Chk_Harmonics_I6.Enabled = False
        Btn_SelectColor11.Enabled = False


        Chk_Harmonics_I7.Checked = False
        Chk_Harmonics_I7.Enabled = False
        Btn_SelectColor12.Enabled = False


        Chk_Harmonics_I8.Checked = False
        Chk_Harmonics_I8.Enabled = False
        Btn_SelectColor13.Enabled = False


        Chk_Harmonics_I9.Checked = False
        Chk_Harmonics_I9.Enabled = False
        Btn_SelectColor14.Enabled = False


        Chk_Harmonics_I10.Checked = False
        Chk_Harmonics_I10.Enabled = False
        Btn_SelectColor15.Enabled = False


        Chk_Harmonics_I11.Checked = False
        Chk_Harmonics_I11.Enabled = False
        Btn_SelectColor16.Enabled = False


        Chk_Harmonics_I12.Checked = False
        Chk_Harmonics_I12.Enabled = False
        Btn_SelectColor17.Enabled = False


        Chk_Harmonics_I13.Checked = False
        Chk_Harmonics_I13.Enabled = False
        Btn_SelectColor18.Enabled = False


        Chk_Harmonics_I14.Checked = False
        Chk_Harmonics_I14.Enabled = False
        Btn_SelectColor19.Enabled = False


        Chk_Harmonics_I15.Checked = False
        Chk_Harmonics_I15.Enabled = False
        Btn_SelectColor20.Enabled = False


        Chk_Harmonics_I16.Checked = False
        Chk_Harmonics_I16.Enabled = False
        Btn_SelectColor21.Enabled = False


        Chk_Harmonics_I17.Checked = False
        Chk_Harmonics_I17.Enabled = False
        Btn_SelectColor22.Enabled = False


        Chk_Harmonics_I18.Checked = False
        Chk_Harmonics_I18.Enabled = False
        Btn_SelectColor23.Enabled = False


        Chk_Harmonics_I19.Checked = False
        Chk_Harmonics_I19.Enabled = False
        Btn_SelectColor24.Enabled = False


        Chk_Harmonics_I20.Checked = False
        Chk_Harmonics_I20.Enabled = False
        Btn_SelectColor25.Enabled = False


        ' I21 with button 26 is the row RemoveScopeCheckBox27 spares; it is switched off here.
        Chk_Harmonics_I21.Checked = False
        Chk_Harmonics_I21.Enabled = False
        Btn_SelectColor26.Enabled = False


        ' After I21 the listing jumps to I23 with button 28, so I22 and Btn_SelectColor27 are the
        ' only pair this routine leaves as it found them.
        Chk_Harmonics_I23.Checked = False
        Chk_Harmonics_I23.Enabled = False
        Btn_SelectColor28.Enabled = False


        Chk_Harmonics_I24.Checked = False
        Chk_Harmonics_I24.Enabled = False
        Btn_SelectColor29.Enabled = False


        Chk_Harmonics_I25.Checked = False
        Chk_Harmonics_I25.Enabled = False
        Btn_SelectColor30.Enabled = False


        Chk_Harmonics_I26.Checked = False
        Chk_Harmonics_I26.Enabled = False
        Btn_SelectColor31.Enabled = False


        Chk_Harmonics_I27.Checked = False
        Chk_Harmonics_I27.Enabled = False
        Btn_SelectColor32.Enabled = False


        Chk_Harmonics_I28.Checked = False
        Chk_Harmonics_I28.Enabled = False
        Btn_SelectColor33.Enabled = False


        Chk_Harmonics_I29.Checked = False
        Chk_Harmonics_I29.Enabled = False
        Btn_SelectColor34.Enabled = False


        ' As in every routine, the run ends at I30 and button 35; after this call the I22 row is
        ' the only one of the 36 that can still be enabled, and it is so only if it already was.
        Chk_Harmonics_I30.Checked = False
        Chk_Harmonics_I30.Enabled = False
        Btn_SelectColor35.Enabled = False

    End Sub
#End Region

End Class
End Namespace
