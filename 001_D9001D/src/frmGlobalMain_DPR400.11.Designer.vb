Namespace D9001D
Partial Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumericUpDown77 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar77 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents Label146 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown95 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar95 As System.Windows.Forms.TrackBar
    Friend WithEvents Label147 As System.Windows.Forms.Label
    Friend WithEvents ComboBox47 As System.Windows.Forms.ComboBox
    Friend WithEvents Label148 As System.Windows.Forms.Label
    Friend WithEvents ComboBox56 As System.Windows.Forms.ComboBox
    Friend WithEvents Label149 As System.Windows.Forms.Label
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown96 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar96 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown97 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar97 As System.Windows.Forms.TrackBar
    Friend WithEvents Label183 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown98 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar98 As System.Windows.Forms.TrackBar
    Friend WithEvents Label184 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown99 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar99 As System.Windows.Forms.TrackBar
    Friend WithEvents Label185 As System.Windows.Forms.Label
    Friend WithEvents ComboBox57 As System.Windows.Forms.ComboBox
    Friend WithEvents Label186 As System.Windows.Forms.Label
    Friend WithEvents Label187 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown100 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar100 As System.Windows.Forms.TrackBar
    Friend WithEvents Label188 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown101 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar101 As System.Windows.Forms.TrackBar
    Friend WithEvents Label189 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown102 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar102 As System.Windows.Forms.TrackBar
    Friend WithEvents Label190 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown103 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar103 As System.Windows.Forms.TrackBar
    Friend WithEvents Label191 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown104 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar104 As System.Windows.Forms.TrackBar
    Friend WithEvents Label192 As System.Windows.Forms.Label
    Friend WithEvents ComboBox58 As System.Windows.Forms.ComboBox
    Friend WithEvents Label193 As System.Windows.Forms.Label
    Friend WithEvents ComboBox59 As System.Windows.Forms.ComboBox
    Friend WithEvents Label194 As System.Windows.Forms.Label
    Friend WithEvents Label195 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown105 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar105 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents Label196 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown106 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar106 As System.Windows.Forms.TrackBar
    Friend WithEvents Label197 As System.Windows.Forms.Label
    Friend WithEvents ComboBox60 As System.Windows.Forms.ComboBox
    Friend WithEvents Label198 As System.Windows.Forms.Label
    Friend WithEvents ComboBox61 As System.Windows.Forms.ComboBox
    Friend WithEvents Label199 As System.Windows.Forms.Label
    Friend WithEvents Label200 As System.Windows.Forms.Label
End Class
End Namespace
