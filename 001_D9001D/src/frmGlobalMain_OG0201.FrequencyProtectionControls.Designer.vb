Namespace D9001D
Partial Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumericUpDown286 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar286 As System.Windows.Forms.TrackBar
    Friend WithEvents Label532 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown287 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar287 As System.Windows.Forms.TrackBar
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents TabPage34 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox84 As System.Windows.Forms.GroupBox
    Friend WithEvents Label663 As System.Windows.Forms.Label
    Friend WithEvents Label668 As System.Windows.Forms.Label
    Friend WithEvents Label669 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown271 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar270 As System.Windows.Forms.TrackBar
    Friend WithEvents Label671 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown272 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar272 As System.Windows.Forms.TrackBar
    Friend WithEvents ComboBox152 As System.Windows.Forms.ComboBox
    Friend WithEvents Label672 As System.Windows.Forms.Label
    Friend WithEvents GroupBox83 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown267 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label657 As System.Windows.Forms.Label
    Friend WithEvents Label658 As System.Windows.Forms.Label
    Friend WithEvents Label659 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown268 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar267 As System.Windows.Forms.TrackBar
    Friend WithEvents Label664 As System.Windows.Forms.Label
    Friend WithEvents TrackBar268 As System.Windows.Forms.TrackBar
    Friend WithEvents Label666 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown269 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar269 As System.Windows.Forms.TrackBar
    Friend WithEvents ComboBox153 As System.Windows.Forms.ComboBox
    Friend WithEvents Label667 As System.Windows.Forms.Label
    Friend WithEvents GroupBox50 As System.Windows.Forms.GroupBox
    Friend WithEvents Label380 As System.Windows.Forms.Label
    Friend WithEvents Label369 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown193 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar193 As System.Windows.Forms.TrackBar
    Friend WithEvents ComboBox99 As System.Windows.Forms.ComboBox
    Friend WithEvents Label371 As System.Windows.Forms.Label
    Friend WithEvents Label373 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown195 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar195 As System.Windows.Forms.TrackBar
    Friend WithEvents Label377 As System.Windows.Forms.Label
    Friend WithEvents ComboBox101 As System.Windows.Forms.ComboBox
    Friend WithEvents Label379 As System.Windows.Forms.Label
    Friend WithEvents GroupBox49 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown196 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label376 As System.Windows.Forms.Label
    Friend WithEvents Label372 As System.Windows.Forms.Label
    Friend WithEvents Label368 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown192 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar192 As System.Windows.Forms.TrackBar
    Friend WithEvents ComboBox98 As System.Windows.Forms.ComboBox
    Friend WithEvents Label370 As System.Windows.Forms.Label
    Friend WithEvents Label374 As System.Windows.Forms.Label
    Friend WithEvents TrackBar196 As System.Windows.Forms.TrackBar
    Friend WithEvents Label375 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown197 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar197 As System.Windows.Forms.TrackBar
    Friend WithEvents ComboBox100 As System.Windows.Forms.ComboBox
    Friend WithEvents Label378 As System.Windows.Forms.Label
End Class
End Namespace
