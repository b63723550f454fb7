Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich. Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("None")
        '
        'TrVw_Scada
        '
        Me.TrVw_Scada.Size = New System.Drawing.Size(234, 645)
        Me.TrVw_Scada.TabIndex = 0
        '
        'TabPg_Parameters
        '
        Me.TabPg_Parameters.Controls.Add(Me.Pnl_MainConfig)
        Me.TabPg_Parameters.Controls.Add(Me.TrVw_Configuration)
        Me.TabPg_Parameters.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Parameters.Name = "TabPg_Parameters"
        Me.TabPg_Parameters.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Parameters.Size = New System.Drawing.Size(240, 651)
        Me.TabPg_Parameters.TabIndex = 1
        Me.TabPg_Parameters.Text = "Configuration"
        Me.TabPg_Parameters.UseVisualStyleBackColor = True
        '
        'Pnl_MainConfig
        '
        Me.Pnl_MainConfig.BackColor = System.Drawing.SystemColors.Control
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_WrToDev)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_RdFrmDev)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_RdFrmFile)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_WrToFile)
        Me.Pnl_MainConfig.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pnl_MainConfig.Location = New System.Drawing.Point(3, 468)
        Me.Pnl_MainConfig.Name = "Pnl_MainConfig"
        Me.Pnl_MainConfig.Size = New System.Drawing.Size(234, 180)
        Me.Pnl_MainConfig.TabIndex = 3
        '
        'Btn_WrToDev
        '
        Me.Btn_WrToDev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WrToDev.Enabled = False
        Me.Btn_WrToDev.Location = New System.Drawing.Point(23, 96)
        Me.Btn_WrToDev.Name = "Btn_WrToDev"
        Me.Btn_WrToDev.Size = New System.Drawing.Size(190, 28)
        Me.Btn_WrToDev.TabIndex = 2
        Me.Btn_WrToDev.Text = "Write To Device"
        Me.Btn_WrToDev.UseVisualStyleBackColor = True
        '
        'Btn_RdFrmDev
        '
        Me.Btn_RdFrmDev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_RdFrmDev.Enabled = False
        Me.Btn_RdFrmDev.Location = New System.Drawing.Point(22, 16)
        Me.Btn_RdFrmDev.Name = "Btn_RdFrmDev"
        Me.Btn_RdFrmDev.Size = New System.Drawing.Size(190, 28)
        Me.Btn_RdFrmDev.TabIndex = 0
        Me.Btn_RdFrmDev.Text = "Read From Device"
        Me.Btn_RdFrmDev.UseVisualStyleBackColor = True
        '
        'Btn_RdFrmFile
        '
        Me.Btn_RdFrmFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_RdFrmFile.Location = New System.Drawing.Point(22, 56)
        Me.Btn_RdFrmFile.Name = "Btn_RdFrmFile"
        Me.Btn_RdFrmFile.Size = New System.Drawing.Size(190, 28)
        Me.Btn_RdFrmFile.TabIndex = 1
        Me.Btn_RdFrmFile.Text = "Read From File"
        Me.Btn_RdFrmFile.UseVisualStyleBackColor = True
        '
        'Btn_WrToFile
        '
        Me.Btn_WrToFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WrToFile.Enabled = False
        Me.Btn_WrToFile.Location = New System.Drawing.Point(23, 136)
        Me.Btn_WrToFile.Name = "Btn_WrToFile"
        Me.Btn_WrToFile.Size = New System.Drawing.Size(190, 28)
        Me.Btn_WrToFile.TabIndex = 3
        Me.Btn_WrToFile.Text = "Write To File"
        Me.Btn_WrToFile.UseVisualStyleBackColor = True
        '
        'TrVw_Configuration
        '
        Me.TrVw_Configuration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrVw_Configuration.Location = New System.Drawing.Point(3, 3)
        Me.TrVw_Configuration.Name = "TrVw_Configuration"
        TreeNode1.Name = "Node0"
        TreeNode1.Text = "None"
        Me.TrVw_Configuration.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.TrVw_Configuration.Size = New System.Drawing.Size(234, 645)
        Me.TrVw_Configuration.TabIndex = 2
        '
        'Pnl_Scada
        '
        Me.Pnl_Scada.Controls.Add(Me.Tab_Scada)
        Me.Pnl_Scada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Scada.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_Scada.Name = "Pnl_Scada"
        Me.Pnl_Scada.Size = New System.Drawing.Size(1236, 677)
        Me.Pnl_Scada.TabIndex = 1
        '
        'Tab_Scada
        '
        Me.Tab_Scada.Controls.Add(Me.TabPg_General)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Channels)
        Me.Tab_Scada.Controls.Add(Me.TabPg_DigitalIO)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Scope)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Harmonics)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Alarms)
        Me.Tab_Scada.Controls.Add(Me.TabPg_DataLog)
        Me.Tab_Scada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab_Scada.Location = New System.Drawing.Point(0, 0)
        Me.Tab_Scada.Name = "Tab_Scada"
        Me.Tab_Scada.SelectedIndex = 0
        Me.Tab_Scada.Size = New System.Drawing.Size(1236, 677)
        Me.Tab_Scada.TabIndex = 0
        '
        'TabPg_General
        '
        Me.TabPg_General.Controls.Add(Me.TblLytPnl_Main_PhtN)
        Me.TabPg_General.Controls.Add(Me.TblLytPnl_Main_PhtPh)
        Me.TabPg_General.Controls.Add(Me.Lbl_Mains_Cap_PhtPh)
        Me.TabPg_General.Controls.Add(Me.TblLytPnl_Main_FrqNCur)
        Me.TabPg_General.Controls.Add(Me.Lbl_Mains_Cap_FrqNCur)
        Me.TabPg_General.Controls.Add(Me.Lbl_Mains_Cap_PhtN)
        Me.TabPg_General.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_General.Name = "TabPg_General"
        Me.TabPg_General.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_General.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_General.TabIndex = 0
        Me.TabPg_General.Text = "General"
        Me.TabPg_General.UseVisualStyleBackColor = True
        '
        'TblLytPnl_Main_PhtN
        '
        Me.TblLytPnl_Main_PhtN.CellBorderStyle = TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_PhtN.ColumnCount = 3
        Me.TblLytPnl_Main_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Val_V_V3N, 2, 1)
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Val_V_V2N, 1, 1)
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Val_V_V1N, 0, 1)
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Nm_V_V3N, 2, 0)
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Nm_V_V2N, 1, 0)
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Nm_V_V1N, 0, 0)
        Me.TblLytPnl_Main_PhtN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_PhtN.Location = New System.Drawing.Point(19, 52)
        Me.TblLytPnl_Main_PhtN.Name = "TblLytPnl_Main_PhtN"
        Me.TblLytPnl_Main_PhtN.RowCount = 2
        Me.TblLytPnl_Main_PhtN.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_PhtN.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_PhtN.Size = New System.Drawing.Size(400, 50)
        Me.TblLytPnl_Main_PhtN.TabIndex = 8
        '
        'Lbl_Mains_Val_V_V3N
        '
        Me.Lbl_Mains_Val_V_V3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_V3N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_V3N.Location = New System.Drawing.Point(270, 25)
        Me.Lbl_Mains_Val_V_V3N.Name = "Lbl_Mains_Val_V_V3N"
        Me.Lbl_Mains_Val_V_V3N.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_V_V3N.TabIndex = 7
        Me.Lbl_Mains_Val_V_V3N.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_V3N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_V2N
        '
        Me.Lbl_Mains_Val_V_V2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_V2N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_V2N.Location = New System.Drawing.Point(137, 25)
        Me.Lbl_Mains_Val_V_V2N.Name = "Lbl_Mains_Val_V_V2N"
        Me.Lbl_Mains_Val_V_V2N.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_V_V2N.TabIndex = 6
        Me.Lbl_Mains_Val_V_V2N.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_V2N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_V1N
        '
        Me.Lbl_Mains_Val_V_V1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_V1N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_V1N.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_V_V1N.Name = "Lbl_Mains_Val_V_V1N"
        Me.Lbl_Mains_Val_V_V1N.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_V_V1N.TabIndex = 5
        Me.Lbl_Mains_Val_V_V1N.Tag = ""
        Me.Lbl_Mains_Val_V_V1N.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_V1N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_V3N
        '
        Me.Lbl_Mains_Nm_V_V3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_V3N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_V3N.Location = New System.Drawing.Point(270, 1)
        Me.Lbl_Mains_Nm_V_V3N.Name = "Lbl_Mains_Nm_V_V3N"
        Me.Lbl_Mains_Nm_V_V3N.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_V_V3N.TabIndex = 4
        Me.Lbl_Mains_Nm_V_V3N.Text = "V3-N"
        Me.Lbl_Mains_Nm_V_V3N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_V2N
        '
        Me.Lbl_Mains_Nm_V_V2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_V2N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_V2N.Location = New System.Drawing.Point(137, 1)
        Me.Lbl_Mains_Nm_V_V2N.Name = "Lbl_Mains_Nm_V_V2N"
        Me.Lbl_Mains_Nm_V_V2N.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_V_V2N.TabIndex = 3
        Me.Lbl_Mains_Nm_V_V2N.Text = "V2-N"
        Me.Lbl_Mains_Nm_V_V2N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_V1N
        '
        Me.Lbl_Mains_Nm_V_V1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_V1N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_V1N.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_V_V1N.Name = "Lbl_Mains_Nm_V_V1N"
        Me.Lbl_Mains_Nm_V_V1N.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_V_V1N.TabIndex = 2
        Me.Lbl_Mains_Nm_V_V1N.Text = "V1-N"
        Me.Lbl_Mains_Nm_V_V1N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_PhtPh
        '
        Me.TblLytPnl_Main_PhtPh.CellBorderStyle = TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_PhtPh.ColumnCount = 3
        Me.TblLytPnl_Main_PhtPh.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_PhtPh.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_PhtPh.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Val_V_U31, 2, 1)
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Val_V_U23, 1, 1)
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Val_V_U12, 0, 1)
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Nm_V_U31, 2, 0)
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Nm_V_U23, 1, 0)
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Nm_V_U12, 0, 0)
        Me.TblLytPnl_Main_PhtPh.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_PhtPh.Location = New System.Drawing.Point(19, 152)
        Me.TblLytPnl_Main_PhtPh.Name = "TblLytPnl_Main_PhtPh"
        Me.TblLytPnl_Main_PhtPh.RowCount = 2
        Me.TblLytPnl_Main_PhtPh.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_PhtPh.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_PhtPh.Size = New System.Drawing.Size(400, 50)
        Me.TblLytPnl_Main_PhtPh.TabIndex = 9
        '
        'Lbl_Mains_Val_V_U31
        '
        Me.Lbl_Mains_Val_V_U31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_U31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_U31.Location = New System.Drawing.Point(270, 25)
        Me.Lbl_Mains_Val_V_U31.Name = "Lbl_Mains_Val_V_U31"
        Me.Lbl_Mains_Val_V_U31.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_V_U31.TabIndex = 7
        Me.Lbl_Mains_Val_V_U31.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_U31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_U23
        '
        Me.Lbl_Mains_Val_V_U23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_U23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_U23.Location = New System.Drawing.Point(137, 25)
        Me.Lbl_Mains_Val_V_U23.Name = "Lbl_Mains_Val_V_U23"
        Me.Lbl_Mains_Val_V_U23.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_V_U23.TabIndex = 6
        Me.Lbl_Mains_Val_V_U23.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_U23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_U12
        '
        Me.Lbl_Mains_Val_V_U12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_U12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_U12.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_V_U12.Name = "Lbl_Mains_Val_V_U12"
        Me.Lbl_Mains_Val_V_U12.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_V_U12.TabIndex = 5
        Me.Lbl_Mains_Val_V_U12.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_U12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_U31
        '
        Me.Lbl_Mains_Nm_V_U31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_U31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_U31.Location = New System.Drawing.Point(270, 1)
        Me.Lbl_Mains_Nm_V_U31.Name = "Lbl_Mains_Nm_V_U31"
        Me.Lbl_Mains_Nm_V_U31.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_V_U31.TabIndex = 4
        Me.Lbl_Mains_Nm_V_U31.Text = "U3-1"
        Me.Lbl_Mains_Nm_V_U31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_U23
        '
        Me.Lbl_Mains_Nm_V_U23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_U23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_U23.Location = New System.Drawing.Point(137, 1)
        Me.Lbl_Mains_Nm_V_U23.Name = "Lbl_Mains_Nm_V_U23"
        Me.Lbl_Mains_Nm_V_U23.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_V_U23.TabIndex = 3
        Me.Lbl_Mains_Nm_V_U23.Text = "U2-3"
        Me.Lbl_Mains_Nm_V_U23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_U12
        '
        Me.Lbl_Mains_Nm_V_U12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_U12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_U12.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_V_U12.Name = "Lbl_Mains_Nm_V_U12"
        Me.Lbl_Mains_Nm_V_U12.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_V_U12.TabIndex = 2
        Me.Lbl_Mains_Nm_V_U12.Text = "U1-2"
        Me.Lbl_Mains_Nm_V_U12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_PhtPh
        '
        Me.Lbl_Mains_Cap_PhtPh.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Mains_Cap_PhtPh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_PhtPh.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_PhtPh.Location = New System.Drawing.Point(19, 122)
        Me.Lbl_Mains_Cap_PhtPh.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_PhtPh.Name = "Lbl_Mains_Cap_PhtPh"
        Me.Lbl_Mains_Cap_PhtPh.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Mains_Cap_PhtPh.TabIndex = 16
        Me.Lbl_Mains_Cap_PhtPh.Text = "Phase To Phase Voltages"
        Me.Lbl_Mains_Cap_PhtPh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_FrqNCur
        '
        Me.TblLytPnl_Main_FrqNCur.CellBorderStyle = TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_FrqNCur.ColumnCount = 3
        Me.TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.34!))
        Me.TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Nm_Hz_NA, 0, 0)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Nm_V_Vavg, 1, 0)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Val_Hz_NA, 0, 1)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Val_V_Vavg, 1, 1)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Nm_V_Uavg, 2, 0)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Val_V_Uavg, 2, 1)
        Me.TblLytPnl_Main_FrqNCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_FrqNCur.Location = New System.Drawing.Point(19, 252)
        Me.TblLytPnl_Main_FrqNCur.Name = "TblLytPnl_Main_FrqNCur"
        Me.TblLytPnl_Main_FrqNCur.RowCount = 2
        Me.TblLytPnl_Main_FrqNCur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_FrqNCur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_FrqNCur.Size = New System.Drawing.Size(400, 50)
        Me.TblLytPnl_Main_FrqNCur.TabIndex = 5
        '
        'Lbl_Mains_Nm_Hz_NA
        '
        Me.Lbl_Mains_Nm_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_Hz_NA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_Hz_NA.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_Hz_NA.Name = "Lbl_Mains_Nm_Hz_NA"
        Me.Lbl_Mains_Nm_Hz_NA.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_Hz_NA.TabIndex = 2
        Me.Lbl_Mains_Nm_Hz_NA.Text = "Frequency"
        Me.Lbl_Mains_Nm_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_Vavg
        '
        Me.Lbl_Mains_Nm_V_Vavg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_Vavg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_Vavg.Location = New System.Drawing.Point(137, 1)
        Me.Lbl_Mains_Nm_V_Vavg.Name = "Lbl_Mains_Nm_V_Vavg"
        Me.Lbl_Mains_Nm_V_Vavg.Size = New System.Drawing.Size(125, 23)
        Me.Lbl_Mains_Nm_V_Vavg.TabIndex = 3
        Me.Lbl_Mains_Nm_V_Vavg.Text = "V avg"
        Me.Lbl_Mains_Nm_V_Vavg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_Hz_NA
        '
        Me.Lbl_Mains_Val_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_Hz_NA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_Hz_NA.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_Hz_NA.Name = "Lbl_Mains_Val_Hz_NA"
        Me.Lbl_Mains_Val_Hz_NA.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_Hz_NA.TabIndex = 9
        Me.Lbl_Mains_Val_Hz_NA.Text = "0.0 Hz"
        Me.Lbl_Mains_Val_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_Vavg
        '
        Me.Lbl_Mains_Val_V_Vavg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_Vavg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_Vavg.Location = New System.Drawing.Point(137, 25)
        Me.Lbl_Mains_Val_V_Vavg.Name = "Lbl_Mains_Val_V_Vavg"
        Me.Lbl_Mains_Val_V_Vavg.Size = New System.Drawing.Size(125, 24)
        Me.Lbl_Mains_Val_V_Vavg.TabIndex = 10
        Me.Lbl_Mains_Val_V_Vavg.Text = "0.0 A"
        Me.Lbl_Mains_Val_V_Vavg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_Uavg
        '
        Me.Lbl_Mains_Nm_V_Uavg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_Uavg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_V_Uavg.Location = New System.Drawing.Point(269, 1)
        Me.Lbl_Mains_Nm_V_Uavg.Name = "Lbl_Mains_Nm_V_Uavg"
        Me.Lbl_Mains_Nm_V_Uavg.Size = New System.Drawing.Size(127, 23)
        Me.Lbl_Mains_Nm_V_Uavg.TabIndex = 11
        Me.Lbl_Mains_Nm_V_Uavg.Text = "U avg"
        Me.Lbl_Mains_Nm_V_Uavg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_Uavg
        '
        Me.Lbl_Mains_Val_V_Uavg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_Uavg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_V_Uavg.Location = New System.Drawing.Point(269, 25)
        Me.Lbl_Mains_Val_V_Uavg.Name = "Lbl_Mains_Val_V_Uavg"
        Me.Lbl_Mains_Val_V_Uavg.Size = New System.Drawing.Size(127, 24)
        Me.Lbl_Mains_Val_V_Uavg.TabIndex = 12
        Me.Lbl_Mains_Val_V_Uavg.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_Uavg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_FrqNCur
        '
        Me.Lbl_Mains_Cap_FrqNCur.BackColor = System.Drawing.Color.LightSlateGray
        Me.Lbl_Mains_Cap_FrqNCur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_FrqNCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_FrqNCur.Location = New System.Drawing.Point(19, 222)
        Me.Lbl_Mains_Cap_FrqNCur.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_FrqNCur.Name = "Lbl_Mains_Cap_FrqNCur"
        Me.Lbl_Mains_Cap_FrqNCur.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Mains_Cap_FrqNCur.TabIndex = 18
        Me.Lbl_Mains_Cap_FrqNCur.Text = "Frequency / Average Voltages"
        Me.Lbl_Mains_Cap_FrqNCur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_PhtN
        '
        Me.Lbl_Mains_Cap_PhtN.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Mains_Cap_PhtN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_PhtN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_PhtN.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Mains_Cap_PhtN.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_PhtN.Name = "Lbl_Mains_Cap_PhtN"
        Me.Lbl_Mains_Cap_PhtN.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Mains_Cap_PhtN.TabIndex = 13
        Me.Lbl_Mains_Cap_PhtN.Text = "Phase To Neutral Voltages"
        Me.Lbl_Mains_Cap_PhtN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channels
        '
        Me.TabPg_Channels.Controls.Add(Me.TabCnt_Channels)
        Me.TabPg_Channels.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Channels.Name = "TabPg_Channels"
        Me.TabPg_Channels.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_Channels.TabIndex = 8
        Me.TabPg_Channels.Text = "Channels"
        Me.TabPg_Channels.UseVisualStyleBackColor = True
        '
        'TabCnt_Channels
        '
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel1)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel2)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel3)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel4)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel5)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel6)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel7)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel8)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel9)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel10)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel11)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel12)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel13)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel14)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel15)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel16)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel17)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel18)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel19)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel20)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel21)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel22)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel23)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel24)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel25)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel26)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel27)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel28)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel29)
        Me.TabCnt_Channels.Controls.Add(Me.TabPg_Channel30)
        Me.TabCnt_Channels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabCnt_Channels.Location = New System.Drawing.Point(0, 0)
        Me.TabCnt_Channels.Multiline = True
        Me.TabCnt_Channels.Name = "TabCnt_Channels"
        Me.TabCnt_Channels.SelectedIndex = 0
        Me.TabCnt_Channels.Size = New System.Drawing.Size(1228, 651)
        Me.TabCnt_Channels.TabIndex = 0
        '
        'TabPg_Channel1
        '
        Me.TabPg_Channel1.Controls.Add(Me.TblLyoutPnl_Channel1_2)
        Me.TabPg_Channel1.Controls.Add(Me.Lbl_Channel_1_2)
        Me.TabPg_Channel1.Controls.Add(Me.TblLyoutPnl_Channel1_1)
        Me.TabPg_Channel1.Controls.Add(Me.Lbl_Channel_1_1)
        Me.TabPg_Channel1.Location = New System.Drawing.Point(4, 40)
        Me.TabPg_Channel1.Name = "TabPg_Channel1"
        Me.TabPg_Channel1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Channel1.Size = New System.Drawing.Size(1220, 607)
        Me.TabPg_Channel1.TabIndex = 0
        Me.TabPg_Channel1.Text = "Channel 1"
        Me.TabPg_Channel1.UseVisualStyleBackColor = True
        '
        'TblLyoutPnl_Channel1_2
        '
        Me.TblLyoutPnl_Channel1_2.CellBorderStyle = TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLyoutPnl_Channel1_2.ColumnCount = 4
        Me.TblLyoutPnl_Channel1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLyoutPnl_Channel1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLyoutPnl_Channel1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLyoutPnl_Channel1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLyoutPnl_Channel1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel1_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel1_2.Controls.Add(Me.Lbl_Chn1_Pi01_Val, 2, 1)
        Me.TblLyoutPnl_Channel1_2.Controls.Add(Me.Lbl_Chn1_dP_Val, 1, 1)
        Me.TblLyoutPnl_Channel1_2.Controls.Add(Me.Lbl_Chn1_dI_Val, 0, 1)
        Me.TblLyoutPnl_Channel1_2.Controls.Add(Me.Lbl_Chn1_Pi01_Cap, 2, 0)
        Me.TblLyoutPnl_Channel1_2.Controls.Add(Me.Lbl_Chn1_dP_Cap, 1, 0)
        Me.TblLyoutPnl_Channel1_2.Controls.Add(Me.Lbl_Chn1_dI_Cap, 0, 0)
        Me.TblLyoutPnl_Channel1_2.Controls.Add(Me.Lbl_Chn1_Qc01_Cap, 3, 0)
        Me.TblLyoutPnl_Channel1_2.Controls.Add(Me.Lbl_Chn1_Qc01_Val, 3, 1)
        Me.TblLyoutPnl_Channel1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLyoutPnl_Channel1_2.Location = New System.Drawing.Point(19, 217)
        Me.TblLyoutPnl_Channel1_2.Name = "TblLyoutPnl_Channel1_2"
        Me.TblLyoutPnl_Channel1_2.RowCount = 2
        Me.TblLyoutPnl_Channel1_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLyoutPnl_Channel1_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLyoutPnl_Channel1_2.Size = New System.Drawing.Size(900, 70)
        Me.TblLyoutPnl_Channel1_2.TabIndex = 17
        '
        'Lbl_Chn1_Pi01_Val
        '
        Me.Lbl_Chn1_Pi01_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_Pi01_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn1_Pi01_Val.Location = New System.Drawing.Point(452, 35)
        Me.Lbl_Chn1_Pi01_Val.Name = "Lbl_Chn1_Pi01_Val"
        Me.Lbl_Chn1_Pi01_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn1_Pi01_Val.TabIndex = 7
        Me.Lbl_Chn1_Pi01_Val.Text = "0.0 kWh"
        Me.Lbl_Chn1_Pi01_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn1_dP_Val
        '
        Me.Lbl_Chn1_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn1_dP_Val.Location = New System.Drawing.Point(228, 35)
        Me.Lbl_Chn1_dP_Val.Name = "Lbl_Chn1_dP_Val"
        Me.Lbl_Chn1_dP_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn1_dP_Val.TabIndex = 6
        Me.Lbl_Chn1_dP_Val.Text = "0.0 kW"
        Me.Lbl_Chn1_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn1_dI_Val
        '
        Me.Lbl_Chn1_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn1_dI_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn1_dI_Val.Name = "Lbl_Chn1_dI_Val"
        Me.Lbl_Chn1_dI_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn1_dI_Val.TabIndex = 5
        Me.Lbl_Chn1_dI_Val.Tag = ""
        Me.Lbl_Chn1_dI_Val.Text = "0.0 A"
        Me.Lbl_Chn1_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn1_Pi01_Cap
        '
        Me.Lbl_Chn1_Pi01_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_Pi01_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn1_Pi01_Cap.Location = New System.Drawing.Point(452, 1)
        Me.Lbl_Chn1_Pi01_Cap.Name = "Lbl_Chn1_Pi01_Cap"
        Me.Lbl_Chn1_Pi01_Cap.Size = New System.Drawing.Size(217, 33)
        Me.Lbl_Chn1_Pi01_Cap.TabIndex = 4
        Me.Lbl_Chn1_Pi01_Cap.Text = "Pi01"
        Me.Lbl_Chn1_Pi01_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn1_dP_Cap
        '
        Me.Lbl_Chn1_dP_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_dP_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn1_dP_Cap.Location = New System.Drawing.Point(228, 1)
        Me.Lbl_Chn1_dP_Cap.Name = "Lbl_Chn1_dP_Cap"
        Me.Lbl_Chn1_dP_Cap.Size = New System.Drawing.Size(217, 33)
        Me.Lbl_Chn1_dP_Cap.TabIndex = 3
        Me.Lbl_Chn1_dP_Cap.Text = "dP"
        Me.Lbl_Chn1_dP_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn1_dI_Cap
        '
        Me.Lbl_Chn1_dI_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_dI_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn1_dI_Cap.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Chn1_dI_Cap.Name = "Lbl_Chn1_dI_Cap"
        Me.Lbl_Chn1_dI_Cap.Size = New System.Drawing.Size(217, 33)
        Me.Lbl_Chn1_dI_Cap.TabIndex = 2
        Me.Lbl_Chn1_dI_Cap.Text = "dI"
        Me.Lbl_Chn1_dI_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn1_Qc01_Cap
        '
        Me.Lbl_Chn1_Qc01_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_Qc01_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn1_Qc01_Cap.Location = New System.Drawing.Point(676, 1)
        Me.Lbl_Chn1_Qc01_Cap.Name = "Lbl_Chn1_Qc01_Cap"
        Me.Lbl_Chn1_Qc01_Cap.Size = New System.Drawing.Size(220, 33)
        Me.Lbl_Chn1_Qc01_Cap.TabIndex = 8
        Me.Lbl_Chn1_Qc01_Cap.Text = "Qc01"
        Me.Lbl_Chn1_Qc01_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn1_Qc01_Val
        '
        Me.Lbl_Chn1_Qc01_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_Qc01_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn1_Qc01_Val.Location = New System.Drawing.Point(676, 35)
        Me.Lbl_Chn1_Qc01_Val.Name = "Lbl_Chn1_Qc01_Val"
        Me.Lbl_Chn1_Qc01_Val.Size = New System.Drawing.Size(220, 34)
        Me.Lbl_Chn1_Qc01_Val.TabIndex = 9
        Me.Lbl_Chn1_Qc01_Val.Text = "0.0 KVArh"
        Me.Lbl_Chn1_Qc01_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_1_2
        '
        Me.Lbl_Channel_1_2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Channel_1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Channel_1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Channel_1_2.Location = New System.Drawing.Point(19, 186)
        Me.Lbl_Channel_1_2.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Channel_1_2.Name = "Lbl_Channel_1_2"
        Me.Lbl_Channel_1_2.Size = New System.Drawing.Size(900, 25)
        Me.Lbl_Channel_1_2.TabIndex = 16
        Me.Lbl_Channel_1_2.Text = "Channel 1"
        Me.Lbl_Channel_1_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLyoutPnl_Channel1_1
        '
        Me.TblLyoutPnl_Channel1_1.CellBorderStyle = TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLyoutPnl_Channel1_1.ColumnCount = 7
        Me.TblLyoutPnl_Channel1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TblLyoutPnl_Channel1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TblLyoutPnl_Channel1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TblLyoutPnl_Channel1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TblLyoutPnl_Channel1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TblLyoutPnl_Channel1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TblLyoutPnl_Channel1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TblLyoutPnl_Channel1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel1_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel1_1.Controls.Add(Me.Lbl_Chn1_P_Val, 2, 1)
        Me.TblLyoutPnl_Channel1_1.Controls.Add(Me.Lbl_Chn1_I_Val, 1, 1)
        Me.TblLyoutPnl_Channel1_1.Controls.Add(Me.Lbl_Chn1_V_Val, 0, 1)
        Me.TblLyoutPnl_Channel1_1.Controls.Add(Me.Lbl_Chn1_P_Cap, 2, 0)
        Me.TblLyoutPnl_Channel1_1.Controls.Add(Me.Lbl_Chn1_I_Cap, 1, 0)
        Me.TblLyoutPnl_Channel1_1.Controls.Add(Me.Lbl_Chn1_V_Cap, 0, 0)
        Me.TblLyoutPnl_Channel1_1.Controls.Add(Me.Lbl_Chn1_Q_Cap, 3, 0)
        Me.TblLyoutPnl_Channel1_1.Controls.Add(Me.Lbl_Chn1_S_Cap, 4, 0)
        Me.TblLyoutPnl_Channel1_1.Controls.Add(Me.Lbl_Chn1_PF_Cap, 5, 0)
        Me.TblLyoutPnl_Channel1_1.Controls.Add(Me.Lbl_Chn1_Tn_Cap, 6, 0)
        Me.TblLyoutPnl_Channel1_1.Controls.Add(Me.Lbl_Chn1_Q_Val, 3, 1)
        Me.TblLyoutPnl_Channel1_1.Controls.Add(Me.Lbl_Chn1_S_Val, 4, 1)
        Me.TblLyoutPnl_Channel1_1.Controls.Add(Me.Lbl_Chn1_PF_Val, 5, 1)
        Me.TblLyoutPnl_Channel1_1.Controls.Add(Me.Lbl_Chn1_Tn_Val, 6, 1)
        Me.TblLyoutPnl_Channel1_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLyoutPnl_Channel1_1.Location = New System.Drawing.Point(19, 52)
        Me.TblLyoutPnl_Channel1_1.Name = "TblLyoutPnl_Channel1_1"
        Me.TblLyoutPnl_Channel1_1.RowCount = 2
        Me.TblLyoutPnl_Channel1_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLyoutPnl_Channel1_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLyoutPnl_Channel1_1.Size = New System.Drawing.Size(900, 70)
        Me.TblLyoutPnl_Channel1_1.TabIndex = 14
        '
        'Lbl_Chn1_P_Val
        '
        Me.Lbl_Chn1_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn1_P_Val.Location = New System.Drawing.Point(260, 35)
        Me.Lbl_Chn1_P_Val.Name = "Lbl_Chn1_P_Val"
        Me.Lbl_Chn1_P_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn1_P_Val.TabIndex = 7
        Me.Lbl_Chn1_P_Val.Text = "0.0 kW"
        Me.Lbl_Chn1_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn1_I_Val
        '
        Me.Lbl_Chn1_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn1_I_Val.Location = New System.Drawing.Point(132, 35)
        Me.Lbl_Chn1_I_Val.Name = "Lbl_Chn1_I_Val"
        Me.Lbl_Chn1_I_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn1_I_Val.TabIndex = 6
        Me.Lbl_Chn1_I_Val.Text = "0.0 A"
        Me.Lbl_Chn1_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn1_V_Val
        '
        Me.Lbl_Chn1_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn1_V_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn1_V_Val.Name = "Lbl_Chn1_V_Val"
        Me.Lbl_Chn1_V_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn1_V_Val.TabIndex = 5
        Me.Lbl_Chn1_V_Val.Tag = ""
        Me.Lbl_Chn1_V_Val.Text = "0.0 V"
        Me.Lbl_Chn1_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn1_P_Cap
        '
        Me.Lbl_Chn1_P_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_P_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn1_P_Cap.Location = New System.Drawing.Point(260, 1)
        Me.Lbl_Chn1_P_Cap.Name = "Lbl_Chn1_P_Cap"
        Me.Lbl_Chn1_P_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn1_P_Cap.TabIndex = 4
        Me.Lbl_Chn1_P_Cap.Text = "Active Power (P)"
        Me.Lbl_Chn1_P_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn1_I_Cap
        '
        Me.Lbl_Chn1_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn1_I_Cap.Location = New System.Drawing.Point(132, 1)
        Me.Lbl_Chn1_I_Cap.Name = "Lbl_Chn1_I_Cap"
        Me.Lbl_Chn1_I_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn1_I_Cap.TabIndex = 3
        Me.Lbl_Chn1_I_Cap.Text = "I RMS"
        Me.Lbl_Chn1_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn1_V_Cap
        '
        Me.Lbl_Chn1_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn1_V_Cap.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Chn1_V_Cap.Name = "Lbl_Chn1_V_Cap"
        Me.Lbl_Chn1_V_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn1_V_Cap.TabIndex = 2
        Me.Lbl_Chn1_V_Cap.Text = "V-1"
        Me.Lbl_Chn1_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn1_Q_Cap
        '
        Me.Lbl_Chn1_Q_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_Q_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn1_Q_Cap.Location = New System.Drawing.Point(388, 1)
        Me.Lbl_Chn1_Q_Cap.Name = "Lbl_Chn1_Q_Cap"
        Me.Lbl_Chn1_Q_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn1_Q_Cap.TabIndex = 8
        Me.Lbl_Chn1_Q_Cap.Text = "Reactive Power (Q)"
        Me.Lbl_Chn1_Q_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn1_S_Cap
        '
        Me.Lbl_Chn1_S_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_S_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn1_S_Cap.Location = New System.Drawing.Point(516, 1)
        Me.Lbl_Chn1_S_Cap.Name = "Lbl_Chn1_S_Cap"
        Me.Lbl_Chn1_S_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn1_S_Cap.TabIndex = 9
        Me.Lbl_Chn1_S_Cap.Text = "Apparent Power (S)"
        Me.Lbl_Chn1_S_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn1_PF_Cap
        '
        Me.Lbl_Chn1_PF_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_PF_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn1_PF_Cap.Location = New System.Drawing.Point(644, 1)
        Me.Lbl_Chn1_PF_Cap.Name = "Lbl_Chn1_PF_Cap"
        Me.Lbl_Chn1_PF_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn1_PF_Cap.TabIndex = 10
        Me.Lbl_Chn1_PF_Cap.Text = "Power Factor (PF)"
        Me.Lbl_Chn1_PF_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    End Sub

End Class
End Namespace
