Namespace D9001D
Partial Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumericUpDown122 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar122 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox32 As System.Windows.Forms.GroupBox
    Friend WithEvents Label233 As System.Windows.Forms.Label
    Friend WithEvents Label234 As System.Windows.Forms.Label
    Friend WithEvents Label235 As System.Windows.Forms.Label
    Friend WithEvents Label236 As System.Windows.Forms.Label
    Friend WithEvents Label237 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown123 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar123 As System.Windows.Forms.TrackBar
    Friend WithEvents Label238 As System.Windows.Forms.Label
    Friend WithEvents Label249 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown125 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar125 As System.Windows.Forms.TrackBar
    Friend WithEvents Label251 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown131 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar131 As System.Windows.Forms.TrackBar
    Friend WithEvents Label252 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown132 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar132 As System.Windows.Forms.TrackBar
    Friend WithEvents Label253 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown133 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar133 As System.Windows.Forms.TrackBar
    Friend WithEvents Label254 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown134 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar134 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox33 As System.Windows.Forms.GroupBox
    Friend WithEvents Label255 As System.Windows.Forms.Label
    Friend WithEvents Label256 As System.Windows.Forms.Label
    Friend WithEvents Label257 As System.Windows.Forms.Label
    Friend WithEvents Label258 As System.Windows.Forms.Label
    Friend WithEvents Label259 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown135 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar135 As System.Windows.Forms.TrackBar
    Friend WithEvents Label260 As System.Windows.Forms.Label
    Friend WithEvents Label261 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown136 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar136 As System.Windows.Forms.TrackBar
    Friend WithEvents Label262 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown137 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar137 As System.Windows.Forms.TrackBar
    Friend WithEvents Label263 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown138 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar138 As System.Windows.Forms.TrackBar
    Friend WithEvents Label264 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown139 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar139 As System.Windows.Forms.TrackBar
    Friend WithEvents Label265 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown140 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar140 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox38 As System.Windows.Forms.GroupBox
    Friend WithEvents Label266 As System.Windows.Forms.Label
    Friend WithEvents ComboBox71 As System.Windows.Forms.ComboBox
    Friend WithEvents Label267 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown155 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar155 As System.Windows.Forms.TrackBar
    Friend WithEvents Label268 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown156 As System.Windows.Forms.NumericUpDown

End Class
End Namespace
