Namespace D9001D
Partial Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents NumericUpDown126 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar126 As System.Windows.Forms.TrackBar
    Friend WithEvents Label245 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown127 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar127 As System.Windows.Forms.TrackBar
    Friend WithEvents Label246 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown128 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar128 As System.Windows.Forms.TrackBar
    Friend WithEvents Label247 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown129 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar129 As System.Windows.Forms.TrackBar
    Friend WithEvents Label248 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown130 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar130 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox37 As System.Windows.Forms.GroupBox
    Friend WithEvents Label286 As System.Windows.Forms.Label
    Friend WithEvents ComboBox75 As System.Windows.Forms.ComboBox
    Friend WithEvents Label294 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown152 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar152 As System.Windows.Forms.TrackBar
    Friend WithEvents Label297 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown153 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar153 As System.Windows.Forms.TrackBar
    Friend WithEvents Label298 As System.Windows.Forms.Label
    Friend WithEvents GroupBox36 As System.Windows.Forms.GroupBox
    Friend WithEvents Label277 As System.Windows.Forms.Label
    Friend WithEvents ComboBox73 As System.Windows.Forms.ComboBox
    Friend WithEvents Label279 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown142 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar142 As System.Windows.Forms.TrackBar
    Friend WithEvents Label295 As System.Windows.Forms.Label
End Class
End Namespace
