' Puts the harmonics panel of the main form into a single-channel state. Each of the five routines
' unchecks and disables 35 of the 36 harmonics check boxes, along with the colour button paired
' with each box, and leaves exactly one pair as it was. The 36 pairs run in the order L1, L2, L3,
' U12, U23, U31, then I1 to I30. The number in each routine's name is the 1-based position of the
' pair it leaves alone, so 9 spares I3, 10 spares I4, 11 spares I5, 12 spares I6 and 13 spares I7.
' None of the routines sets Enabled or Checked to True, so calling two of them in turn leaves
' every pair disabled: calling 9 then 10 disables I3 in the second call, while I4 stays disabled
' from the first.
Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

#Region " Harmonics Interface Settings "

#Region " ScopeCheckBox"


    ''' <summary>
    ''' Leaves the ninth pair, Chk_Harmonics_I3 with Btn_SelectColor8, untouched and clears the
    ''' other 35. The spared box is neither checked nor enabled here, so if an earlier call disabled
    ''' it, it stays disabled after this routine. For example, RemoveScopeCheckBox10 followed by
    ''' this routine leaves all 36 boxes disabled: I3 from the earlier call and I4 from this one.
    ''' </summary>
    Private Sub RemoveScopeCheckBox9()

        ' Because Checked is cleared before Enabled, any CheckedChanged handler on the box runs
        ' while the box is still enabled. Setting Checked to False on a box that is already
        ' unchecked raises no CheckedChanged event, so a repeat call changes nothing and fires no
        ' handlers.
        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False
        ' Button suffixes run one behind the check-box position: the unsuffixed Btn_SelectColor
        ' belongs to L1, the first pair, and Btn_SelectColor1 to L2, the second. Each of the five
        ' routines repeats this mapping block by block, so a change to the pairing has to be made
        ' in all of them.
        Btn_SelectColor.Enabled = False

        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False


        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False

        ' The U pairs occupy positions 4 to 6, so their buttons carry suffixes 3 to 5. None of the
        ' five routines spares an L or U pair, so these six pairs are cleared by every call.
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


        ' The sequence steps from I2 straight to I4, so Chk_Harmonics_I3 and Btn_SelectColor8 keep
        ' whatever Checked and Enabled values they had. Which single pair is skipped is the only
        ' thing that differs between the five routines.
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
        ' I30 with Btn_SelectColor35 is the 36th and last pair. That brings this routine to 35
        ' cleared pairs, or 105 property assignments.
        Btn_SelectColor35.Enabled = False

    End Sub

    ''' <summary>
    ''' Leaves the tenth pair, Chk_Harmonics_I4 with Btn_SelectColor9, as it was and clears the
    ''' other 35. It uses the same order and the same Checked-then-Enabled sequence as
    ''' RemoveScopeCheckBox9.
    ''' </summary>
    Private Sub RemoveScopeCheckBox10()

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

        ' Unlike RemoveScopeCheckBox9, this routine clears I3 and its button, so calling it after
        ' that routine disables the pair the earlier call spared.
        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False
        Btn_SelectColor8.Enabled = False


        ' Jumps from I3 to I5, so Chk_Harmonics_I4 and Btn_SelectColor9 are not touched. By the
        ' plus-six and plus-five rules, I4 sits at position 10 with suffix 9.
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
        ' Ends with the same I30 pair as every sibling routine. Controls on the form that do not
        ' appear in these blocks are left unchanged by all five routines.
        Btn_SelectColor35.Enabled = False


    End Sub

    Private Sub RemoveScopeCheckBox11()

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

        ' Steps from I4 to I6. I5 sits at 5 + 6 = 11 and its button suffix is 5 + 5 = 10, which
        ' matches the number in this routine's name and the button it leaves enabled or disabled
        ' as before.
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
    ''' Leaves the twelfth pair, Chk_Harmonics_I6 with Btn_SelectColor11, as it was and clears the
    ''' rest. If I6 was checked and enabled beforehand, it remains the only harmonics box, and
    ''' Btn_SelectColor11 the only colour button, that the user can still operate.
    ''' </summary>
    Private Sub RemoveScopeCheckBox12()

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

        ' Steps from I5 to I7, skipping only the I6 block. The 11 pairs before it and the 24 pairs
        ' after it are cleared, 35 in all.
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
    ''' Leaves the thirteenth pair, Chk_Harmonics_I7 with Btn_SelectColor12, untouched and clears
    ''' the other 35. This is the highest-numbered of these routines, so the I8 to I30 pairs are
    ''' cleared by every one of them.
    ''' </summary>
    Private Sub RemoveScopeCheckBox13()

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

        ' Steps from I6 to I8. I7 sits at 7 + 6 = 13 with suffix 7 + 5 = 12, which is the pair
        ' this routine spares.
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
        ' Last assignment of the routine. Since nothing here re-enables a control, whether the
        ' spared pair is usable afterwards depends entirely on its state before the call.
        Btn_SelectColor35.Enabled = False

    End Sub

#End Region

#End Region

End Class
End Namespace
