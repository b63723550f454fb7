Namespace D9001D
Partial Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabPage43 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage44 As System.Windows.Forms.TabPage
    Friend WithEvents NumericUpDown221 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label438 As System.Windows.Forms.Label
    Friend WithEvents Label439 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown222 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar221 As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar222 As System.Windows.Forms.TrackBar
    Friend WithEvents NumericUpDown223 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar223 As System.Windows.Forms.TrackBar
    Friend WithEvents ComboBox123 As System.Windows.Forms.ComboBox
    Friend WithEvents Label453 As System.Windows.Forms.Label
    Friend WithEvents ComboBox124 As System.Windows.Forms.ComboBox
    Friend WithEvents Label454 As System.Windows.Forms.Label
    Friend WithEvents ComboBox122 As System.Windows.Forms.ComboBox
    Friend WithEvents Label452 As System.Windows.Forms.Label
    Friend WithEvents ComboBox121 As System.Windows.Forms.ComboBox
    Friend WithEvents Label451 As System.Windows.Forms.Label
    Friend WithEvents GroupBox62 As System.Windows.Forms.GroupBox
    Friend WithEvents Label455 As System.Windows.Forms.Label
    Friend WithEvents Label456 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown226 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar226 As System.Windows.Forms.TrackBar
    Friend WithEvents Label458 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown227 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar227 As System.Windows.Forms.TrackBar
    Friend WithEvents Label459 As System.Windows.Forms.Label
    Friend WithEvents ComboBox126 As System.Windows.Forms.ComboBox
    Friend WithEvents Label460 As System.Windows.Forms.Label
    Friend WithEvents GroupBox63 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown228 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label461 As System.Windows.Forms.Label
    Friend WithEvents Label462 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown229 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar228 As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar229 As System.Windows.Forms.TrackBar
    Friend WithEvents NumericUpDown230 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar230 As System.Windows.Forms.TrackBar
    Friend WithEvents ComboBox127 As System.Windows.Forms.ComboBox
    Friend WithEvents Label463 As System.Windows.Forms.Label
    Friend WithEvents ComboBox128 As System.Windows.Forms.ComboBox
    Friend WithEvents Label464 As System.Windows.Forms.Label
    Friend WithEvents Label465 As System.Windows.Forms.Label
    Friend WithEvents Label467 As System.Windows.Forms.Label
    Friend WithEvents Label468 As System.Windows.Forms.Label
    Friend WithEvents ComboBox130 As System.Windows.Forms.ComboBox
    Friend WithEvents Label469 As System.Windows.Forms.Label
    Friend WithEvents GroupBox64 As System.Windows.Forms.GroupBox
    Friend WithEvents Label470 As System.Windows.Forms.Label
    Friend WithEvents Label471 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown231 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar231 As System.Windows.Forms.TrackBar
    Friend WithEvents ComboBox131 As System.Windows.Forms.ComboBox
    Friend WithEvents Label472 As System.Windows.Forms.Label
    Friend WithEvents Label473 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown232 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar232 As System.Windows.Forms.TrackBar
    Friend WithEvents ComboBox132 As System.Windows.Forms.ComboBox
    Friend WithEvents Label474 As System.Windows.Forms.Label
    Friend WithEvents GroupBox65 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox133 As System.Windows.Forms.ComboBox
    Friend WithEvents Label475 As System.Windows.Forms.Label
    Friend WithEvents ComboBox134 As System.Windows.Forms.ComboBox
    Friend WithEvents Label476 As System.Windows.Forms.Label
    Friend WithEvents Label477 As System.Windows.Forms.Label

End Class
End Namespace
