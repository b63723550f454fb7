Namespace D9001D
Partial Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumericUpDown55 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar55 As System.Windows.Forms.TrackBar
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown57 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar57 As System.Windows.Forms.TrackBar
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown58 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar58 As System.Windows.Forms.TrackBar
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown59 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar59 As System.Windows.Forms.TrackBar
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents ComboBox31 As System.Windows.Forms.ComboBox
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents ComboBox32 As System.Windows.Forms.ComboBox
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown60 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar60 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents Label152 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown78 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar78 As System.Windows.Forms.TrackBar
    Friend WithEvents Label153 As System.Windows.Forms.Label
    Friend WithEvents ComboBox49 As System.Windows.Forms.ComboBox
    Friend WithEvents Label155 As System.Windows.Forms.Label
    Friend WithEvents Label156 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown79 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar79 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents Label154 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown80 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar80 As System.Windows.Forms.TrackBar
    Friend WithEvents Label157 As System.Windows.Forms.Label
    Friend WithEvents ComboBox48 As System.Windows.Forms.ComboBox
    Friend WithEvents Label158 As System.Windows.Forms.Label
    Friend WithEvents Label159 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown81 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar81 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents Label160 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown82 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar82 As System.Windows.Forms.TrackBar
    Friend WithEvents Label161 As System.Windows.Forms.Label
    Friend WithEvents ComboBox50 As System.Windows.Forms.ComboBox
    Friend WithEvents Label162 As System.Windows.Forms.Label
    Friend WithEvents Label163 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown83 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar83 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents Label176 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown91 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar91 As System.Windows.Forms.TrackBar
    Friend WithEvents Label164 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown84 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar84 As System.Windows.Forms.TrackBar
    Friend WithEvents Label165 As System.Windows.Forms.Label
    Friend WithEvents ComboBox51 As System.Windows.Forms.ComboBox
End Class
End Namespace
