' Five form methods each put the harmonics trace panel into one fixed mode by working through the
' trace checkboxes and their colour buttons. Each checkbox is unticked and disabled, along with
' its colour button, except for one current-trace pair that the mode keeps. Every method walks the
' same list in the same order: load-side L1 to L3, then measured-side U12, U23, U31 and I1 to I30.
' The only shared state is the form's own controls, and no method turns anything back on. The kept
' pair moves one block along the current list per method: I23, I24, I25, I26 and I27 for methods
' 29 to 33.
Imports Microsoft.Win32
Imports System.Drawing.Printing

Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Harmonic Only 1Phase mode keeps Chk_Harmonics_I23 with Btn_SelectColor28, by the same rule
    ''' the later summaries spell out: 29 − 6 = 23 for the checkbox and 29 − 1 = 28 for the button.
    ''' Of the 36 checkbox and button pairs on the form, 35 are cleared and disabled, and the kept
    ''' pair is not touched at all.
    ''' </summary>
    Private Sub RemoveScopeCheckBox29() 'Harmonic Only 1Phase
        'Loadside
        Chk_Harmonics_L1.Checked = False
        ' The box is unticked before it is disabled because setting Enabled to False leaves the
        ' tick in place. Any code that reads Checked would then still treat the trace as selected.
        ' Clearing it raises CheckedChanged only for a box that was ticked.
        Chk_Harmonics_L1.Enabled = False
        ' The first load-side button has no number, while L2 and L3 use Btn_SelectColor1 and
        ' Btn_SelectColor2. So a load-side box Ln pairs with button n − 1, and n = 1 maps to the
        ' unnumbered button.
        Btn_SelectColor.Enabled = False

        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False

        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False

        'Measured side
        Chk_Harmonics_U12.Checked = False
        ' The measured side continues the button numbering from 3 in a fixed order. U12, U23 and
        ' U31 use buttons 3 to 5, then I1 to I30 use buttons 6 to 35.
        Chk_Harmonics_U12.Enabled = False
        Btn_SelectColor3.Enabled = False

        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False
        Btn_SelectColor4.Enabled = False

        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False
        Btn_SelectColor5.Enabled = False

        ' For a current checkbox Ik the button is Btn_SelectColor(k + 5): I1 uses button 6 here,
        ' and I30 at the end uses button 35. A block copied with the wrong button number would
        ' disable one pair's checkbox but another pair's button.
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

        Chk_Harmonics_I21.Checked = False
        Chk_Harmonics_I21.Enabled = False
        Btn_SelectColor26.Enabled = False

        Chk_Harmonics_I22.Checked = False
        Chk_Harmonics_I22.Enabled = False
        ' I22 with Btn_SelectColor27 (22 + 5 = 27) is the last block before the gap. The next
        ' block resumes at I24 with button 29, so the checkbox series and the button series skip
        ' at the same point.
        Btn_SelectColor27.Enabled = False

        ' I23 and Btn_SelectColor28 are skipped here. They are the one trace this mode keeps, so
        ' keep them out of this method when the list is edited.
        Chk_Harmonics_I24.Checked = False
        Chk_Harmonics_I24.Enabled = False
        ' I24 with Btn_SelectColor29 is the pair RemoveScopeCheckBox30 keeps, and this mode clears
        ' it. Calling this method after that one therefore turns off the trace the earlier mode
        ' had left alone.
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
        ' I30 with Btn_SelectColor35 closes the list in all five methods. The tail of the list is
        ' the same for every mode because none of them keeps a pair past I27.
        Btn_SelectColor35.Enabled = False

    End Sub

    ''' <summary>
    ''' Harmonic Only 2Phase mode. It matches RemoveScopeCheckBox29 except that the kept pair is
    ''' Chk_Harmonics_I24 with Btn_SelectColor29, because 30 − 6 = 24 and 30 − 1 = 29. I23 is
    ''' cleared and disabled here. If RemoveScopeCheckBox29 ran before this with nothing re-enabling
    ''' controls in between, both I23 and I24 end up disabled, because neither method enables
    ''' anything.
    ''' </summary>
    Private Sub RemoveScopeCheckBox30() 'Harmonic Only 2Phase
        'Loadside
        Chk_Harmonics_L1.Checked = False
        ' The load-side and voltage blocks are written out the same in all five methods. Only the
        ' blocks around each mode's kept current pair differ from one method to the next.
        Chk_Harmonics_L1.Enabled = False
        Btn_SelectColor.Enabled = False

        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False

        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False

        'Measured side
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

        Chk_Harmonics_I21.Checked = False
        Chk_Harmonics_I21.Enabled = False
        Btn_SelectColor26.Enabled = False

        Chk_Harmonics_I22.Checked = False
        Chk_Harmonics_I22.Enabled = False
        ' I22 with Btn_SelectColor27 is the last block this method shares unchanged with
        ' RemoveScopeCheckBox29. The two lists then differ for two blocks and agree again from I25
        ' on.
        Btn_SelectColor27.Enabled = False

        ' The roles of I23 and I24 are swapped compared with RemoveScopeCheckBox29: there I23 is
        ' skipped and I24 cleared, here I23 is cleared and I24 skipped.
        Chk_Harmonics_I23.Checked = False
        Chk_Harmonics_I23.Enabled = False
        Btn_SelectColor28.Enabled = False

        ' I24 and Btn_SelectColor29 are skipped here as the kept trace of this mode. The list goes
        ' straight from I23 to I25.
        Chk_Harmonics_I25.Checked = False
        ' Button 30 goes with I25 (25 + 5). The button series leaves out 29 exactly where the
        ' checkbox series leaves out I24.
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
        ' The blocks from I25 to I30 are identical here and in RemoveScopeCheckBox29. Either mode
        ' therefore leaves every pair from I25 onward unticked and disabled.
        Btn_SelectColor35.Enabled = False
    End Sub

    ''' <summary>
    ''' Harmonic Only 3Phase mode. The kept pair is Chk_Harmonics_I25 with Btn_SelectColor30,
    ''' because 31 − 6 = 25 and 31 − 1 = 30. All other pairs, including I23 and I24 kept by the two
    ''' modes above, are unticked and disabled.
    ''' </summary>
    Private Sub RemoveScopeCheckBox31() 'Harmonic Only 3Phase
        'Loadside
        Chk_Harmonics_L1.Checked = False
        ' Apart from the two current blocks around I25, this body is the same list in the same
        ' order as the other four methods. Editing one method's list without the others changes
        ' which pairs that mode alone leaves untouched.
        Chk_Harmonics_L1.Enabled = False
        Btn_SelectColor.Enabled = False

        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False

        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False

        'Measured side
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

        Chk_Harmonics_I21.Checked = False
        Chk_Harmonics_I21.Enabled = False
        Btn_SelectColor26.Enabled = False

        Chk_Harmonics_I22.Checked = False
        Chk_Harmonics_I22.Enabled = False
        Btn_SelectColor27.Enabled = False

        Chk_Harmonics_I23.Checked = False
        Chk_Harmonics_I23.Enabled = False
        ' Clearing through I24 before the gap and from I26 after it puts this mode's skip exactly
        ' one block later than in RemoveScopeCheckBox30.
        Btn_SelectColor28.Enabled = False

        Chk_Harmonics_I24.Checked = False
        Chk_Harmonics_I24.Enabled = False
        ' Btn_SelectColor29 is the last button disabled before the gap. With I25 skipped, the next
        ' button is 31, which keeps the k + 5 pairing intact across the gap.
        Btn_SelectColor29.Enabled = False

        ' I25 and Btn_SelectColor30 are skipped here as the kept trace of this mode. The list goes
        ' straight from I24 to I26.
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
        ' At return, I25 and Btn_SelectColor30 keep whatever Checked and Enabled values they had
        ' on entry, since no line in this method touches them.
        Btn_SelectColor35.Enabled = False
    End Sub

    ''' <summary>
    ''' Harmonic + 1Phase mode keeps Chk_Harmonics_I26 with Btn_SelectColor31, by the same rule: 32
    ''' − 6 = 26 and 32 − 1 = 31. Its label reads Harmonic + rather than Harmonic Only, yet the body
    ''' follows the same clearing pattern as the three methods above, and only the kept pair
    ''' differs.
    ''' </summary>
    Private Sub RemoveScopeCheckBox32() 'Harmonic + 1Phase
        'Loadside
        Chk_Harmonics_L1.Checked = False
        ' Every mode disables all three load-side pairs, so no mode leaves a load-side trace
        ' available.
        Chk_Harmonics_L1.Enabled = False
        Btn_SelectColor.Enabled = False

        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False

        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False

        'Measured side
        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False
        Btn_SelectColor3.Enabled = False

        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False
        Btn_SelectColor4.Enabled = False

        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False
        Btn_SelectColor5.Enabled = False

        ' The current blocks from I1 to I25 are identical here and in RemoveScopeCheckBox33. The
        ' two methods differ only in whether I26 or I27 is skipped.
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
        ' I25 with Btn_SelectColor30 is kept by RemoveScopeCheckBox31 but cleared here. Moving
        ' from that mode to this one therefore turns that trace off.
        Btn_SelectColor30.Enabled = False

        ' I26 and Btn_SelectColor31 are skipped here as the kept trace of this mode. The list goes
        ' straight from I25 to I27.
        Chk_Harmonics_I27.Checked = False
        Chk_Harmonics_I27.Enabled = False
        ' Button 32 belongs to I27 (27 + 5), the pair RemoveScopeCheckBox33 keeps. Here it is
        ' cleared along with the other blocks after the gap.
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
    ''' Harmonic + 2Phase mode. The kept pair is Chk_Harmonics_I27 with Btn_SelectColor32, because
    ''' 33 − 6 = 27 and 33 − 1 = 32. As in the other modes, the kept checkbox is neither ticked nor
    ''' enabled here. It shows whatever state it had before the call.
    ''' </summary>
    Private Sub RemoveScopeCheckBox33() 'Harmonic + 2Phase
        'Loadside
        Chk_Harmonics_L1.Checked = False
        ' Because none of these methods re-enables controls, the effects of several calls add up.
        ' For example, calling RemoveScopeCheckBox32 and then this method unticks and disables
        ' both I26 and I27, so no harmonics trace stays enabled.
        Chk_Harmonics_L1.Enabled = False
        Btn_SelectColor.Enabled = False

        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False

        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False

        'Measured side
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
        ' I26 with Btn_SelectColor31, kept by RemoveScopeCheckBox32, is the last pair cleared
        ' before the gap in this method.
        Btn_SelectColor31.Enabled = False

        ' I27 and Btn_SelectColor32 are skipped here as the kept trace of this mode. The list goes
        ' straight from I26 to I28.
        Chk_Harmonics_I28.Checked = False
        Chk_Harmonics_I28.Enabled = False
        ' The list resumes with I28 and button 33 (28 + 5). Only three current pairs follow the
        ' kept one in this mode, the fewest of the five: mode 29 has seven after I23, mode 33 has
        ' three after I27.
        Btn_SelectColor33.Enabled = False

        Chk_Harmonics_I29.Checked = False
        Chk_Harmonics_I29.Enabled = False
        Btn_SelectColor34.Enabled = False

        Chk_Harmonics_I30.Checked = False
        Chk_Harmonics_I30.Enabled = False
        ' This is the last control the method changes. Of the 36 pairs, only I27 and
        ' Btn_SelectColor32 come out of the call unchanged.
        Btn_SelectColor35.Enabled = False
    End Sub

End Class
End Namespace
