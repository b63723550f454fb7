' Declares the main window of a measuring-device client as a Windows Forms form. The window has a
' top menu, a bottom status strip with labels and a progress bar, and a split area. The left tab
' control holds a tree for monitoring and a configuration tree with read and write buttons. The
' right tab control has pages for states, measurements, alarms, harmonics, THD, maximum and
' average values, energy and records. The form also holds three DataTables and one display control
' per view for the main and each feeder, all of which stay Nothing until something assigns them,
' so any use must follow their creation.
Namespace D9001D
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmGlobalMain_440
    Inherits System.Windows.Forms.Form

#Region "Controls"
    ''' <summary>
    ''' WithEvents lets Handles clauses in other partial files of this class bind to these controls.
    ''' Replacing one of these fields rebinds its handlers to the new control.
    ''' </summary>
    Friend WithEvents MnStrp_Main As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' Declaring these menu items does not nest them; an item appears under File, Tools or Help
    ''' only after it is added to that menu's DropDownItems collection.
    ''' </summary>
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The enable and disable items that follow are plain ToolStripMenuItem fields, so nothing in
    ''' these declarations keeps them mutually exclusive; any checked or enabled state between them
    ''' must be set by hand.
    ''' </summary>
    Friend WithEvents PaswordProtectionTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnableTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisableTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtMdTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UploadLogoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LanguageMangmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The label numbers in this block do not run in sequence (5, 6, 3, 4, 1, 2). A label's number
    ''' therefore says nothing about where it sits, because a ToolStrip places items in the order of
    ''' its Items collection.
    ''' </summary>
    Friend WithEvents TlStrp_MainBot As System.Windows.Forms.ToolStrip
    Friend WithEvents TlStrpLbl5_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl6_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl3_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl4_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl1_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl1_DeviceID As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpSprtr4 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A ToolStripProgressBar throws ArgumentOutOfRangeException if Value is set outside Minimum to
    ''' Maximum, so any progress figure must be clamped to that range first.
    ''' </summary>
    Friend WithEvents TlStrpPrgrssBr As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents TlStrpLbl2_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpSprtr1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl_CnctType As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl1_DataSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrp_ReadState As System.Windows.Forms.ToolStripLabel
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    ''' <summary>
    ''' A SplitContainer has exactly two panels, Panel1 and Panel2, and SplitterDistance sets the
    ''' size of Panel1 in pixels.
    ''' </summary>
    Friend WithEvents MainSplitContainer As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' A TabPage field shows nothing on its own; the page is only visible once it is added to a
    ''' TabControl's TabPages collection.
    ''' </summary>
    Friend WithEvents Main_TabLeft As System.Windows.Forms.TabControl
    Friend WithEvents TabPg_Scada As System.Windows.Forms.TabPage
    Friend WithEvents TrVw_Scada As System.Windows.Forms.TreeView
    Friend WithEvents TabPg_Parameters As System.Windows.Forms.TabPage
    Friend WithEvents Pnl_MainConfig As System.Windows.Forms.Panel
    ''' <summary>
    ''' The four buttons only reach their Click handlers through the WithEvents binding described
    ''' above, so replacing a button field also moves its handler to the new instance.
    ''' </summary>
    Friend WithEvents Btn_WrToDev As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmDev As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmFile As System.Windows.Forms.Button
    Friend WithEvents Btn_WrToFile As System.Windows.Forms.Button
    Friend WithEvents TrVw_Configuration As System.Windows.Forms.TreeView
    Friend WithEvents Pnl_Main As System.Windows.Forms.Panel
    Friend WithEvents Pnl_Scada As System.Windows.Forms.Panel
    ''' <summary>
    ''' Pages of a TabControl that have not been shown yet may not have created their child
    ''' controls' handles. Code that fills hidden pages should therefore not depend on handle-based
    ''' state.
    ''' </summary>
    Friend WithEvents Tab_Scada As System.Windows.Forms.TabControl
    Friend WithEvents TabPg_States As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Measurements As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Main As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Alarms As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Hrm As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_THD As System.Windows.Forms.TabPage
    ''' <summary>
    ''' This timer also ticks on the UI thread, and only while that thread is pumping messages. Any
    ''' blocking call elsewhere on the form delays its ticks.
    ''' </summary>
    Friend WithEvents Tmr_Scada As System.Windows.Forms.Timer
    ''' <summary>
    ''' ColorDialog.ShowDialog returns DialogResult.OK only when the user confirms, and the chosen
    ''' colour is read from its Color property afterwards.
    ''' </summary>
    Friend WithEvents Color_Dialog As System.Windows.Forms.ColorDialog
    Friend WithEvents Lbl_Alarm_Cap_Alarm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Val_Alarm As System.Windows.Forms.Label
    ''' <summary>
    ''' TableLayoutPanel places each child by row and column, so moving one of Label1 to Label6
    ''' means changing its cell rather than its Location.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabPg_MaxAvgVal As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Energy As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Records As System.Windows.Forms.TabPage
    Friend WithEvents Btn_ShowRecords As System.Windows.Forms.Button
    ''' <summary>
    ''' When a DataGridView is bound through DataSource to a DataTable with AutoGenerateColumns left
    ''' True, it builds one column per DataTable column.
    ''' </summary>
    Friend WithEvents DtGrid_Records As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_ChooseRecordType As System.Windows.Forms.Label
    ''' <summary>
    ''' ComboBox.SelectedIndex is -1 while nothing is chosen, so code reading the record type must
    ''' handle that case before using the index.
    ''' </summary>
    Friend WithEvents cmbBx_ChooseRecordType As System.Windows.Forms.ComboBox
#End Region

#Region "Variables"
    ''' <summary>
    ''' Disposing this container also disposes every component that was added to it; it stays
    ''' Nothing until assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These three tables start as Nothing, and any access to their Rows or Columns before
    ''' assignment throws NullReferenceException. DataTable is written unqualified here, so the
    ''' project must import System.Data.
    ''' </summary>
    Private DT_Tables As DataTable
    Private DT_GroupBoxes As DataTable
    Private DT_ParameterControls As DataTable
#Region "Polling Variables"
#End Region


    ''' <summary>
    ''' DateTime is a value type, so this field starts as DateTime.MinValue rather than Nothing, and
    ''' an unset time cannot be detected with Is Nothing.
    ''' </summary>
    Private FileSaveTime As DateTime

    ''' <summary>
    ''' There is one main control plus one for each feeder, F1 to F12, which matches the
    ''' twelve-feeder limit. The same main-plus-twelve layout repeats for states, maximum and
    ''' average values, and energy import and export. Every one of these fields is Nothing until it
    ''' is created.
    ''' </summary>
    Private MainDkMeasurement440 As DK_MultiControls.DK_Measurements_440
    ''' <summary>
    ''' Each feeder has its own named field, not an array slot, so no loop index can reach these
    ''' controls. For example, feeder 7 is F7DkMeasurement440, and nothing in these declarations
    ''' maps the number 7 to it.
    ''' </summary>
    Private F1DkMeasurement440 As DK_MultiControls.DK_Measurements_440
    Private F2DkMeasurement440 As DK_MultiControls.DK_Measurements_440
    Private F3DkMeasurement440 As DK_MultiControls.DK_Measurements_440
    Private F4DkMeasurement440 As DK_MultiControls.DK_Measurements_440
    Private F5DkMeasurement440 As DK_MultiControls.DK_Measurements_440
    Private F6DkMeasurement440 As DK_MultiControls.DK_Measurements_440
    Private F7DkMeasurement440 As DK_MultiControls.DK_Measurements_440
    Private F8DkMeasurement440 As DK_MultiControls.DK_Measurements_440
    Private F9DkMeasurement440 As DK_MultiControls.DK_Measurements_440
    Private F10DkMeasurement440 As DK_MultiControls.DK_Measurements_440
    Private F11DkMeasurement440 As DK_MultiControls.DK_Measurements_440
    Private F12DkMeasurement440 As DK_MultiControls.DK_Measurements_440

    ''' <summary>
    ''' As with measurements, there are thirteen state fields, the main plus F1 to F12, and each is
    ''' reached only by its own name.
    ''' </summary>
    Private MainDkFiderState440 As DK_MultiControls.DK_Fider_States_440
    Private F1DkFiderState440 As DK_MultiControls.DK_Fider_States_440
    Private F2DkFiderState440 As DK_MultiControls.DK_Fider_States_440
    Private F3DkFiderState440 As DK_MultiControls.DK_Fider_States_440
    Private F4DkFiderState440 As DK_MultiControls.DK_Fider_States_440
    Private F5DkFiderState440 As DK_MultiControls.DK_Fider_States_440
    Private F6DkFiderState440 As DK_MultiControls.DK_Fider_States_440
    Private F7DkFiderState440 As DK_MultiControls.DK_Fider_States_440
    Private F8DkFiderState440 As DK_MultiControls.DK_Fider_States_440
    Private F9DkFiderState440 As DK_MultiControls.DK_Fider_States_440
    Private F10DkFiderState440 As DK_MultiControls.DK_Fider_States_440
    Private F11DkFiderState440 As DK_MultiControls.DK_Fider_States_440
    Private F12DkFiderState440 As DK_MultiControls.DK_Fider_States_440


    ''' <summary>
    ''' This is a single field of a different type, DK_Measurements_Main_440, kept alongside
    ''' MainDkMeasurement440, which is a DK_Measurements_440. The two are not interchangeable.
    ''' </summary>
    Private M_DkMeasurement440 As DK_MultiControls.DK_Measurements_Main_440

    'THD
    Private MainDkFiderTHDV440 As DK_MultiControls.DK_THD_440
    ''' <summary>
    ''' The voltage and current THD controls share the type DK_THD_440. Only the field name tells
    ''' which quantity a control shows, so swapping the two fields would compile and silently show
    ''' the wrong values.
    ''' </summary>
    Private MainDkFiderTHDI440 As DK_MultiControls.DK_THD_440

    ''' <summary>
    ''' Only the main has a voltage THD field. The feeders carry current THD alone, so no field here
    ''' can hold voltage THD for a single feeder.
    ''' </summary>
    Private F1DkFiderTHDI440 As DK_MultiControls.DK_THD_440
    ''' <summary>
    ''' Feeders F2 to F12 follow F1 with the same current-only THD type.
    ''' </summary>
    Private F2DkFiderTHDI440 As DK_MultiControls.DK_THD_440
    Private F3DkFiderTHDI440 As DK_MultiControls.DK_THD_440
    Private F4DkFiderTHDI440 As DK_MultiControls.DK_THD_440
    Private F5DkFiderTHDI440 As DK_MultiControls.DK_THD_440
    Private F6DkFiderTHDI440 As DK_MultiControls.DK_THD_440
    Private F7DkFiderTHDI440 As DK_MultiControls.DK_THD_440
    Private F8DkFiderTHDI440 As DK_MultiControls.DK_THD_440
    Private F9DkFiderTHDI440 As DK_MultiControls.DK_THD_440
    Private F10DkFiderTHDI440 As DK_MultiControls.DK_THD_440
    Private F11DkFiderTHDI440 As DK_MultiControls.DK_THD_440
    Private F12DkFiderTHDI440 As DK_MultiControls.DK_THD_440

    'Harmonics

    'Maximum and average values
    Private MainDkMaxAvgVal440 As DK_MultiControls.DK_MaximumAverageValues_440
    ''' <summary>
    ''' This block has the same main-plus-twelve layout as the measurement fields above.
    ''' </summary>
    Private F1DkMaxAvgVal440 As DK_MultiControls.DK_MaximumAverageValues_440
    ''' <summary>
    ''' Feeders F2 to F12 continue the maximum and average block, so each feeder again needs its own
    ''' assignment.
    ''' </summary>
    Private F2DkMaxAvgVal440 As DK_MultiControls.DK_MaximumAverageValues_440
    Private F3DkMaxAvgVal440 As DK_MultiControls.DK_MaximumAverageValues_440
    Private F4DkMaxAvgVal440 As DK_MultiControls.DK_MaximumAverageValues_440
    Private F5DkMaxAvgVal440 As DK_MultiControls.DK_MaximumAverageValues_440
    Private F6DkMaxAvgVal440 As DK_MultiControls.DK_MaximumAverageValues_440
    Private F7DkMaxAvgVal440 As DK_MultiControls.DK_MaximumAverageValues_440
    Private F8DkMaxAvgVal440 As DK_MultiControls.DK_MaximumAverageValues_440
    Private F9DkMaxAvgVal440 As DK_MultiControls.DK_MaximumAverageValues_440
    Private F10DkMaxAvgVal440 As DK_MultiControls.DK_MaximumAverageValues_440
    Private F11DkMaxAvgVal440 As DK_MultiControls.DK_MaximumAverageValues_440
    Private F12DkMaxAvgVal440 As DK_MultiControls.DK_MaximumAverageValues_440

    'Energy
    Private MainDkEnergyImport440 As DK_MultiControls.DK_Energy_440
    ''' <summary>
    ''' Import and export both use DK_Energy_440, so the direction of energy is told apart only by
    ''' which field holds the control.
    ''' </summary>
    Private F1DkEnergyImport440 As DK_MultiControls.DK_Energy_440
    Private F2DkEnergyImport440 As DK_MultiControls.DK_Energy_440
    Private F3DkEnergyImport440 As DK_MultiControls.DK_Energy_440
    Private F4DkEnergyImport440 As DK_MultiControls.DK_Energy_440
    Private F5DkEnergyImport440 As DK_MultiControls.DK_Energy_440
    Private F6DkEnergyImport440 As DK_MultiControls.DK_Energy_440
    Private F7DkEnergyImport440 As DK_MultiControls.DK_Energy_440
    Private F8DkEnergyImport440 As DK_MultiControls.DK_Energy_440
    Private F9DkEnergyImport440 As DK_MultiControls.DK_Energy_440
    Private F10DkEnergyImport440 As DK_MultiControls.DK_Energy_440
    Private F11DkEnergyImport440 As DK_MultiControls.DK_Energy_440
    Private F12DkEnergyImport440 As DK_MultiControls.DK_Energy_440

    ''' <summary>
    ''' The export set mirrors the import set one for one, so adding or removing a feeder means
    ''' changing both blocks.
    ''' </summary>
    Private MainDkEnergyExport440 As DK_MultiControls.DK_Energy_440
    ''' <summary>
    ''' With the import block, this gives twenty-six DK_Energy_440 fields in all, thirteen per
    ''' direction.
    ''' </summary>
    Private F1DkEnergyExport440 As DK_MultiControls.DK_Energy_440
    Private F2DkEnergyExport440 As DK_MultiControls.DK_Energy_440
    Private F3DkEnergyExport440 As DK_MultiControls.DK_Energy_440
    Private F4DkEnergyExport440 As DK_MultiControls.DK_Energy_440
    Private F5DkEnergyExport440 As DK_MultiControls.DK_Energy_440
    Private F6DkEnergyExport440 As DK_MultiControls.DK_Energy_440
    ''' <summary>
    ''' As elsewhere, F7 is simply the seventh feeder's export field; a field left Nothing throws
    ''' NullReferenceException as soon as a member of it is used.
    ''' </summary>
    Private F7DkEnergyExport440 As DK_MultiControls.DK_Energy_440
    Private F8DkEnergyExport440 As DK_MultiControls.DK_Energy_440
    Private F9DkEnergyExport440 As DK_MultiControls.DK_Energy_440
    Private F10DkEnergyExport440 As DK_MultiControls.DK_Energy_440
    Private F11DkEnergyExport440 As DK_MultiControls.DK_Energy_440
    ''' <summary>
    ''' F12 is the last field in every feeder block, so a thirteenth feeder would need a new field
    ''' in each block, declared in the same place as the others.
    ''' </summary>
    Private F12DkEnergyExport440 As DK_MultiControls.DK_Energy_440

#End Region

End Class


End Namespace
