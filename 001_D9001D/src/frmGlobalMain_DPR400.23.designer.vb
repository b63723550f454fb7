Namespace D9001D
Partial Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox80 As System.Windows.Forms.GroupBox
    Friend WithEvents Label649 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown263 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar263 As System.Windows.Forms.TrackBar
    Friend WithEvents Label650 As System.Windows.Forms.Label
    Friend WithEvents Label651 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown264 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar264 As System.Windows.Forms.TrackBar
    Friend WithEvents Label652 As System.Windows.Forms.Label
    Friend WithEvents Label653 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown265 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar265 As System.Windows.Forms.TrackBar
    Friend WithEvents Label654 As System.Windows.Forms.Label
    Friend WithEvents Label655 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown266 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar266 As System.Windows.Forms.TrackBar
    Friend WithEvents Label656 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_ZSQ_VZ As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_PSQ_VP As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_NSQ_VN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_NSQ_IN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_PSQ_IP As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_ZSQ_IZ As System.Windows.Forms.Label
    Friend WithEvents Label660 As System.Windows.Forms.Label
    Friend WithEvents Label661 As System.Windows.Forms.Label
    Friend WithEvents Label662 As System.Windows.Forms.Label
    Friend WithEvents Label665 As System.Windows.Forms.Label
    Friend WithEvents TabPg_Eventlog As System.Windows.Forms.TabPage
    Friend WithEvents Btn_WriteEventsToFile As System.Windows.Forms.Button
    Friend WithEvents Btn_ReadEventLogFromDevice As System.Windows.Forms.Button
    Friend WithEvents Dgv_Events As System.Windows.Forms.DataGridView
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
    Friend WithEvents GroupBox85 As System.Windows.Forms.GroupBox
    Friend WithEvents Label670 As System.Windows.Forms.Label
    Friend WithEvents Label673 As System.Windows.Forms.Label
    Friend WithEvents Label674 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown270 As System.Windows.Forms.NumericUpDown
End Class
End Namespace
