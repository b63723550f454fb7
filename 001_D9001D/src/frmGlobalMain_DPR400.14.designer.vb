Namespace D9001D
Partial Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    Friend WithEvents TrackBar156 As System.Windows.Forms.TrackBar
    Friend WithEvents Label269 As System.Windows.Forms.Label
    Friend WithEvents GroupBox39 As System.Windows.Forms.GroupBox
    Friend WithEvents Label270 As System.Windows.Forms.Label
    Friend WithEvents ComboBox76 As System.Windows.Forms.ComboBox
    Friend WithEvents Label271 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown157 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar157 As System.Windows.Forms.TrackBar
    Friend WithEvents Label272 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown158 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar158 As System.Windows.Forms.TrackBar
    Friend WithEvents Label273 As System.Windows.Forms.Label
    Friend WithEvents GroupBox40 As System.Windows.Forms.GroupBox
    Friend WithEvents Label274 As System.Windows.Forms.Label
    Friend WithEvents ComboBox77 As System.Windows.Forms.ComboBox
    Friend WithEvents Label299 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown159 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar159 As System.Windows.Forms.TrackBar
    Friend WithEvents Label300 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown160 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar160 As System.Windows.Forms.TrackBar
    Friend WithEvents Label301 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown161 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar161 As System.Windows.Forms.TrackBar
    Friend WithEvents Label302 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown162 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar162 As System.Windows.Forms.TrackBar
    Friend WithEvents Label303 As System.Windows.Forms.Label
    Friend WithEvents GroupBox41 As System.Windows.Forms.GroupBox
    Friend WithEvents Label304 As System.Windows.Forms.Label
    Friend WithEvents Label305 As System.Windows.Forms.Label
    Friend WithEvents Label306 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown163 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox78 As System.Windows.Forms.ComboBox
    Friend WithEvents TrackBar163 As System.Windows.Forms.TrackBar
    Friend WithEvents Label307 As System.Windows.Forms.Label
    Friend WithEvents Label308 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown164 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar164 As System.Windows.Forms.TrackBar
    Friend WithEvents Label309 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown165 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar165 As System.Windows.Forms.TrackBar
    Friend WithEvents Label310 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown166 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar166 As System.Windows.Forms.TrackBar
    Friend WithEvents Label311 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown167 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar167 As System.Windows.Forms.TrackBar
    Friend WithEvents Label312 As System.Windows.Forms.Label
    Friend WithEvents Label313 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown168 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar168 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox42 As System.Windows.Forms.GroupBox
    Friend WithEvents Label314 As System.Windows.Forms.Label
    Friend WithEvents ComboBox79 As System.Windows.Forms.ComboBox
    Friend WithEvents Label315 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown169 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar169 As System.Windows.Forms.TrackBar
End Class
End Namespace
