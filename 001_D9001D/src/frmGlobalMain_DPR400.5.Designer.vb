Namespace D9001D
Partial Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents NumericUpDown154 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar154 As System.Windows.Forms.TrackBar
    Friend WithEvents Label296 As System.Windows.Forms.Label
    Friend WithEvents GroupBox35 As System.Windows.Forms.GroupBox
    Friend WithEvents Label280 As System.Windows.Forms.Label
    Friend WithEvents ComboBox72 As System.Windows.Forms.ComboBox
    Friend WithEvents Label289 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown143 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar143 As System.Windows.Forms.TrackBar
    Friend WithEvents Label290 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown144 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar144 As System.Windows.Forms.TrackBar
    Friend WithEvents Label291 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown150 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar150 As System.Windows.Forms.TrackBar
    Friend WithEvents Label292 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown151 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar151 As System.Windows.Forms.TrackBar
    Friend WithEvents Label293 As System.Windows.Forms.Label
    Friend WithEvents GroupBox34 As System.Windows.Forms.GroupBox
    Friend WithEvents Label276 As System.Windows.Forms.Label
    Friend WithEvents Label275 As System.Windows.Forms.Label
    Friend WithEvents Label287 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown141 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox74 As System.Windows.Forms.ComboBox
    Friend WithEvents TrackBar141 As System.Windows.Forms.TrackBar
End Class
End Namespace
