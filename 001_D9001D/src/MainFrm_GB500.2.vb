' Declares the main form's controls as Friend WithEvents fields: a table of numbered output
' labels, two digital-output function combo boxes, and a status strip with connection labels and a
' progress bar. Each field holds Nothing until an instance is assigned to it. Because the fields
' are WithEvents, a method of this partial class that names one in a Handles clause is attached to
' that control's events when an instance is assigned, and detached again if the field is
' reassigned.
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    ''' <summary>
    ''' Outputs 33 to 37 have only a No label here and no fnc or stt label, so code that walks the
    ''' three series together cannot assume a matching triple for these indices.
    ''' </summary>
    Friend WithEvents Lbl_Output_No_37 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_36 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_35 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_34 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_33 As System.Windows.Forms.Label
    ''' <summary>
    ''' The stt labels for outputs 25 to 32 pair index by index with the fnc labels declared below
    ''' and the No labels that follow them.
    ''' </summary>
    Friend WithEvents Lbl_Output_stt_32 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_30 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_29 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_28 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_27 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_26 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_25 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_32 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_30 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_29 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_28 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_27 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_26 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_25 As System.Windows.Forms.Label
    ''' <summary>
    ''' With these fields, every index from 25 to 32 has a No, an fnc and an stt label.
    ''' </summary>
    Friend WithEvents Lbl_Output_No_32 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_30 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_29 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_28 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_27 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_26 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_25 As System.Windows.Forms.Label
    Friend WithEvents Label447 As System.Windows.Forms.Label
    Friend WithEvents Label448 As System.Windows.Forms.Label
    Friend WithEvents Label449 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Panel is a container control, so the labels it holds move, show and hide with it.
    ''' </summary>
    Friend WithEvents Panel_Output_1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' For outputs 1 to 8, this block declares stt, fnc and No labels for indices 1 to 4, 7 and 8.
    ''' Indices 5 and 6 are declared further down, so all eight indices end up with a full triple.
    ''' </summary>
    Friend WithEvents Lbl_Output_stt_8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_1 As System.Windows.Forms.Label
    Friend WithEvents Label345 As System.Windows.Forms.Label
    Friend WithEvents Label346 As System.Windows.Forms.Label
    Friend WithEvents Label347 As System.Windows.Forms.Label
    ''' <summary>
    ''' These fields complete indices 5 and 6 of the output 1 to 8 series.
    ''' </summary>
    Friend WithEvents Lbl_Output_stt_6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Being WithEvents lets a Handles clause bind the SelectedIndexChanged or SelectedValueChanged
    ''' events of these combo boxes. SelectedIndex is -1 while nothing is selected, so a handler has
    ''' to allow for that case.
    ''' </summary>
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT38 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT37 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' These are ToolStripItems rather than Controls. They only show up once they are added to a
    ''' ToolStrip's Items collection, and there their order and the separators between them set the
    ''' layout.
    ''' </summary>
    Friend WithEvents TlStrpLbl5_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl6_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl3_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl4_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl1_ConSts As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' This label shares the number 1 with TlStrpLbl1_ConSts, so each label has to be told apart by
    ''' its full name and not by its number alone.
    ''' </summary>
    Friend WithEvents TlStrpLbl1_DeviceID As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpSprtr4 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Value must stay between Minimum and Maximum (0 and 100 by default), or setting it throws
    ''' ArgumentOutOfRangeException. For example, with the defaults, 37 of 74 steps done should be
    ''' scaled to 50.
    ''' </summary>
    Friend WithEvents TlStrpPrgrssBr As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents TlStrpLbl2_ConSts As System.Windows.Forms.ToolStripLabel

#End Region

End Class
End Namespace
