Namespace D9001D
Partial Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumericUpDown107 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar107 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents Label201 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown108 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar108 As System.Windows.Forms.TrackBar
    Friend WithEvents Label202 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown109 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar109 As System.Windows.Forms.TrackBar
    Friend WithEvents Label203 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown110 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar110 As System.Windows.Forms.TrackBar
    Friend WithEvents Label204 As System.Windows.Forms.Label
    Friend WithEvents ComboBox62 As System.Windows.Forms.ComboBox
    Friend WithEvents Label205 As System.Windows.Forms.Label
    Friend WithEvents Label206 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown111 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar111 As System.Windows.Forms.TrackBar
    Friend WithEvents Label207 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown112 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar112 As System.Windows.Forms.TrackBar
    Friend WithEvents Label208 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown113 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar113 As System.Windows.Forms.TrackBar
    Friend WithEvents Label209 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown114 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar114 As System.Windows.Forms.TrackBar
    Friend WithEvents Label210 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown115 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar115 As System.Windows.Forms.TrackBar
    Friend WithEvents Label211 As System.Windows.Forms.Label
    Friend WithEvents ComboBox63 As System.Windows.Forms.ComboBox
    Friend WithEvents Label212 As System.Windows.Forms.Label
    Friend WithEvents ComboBox64 As System.Windows.Forms.ComboBox
    Friend WithEvents Label213 As System.Windows.Forms.Label
    Friend WithEvents Label214 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown116 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar116 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox29 As System.Windows.Forms.GroupBox
    Friend WithEvents Label215 As System.Windows.Forms.Label
    Friend WithEvents Label216 As System.Windows.Forms.Label
    Friend WithEvents ComboBox65 As System.Windows.Forms.ComboBox
    Friend WithEvents Label217 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown119 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar119 As System.Windows.Forms.TrackBar
    Friend WithEvents Label218 As System.Windows.Forms.Label
    Friend WithEvents ComboBox68 As System.Windows.Forms.ComboBox
    Friend WithEvents Label219 As System.Windows.Forms.Label
    Friend WithEvents Label220 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown120 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar120 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox30 As System.Windows.Forms.GroupBox
    Friend WithEvents Label227 As System.Windows.Forms.Label
    Friend WithEvents Label228 As System.Windows.Forms.Label
    Friend WithEvents ComboBox69 As System.Windows.Forms.ComboBox
    Friend WithEvents Label229 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown121 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar121 As System.Windows.Forms.TrackBar
    Friend WithEvents Label230 As System.Windows.Forms.Label
    Friend WithEvents ComboBox70 As System.Windows.Forms.ComboBox
    Friend WithEvents Label231 As System.Windows.Forms.Label
    Friend WithEvents Label232 As System.Windows.Forms.Label
End Class
End Namespace
