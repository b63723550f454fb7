<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_AdjustRTC
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TblLytPnl_Cnfg_Gnrl_Time_1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DtTmPckr_Cnfg_MdDate = New System.Windows.Forms.DateTimePicker()
        Me.DtTmPckr_Cnfg_MdTime = New System.Windows.Forms.DateTimePicker()
        Me.RdBtn_Cnfg_MdUsrTm = New System.Windows.Forms.RadioButton()
        Me.RdBtn_Cnfg_MdPcTm = New System.Windows.Forms.RadioButton()
        Me.Btn_Cnfg_Mdl_TimeAdj = New System.Windows.Forms.Button()
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TblLytPnl_Cnfg_Gnrl_Time_1
        '
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.ColumnCount = 3
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Controls.Add(Me.DtTmPckr_Cnfg_MdDate, 1, 1)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Controls.Add(Me.DtTmPckr_Cnfg_MdTime, 2, 1)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Controls.Add(Me.RdBtn_Cnfg_MdUsrTm, 0, 1)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Controls.Add(Me.RdBtn_Cnfg_MdPcTm, 0, 0)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Location = New System.Drawing.Point(12, 13)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Name = "TblLytPnl_Cnfg_Gnrl_Time_1"
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.RowCount = 2
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Size = New System.Drawing.Size(300, 60)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.TabIndex = 3
        '
        'DtTmPckr_Cnfg_MdDate
        '
        Me.DtTmPckr_Cnfg_MdDate.CustomFormat = "dd.MM.yyyy"
        Me.DtTmPckr_Cnfg_MdDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DtTmPckr_Cnfg_MdDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtTmPckr_Cnfg_MdDate.Location = New System.Drawing.Point(123, 33)
        Me.DtTmPckr_Cnfg_MdDate.MaxDate = New Date(2128, 12, 31, 0, 0, 0, 0)
        Me.DtTmPckr_Cnfg_MdDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DtTmPckr_Cnfg_MdDate.Name = "DtTmPckr_Cnfg_MdDate"
        Me.DtTmPckr_Cnfg_MdDate.ShowUpDown = True
        Me.DtTmPckr_Cnfg_MdDate.Size = New System.Drawing.Size(82, 20)
        Me.DtTmPckr_Cnfg_MdDate.TabIndex = 3
        Me.DtTmPckr_Cnfg_MdDate.Value = New Date(2000, 1, 1, 1, 0, 0, 0)
        '
        'DtTmPckr_Cnfg_MdTime
        '
        Me.DtTmPckr_Cnfg_MdTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DtTmPckr_Cnfg_MdTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DtTmPckr_Cnfg_MdTime.Location = New System.Drawing.Point(212, 33)
        Me.DtTmPckr_Cnfg_MdTime.MaxDate = New Date(2128, 12, 31, 0, 0, 0, 0)
        Me.DtTmPckr_Cnfg_MdTime.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DtTmPckr_Cnfg_MdTime.Name = "DtTmPckr_Cnfg_MdTime"
        Me.DtTmPckr_Cnfg_MdTime.ShowUpDown = True
        Me.DtTmPckr_Cnfg_MdTime.Size = New System.Drawing.Size(84, 20)
        Me.DtTmPckr_Cnfg_MdTime.TabIndex = 4
        Me.DtTmPckr_Cnfg_MdTime.Value = New Date(2000, 1, 1, 1, 0, 0, 0)
        '
        'RdBtn_Cnfg_MdUsrTm
        '
        Me.RdBtn_Cnfg_MdUsrTm.AutoSize = True
        Me.RdBtn_Cnfg_MdUsrTm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RdBtn_Cnfg_MdUsrTm.Location = New System.Drawing.Point(4, 33)
        Me.RdBtn_Cnfg_MdUsrTm.Name = "RdBtn_Cnfg_MdUsrTm"
        Me.RdBtn_Cnfg_MdUsrTm.Size = New System.Drawing.Size(112, 23)
        Me.RdBtn_Cnfg_MdUsrTm.TabIndex = 2
        Me.RdBtn_Cnfg_MdUsrTm.Text = "User Time"
        Me.RdBtn_Cnfg_MdUsrTm.UseVisualStyleBackColor = True
        '
        'RdBtn_Cnfg_MdPcTm
        '
        Me.RdBtn_Cnfg_MdPcTm.AutoSize = True
        Me.RdBtn_Cnfg_MdPcTm.Checked = True
        Me.RdBtn_Cnfg_MdPcTm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RdBtn_Cnfg_MdPcTm.Location = New System.Drawing.Point(4, 4)
        Me.RdBtn_Cnfg_MdPcTm.Name = "RdBtn_Cnfg_MdPcTm"
        Me.RdBtn_Cnfg_MdPcTm.Size = New System.Drawing.Size(112, 22)
        Me.RdBtn_Cnfg_MdPcTm.TabIndex = 0
        Me.RdBtn_Cnfg_MdPcTm.TabStop = True
        Me.RdBtn_Cnfg_MdPcTm.Text = "PC Time"
        Me.RdBtn_Cnfg_MdPcTm.UseVisualStyleBackColor = True
        '
        'Btn_Cnfg_Mdl_TimeAdj
        '
        Me.Btn_Cnfg_Mdl_TimeAdj.Location = New System.Drawing.Point(131, 85)
        Me.Btn_Cnfg_Mdl_TimeAdj.Name = "Btn_Cnfg_Mdl_TimeAdj"
        Me.Btn_Cnfg_Mdl_TimeAdj.Size = New System.Drawing.Size(90, 24)
        Me.Btn_Cnfg_Mdl_TimeAdj.TabIndex = 2
        Me.Btn_Cnfg_Mdl_TimeAdj.Text = "Set"
        Me.Btn_Cnfg_Mdl_TimeAdj.UseVisualStyleBackColor = True
        '
        'DK_AdjustRTC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TblLytPnl_Cnfg_Gnrl_Time_1)
        Me.Controls.Add(Me.Btn_Cnfg_Mdl_TimeAdj)
        Me.Name = "DK_AdjustRTC"
        Me.Size = New System.Drawing.Size(325, 116)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.ResumeLayout(False)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TblLytPnl_Cnfg_Gnrl_Time_1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents DtTmPckr_Cnfg_MdDate As System.Windows.Forms.DateTimePicker
    Public WithEvents DtTmPckr_Cnfg_MdTime As System.Windows.Forms.DateTimePicker
    Public WithEvents RdBtn_Cnfg_MdUsrTm As System.Windows.Forms.RadioButton
    Public WithEvents RdBtn_Cnfg_MdPcTm As System.Windows.Forms.RadioButton
    Public WithEvents Btn_Cnfg_Mdl_TimeAdj As System.Windows.Forms.Button

End Class
