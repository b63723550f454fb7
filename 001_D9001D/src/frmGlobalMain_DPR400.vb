' Declares the control fields for one part of a partial Windows Forms class: number spinners,
' sliders, drop-down lists, labels and group boxes. Each field is Friend and WithEvents, so code
' in the assembly can reach the control, and Handles clauses in any part of the class can bind to
' its events. The fields hold Nothing until they are assigned.
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

#Region "Attributes"

    ''' <summary>
    ''' WithEvents is what lets Handles clauses in this class bind to these controls. Assigning
    ''' another instance to a field moves those handlers to it, and assigning Nothing detaches them.
    ''' Renaming a field breaks every Handles clause that names it.
    ''' </summary>
    Friend WithEvents NumericUpDown252 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' TrackBar.Value is an Integer while NumericUpDown.Value is a Decimal, so moving a value
    ''' between them needs a conversion. For example, CInt(2.5D) gives 2 under banker's rounding,
    ''' and a result outside the target's Minimum to Maximum range throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents TrackBar252 As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' A GroupBox is a container, so controls placed inside it are positioned relative to it and
    ''' are hidden or disabled along with it.
    ''' </summary>
    Friend WithEvents GroupBox75 As System.Windows.Forms.GroupBox
    Friend WithEvents Label628 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown253 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar253 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox76 As System.Windows.Forms.GroupBox
    Friend WithEvents Label629 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown254 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar254 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox77 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' When no item is chosen, a ComboBox reports SelectedIndex -1 and SelectedItem Nothing, so
    ''' code that reads these combo boxes must allow for that case.
    ''' </summary>
    Friend WithEvents ComboBox129 As System.Windows.Forms.ComboBox
    Friend WithEvents Label630 As System.Windows.Forms.Label
    Friend WithEvents Label631 As System.Windows.Forms.Label
    Friend WithEvents ComboBox137 As System.Windows.Forms.ComboBox
    Friend WithEvents Label632 As System.Windows.Forms.Label
    Friend WithEvents Label633 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown256 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar256 As System.Windows.Forms.TrackBar
    Friend WithEvents Label634 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown255 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar255 As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' Field declaration order carries no meaning, so the out-of-sequence numbers here and below
    ''' are harmless. Layout, z-order and tab order come from the properties and Controls.Add calls
    ''' made on each control, not from where its field is declared.
    ''' </summary>
    Friend WithEvents NumericUpDown148 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Reading Value or any other member through one of these fields before the field is assigned
    ''' throws NullReferenceException.
    ''' </summary>
    Friend WithEvents TrackBar148 As System.Windows.Forms.TrackBar
    Friend WithEvents Label285 As System.Windows.Forms.Label
    Friend WithEvents GroupBox78 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Because the class is Partial, a field declared here must not be declared again in another
    ''' part of the class, or the build fails on a duplicate member.
    ''' </summary>
    Friend WithEvents NumericUpDown257 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar257 As System.Windows.Forms.TrackBar
    Friend WithEvents ComboBox141 As System.Windows.Forms.ComboBox
    Friend WithEvents Label635 As System.Windows.Forms.Label
    Friend WithEvents Label636 As System.Windows.Forms.Label
    Friend WithEvents ComboBox149 As System.Windows.Forms.ComboBox
    Friend WithEvents Label637 As System.Windows.Forms.Label
    Friend WithEvents Label638 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown258 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar258 As System.Windows.Forms.TrackBar
    Friend WithEvents Label639 As System.Windows.Forms.Label
    Friend WithEvents GroupBox79 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown259 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar259 As System.Windows.Forms.TrackBar
    Friend WithEvents ComboBox150 As System.Windows.Forms.ComboBox
    Friend WithEvents Label640 As System.Windows.Forms.Label
    Friend WithEvents Label641 As System.Windows.Forms.Label
    Friend WithEvents ComboBox151 As System.Windows.Forms.ComboBox
    Friend WithEvents Label642 As System.Windows.Forms.Label
    Friend WithEvents Label643 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown260 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar260 As System.Windows.Forms.TrackBar
    Friend WithEvents Label644 As System.Windows.Forms.Label
    Friend WithEvents GroupBox82 As System.Windows.Forms.GroupBox
    Friend WithEvents Label647 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown262 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar262 As System.Windows.Forms.TrackBar
    Friend WithEvents Label648 As System.Windows.Forms.Label
    Friend WithEvents Label645 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown261 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar261 As System.Windows.Forms.TrackBar
    Friend WithEvents Label646 As System.Windows.Forms.Label
    ''' <summary>
    ''' Any code in the same assembly can replace these fields. A new control assigned to a field is
    ''' not added to the form's Controls collection by that assignment alone, so it stays off
    ''' screen.
    ''' </summary>
    Friend WithEvents GroupBox81 As System.Windows.Forms.GroupBox

#End Region

End Class
End Namespace
