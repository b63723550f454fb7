Namespace D9001D
Partial Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents Label278 As System.Windows.Forms.Label
    Friend WithEvents Label281 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown145 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar145 As System.Windows.Forms.TrackBar
    Friend WithEvents Label282 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown146 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar146 As System.Windows.Forms.TrackBar
    Friend WithEvents Label283 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown147 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar147 As System.Windows.Forms.TrackBar
    Friend WithEvents Label284 As System.Windows.Forms.Label
    Friend WithEvents Label288 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown149 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar149 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar7 As System.Windows.Forms.TrackBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar8 As System.Windows.Forms.TrackBar
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar9 As System.Windows.Forms.TrackBar
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar10 As System.Windows.Forms.TrackBar
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown11 As System.Windows.Forms.NumericUpDown

End Class
End Namespace
