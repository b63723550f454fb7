Namespace D9001D
Partial Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label316 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown170 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar170 As System.Windows.Forms.TrackBar
    Friend WithEvents Label317 As System.Windows.Forms.Label
    Friend WithEvents GroupBox43 As System.Windows.Forms.GroupBox
    Friend WithEvents Label318 As System.Windows.Forms.Label
    Friend WithEvents ComboBox80 As System.Windows.Forms.ComboBox
    Friend WithEvents Label319 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown171 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar171 As System.Windows.Forms.TrackBar
    Friend WithEvents Label320 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown172 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar172 As System.Windows.Forms.TrackBar
    Friend WithEvents Label321 As System.Windows.Forms.Label
    Friend WithEvents GroupBox44 As System.Windows.Forms.GroupBox
    Friend WithEvents Label322 As System.Windows.Forms.Label
    Friend WithEvents ComboBox81 As System.Windows.Forms.ComboBox
    Friend WithEvents Label323 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown173 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar173 As System.Windows.Forms.TrackBar
    Friend WithEvents Label324 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown174 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar174 As System.Windows.Forms.TrackBar
    Friend WithEvents Label325 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown175 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar175 As System.Windows.Forms.TrackBar
    Friend WithEvents Label326 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown176 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar176 As System.Windows.Forms.TrackBar
    Friend WithEvents Label327 As System.Windows.Forms.Label
    Friend WithEvents GroupBox45 As System.Windows.Forms.GroupBox
    Friend WithEvents Label328 As System.Windows.Forms.Label
    Friend WithEvents Label329 As System.Windows.Forms.Label
    Friend WithEvents Label330 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown177 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox82 As System.Windows.Forms.ComboBox
    Friend WithEvents TrackBar177 As System.Windows.Forms.TrackBar
    Friend WithEvents Label331 As System.Windows.Forms.Label
    Friend WithEvents Label332 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown178 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar178 As System.Windows.Forms.TrackBar
    Friend WithEvents Label333 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown179 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar179 As System.Windows.Forms.TrackBar
    Friend WithEvents Label334 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown180 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar180 As System.Windows.Forms.TrackBar
    Friend WithEvents Label335 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown181 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar181 As System.Windows.Forms.TrackBar
    Friend WithEvents Label336 As System.Windows.Forms.Label
    Friend WithEvents Label337 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown182 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar182 As System.Windows.Forms.TrackBar
    Friend WithEvents ComboBox83 As System.Windows.Forms.ComboBox
    Friend WithEvents Label338 As System.Windows.Forms.Label
    Friend WithEvents ComboBox84 As System.Windows.Forms.ComboBox
    Friend WithEvents Label339 As System.Windows.Forms.Label
End Class
End Namespace
