Namespace D9001D
Partial Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents Label176 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown91 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar91 As System.Windows.Forms.TrackBar
    Friend WithEvents Label164 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown84 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar84 As System.Windows.Forms.TrackBar
    Friend WithEvents Label165 As System.Windows.Forms.Label
    Friend WithEvents ComboBox51 As System.Windows.Forms.ComboBox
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
    Friend WithEvents ComboBox55 As System.Windows.Forms.ComboBox

End Class
End Namespace
