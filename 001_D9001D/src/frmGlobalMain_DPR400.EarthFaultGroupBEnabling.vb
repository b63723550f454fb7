' Shows and stacks the setting rows of two earth fault group B group boxes to match a selected
' function index; nothing is returned, and the only state touched is the form's own controls. Each
' method starts its case the same way: two helper calls run first, then the chosen labels, track
' bars, numeric boxes and combo boxes are made visible. A local counter places each moved row at
' Top = counter * 35 + 65, so rows sit 35 pixels apart. Last, the group box length is set to a
' fixed value for that case. A negative index, or one with no matching Case, leaves every control
' as it was.
Option Strict Off
Option Explicit On

Imports System.IO.File
Imports System.String


Namespace D9001D
Partial Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

#Region "Earth Fault Set Form _Sub Enable and Disable Functions"

    ''' <summary>
    ''' Lays out GroupBox25 for the index passed in, using cases 0 to 12. Every case calls the same
    ''' two helpers first, then shows its own rows, then sets the box length. The ComboBox58 row and
    ''' the TrackBar105 row are shown in every non-zero case but never moved here. The rows after
    ''' them are positioned by a counter that already stands at 2 when the first of them is placed,
    ''' so the first moved row always lands at 135 pixels.
    ''' </summary>
    Private Sub ChngEnableCompEarthFaultB_GrpBx1(ByVal slctFncIdx As Integer)

        ' Any exception raised while showing or moving controls is caught below. Changes already
        ' made before the failing line stay in place, so the box can be left half laid out.
        Try

            ' A negative index, such as the -1 a list control reports with nothing selected, skips
            ' the whole layout. The controls then keep their current visibility, positions and box
            ' length.
            If (slctFncIdx > -1) Then

                ' Cases 2 to 5 have the same body, and so do cases 7 to 11. An index above 12
                ' matches no Case, so nothing runs and the previous layout stays on screen.
                Select Case slctFncIdx

                    ' Index 0 only runs the two common helper calls and shrinks the box. No
                    ' setting row is made visible here, whatever the helpers leave behind.
                    Case 0 'Disable
                        ' Runs before any Visible or Top assignment in the case. Whatever this
                        ' call changes is therefore applied first, and the assignments that follow
                        ' take precedence over it for the controls they touch.
                        AllCompEarthFltB_GrpBx1_UnVisible()
                        ' The 65 passed here is the same base offset as the +65 in the Top formula
                        ' used in the non-zero cases. That base is the position a counter of 0
                        ' would give.
                        SetAllCompEarthFltB_GrpBx1_Height(65) 'Increase the all Grp Box setting items and set to One setting itel Height Pixles is 65
                        ' 80 is the smallest length used for GroupBox25 in this method. Every case
                        ' that shows rows uses 220 or more.
                        SetGrpBxLength(GroupBox25, 80) 'Set to the Length of GrpBox with Seting items

                    ' Index 1 shows four rows. ComboBox58 and TrackBar105 keep their positions.
                    ' The TrackBar104 row with its mode label goes to 135, and the TrackBar99 row
                    ' with its mode label goes to 170. It is the only case that shows TrackBar104
                    ' and Label192.
                    Case 1 'Enable 00->>NrOfOptions->>Disable:1/Enable:1
                        AllCompEarthFltB_GrpBx1_UnVisible()
                        SetAllCompEarthFltB_GrpBx1_Height(65) 'Increase the all Grp Box setting items and set to One setting itel Height Pixles is 65
                        '// 'Enable----------------------------------START
                        Dim EaFltB00 As Integer = 0 ' At First this Item hasn't any setting item 
                        '//---------------
                        Label193.Visible = True ' ComboBox58
                        ' This row's Top is never assigned, so it stays wherever the helpers or
                        ' the designer left it. The counter goes to 1 only after it is shown.
                        ComboBox58.Visible = True
                        ' After this step the counter is 1. It counts rows already placed above
                        ' the next moved row, starting with this combo box row.
                        EaFltB00 += 1
                        '//---------------
                        Label195.Visible = True ' TrackBar105
                        ' The TrackBar105 row is shown but not repositioned. The counter is raised
                        ' again only after this row, so the next row is placed as the third line.
                        TrackBar105.Visible = True
                        NumericUpDown105.Visible = True
                        '//---------------
                        EaFltB00 += 1
                        '//---------------
                        Label191.Visible = True ' TrackBar104
                        TrackBar104.Visible = True
                        ' Label192 sits on the same line as TrackBar104 and its numeric box. It is
                        ' moved with them by the shared Top assignment below.
                        NumericUpDown104.Visible = True
                        '//---------------
                        Label192.Visible = True ' Mode
                        ' The counter is 2 here, so Top = 2 * 35 + 65 = 135. All four controls on
                        ' the line get the same value so that they line up.
                        Label191.Top() = (EaFltB00 * 35 + 65)
                        TrackBar104.Top() = (EaFltB00 * 35 + 65)
                        NumericUpDown104.Top() = (EaFltB00 * 35 + 65)
                        Label192.Top() = (EaFltB00 * 35 + 65)
                        '//---------------
                        EaFltB00 += 1
                        '//---------------
                        Label184.Visible = True ' TrackBar99
                        TrackBar99.Visible = True
                        NumericUpDown99.Visible = True
                        Label185.Visible = True ' Mode
                        ' The counter is now 3, so Top = 3 * 35 + 65 = 170. The TrackBar99 row
                        ' with its mode label becomes the last visible row in this case.
                        Label184.Top() = (EaFltB00 * 35 + 65)
                        TrackBar99.Top() = (EaFltB00 * 35 + 65)
                        NumericUpDown99.Top() = (EaFltB00 * 35 + 65)
                        ' After this line the box length is set to 220. That is 50 pixels below
                        ' the last row's Top of 170.
                        Label185.Top() = (EaFltB00 * 35 + 65)
                        '//------------
                        SetGrpBxLength(GroupBox25, 220) 'Set to the Length of GrpBox with Seting items
                        ' 'Enable----------------------------------END

                    Case 2 'Enable 00->>NrOfOptions->>Disable:1/Enable:1
                        ' Index 2 shows five rows. Below ComboBox58 and TrackBar105, TrackBar103
                        ' goes to 135, TrackBar100 to 170 and TrackBar99 with its mode label to
                        ' 205. The box length is then set to 260. Cases 3, 4 and 5 repeat these
                        ' steps exactly, so they produce the same layout.
                        AllCompEarthFltB_GrpBx1_UnVisible()
                        SetAllCompEarthFltB_GrpBx1_Height(65) 'Increase the all Grp Box setting items and set to One setting itel Height Pixles is 65
                        '// 'Enable----------------------------------START
                        Dim EaFltB01 As Integer = 0 ' At First this Item hasn't any setting item 
                        '//---------------
                        Label193.Visible = True ' ComboBox58
                        ComboBox58.Visible = True
                        ' Counter becomes 1 after the ComboBox58 row. From here on, the counter
                        ' value times 35 plus 65 gives each moved row's Top.
                        EaFltB01 += 1
                        '//---------------
                        Label195.Visible = True ' TrackBar105
                        TrackBar105.Visible = True
                        NumericUpDown105.Visible = True
                        '//---------------
                        EaFltB01 += 1
                        '//---------------
                        Label190.Visible = True ' TrackBar103
                        TrackBar103.Visible = True
                        NumericUpDown103.Visible = True
                        '//---------------
                        Label190.Top() = (EaFltB01 * 35 + 65)
                        ' The counter is 2 here: 2 * 35 + 65 = 135, so TrackBar103 and its numeric
                        ' box share the label's line.
                        TrackBar103.Top() = (EaFltB01 * 35 + 65)
                        NumericUpDown103.Top() = (EaFltB01 * 35 + 65)
                        '//---------------
                        EaFltB01 += 1
                        '//---------------
                        Label187.Visible = True ' TrackBar100
                        TrackBar100.Visible = True
                        NumericUpDown100.Visible = True
                        '//---------------
                        Label187.Top() = (EaFltB01 * 35 + 65)
                        ' The counter has moved to 3, so the TrackBar100 row lands at 3 * 35 + 65
                        ' = 170. That is 35 pixels under the TrackBar103 row.
                        TrackBar100.Top() = (EaFltB01 * 35 + 65)
                        NumericUpDown100.Top() = (EaFltB01 * 35 + 65)
                        '//---------------
                        EaFltB01 += 1
                        '//---------------
                        Label184.Visible = True ' TrackBar99
                        TrackBar99.Visible = True
                        NumericUpDown99.Visible = True
                        Label185.Visible = True ' Mode
                        ' Counter is 4: 4 * 35 + 65 = 205. The mode label Label185 is moved to the
                        ' same line as TrackBar99.
                        Label184.Top() = (EaFltB01 * 35 + 65)
                        TrackBar99.Top() = (EaFltB01 * 35 + 65)
                        NumericUpDown99.Top() = (EaFltB01 * 35 + 65)
                        Label185.Top() = (EaFltB01 * 35 + 65)
                        '//------------
                        SetGrpBxLength(GroupBox25, 260) 'Set to the Length of GrpBox with Seting items
                        ' 'Enable----------------------------------END

                    Case 3 'Enable 00->>NrOfOptions->>Disable:1/Enable:1
                        ' Same steps and numbers as index 2: TrackBar103 at 135, TrackBar100 at
                        ' 170, TrackBar99 with Label185 at 205, then a length of 260.
                        AllCompEarthFltB_GrpBx1_UnVisible()
                        SetAllCompEarthFltB_GrpBx1_Height(65) 'Increase the all Grp Box setting items and set to One setting itel Height Pixles is 65
                        '// 'Enable----------------------------------START
                        Dim EaFltB02 As Integer = 0 ' At First this Item hasn't any setting item 
                        '//---------------
                        Label193.Visible = True ' ComboBox58
                        ' Each case declares its own counter starting at 0, so no count carries
                        ' over from an earlier call or an earlier case.
                        ComboBox58.Visible = True
                        EaFltB02 += 1
                        '//---------------
                        Label195.Visible = True ' TrackBar105
                        TrackBar105.Visible = True
                        NumericUpDown105.Visible = True
                        '//---------------
                        EaFltB02 += 1
                        '//---------------
                        Label190.Visible = True ' TrackBar103
                        TrackBar103.Visible = True
                        NumericUpDown103.Visible = True
                        '//---------------
                        Label190.Top() = (EaFltB02 * 35 + 65)
                        TrackBar103.Top() = (EaFltB02 * 35 + 65)
                        NumericUpDown103.Top() = (EaFltB02 * 35 + 65)
                        '//---------------
                        EaFltB02 += 1
                        '//---------------
                        Label187.Visible = True ' TrackBar100
                        TrackBar100.Visible = True
                        NumericUpDown100.Visible = True
                        '//---------------
                        Label187.Top() = (EaFltB02 * 35 + 65)
                        TrackBar100.Top() = (EaFltB02 * 35 + 65)
                        NumericUpDown100.Top() = (EaFltB02 * 35 + 65)
                        '//---------------
                        EaFltB02 += 1
                        '//---------------
                        Label184.Visible = True ' TrackBar99
                        TrackBar99.Visible = True
                        NumericUpDown99.Visible = True
                        Label185.Visible = True ' Mode
                        Label184.Top() = (EaFltB02 * 35 + 65)
                        TrackBar99.Top() = (EaFltB02 * 35 + 65)
                        NumericUpDown99.Top() = (EaFltB02 * 35 + 65)
                        ' Assigning Top without the empty parentheses sets the same property as
                        ' the other lines. Label185 still ends at 205.
                        Label185.Top = (EaFltB02 * 35 + 65)
                        '//------------
                        SetGrpBxLength(GroupBox25, 260) 'Set to the Length of GrpBox with Seting items
                        ' 'Enable----------------------------------END

                    Case 4 'Enable 00->>NrOfOptions->>Disable:1/Enable:1
                        ' Index 4 repeats the index 2 layout exactly. Changing any position here
                        ' without changing cases 2, 3 and 5 makes these indices look different on
                        ' screen.
                        AllCompEarthFltB_GrpBx1_UnVisible()
                        SetAllCompEarthFltB_GrpBx1_Height(65) 'Increase the all Grp Box setting items and set to One setting itel Height Pixles is 65
                        '// 'Enable----------------------------------START
                        Dim EaFltB03 As Integer = 0 ' At First this Item hasn't any setting item 
                        '//---------------
                        Label193.Visible = True ' ComboBox58
                        ComboBox58.Visible = True
                        EaFltB03 += 1
                        '//---------------
                        Label195.Visible = True ' TrackBar105
                        TrackBar105.Visible = True
                        NumericUpDown105.Visible = True
                        '//---------------
                        EaFltB03 += 1
                        '//---------------
                        Label190.Visible = True ' TrackBar103
                        TrackBar103.Visible = True
                        NumericUpDown103.Visible = True
                        '//---------------
                        Label190.Top() = (EaFltB03 * 35 + 65)
                        TrackBar103.Top() = (EaFltB03 * 35 + 65)
                        NumericUpDown103.Top() = (EaFltB03 * 35 + 65)
                        '//---------------
                        EaFltB03 += 1
                        '//---------------
                        Label187.Visible = True ' TrackBar100
                        TrackBar100.Visible = True
                        NumericUpDown100.Visible = True
                        '//---------------
                        Label187.Top() = (EaFltB03 * 35 + 65)
                        TrackBar100.Top() = (EaFltB03 * 35 + 65)
                        NumericUpDown100.Top() = (EaFltB03 * 35 + 65)
                        '//---------------
                        EaFltB03 += 1
                        '//---------------
                        Label184.Visible = True ' TrackBar99
                        TrackBar99.Visible = True
                        NumericUpDown99.Visible = True
                        Label185.Visible = True ' Mode
                        Label184.Top() = (EaFltB03 * 35 + 65)
                        TrackBar99.Top() = (EaFltB03 * 35 + 65)
                        NumericUpDown99.Top() = (EaFltB03 * 35 + 65)
                        Label185.Top() = (EaFltB03 * 35 + 65)
                        '//-----------
                        SetGrpBxLength(GroupBox25, 260) 'Set to the Length of GrpBox with Seting items
                        ' 'Enable----------------------------------END

                    Case 5 'Enable 00->>NrOfOptions->>Disable:1/Enable:1
                        ' Index 5 is a further copy of the index 2 layout: three moved rows at
                        ' 135, 170 and 205, and a box length of 260.
                        AllCompEarthFltB_GrpBx1_UnVisible()
                        SetAllCompEarthFltB_GrpBx1_Height(65) 'Increase the all Grp Box setting items and set to One setting itel Height Pixles is 65
                        '// 'Enable----------------------------------START
                        Dim EaFltB04 As Integer = 0 ' At First this Item hasn't any setting item 
                        '//---------------
                        Label193.Visible = True ' ComboBox58
                        ComboBox58.Visible = True
                        EaFltB04 += 1
                        '//---------------
                        Label195.Visible = True ' TrackBar105
                        TrackBar105.Visible = True
                        NumericUpDown105.Visible = True
                        '//---------------
                        EaFltB04 += 1
                        '//---------------
                        Label190.Visible = True ' TrackBar103
                        TrackBar103.Visible = True
                        NumericUpDown103.Visible = True
                        '//---------------
                        Label190.Top() = (EaFltB04 * 35 + 65)
                        TrackBar103.Top() = (EaFltB04 * 35 + 65)
                        NumericUpDown103.Top() = (EaFltB04 * 35 + 65)
                        '//---------------
                        EaFltB04 += 1
                        '//---------------
                        Label187.Visible = True ' TrackBar100
                        TrackBar100.Visible = True
                        NumericUpDown100.Visible = True
                        '//---------------
                        Label187.Top() = (EaFltB04 * 35 + 65)
                        TrackBar100.Top() = (EaFltB04 * 35 + 65)
                        NumericUpDown100.Top() = (EaFltB04 * 35 + 65)
                        '//---------------
                        EaFltB04 += 1
                        '//---------------
                        Label184.Visible = True ' TrackBar99
                        TrackBar99.Visible = True
                        NumericUpDown99.Visible = True
                        Label185.Visible = True ' Mode
                        Label184.Top() = (EaFltB04 * 35 + 65)
                        TrackBar99.Top() = (EaFltB04 * 35 + 65)
                        NumericUpDown99.Top() = (EaFltB04 * 35 + 65)
                        Label185.Top() = (EaFltB04 * 35 + 65)
                        '//------------
                        SetGrpBxLength(GroupBox25, 260) 'Set to the Length of GrpBox with Seting items
                        ' 'Enable----------------------------------END

                    Case 6 'Enable 00->>NrOfOptions->>Disable:1/Enable:1
                        ' Index 6 swaps in TrackBar101 for the pair of TrackBar103 and
                        ' TrackBar100. Only two rows are moved: TrackBar101 to 135 and TrackBar99
                        ' with its mode label to 170. The box length is 260, the same as the
                        ' five-row cases, even though the last row is higher.
                        AllCompEarthFltB_GrpBx1_UnVisible()
                        SetAllCompEarthFltB_GrpBx1_Height(65) 'Increase the all Grp Box setting items and set to One setting itel Height Pixles is 65
                        '// 'Enable----------------------------------START
                        Dim EaFltB05 As Integer = 0 ' At First this Item hasn't any setting item 
                        '//---------------
                        Label193.Visible = True ' ComboBox58
                        ComboBox58.Visible = True
                        EaFltB05 += 1
                        '//---------------
                        Label195.Visible = True ' TrackBar105
                        TrackBar105.Visible = True
                        NumericUpDown105.Visible = True
                        '//---------------
                        EaFltB05 += 1
                        '//---------------
                        Label188.Visible = True ' TrackBar101
                        TrackBar101.Visible = True
                        NumericUpDown101.Visible = True
                        '//---------------
                        Label188.Top() = (EaFltB05 * 35 + 65)
                        ' The counter is 2, so the TrackBar101 row goes to 135. It is the only
                        ' case that shows TrackBar101.
                        TrackBar101.Top() = (EaFltB05 * 35 + 65)
                        NumericUpDown101.Top() = (EaFltB05 * 35 + 65)
                        '//---------------
                        EaFltB05 += 1
                        '//---------------
                        Label184.Visible = True ' TrackBar99
                        TrackBar99.Visible = True
                        NumericUpDown99.Visible = True
                        Label185.Visible = True ' Mode
                        ' Counter 3 puts the TrackBar99 row at 170. Here it directly follows
                        ' TrackBar101 rather than TrackBar100.
                        Label184.Top() = (EaFltB05 * 35 + 65)
                        TrackBar99.Top() = (EaFltB05 * 35 + 65)
                        NumericUpDown99.Top() = (EaFltB05 * 35 + 65)
                        Label185.Top() = (EaFltB05 * 35 + 65)
                        '//------------
                        SetGrpBxLength(GroupBox25, 260) 'Set to the Length of GrpBox with Seting items
                        ' 'Enable----------------------------------END

                    Case 7 'Enable 00->>NrOfOptions->>Disable:1/Enable:1
                        ' Index 7 shows the longest stack. Below ComboBox58 and TrackBar105,
                        ' TrackBar102 goes to 135, TrackBar100 to 170, the ComboBox57 row to 205
                        ' and TrackBar99 with its mode label to 240. The box length is then set to
                        ' 280. Cases 8 to 11 repeat the same steps.
                        AllCompEarthFltB_GrpBx1_UnVisible()
                        SetAllCompEarthFltB_GrpBx1_Height(65) 'Increase the all Grp Box setting items and set to One setting itel Height Pixles is 65
                        '// 'Enable----------------------------------START
                        Dim EaFltB06 As Integer = 0 ' At First this Item hasn't any setting item 
                        '//---------------
                        Label193.Visible = True ' ComboBox58
                        ComboBox58.Visible = True
                        EaFltB06 += 1
                        '//---------------
                        Label195.Visible = True ' TrackBar105
                        TrackBar105.Visible = True
                        NumericUpDown105.Visible = True
                        '//---------------
                        EaFltB06 += 1
                        '//---------------
                        Label189.Visible = True ' TrackBar102
                        TrackBar102.Visible = True
                        NumericUpDown102.Visible = True
                        '//---------------
                        Label189.Top() = (EaFltB06 * 35 + 65)
                        TrackBar102.Top() = (EaFltB06 * 35 + 65)
                        NumericUpDown102.Top() = (EaFltB06 * 35 + 65)
                        '//---------------
                        EaFltB06 += 1
                        '//---------------
                        Label187.Visible = True ' TrackBar100
                        TrackBar100.Visible = True
                        NumericUpDown100.Visible = True
                        '//---------------
                        Label187.Top() = (EaFltB06 * 35 + 65)
                        TrackBar100.Top() = (EaFltB06 * 35 + 65)
                        NumericUpDown100.Top() = (EaFltB06 * 35 + 65)
                        '//---------------
                        EaFltB06 += 1
                        '//---------------
                        Label186.Visible = True ' ComboBox57
                        ComboBox57.Visible = True
                        ' Counter 4 gives 4 * 35 + 65 = 205. This row has a label and a combo box
                        ' only, with no numeric box to move.
                        Label186.Top() = (EaFltB06 * 35 + 65)
                        ComboBox57.Top() = (EaFltB06 * 35 + 65)
                        '//---------------
                        EaFltB06 += 1
                        '//---------------
                        Label184.Visible = True ' TrackBar99
                        TrackBar99.Visible = True
                        NumericUpDown99.Visible = True
                        Label185.Visible = True ' Mode
                        ' Counter 5 gives 5 * 35 + 65 = 240. That is the lowest Top any row gets
                        ' in this method.
                        Label184.Top() = (EaFltB06 * 35 + 65)
                        TrackBar99.Top() = (EaFltB06 * 35 + 65)
                        NumericUpDown99.Top() = (EaFltB06 * 35 + 65)
                        Label185.Top() = (EaFltB06 * 35 + 65)
                        '//------------
                        SetGrpBxLength(GroupBox25, 280) 'Set to the Length of GrpBox with Seting items
                        ' 'Enable----------------------------------END

                    Case 8 'Enable 00->>NrOfOptions->>Disable:1/Enable:1
                        ' Uses the same counter name as index 7. Each Case section is its own
                        ' block in Visual Basic, so this Dim creates a new variable that starts
                        ' again at 0.
                        AllCompEarthFltB_GrpBx1_UnVisible()
                        SetAllCompEarthFltB_GrpBx1_Height(65) 'Increase the all Grp Box setting items and set to One setting itel Height Pixles is 65
                        '// 'Enable----------------------------------START
                        Dim EaFltB06 As Integer = 0 ' At First this Item hasn't any setting item 
                        '//---------------
                        Label193.Visible = True ' ComboBox58
                        ComboBox58.Visible = True
                        EaFltB06 += 1
                        '//---------------
                        Label195.Visible = True ' TrackBar105
                        TrackBar105.Visible = True
                        NumericUpDown105.Visible = True
                        '//---------------
                        EaFltB06 += 1
                        '//---------------
                        Label189.Visible = True ' TrackBar102
                        TrackBar102.Visible = True
                        NumericUpDown102.Visible = True
                        '//---------------
                        Label189.Top() = (EaFltB06 * 35 + 65)
                        TrackBar102.Top() = (EaFltB06 * 35 + 65)
                        NumericUpDown102.Top() = (EaFltB06 * 35 + 65)
                        '//---------------
                        EaFltB06 += 1
                        '//---------------
                        Label187.Visible = True ' TrackBar100
                        TrackBar100.Visible = True
                        NumericUpDown100.Visible = True
                        '//---------------
                        Label187.Top() = (EaFltB06 * 35 + 65)
                        TrackBar100.Top() = (EaFltB06 * 35 + 65)
                        NumericUpDown100.Top() = (EaFltB06 * 35 + 65)
                        '//---------------
                        EaFltB06 += 1
                        '//---------------
                        Label186.Visible = True ' ComboBox57
                        ComboBox57.Visible = True
                        ' Counter 4, Top 205 for the ComboBox57 row.
                        Label186.Top() = (EaFltB06 * 35 + 65)
                        ComboBox57.Top() = (EaFltB06 * 35 + 65)
                        '//---------------
                        EaFltB06 += 1
                        '//---------------
                        Label184.Visible = True ' TrackBar99
                        TrackBar99.Visible = True
                        NumericUpDown99.Visible = True
                        Label185.Visible = True ' Mode
                        ' Counter 5, Top 240; the box length set after this is 280.
                        Label184.Top() = (EaFltB06 * 35 + 65)
                        TrackBar99.Top() = (EaFltB06 * 35 + 65)
                        NumericUpDown99.Top() = (EaFltB06 * 35 + 65)
                        Label185.Top() = (EaFltB06 * 35 + 65)
                        '//------------
                        SetGrpBxLength(GroupBox25, 280) 'Set to the Length of GrpBox with Seting items
                        ' 'Enable----------------------------------END

                    Case 9 'Enable 00->>NrOfOptions->>Disable:1/Enable:1
                        ' Index 9 gives the same result as index 7: TrackBar102, TrackBar100,
                        ' ComboBox57 and TrackBar99 at 135, 170, 205 and 240.
                        AllCompEarthFltB_GrpBx1_UnVisible()
                        SetAllCompEarthFltB_GrpBx1_Height(65) 'Increase the all Grp Box setting items and set to One setting itel Height Pixles is 65
                        '// 'Enable----------------------------------START
                        Dim EaFltB07 As Integer = 0 ' At First this Item hasn't any setting item 
                        '//---------------
                        Label193.Visible = True ' ComboBox58
                        ComboBox58.Visible = True
                        EaFltB07 += 1
                        '//---------------
                        Label195.Visible = True ' TrackBar105
                        TrackBar105.Visible = True
                        NumericUpDown105.Visible = True
                        '//---------------
                        EaFltB07 += 1
                        '//---------------
                        Label189.Visible = True ' TrackBar102
                        TrackBar102.Visible = True
                        NumericUpDown102.Visible = True
                        '//---------------
                        Label189.Top() = (EaFltB07 * 35 + 65)
                        TrackBar102.Top() = (EaFltB07 * 35 + 65)
                        NumericUpDown102.Top() = (EaFltB07 * 35 + 65)
                        '//---------------
                        EaFltB07 += 1
                        '//---------------
                        Label187.Visible = True ' TrackBar100
                        TrackBar100.Visible = True
                        NumericUpDown100.Visible = True
                        '//---------------
                        Label187.Top() = (EaFltB07 * 35 + 65)
                        TrackBar100.Top() = (EaFltB07 * 35 + 65)
                        NumericUpDown100.Top() = (EaFltB07 * 35 + 65)
                        '//---------------
                        EaFltB07 += 1
                        '//---------------
                        Label186.Visible = True ' ComboBox57
                        ComboBox57.Visible = True
                        ' The ComboBox57 row and its label are moved together so that the label
                        ' stays beside its combo box.
                        Label186.Top() = (EaFltB07 * 35 + 65)
                        ComboBox57.Top() = (EaFltB07 * 35 + 65)
                        '//---------------
                        EaFltB07 += 1
                        '//---------------
                        Label184.Visible = True ' TrackBar99
                        TrackBar99.Visible = True
                        NumericUpDown99.Visible = True
                        Label185.Visible = True ' Mode
                        Label184.Top() = (EaFltB07 * 35 + 65)
                        TrackBar99.Top() = (EaFltB07 * 35 + 65)
                        NumericUpDown99.Top() = (EaFltB07 * 35 + 65)
                        Label185.Top() = (EaFltB07 * 35 + 65)
                        '//------------
                        SetGrpBxLength(GroupBox25, 280) 'Set to the Length of GrpBox with Seting items
                        ' 'Enable----------------------------------END

                    Case 10 'Enable 00->>NrOfOptions->>Disable:1/Enable:1
                        ' Index 10 repeats the index 7 layout and also ends with a length of 280.
                        AllCompEarthFltB_GrpBx1_UnVisible()
                        SetAllCompEarthFltB_GrpBx1_Height(65) 'Increase the all Grp Box setting items and set to One setting itel Height Pixles is 65
                        '// 'Enable----------------------------------START
                        Dim EaFltB08 As Integer = 0 ' At First this Item hasn't any setting item 
                        '//---------------
                        Label193.Visible = True ' ComboBox58
                        ComboBox58.Visible = True
                        EaFltB08 += 1
                        '//---------------
                        Label195.Visible = True ' TrackBar105
                        TrackBar105.Visible = True
                        NumericUpDown105.Visible = True
                        '//---------------
                        EaFltB08 += 1
                        '//---------------
                        Label189.Visible = True ' TrackBar102
                        TrackBar102.Visible = True
                        NumericUpDown102.Visible = True
                        '//---------------
                        Label189.Top() = (EaFltB08 * 35 + 65)
                        TrackBar102.Top() = (EaFltB08 * 35 + 65)
                        NumericUpDown102.Top() = (EaFltB08 * 35 + 65)
                        '//---------------
                        EaFltB08 += 1
                        '//---------------
                        Label187.Visible = True ' TrackBar100
                        TrackBar100.Visible = True
                        NumericUpDown100.Visible = True
                        '//---------------
                        Label187.Top() = (EaFltB08 * 35 + 65)
                        TrackBar100.Top() = (EaFltB08 * 35 + 65)
                        NumericUpDown100.Top() = (EaFltB08 * 35 + 65)
                        '//---------------
                        EaFltB08 += 1
                        '//---------------
                        Label186.Visible = True ' ComboBox57
                        ComboBox57.Visible = True
                        ' Counter 4: 205 pixels, one row above the TrackBar99 row.
                        Label186.Top() = (EaFltB08 * 35 + 65)
                        ComboBox57.Top() = (EaFltB08 * 35 + 65)
                        '//---------------
                        EaFltB08 += 1
                        '//---------------
                        Label184.Visible = True ' TrackBar99
                        TrackBar99.Visible = True
                        NumericUpDown99.Visible = True
                        Label185.Visible = True ' Mode
                        Label184.Top() = (EaFltB08 * 35 + 65)
                        TrackBar99.Top() = (EaFltB08 * 35 + 65)
                        NumericUpDown99.Top() = (EaFltB08 * 35 + 65)
                        Label185.Top() = (EaFltB08 * 35 + 65)
                        '//------------
                        SetGrpBxLength(GroupBox25, 280) 'Set to the Length of GrpBox with Seting items
                        ' 'Enable----------------------------------END

                    Case 11 'Enable 00->>NrOfOptions->>Disable:1/Enable:1
                        ' Index 11 is the last copy of the index 7 layout. The row order and the
                        ' 280 length match cases 7 to 10.
                        AllCompEarthFltB_GrpBx1_UnVisible()
                        SetAllCompEarthFltB_GrpBx1_Height(65) 'Increase the all Grp Box setting items and set to One setting itel Height Pixles is 65
                        '// 'Enable----------------------------------START
                        Dim EaFltB09 As Integer = 0 ' At First this Item hasn't any setting item 
                        '//---------------
                        Label193.Visible = True ' ComboBox58
                        ComboBox58.Visible = True
                        EaFltB09 += 1
                        '//---------------
                        Label195.Visible = True ' TrackBar105
                        TrackBar105.Visible = True
                        NumericUpDown105.Visible = True
                        '//---------------
                        EaFltB09 += 1
                        '//---------------
                        Label189.Visible = True ' TrackBar102
                        TrackBar102.Visible = True
                        NumericUpDown102.Visible = True
                        '//---------------
                        Label189.Top() = (EaFltB09 * 35 + 65)
                        TrackBar102.Top() = (EaFltB09 * 35 + 65)
                        NumericUpDown102.Top() = (EaFltB09 * 35 + 65)
                        '//---------------
                        EaFltB09 += 1
                        '//---------------
                        Label187.Visible = True ' TrackBar100
                        TrackBar100.Visible = True
                        NumericUpDown100.Visible = True
                        '//---------------
                        Label187.Top() = (EaFltB09 * 35 + 65)
                        TrackBar100.Top() = (EaFltB09 * 35 + 65)
                        NumericUpDown100.Top() = (EaFltB09 * 35 + 65)
                        '//---------------
                        EaFltB09 += 1
                        '//---------------
                        Label186.Visible = True ' ComboBox57
                        ComboBox57.Visible = True
                        Label186.Top() = (EaFltB09 * 35 + 65)
                        ComboBox57.Top() = (EaFltB09 * 35 + 65)
                        '//---------------
                        EaFltB09 += 1
                        '//---------------
                        Label184.Visible = True ' TrackBar99
                        TrackBar99.Visible = True
                        NumericUpDown99.Visible = True
                        Label185.Visible = True ' Mode
                        ' With counter 5 the TrackBar99 row sits at 240, and its mode label
                        ' Label185 moves with it.
                        Label184.Top() = (EaFltB09 * 35 + 65)
                        TrackBar99.Top() = (EaFltB09 * 35 + 65)
                        NumericUpDown99.Top() = (EaFltB09 * 35 + 65)
                        Label185.Top() = (EaFltB09 * 35 + 65)
                        '//------------
                        SetGrpBxLength(GroupBox25, 280) 'Set to the Length of GrpBox with Seting items
                        ' 'Enable----------------------------------END

                    Case 12 'Enable 00->>NrOfOptions->>Disable:1/Enable:1
                        ' Index 12 changes the order. The TrackBar99 row with its mode label
                        ' becomes the first moved row at 135, followed by TrackBar97 at 170 and
                        ' TrackBar98 at 205. The box length is set to 280.
                        AllCompEarthFltB_GrpBx1_UnVisible()
                        SetAllCompEarthFltB_GrpBx1_Height(65) 'Increase the all Grp Box setting items and set to One setting itel Height Pixles is 65
                        '// 'Enable----------------------------------START
                        Dim EaFltB10 As Integer = 0 ' At First this Item hasn't any setting item 
                        '//---------------
                        Label193.Visible = True ' ComboBox58
                        ComboBox58.Visible = True
                        EaFltB10 += 1
                        '//---------------
                        Label195.Visible = True ' TrackBar105
                        TrackBar105.Visible = True
                        NumericUpDown105.Visible = True
                        '//---------------
                        EaFltB10 += 1
                        '//---------------
                        Label184.Visible = True ' TrackBar99
                        TrackBar99.Visible = True
                        NumericUpDown99.Visible = True
                        Label185.Visible = True ' Mode
                        ' Counter 2 here, so the TrackBar99 line lands at 135. In every other
                        ' non-zero case it is placed last.
                        Label184.Top() = (EaFltB10 * 35 + 65)
                        TrackBar99.Top() = (EaFltB10 * 35 + 65)
                        NumericUpDown99.Top() = (EaFltB10 * 35 + 65)
                        Label185.Top() = (EaFltB10 * 35 + 65)
                        '//---------------
                        EaFltB10 += 1
                        '//---------------
                        Label151.Visible = True ' TrackBar97
                        ' TrackBar97 and TrackBar98 are shown only in this case.
                        TrackBar97.Visible = True
                        NumericUpDown97.Visible = True
                        '//---------------
                        Label151.Top() = (EaFltB10 * 35 + 65)
                        ' Counter 3: 3 * 35 + 65 = 170 for the TrackBar97 row.
                        TrackBar97.Top() = (EaFltB10 * 35 + 65)
                        NumericUpDown97.Top() = (EaFltB10 * 35 + 65)
                        '//---------------
                        EaFltB10 += 1
                        '//---------------
                        Label183.Visible = True ' TrackBar98
                        TrackBar98.Visible = True
                        NumericUpDown98.Visible = True
                        '//---------------
                        Label183.Top() = (EaFltB10 * 35 + 65)
                        ' Counter 4 puts TrackBar98 at 205. The length that follows is 280, the
                        ' same as the cases whose last row is at 240.
                        TrackBar98.Top() = (EaFltB10 * 35 + 65)
                        NumericUpDown98.Top() = (EaFltB10 * 35 + 65)
                        '//------------
                        SetGrpBxLength(GroupBox25, 280) 'Set to the Length of GrpBox with Seting items
                        ' 'Earth Fault O/C Step 2----------------------------------END

                End Select
            End If

        Catch ex As Exception
            ' The flag is fixed at False, so the message box below is not shown. An exception
            ' therefore ends the method quietly, keeping any visibility and positions set before
            ' the failure.
            Dim CallErrDesc As Boolean = False
            If CallErrDesc Then
                ' When shown, the text joins the method name and the exception message with a line
                ' break. It uses the program-wide title from MBVariable.
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompEarthFaultB_GrpBx1()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Lays out GroupBox24 for indices 0 and 1 only, using the same pattern of two helper calls
    ''' followed by a length. Unlike the GroupBox25 method, it never assigns Top. The rows it shows
    ''' keep their existing positions.
    ''' </summary>
    Private Sub ChngEnableCompEarthFaultB_GrpBx2(ByVal slctFncIdx As Integer)

        Try

            ' A negative index leaves GroupBox24 unchanged, just as in the GroupBox25 method.
            If (slctFncIdx > -1) Then

                ' Only 0 and 1 are handled. Any larger index does nothing, so the previous layout
                ' stays on screen.
                Select Case slctFncIdx

                    Case 0 'Disable
                        ' Runs before anything is shown, so the later Visible assignments in index
                        ' 1 take effect over whatever this call does.
                        AllCompEarthFltB_GrpBx2_UnVisible()
                        SetAllCompEarthFltB_GrpBx2_Height(65) 'Increase the all Grp Box setting items and set to One setting itel Height Pixles is 65
                        ' The length of 80 for the empty state matches the value used for
                        ' GroupBox25.
                        SetGrpBxLength(GroupBox24, 80) 'Set to the Length of GrpBox with Seting items

                    Case 1 'Enable 00->>NrOfOptions->>Disable:1/Enable:1
                        ' Index 1 shows three rows: the ComboBox47 row, the TrackBar96 row and the
                        ' TrackBar95 row. It then sets the length to 170.
                        AllCompEarthFltB_GrpBx2_UnVisible()
                        SetAllCompEarthFltB_GrpBx2_Height(65) 'Increase the all Grp Box setting items and set to One setting itel Height Pixles is 65
                        '//---------------------------------------------------------------------------------------------------
                        Label148.Visible = True ' ComboBox47
                        ' No counter or Top formula is used in this method. Every row depends on
                        ' the positions already set before this method runs.
                        ComboBox47.Visible = True
                        '//---------------------------------------------------------------------------------------------------
                        Label150.Visible = True ' TrackBar96
                        TrackBar96.Visible = True
                        ' The numeric box is made visible together with its track bar, keeping the
                        ' pair consistent as in the other rows.
                        NumericUpDown96.Visible = True
                        '//---------------------------------------------------------------------------------------------------
                        Label146.Visible = True ' TrackBar95
                        ' After TrackBar95 and its numeric box are shown, the box length is set to
                        ' 170. That is shorter than any length GroupBox25 gets when rows are
                        ' shown.
                        TrackBar95.Visible = True
                        NumericUpDown95.Visible = True
                        '//---------------------------------------------------------------------------------------------------
                        SetGrpBxLength(GroupBox24, 170) 'Set to the Length of GrpBox with Seting items

                End Select
            End If

        Catch ex As Exception
            ' As in the other method, the flag stays False, so errors are swallowed without a
            ' message and any partial changes remain.
            Dim CallErrDesc As Boolean = False
            If CallErrDesc Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompEarthFaultB_GrpBx2()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

#End Region 'Earth Fault Set Form _Sub Enable and Disable Functions


End Class
End Namespace
