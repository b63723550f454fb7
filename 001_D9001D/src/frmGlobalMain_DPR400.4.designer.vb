Namespace D9001D
Partial Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label166 As System.Windows.Forms.Label
    Friend WithEvents Label167 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown85 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar85 As System.Windows.Forms.TrackBar
    Friend WithEvents Label168 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown86 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar86 As System.Windows.Forms.TrackBar
    Friend WithEvents Label169 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown87 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar87 As System.Windows.Forms.TrackBar
    Friend WithEvents Label170 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown88 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar88 As System.Windows.Forms.TrackBar
    Friend WithEvents Label171 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown89 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar89 As System.Windows.Forms.TrackBar
    Friend WithEvents Label172 As System.Windows.Forms.Label
    Friend WithEvents ComboBox52 As System.Windows.Forms.ComboBox
    Friend WithEvents Label173 As System.Windows.Forms.Label
    Friend WithEvents ComboBox53 As System.Windows.Forms.ComboBox
    Friend WithEvents Label174 As System.Windows.Forms.Label
    Friend WithEvents Label175 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown90 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar90 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents Label178 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown93 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar93 As System.Windows.Forms.TrackBar
    Friend WithEvents Label179 As System.Windows.Forms.Label
    Friend WithEvents ComboBox54 As System.Windows.Forms.ComboBox
    Friend WithEvents Label180 As System.Windows.Forms.Label
    Friend WithEvents ComboBox55 As System.Windows.Forms.ComboBox
    Friend WithEvents Label181 As System.Windows.Forms.Label
    Friend WithEvents Label182 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown94 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar94 As System.Windows.Forms.TrackBar
    Friend WithEvents Label177 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown92 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar92 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    Friend WithEvents Label226 As System.Windows.Forms.Label
    Friend WithEvents Label221 As System.Windows.Forms.Label
    Friend WithEvents ComboBox66 As System.Windows.Forms.ComboBox
    Friend WithEvents Label223 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown117 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar117 As System.Windows.Forms.TrackBar
    Friend WithEvents Label222 As System.Windows.Forms.Label
    Friend WithEvents ComboBox67 As System.Windows.Forms.ComboBox
    Friend WithEvents Label224 As System.Windows.Forms.Label
    Friend WithEvents Label225 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown118 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar118 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox31 As System.Windows.Forms.GroupBox
    Friend WithEvents Label250 As System.Windows.Forms.Label
    Friend WithEvents Label243 As System.Windows.Forms.Label
    Friend WithEvents Label241 As System.Windows.Forms.Label
    Friend WithEvents Label239 As System.Windows.Forms.Label
    Friend WithEvents Label240 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown124 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar124 As System.Windows.Forms.TrackBar
    Friend WithEvents Label242 As System.Windows.Forms.Label
    Friend WithEvents Label244 As System.Windows.Forms.Label
End Class
End Namespace
