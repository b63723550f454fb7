Namespace D9001D
Partial Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumericUpDown44 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar44 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown45 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar45 As System.Windows.Forms.TrackBar
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents ComboBox24 As System.Windows.Forms.ComboBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents ComboBox25 As System.Windows.Forms.ComboBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown46 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar46 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown47 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar47 As System.Windows.Forms.TrackBar
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents ComboBox26 As System.Windows.Forms.ComboBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown48 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar48 As System.Windows.Forms.TrackBar
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown49 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar49 As System.Windows.Forms.TrackBar
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown50 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar50 As System.Windows.Forms.TrackBar
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown51 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar51 As System.Windows.Forms.TrackBar
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown52 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar52 As System.Windows.Forms.TrackBar
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents ComboBox27 As System.Windows.Forms.ComboBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents ComboBox28 As System.Windows.Forms.ComboBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown53 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar53 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown62 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar62 As System.Windows.Forms.TrackBar
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents ComboBox29 As System.Windows.Forms.ComboBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents ComboBox36 As System.Windows.Forms.ComboBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown63 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar63 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown64 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar64 As System.Windows.Forms.TrackBar
End Class
End Namespace
