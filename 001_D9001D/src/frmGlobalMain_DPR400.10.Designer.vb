Namespace D9001D
Partial Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents ComboBox38 As System.Windows.Forms.ComboBox
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown65 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar65 As System.Windows.Forms.TrackBar
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown66 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar66 As System.Windows.Forms.TrackBar
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown67 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar67 As System.Windows.Forms.TrackBar
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown68 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar68 As System.Windows.Forms.TrackBar
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents ComboBox39 As System.Windows.Forms.ComboBox
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents ComboBox40 As System.Windows.Forms.ComboBox
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown69 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar69 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown70 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar70 As System.Windows.Forms.TrackBar
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents ComboBox41 As System.Windows.Forms.ComboBox
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents ComboBox42 As System.Windows.Forms.ComboBox
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown71 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar71 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown72 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar72 As System.Windows.Forms.TrackBar
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents ComboBox44 As System.Windows.Forms.ComboBox
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown73 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar73 As System.Windows.Forms.TrackBar
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown74 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar74 As System.Windows.Forms.TrackBar
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown75 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar75 As System.Windows.Forms.TrackBar
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown76 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar76 As System.Windows.Forms.TrackBar
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents ComboBox45 As System.Windows.Forms.ComboBox
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents ComboBox46 As System.Windows.Forms.ComboBox
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents Label145 As System.Windows.Forms.Label
End Class
End Namespace
