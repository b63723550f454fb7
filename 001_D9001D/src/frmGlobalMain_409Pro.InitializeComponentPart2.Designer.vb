Namespace D9001D
Partial Class frmGlobalMain_409Pro
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'Lbl_Mains_Nm_kW_V1
        '
        Me.Lbl_Mains_Nm_kW_V1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kW_V1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kW_V1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_kW_V1.Name = "Lbl_Mains_Nm_kW_V1"
        Me.Lbl_Mains_Nm_kW_V1.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kW_V1.TabIndex = 2
        Me.Lbl_Mains_Nm_kW_V1.Text = "P1"
        Me.Lbl_Mains_Nm_kW_V1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_PhtN
        '
        Me.TblLytPnl_Main_PhtN.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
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
        Me.TblLytPnl_Main_PhtPh.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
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
        'TblLytPnl_Main_Q
        '
        Me.TblLytPnl_Main_Q.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_Q.ColumnCount = 4
        Me.TblLytPnl_Main_Q.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Q.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Q.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Q.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Nm_kVAr_Tot, 3, 0)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Val_kVAr_Tot, 3, 1)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Val_kVAr_V3, 2, 1)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Val_kVAr_V2, 1, 1)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Val_kVAr_V1, 0, 1)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Nm_kVAr_V3, 2, 0)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Nm_kVAr_V2, 1, 0)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Nm_kVAr_V1, 0, 0)
        Me.TblLytPnl_Main_Q.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_Q.Location = New System.Drawing.Point(437, 152)
        Me.TblLytPnl_Main_Q.Name = "TblLytPnl_Main_Q"
        Me.TblLytPnl_Main_Q.RowCount = 2
        Me.TblLytPnl_Main_Q.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Q.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Q.Size = New System.Drawing.Size(525, 50)
        Me.TblLytPnl_Main_Q.TabIndex = 7
        '
        'Lbl_Mains_Nm_kVAr_Tot
        '
        Me.Lbl_Mains_Nm_kVAr_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVAr_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kVAr_Tot.Location = New System.Drawing.Point(397, 1)
        Me.Lbl_Mains_Nm_kVAr_Tot.Name = "Lbl_Mains_Nm_kVAr_Tot"
        Me.Lbl_Mains_Nm_kVAr_Tot.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kVAr_Tot.TabIndex = 5
        Me.Lbl_Mains_Nm_kVAr_Tot.Text = "Total"
        Me.Lbl_Mains_Nm_kVAr_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVAr_Tot
        '
        Me.Lbl_Mains_Val_kVAr_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVAr_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_kVAr_Tot.Location = New System.Drawing.Point(397, 25)
        Me.Lbl_Mains_Val_kVAr_Tot.Name = "Lbl_Mains_Val_kVAr_Tot"
        Me.Lbl_Mains_Val_kVAr_Tot.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_kVAr_Tot.TabIndex = 8
        Me.Lbl_Mains_Val_kVAr_Tot.Text = "0.0 kVAr"
        Me.Lbl_Mains_Val_kVAr_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVAr_V3
        '
        Me.Lbl_Mains_Val_kVAr_V3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVAr_V3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_kVAr_V3.Location = New System.Drawing.Point(266, 25)
        Me.Lbl_Mains_Val_kVAr_V3.Name = "Lbl_Mains_Val_kVAr_V3"
        Me.Lbl_Mains_Val_kVAr_V3.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_kVAr_V3.TabIndex = 7
        Me.Lbl_Mains_Val_kVAr_V3.Text = "0.0 kVAr"
        Me.Lbl_Mains_Val_kVAr_V3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVAr_V2
        '
        Me.Lbl_Mains_Val_kVAr_V2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVAr_V2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_kVAr_V2.Location = New System.Drawing.Point(135, 25)
        Me.Lbl_Mains_Val_kVAr_V2.Name = "Lbl_Mains_Val_kVAr_V2"
        Me.Lbl_Mains_Val_kVAr_V2.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_kVAr_V2.TabIndex = 6
        Me.Lbl_Mains_Val_kVAr_V2.Text = "0.0 kVAr"
        Me.Lbl_Mains_Val_kVAr_V2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVAr_V1
        '
        Me.Lbl_Mains_Val_kVAr_V1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVAr_V1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_kVAr_V1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_kVAr_V1.Name = "Lbl_Mains_Val_kVAr_V1"
        Me.Lbl_Mains_Val_kVAr_V1.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_kVAr_V1.TabIndex = 5
        Me.Lbl_Mains_Val_kVAr_V1.Text = "0.0 kVAr"
        Me.Lbl_Mains_Val_kVAr_V1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVAr_V3
        '
        Me.Lbl_Mains_Nm_kVAr_V3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVAr_V3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kVAr_V3.Location = New System.Drawing.Point(266, 1)
        Me.Lbl_Mains_Nm_kVAr_V3.Name = "Lbl_Mains_Nm_kVAr_V3"
        Me.Lbl_Mains_Nm_kVAr_V3.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kVAr_V3.TabIndex = 4
        Me.Lbl_Mains_Nm_kVAr_V3.Text = "Q3"
        Me.Lbl_Mains_Nm_kVAr_V3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVAr_V2
        '
        Me.Lbl_Mains_Nm_kVAr_V2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVAr_V2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kVAr_V2.Location = New System.Drawing.Point(135, 1)
        Me.Lbl_Mains_Nm_kVAr_V2.Name = "Lbl_Mains_Nm_kVAr_V2"
        Me.Lbl_Mains_Nm_kVAr_V2.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kVAr_V2.TabIndex = 3
        Me.Lbl_Mains_Nm_kVAr_V2.Text = "Q2"
        Me.Lbl_Mains_Nm_kVAr_V2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVAr_V1
        '
        Me.Lbl_Mains_Nm_kVAr_V1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVAr_V1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kVAr_V1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_kVAr_V1.Name = "Lbl_Mains_Nm_kVAr_V1"
        Me.Lbl_Mains_Nm_kVAr_V1.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kVAr_V1.TabIndex = 2
        Me.Lbl_Mains_Nm_kVAr_V1.Text = "Q1"
        Me.Lbl_Mains_Nm_kVAr_V1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_S
        '
        Me.TblLytPnl_Main_S.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_S.ColumnCount = 4
        Me.TblLytPnl_Main_S.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_S.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_S.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_S.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Val_kVA_Tot, 3, 1)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Nm_kVA_Tot, 3, 0)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Val_kVA_V3, 2, 1)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Val_kVA_V2, 1, 1)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Val_kVA_V1, 0, 1)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Nm_kVA_V3, 2, 0)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Nm_kVA_V2, 1, 0)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Nm_kVA_V1, 0, 0)
        Me.TblLytPnl_Main_S.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_S.Location = New System.Drawing.Point(437, 252)
        Me.TblLytPnl_Main_S.Name = "TblLytPnl_Main_S"
        Me.TblLytPnl_Main_S.RowCount = 2
        Me.TblLytPnl_Main_S.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_S.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_S.Size = New System.Drawing.Size(525, 50)
        Me.TblLytPnl_Main_S.TabIndex = 4
        '
        'Lbl_Mains_Val_kVA_Tot
        '
        Me.Lbl_Mains_Val_kVA_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVA_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_kVA_Tot.Location = New System.Drawing.Point(397, 25)
        Me.Lbl_Mains_Val_kVA_Tot.Name = "Lbl_Mains_Val_kVA_Tot"
        Me.Lbl_Mains_Val_kVA_Tot.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_kVA_Tot.TabIndex = 6
        Me.Lbl_Mains_Val_kVA_Tot.Text = "0.0 kVA"
        Me.Lbl_Mains_Val_kVA_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVA_Tot
        '
        Me.Lbl_Mains_Nm_kVA_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVA_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kVA_Tot.Location = New System.Drawing.Point(397, 1)
        Me.Lbl_Mains_Nm_kVA_Tot.Name = "Lbl_Mains_Nm_kVA_Tot"
        Me.Lbl_Mains_Nm_kVA_Tot.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kVA_Tot.TabIndex = 7
        Me.Lbl_Mains_Nm_kVA_Tot.Text = "Total"
        Me.Lbl_Mains_Nm_kVA_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVA_V3
        '
        Me.Lbl_Mains_Val_kVA_V3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVA_V3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_kVA_V3.Location = New System.Drawing.Point(266, 25)
        Me.Lbl_Mains_Val_kVA_V3.Name = "Lbl_Mains_Val_kVA_V3"
        Me.Lbl_Mains_Val_kVA_V3.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_kVA_V3.TabIndex = 7
        Me.Lbl_Mains_Val_kVA_V3.Text = "0.0 kVA"
        Me.Lbl_Mains_Val_kVA_V3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVA_V2
        '
        Me.Lbl_Mains_Val_kVA_V2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVA_V2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_kVA_V2.Location = New System.Drawing.Point(135, 25)
        Me.Lbl_Mains_Val_kVA_V2.Name = "Lbl_Mains_Val_kVA_V2"
        Me.Lbl_Mains_Val_kVA_V2.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_kVA_V2.TabIndex = 6
        Me.Lbl_Mains_Val_kVA_V2.Text = "0.0 kVA"
        Me.Lbl_Mains_Val_kVA_V2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVA_V1
        '
        Me.Lbl_Mains_Val_kVA_V1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVA_V1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_kVA_V1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_kVA_V1.Name = "Lbl_Mains_Val_kVA_V1"
        Me.Lbl_Mains_Val_kVA_V1.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_kVA_V1.TabIndex = 5
        Me.Lbl_Mains_Val_kVA_V1.Text = "0.0 kVA"
        Me.Lbl_Mains_Val_kVA_V1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVA_V3
        '
        Me.Lbl_Mains_Nm_kVA_V3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVA_V3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kVA_V3.Location = New System.Drawing.Point(266, 1)
        Me.Lbl_Mains_Nm_kVA_V3.Name = "Lbl_Mains_Nm_kVA_V3"
        Me.Lbl_Mains_Nm_kVA_V3.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kVA_V3.TabIndex = 4
        Me.Lbl_Mains_Nm_kVA_V3.Text = "S3"
        Me.Lbl_Mains_Nm_kVA_V3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVA_V2
        '
        Me.Lbl_Mains_Nm_kVA_V2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVA_V2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kVA_V2.Location = New System.Drawing.Point(135, 1)
        Me.Lbl_Mains_Nm_kVA_V2.Name = "Lbl_Mains_Nm_kVA_V2"
        Me.Lbl_Mains_Nm_kVA_V2.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kVA_V2.TabIndex = 3
        Me.Lbl_Mains_Nm_kVA_V2.Text = "S2"
        Me.Lbl_Mains_Nm_kVA_V2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVA_V1
        '
        Me.Lbl_Mains_Nm_kVA_V1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVA_V1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kVA_V1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_kVA_V1.Name = "Lbl_Mains_Nm_kVA_V1"
        Me.Lbl_Mains_Nm_kVA_V1.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kVA_V1.TabIndex = 2
        Me.Lbl_Mains_Nm_kVA_V1.Text = "S1"
        Me.Lbl_Mains_Nm_kVA_V1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_Cur
        '
        Me.TblLytPnl_Main_Cur.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_Cur.ColumnCount = 3
        Me.TblLytPnl_Main_Cur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_Cur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_Cur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Val_A_I3, 2, 1)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Val_A_I2, 1, 1)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Val_A_I1, 0, 1)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Nm_A_I3, 2, 0)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Nm_A_I2, 1, 0)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Nm_A_I1, 0, 0)
        Me.TblLytPnl_Main_Cur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_Cur.Location = New System.Drawing.Point(19, 252)
        Me.TblLytPnl_Main_Cur.Name = "TblLytPnl_Main_Cur"
        Me.TblLytPnl_Main_Cur.RowCount = 2
        Me.TblLytPnl_Main_Cur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Cur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Cur.Size = New System.Drawing.Size(400, 50)
        Me.TblLytPnl_Main_Cur.TabIndex = 3
        '
        'Lbl_Mains_Val_A_I3
        '
        Me.Lbl_Mains_Val_A_I3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_A_I3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_A_I3.Location = New System.Drawing.Point(270, 25)
        Me.Lbl_Mains_Val_A_I3.Name = "Lbl_Mains_Val_A_I3"
        Me.Lbl_Mains_Val_A_I3.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_A_I3.TabIndex = 7
        Me.Lbl_Mains_Val_A_I3.Text = "0.0 A"
        Me.Lbl_Mains_Val_A_I3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_A_I2
        '
        Me.Lbl_Mains_Val_A_I2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_A_I2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_A_I2.Location = New System.Drawing.Point(137, 25)
        Me.Lbl_Mains_Val_A_I2.Name = "Lbl_Mains_Val_A_I2"
        Me.Lbl_Mains_Val_A_I2.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_A_I2.TabIndex = 6
        Me.Lbl_Mains_Val_A_I2.Text = "0.0 A"
        Me.Lbl_Mains_Val_A_I2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_A_I1
        '
        Me.Lbl_Mains_Val_A_I1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_A_I1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_A_I1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_A_I1.Name = "Lbl_Mains_Val_A_I1"
        Me.Lbl_Mains_Val_A_I1.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_A_I1.TabIndex = 5
        Me.Lbl_Mains_Val_A_I1.Text = "0.0 A"
        Me.Lbl_Mains_Val_A_I1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_I3
        '
        Me.Lbl_Mains_Nm_A_I3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_A_I3.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_A_I3.Location = New System.Drawing.Point(270, 1)
        Me.Lbl_Mains_Nm_A_I3.Name = "Lbl_Mains_Nm_A_I3"
        Me.Lbl_Mains_Nm_A_I3.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_A_I3.TabIndex = 4
        Me.Lbl_Mains_Nm_A_I3.Text = "I3"
        Me.Lbl_Mains_Nm_A_I3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_I2
        '
        Me.Lbl_Mains_Nm_A_I2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_A_I2.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_A_I2.Location = New System.Drawing.Point(137, 1)
        Me.Lbl_Mains_Nm_A_I2.Name = "Lbl_Mains_Nm_A_I2"
        Me.Lbl_Mains_Nm_A_I2.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_A_I2.TabIndex = 3
        Me.Lbl_Mains_Nm_A_I2.Text = "I2"
        Me.Lbl_Mains_Nm_A_I2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_I1
        '
        Me.Lbl_Mains_Nm_A_I1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_A_I1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_A_I1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_A_I1.Name = "Lbl_Mains_Nm_A_I1"
        Me.Lbl_Mains_Nm_A_I1.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_A_I1.TabIndex = 2
        Me.Lbl_Mains_Nm_A_I1.Text = "I1"
        Me.Lbl_Mains_Nm_A_I1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_Pf
        '
        Me.TblLytPnl_Main_Pf.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_Pf.ColumnCount = 4
        Me.TblLytPnl_Main_Pf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Pf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Pf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Pf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Nm_Pf_V3, 2, 0)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Nm_Pf_V1, 0, 0)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Nm_Pf_V2, 1, 0)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Nm_Pf_Tot, 3, 0)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Val_Pf_V1, 0, 1)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Val_Pf_V2, 1, 1)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Val_Pf_Tot, 3, 1)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Val_Pf_V3, 2, 1)
        Me.TblLytPnl_Main_Pf.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_Pf.Location = New System.Drawing.Point(437, 352)
        Me.TblLytPnl_Main_Pf.Name = "TblLytPnl_Main_Pf"
        Me.TblLytPnl_Main_Pf.RowCount = 2
        Me.TblLytPnl_Main_Pf.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Pf.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Pf.Size = New System.Drawing.Size(525, 50)
        Me.TblLytPnl_Main_Pf.TabIndex = 6
        '
        'Lbl_Mains_Nm_Pf_V3
        '
        Me.Lbl_Mains_Nm_Pf_V3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_Pf_V3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_Pf_V3.Location = New System.Drawing.Point(266, 1)
        Me.Lbl_Mains_Nm_Pf_V3.Name = "Lbl_Mains_Nm_Pf_V3"
        Me.Lbl_Mains_Nm_Pf_V3.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_Pf_V3.TabIndex = 11
        Me.Lbl_Mains_Nm_Pf_V3.Text = "Pf 3"
        Me.Lbl_Mains_Nm_Pf_V3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_Pf_V1
        '
        Me.Lbl_Mains_Nm_Pf_V1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_Pf_V1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_Pf_V1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_Pf_V1.Name = "Lbl_Mains_Nm_Pf_V1"
        Me.Lbl_Mains_Nm_Pf_V1.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_Pf_V1.TabIndex = 8
        Me.Lbl_Mains_Nm_Pf_V1.Text = "Pf 1"
        Me.Lbl_Mains_Nm_Pf_V1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_Pf_V2
        '
        Me.Lbl_Mains_Nm_Pf_V2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_Pf_V2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_Pf_V2.Location = New System.Drawing.Point(135, 1)
        Me.Lbl_Mains_Nm_Pf_V2.Name = "Lbl_Mains_Nm_Pf_V2"
        Me.Lbl_Mains_Nm_Pf_V2.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_Pf_V2.TabIndex = 9
        Me.Lbl_Mains_Nm_Pf_V2.Text = "Pf 2"
        Me.Lbl_Mains_Nm_Pf_V2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_Pf_Tot
        '
        Me.Lbl_Mains_Nm_Pf_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_Pf_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_Pf_Tot.Location = New System.Drawing.Point(397, 1)
        Me.Lbl_Mains_Nm_Pf_Tot.Name = "Lbl_Mains_Nm_Pf_Tot"
        Me.Lbl_Mains_Nm_Pf_Tot.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_Pf_Tot.TabIndex = 4
        Me.Lbl_Mains_Nm_Pf_Tot.Text = "Total"
        Me.Lbl_Mains_Nm_Pf_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_Pf_V1
        '
        Me.Lbl_Mains_Val_Pf_V1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_Pf_V1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_Pf_V1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_Pf_V1.Name = "Lbl_Mains_Val_Pf_V1"
        Me.Lbl_Mains_Val_Pf_V1.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_Pf_V1.TabIndex = 5
        Me.Lbl_Mains_Val_Pf_V1.Text = "0.00"
        Me.Lbl_Mains_Val_Pf_V1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_Pf_V2
        '
        Me.Lbl_Mains_Val_Pf_V2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_Pf_V2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_Pf_V2.Location = New System.Drawing.Point(135, 25)
        Me.Lbl_Mains_Val_Pf_V2.Name = "Lbl_Mains_Val_Pf_V2"
        Me.Lbl_Mains_Val_Pf_V2.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_Pf_V2.TabIndex = 6
        Me.Lbl_Mains_Val_Pf_V2.Text = "0.00"
        Me.Lbl_Mains_Val_Pf_V2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_Pf_Tot
        '
        Me.Lbl_Mains_Val_Pf_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_Pf_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_Pf_Tot.Location = New System.Drawing.Point(397, 25)
        Me.Lbl_Mains_Val_Pf_Tot.Name = "Lbl_Mains_Val_Pf_Tot"
        Me.Lbl_Mains_Val_Pf_Tot.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_Pf_Tot.TabIndex = 8
        Me.Lbl_Mains_Val_Pf_Tot.Text = "0.00"
        Me.Lbl_Mains_Val_Pf_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_Pf_V3
        '
        Me.Lbl_Mains_Val_Pf_V3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_Pf_V3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_Pf_V3.Location = New System.Drawing.Point(266, 25)
        Me.Lbl_Mains_Val_Pf_V3.Name = "Lbl_Mains_Val_Pf_V3"
        Me.Lbl_Mains_Val_Pf_V3.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_Pf_V3.TabIndex = 7
        Me.Lbl_Mains_Val_Pf_V3.Text = "0.00"
        Me.Lbl_Mains_Val_Pf_V3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_FrqNCur
        '
        Me.TblLytPnl_Main_FrqNCur.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_FrqNCur.ColumnCount = 2
        Me.TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Nm_Hz_NA, 0, 0)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Nm_A_NCur, 1, 0)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Val_Hz_NA, 0, 1)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Val_A_NCur, 1, 1)
        Me.TblLytPnl_Main_FrqNCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_FrqNCur.Location = New System.Drawing.Point(19, 352)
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
        Me.Lbl_Mains_Nm_Hz_NA.Size = New System.Drawing.Size(192, 23)
        Me.Lbl_Mains_Nm_Hz_NA.TabIndex = 2
        Me.Lbl_Mains_Nm_Hz_NA.Text = "Frequency"
        Me.Lbl_Mains_Nm_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_NCur
        '
        Me.Lbl_Mains_Nm_A_NCur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_A_NCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_A_NCur.Location = New System.Drawing.Point(203, 1)
        Me.Lbl_Mains_Nm_A_NCur.Name = "Lbl_Mains_Nm_A_NCur"
        Me.Lbl_Mains_Nm_A_NCur.Size = New System.Drawing.Size(193, 23)
        Me.Lbl_Mains_Nm_A_NCur.TabIndex = 3
        Me.Lbl_Mains_Nm_A_NCur.Text = "Neutral Curr."
        Me.Lbl_Mains_Nm_A_NCur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_Hz_NA
        '
        Me.Lbl_Mains_Val_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_Hz_NA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_Hz_NA.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_Hz_NA.Name = "Lbl_Mains_Val_Hz_NA"
        Me.Lbl_Mains_Val_Hz_NA.Size = New System.Drawing.Size(192, 24)
        Me.Lbl_Mains_Val_Hz_NA.TabIndex = 9
        Me.Lbl_Mains_Val_Hz_NA.Text = "0.0 Hz"
        Me.Lbl_Mains_Val_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_A_NCur
        '
        Me.Lbl_Mains_Val_A_NCur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_A_NCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_A_NCur.Location = New System.Drawing.Point(203, 25)
        Me.Lbl_Mains_Val_A_NCur.Name = "Lbl_Mains_Val_A_NCur"
        Me.Lbl_Mains_Val_A_NCur.Size = New System.Drawing.Size(193, 24)
        Me.Lbl_Mains_Val_A_NCur.TabIndex = 10
        Me.Lbl_Mains_Val_A_NCur.Text = "0.0 A"
        Me.Lbl_Mains_Val_A_NCur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_Pf
        '
        Me.Lbl_Mains_Cap_Pf.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Mains_Cap_Pf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_Pf.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_Pf.Location = New System.Drawing.Point(437, 322)
        Me.Lbl_Mains_Cap_Pf.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_Pf.Name = "Lbl_Mains_Cap_Pf"
        Me.Lbl_Mains_Cap_Pf.Size = New System.Drawing.Size(525, 25)
        Me.Lbl_Mains_Cap_Pf.TabIndex = 15
        Me.Lbl_Mains_Cap_Pf.Text = "Power Factor"
        Me.Lbl_Mains_Cap_Pf.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_FrqNCur
        '
        Me.Lbl_Mains_Cap_FrqNCur.BackColor = System.Drawing.Color.LightSlateGray
        Me.Lbl_Mains_Cap_FrqNCur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_FrqNCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_FrqNCur.Location = New System.Drawing.Point(19, 322)
        Me.Lbl_Mains_Cap_FrqNCur.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_FrqNCur.Name = "Lbl_Mains_Cap_FrqNCur"
        Me.Lbl_Mains_Cap_FrqNCur.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Mains_Cap_FrqNCur.TabIndex = 18
        Me.Lbl_Mains_Cap_FrqNCur.Text = "Frequency / Neutral Current"
        Me.Lbl_Mains_Cap_FrqNCur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_Cur
        '
        Me.Lbl_Mains_Cap_Cur.BackColor = System.Drawing.Color.DarkKhaki
        Me.Lbl_Mains_Cap_Cur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_Cur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_Cur.Location = New System.Drawing.Point(19, 222)
        Me.Lbl_Mains_Cap_Cur.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_Cur.Name = "Lbl_Mains_Cap_Cur"
        Me.Lbl_Mains_Cap_Cur.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Mains_Cap_Cur.TabIndex = 17
        Me.Lbl_Mains_Cap_Cur.Text = "Currents"
        Me.Lbl_Mains_Cap_Cur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_S
        '
        Me.Lbl_Mains_Cap_S.BackColor = System.Drawing.Color.YellowGreen
        Me.Lbl_Mains_Cap_S.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    End Sub

End Class
End Namespace
