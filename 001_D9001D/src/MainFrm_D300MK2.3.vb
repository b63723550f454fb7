' Declares, within one part of a partial Windows Forms class, the control fields for an output
' display: two tab pages, two panels and many labels whose names end in a number. No code here
' creates, places or fills these controls, so each field stays Nothing until other code assigns
' it. Any use before that assignment raises a NullReferenceException. All fields are Friend
' WithEvents, so any handler declared with a Handles clause on one of them is attached when a
' control is assigned to the field and detached when it is replaced.
Imports System.IO.Ports
Imports System.IO.Directory
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlClient

Namespace D9001D
    Partial Public Class MainFrm_D300MK2
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Friend gives code anywhere in the same assembly access to these controls, not only the
        ''' form itself.
        ''' </summary>
        Friend WithEvents Label254 As System.Windows.Forms.Label
        Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
        Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
        ''' <summary>
        ''' Assigning a different Panel instance to this field moves any Handles-clause handlers to
        ''' the new instance, but the old panel stays wherever it was added.
        ''' </summary>
        Friend WithEvents Panel_Output_2 As System.Windows.Forms.Panel
        ''' <summary>
        ''' The stt labels for numbers 17 to 24 are declared in descending order, and the fnc and No
        ''' families below repeat the same range. Code that reaches a label by index or by building
        ''' its name must use this exact name pattern and range.
        ''' </summary>
        Friend WithEvents Lbl_Output_stt_24 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_23 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_22 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_21 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_20 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_19 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_18 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_17 As System.Windows.Forms.Label
        ''' <summary>
        ''' Renaming any of these fields breaks every Handles clause and every direct reference that
        ''' uses the old name, because WithEvents handlers are bound by field name.
        ''' </summary>
        Friend WithEvents Lbl_Output_fnc_24 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_23 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_22 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_21 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_20 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_19 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_18 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_17 As System.Windows.Forms.Label
        ''' <summary>
        ''' Within this group, the No family completes the three labels declared for each number
        ''' from 17 to 24.
        ''' </summary>
        Friend WithEvents Lbl_Output_No_24 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_No_23 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_No_22 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_No_21 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_No_20 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_No_19 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_No_18 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_No_17 As System.Windows.Forms.Label
        ''' <summary>
        ''' The second group covers numbers 9 to 16 with the same three name families, also declared
        ''' from highest to lowest.
        ''' </summary>
        Friend WithEvents Lbl_Output_stt_16 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_15 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_14 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_13 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_12 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_11 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_10 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_9 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_16 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_15 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_14 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_13 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_12 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_11 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_10 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_9 As System.Windows.Forms.Label
        ''' <summary>
        ''' These No labels close the 9 to 16 range, so every number from 9 to 24 has an stt, a fnc
        ''' and a No label declared.
        ''' </summary>
        Friend WithEvents Lbl_Output_No_16 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_No_15 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_No_14 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_No_13 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_No_12 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_No_11 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_No_10 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_No_9 As System.Windows.Forms.Label
        ''' <summary>
        ''' These three labels follow the numbering of the plain Label fields, not the output label
        ''' pattern.
        ''' </summary>
        Friend WithEvents Label372 As System.Windows.Forms.Label
        Friend WithEvents Label373 As System.Windows.Forms.Label
        Friend WithEvents Label374 As System.Windows.Forms.Label
        ''' <summary>
        ''' This panel's group starts at 33, so no output labels for 25 to 32 are declared here.
        ''' </summary>
        Friend WithEvents Panel_Output_3 As System.Windows.Forms.Panel
        Friend WithEvents Lbl_Output_stt_40 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_39 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_38 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_37 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_36 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_35 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_34 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_stt_33 As System.Windows.Forms.Label
        ''' <summary>
        ''' The fnc family again spans 33 to 40, matching the stt labels above it.
        ''' </summary>
        Friend WithEvents Lbl_Output_fnc_40 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_39 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_38 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_37 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_36 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_35 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_34 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_fnc_33 As System.Windows.Forms.Label
        ''' <summary>
        ''' In this group the No family is declared only for 38 to 40.
        ''' </summary>
        Friend WithEvents Lbl_Output_No_40 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_No_39 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Output_No_38 As System.Windows.Forms.Label
    End Class
End Namespace
