' Five private routines, one for each scope number from 19 to 23, untick and disable the form's
' check boxes L1 to L3, U12, U23, U31 and I1 to I30, and disable the buttons Btn_SelectColor to
' Btn_SelectColor35. Each routine leaves out just one box and its button. They take no arguments
' and return nothing. Their only shared state is the form's own controls, which each routine
' writes in the same fixed order: the six L and U boxes first, then I1 upward. No routine sets
' Enabled back to True, so what a call leaves open depends on what earlier calls and other code
' left behind.
Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

#Region "Exercise Functions"


#Region "Another Scope 19"


    ''' <summary>
    ''' Unchecks and disables every trace box, and disables every colour button, except I13 and
    ''' Btn_SelectColor18. In these regions, scope N leaves I(N − 6) and Btn_SelectColor(N − 1)
    ''' alone: 19 keeps I13 with button 18. The kept pair is not touched at all. It stays checked or
    ''' unchecked, and enabled or disabled, exactly as it was before the call.
    ''' </summary>
    Private Sub RemoveScopeCheckBox19()
        ' Each box has Checked cleared before Enabled is turned off. Clearing a ticked box from
        ' code raises CheckedChanged at once, just as a click does, while the box is still
        ' enabled. Clearing a box that is already unchecked raises nothing, so a second call in a
        ' row fires no events.
        Chk_Harmonics_L1.Checked = False
        ' A disabled check box no longer reacts to clicks, but code can still set its Checked
        ' property. These lines therefore block only user input: other code that later sets
        ' Checked to True on a box disabled here will tick it without enabling it.
        Chk_Harmonics_L1.Enabled = False
        ' A colour button has no checked state, so it is only disabled. Nothing else on the button
        ' is changed.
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
        ' From here on, each current box In is followed by its button Btn_SelectColor(n + 5).
        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False
        Btn_SelectColor6.Enabled = False
        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False
        Btn_SelectColor7.Enabled = False
        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False
        Btn_SelectColor8.Enabled = False
        ' If a handler raised by any of these Checked assignments throws, the exception leaves the
        ' routine at that point. Pairs above are already cleared and disabled, pairs below keep
        ' their old state, and the box whose handler threw is not disabled.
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
        ' I13 and Btn_SelectColor18 are not in this list: it jumps from I12 to I14 and from button
        ' 17 to button 19. Adding them here would leave scope 19 with nothing kept.
        Chk_Harmonics_I14.Checked = False
        Chk_Harmonics_I14.Enabled = False
        ' Btn_SelectColor19 is the button that RemoveScopeCheckBox20 keeps, and I14 above is its
        ' box. Calling this routine after scope 20 therefore disables the pair scope 20 had left
        ' alone, and none of the five routines enables it again.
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
        ' This routine unticks and disables 35 of the 36 boxes in the list and disables 35 of the
        ' 36 buttons, so it holds 105 assignments. The same count holds in each routine below,
        ' which gives a quick check that an edit neither dropped nor doubled a line.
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
        ' I30 with Btn_SelectColor35 is the last pair in every routine, and none of the five keeps
        ' it, so after any of them this pair is unticked and disabled.
        Chk_Harmonics_I30.Checked = False
        Chk_Harmonics_I30.Enabled = False
        Btn_SelectColor35.Enabled = False
    End Sub

#End Region

#Region "Another Scope 20"
    ''' <summary>
    ''' Same pattern as RemoveScopeCheckBox19, but keeps I14 and Btn_SelectColor19 (20 − 6 = 14, 20
    ''' − 1 = 19). A trace box or colour button added to the form must also be added to each of
    ''' these routines, or it stays usable in every scope.
    ''' </summary>
    Private Sub RemoveScopeCheckBox20()
        ' Checked is cleared before Enabled here for the same reason as in RemoveScopeCheckBox19:
        ' any CheckedChanged handler runs while the box is still enabled.
        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False
        ' Assigning False to Enabled raises EnabledChanged only for a control whose value actually
        ' changes. Buttons already disabled by an earlier call of any of these routines raise
        ' nothing here.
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
        ' I13 and Btn_SelectColor18 are the pair RemoveScopeCheckBox19 keeps. After scope 19 and
        ' then scope 20, I13 is unticked and disabled by this line. Calling scope 19 again leaves
        ' it that way, because scope 19 never assigns to I13 or button 18 at all.
        Chk_Harmonics_I13.Checked = False
        Chk_Harmonics_I13.Enabled = False
        Btn_SelectColor18.Enabled = False
        ' I14 and Btn_SelectColor19 are skipped here; the list goes from I13 and button 18
        ' straight to I15 and button 20.
        Chk_Harmonics_I15.Checked = False
        Chk_Harmonics_I15.Enabled = False
        ' From I15 and button 20 to the end, this routine matches RemoveScopeCheckBox19 line for
        ' line. The two differ only at I13 and I14 and their buttons: each clears the pair the
        ' other keeps.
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
#End Region

#Region "Another Scope 21"

    ''' <summary>
    ''' Keeps I15 and Btn_SelectColor20 (21 − 6 = 15, 21 − 1 = 20). Everything else is cleared and
    ''' locked exactly as in the other scopes, and the kept pair is not set to any state.
    ''' </summary>
    Private Sub RemoveScopeCheckBox21()
        ' If I15 was ticked before the call, it stays ticked and is then the only ticked box in
        ' the list. If it was unticked, no box is ticked afterwards. Its Enabled value is whatever
        ' earlier code left; for example, it is False after RemoveScopeCheckBox20 has run, since
        ' that routine disables I15.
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
        ' I14 and Btn_SelectColor19 belong to scope 20 and are cleared here like any other pair.
        ' Turning a copy of scope 20 into scope 21 means restoring the three lines for I14 and
        ' button 19 and removing the three for I15 and button 20.
        Chk_Harmonics_I14.Checked = False
        Chk_Harmonics_I14.Enabled = False
        Btn_SelectColor19.Enabled = False
        ' I15 and Btn_SelectColor20 are left out here. The list passes from I14 and button 19 to
        ' I16 and button 21.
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
#End Region

#Region "Another Scope 22"

    ''' <summary>
    ''' Keeps I16 and Btn_SelectColor21 (22 − 6 = 16, 22 − 1 = 21). The kept pair stays in the state
    ''' it had before the call.
    ''' </summary>
    Private Sub RemoveScopeCheckBox22()
        ' These routines assign only False, to Checked and to Enabled, and read no control. The
        ' result therefore does not depend on the current state of the controls they touch; only
        ' the skipped pair, here I16 and Btn_SelectColor21, carries its earlier state through the
        ' call.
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
        ' I15 and Btn_SelectColor20, the pair RemoveScopeCheckBox21 keeps, are unticked and
        ' disabled here. For scope n, the pair cleared just before the gap is I(n − 7) with button
        ' n − 2; for 22 that gives I15 and button 20.
        Chk_Harmonics_I15.Checked = False
        Chk_Harmonics_I15.Enabled = False
        Btn_SelectColor20.Enabled = False
        ' I16 and Btn_SelectColor21 are not touched here. The list steps from I15 and button 20 to
        ' I17 and button 22.
        Chk_Harmonics_I17.Checked = False
        Chk_Harmonics_I17.Enabled = False
        ' After the gap the list resumes at I(n − 5). For 22 that is I17 with Btn_SelectColor22,
        ' and that same pair is the one scope 23 keeps.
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
        ' While CheckedChanged for I30 runs, I30 itself and Btn_SelectColor35 are still enabled.
        ' The same holds for every pair, because each box's handler runs before the two Enabled
        ' lines that follow it.
        Chk_Harmonics_I30.Checked = False
        Chk_Harmonics_I30.Enabled = False
        Btn_SelectColor35.Enabled = False
    End Sub
#End Region

#Region "Another Scope 23"

    ''' <summary>
    ''' Keeps I17 and Btn_SelectColor22 (23 − 6 = 17, 23 − 1 = 22). These five routines differ only
    ''' in which single pair they skip. Each routine covers every other box and button declared
    ''' above.
    ''' </summary>
    Private Sub RemoveScopeCheckBox23()
        ' Calling all five routines, in any order, unticks and disables all 36 boxes and disables
        ' all 36 buttons. Each kept pair is cleared by the other four; for example, I17 and
        ' Btn_SelectColor22 are cleared by scopes 19 to 22. A single call leaves one pair usable
        ' only if that pair was enabled before.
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
        ' I16 and Btn_SelectColor21 are kept by scope 22 but cleared here. In this routine the gap
        ' sits one pair later, after I16, so the stretch from I13 to I16 is cleared in full.
        Chk_Harmonics_I16.Checked = False
        Chk_Harmonics_I16.Enabled = False
        Btn_SelectColor21.Enabled = False
        ' I17 and Btn_SelectColor22 are skipped. The list goes from I16 and button 21 to I18 and
        ' button 23.
        Chk_Harmonics_I18.Checked = False
        Chk_Harmonics_I18.Enabled = False
        Btn_SelectColor23.Enabled = False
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
        ' After the last line, every box in the list except I17 is unchecked, and every control in
        ' the list except I17 and Btn_SelectColor22 is disabled. The routine returns nothing that
        ' would tell the caller which pair it left alone or what state that pair is in.
        Chk_Harmonics_I30.Checked = False
        Chk_Harmonics_I30.Enabled = False
        Btn_SelectColor35.Enabled = False
    End Sub
#End Region


#End Region

End Class
End Namespace
