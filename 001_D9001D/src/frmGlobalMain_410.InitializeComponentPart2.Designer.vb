Namespace D9001D
Partial Class frmGlobalMain_410
    Inherits System.Windows.Forms.Form

    'The Windows Form Designer can be used to modify this form.  Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        'Mains Active Power : Variables and Captions
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Nm_kW_V1.Dock = DockStyle.Fill
        Lbl_Mains_Nm_kW_V1.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_kW_V1.Location = New Point(4, 1)
        Lbl_Mains_Nm_kW_V1.Name = "Lbl_Mains_Nm_kW_V1"
        Lbl_Mains_Nm_kW_V1.Size = New Size(124, 23)
        Lbl_Mains_Nm_kW_V1.TabIndex = 2
        Lbl_Mains_Nm_kW_V1.Text = "P1"
        Lbl_Mains_Nm_kW_V1.TextAlign = ContentAlignment.MiddleCenter

        'Mains Reactive Power : Variables and Captions
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        TblLytPnl_Main_Q.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single
        TblLytPnl_Main_Q.ColumnCount = 4
        TblLytPnl_Main_Q.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        TblLytPnl_Main_Q.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        TblLytPnl_Main_Q.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        TblLytPnl_Main_Q.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        TblLytPnl_Main_Q.Controls.Add(Lbl_Mains_Nm_kVAr_Tot, 3, 0)
        TblLytPnl_Main_Q.Controls.Add(Lbl_Mains_Val_kVAr_Tot, 3, 1)
        TblLytPnl_Main_Q.Controls.Add(Lbl_Mains_Val_kVAr_V3, 2, 1)
        TblLytPnl_Main_Q.Controls.Add(Lbl_Mains_Val_kVAr_V2, 1, 1)
        TblLytPnl_Main_Q.Controls.Add(Lbl_Mains_Val_kVAr_V1, 0, 1)
        TblLytPnl_Main_Q.Controls.Add(Lbl_Mains_Nm_kVAr_V3, 2, 0)
        TblLytPnl_Main_Q.Controls.Add(Lbl_Mains_Nm_kVAr_V2, 1, 0)
        TblLytPnl_Main_Q.Controls.Add(Lbl_Mains_Nm_kVAr_V1, 0, 0)
        TblLytPnl_Main_Q.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TblLytPnl_Main_Q.Location = New Point(437, 152)
        TblLytPnl_Main_Q.Name = "TblLytPnl_Main_Q"
        TblLytPnl_Main_Q.RowCount = 2
        TblLytPnl_Main_Q.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        TblLytPnl_Main_Q.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        TblLytPnl_Main_Q.Size = New Size(525, 50)
        TblLytPnl_Main_Q.TabIndex = 23
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Nm_kVAr_Tot.Dock = DockStyle.Fill
        Lbl_Mains_Nm_kVAr_Tot.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_kVAr_Tot.Location = New Point(397, 1)
        Lbl_Mains_Nm_kVAr_Tot.Name = "Lbl_Mains_Nm_kVAr_Tot"
        Lbl_Mains_Nm_kVAr_Tot.Size = New Size(124, 23)
        Lbl_Mains_Nm_kVAr_Tot.TabIndex = 5
        Lbl_Mains_Nm_kVAr_Tot.Text = "Total"
        Lbl_Mains_Nm_kVAr_Tot.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Val_kVAr_Tot.Dock = DockStyle.Fill
        Lbl_Mains_Val_kVAr_Tot.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_kVAr_Tot.Location = New Point(397, 25)
        Lbl_Mains_Val_kVAr_Tot.Name = "Lbl_Mains_Val_kVAr_Tot"
        Lbl_Mains_Val_kVAr_Tot.Size = New Size(124, 24)
        Lbl_Mains_Val_kVAr_Tot.TabIndex = 8
        Lbl_Mains_Val_kVAr_Tot.Text = "0.0 kVAr"
        Lbl_Mains_Val_kVAr_Tot.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Val_kVAr_V3.Dock = DockStyle.Fill
        Lbl_Mains_Val_kVAr_V3.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_kVAr_V3.Location = New Point(266, 25)
        Lbl_Mains_Val_kVAr_V3.Name = "Lbl_Mains_Val_kVAr_V3"
        Lbl_Mains_Val_kVAr_V3.Size = New Size(124, 24)
        Lbl_Mains_Val_kVAr_V3.TabIndex = 7
        Lbl_Mains_Val_kVAr_V3.Text = "0.0 kVAr"
        Lbl_Mains_Val_kVAr_V3.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Val_kVAr_V2.Dock = DockStyle.Fill
        Lbl_Mains_Val_kVAr_V2.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_kVAr_V2.Location = New Point(135, 25)
        Lbl_Mains_Val_kVAr_V2.Name = "Lbl_Mains_Val_kVAr_V2"
        Lbl_Mains_Val_kVAr_V2.Size = New Size(124, 24)
        Lbl_Mains_Val_kVAr_V2.TabIndex = 6
        Lbl_Mains_Val_kVAr_V2.Text = "0.0 kVAr"
        Lbl_Mains_Val_kVAr_V2.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Val_kVAr_V1.Dock = DockStyle.Fill
        Lbl_Mains_Val_kVAr_V1.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_kVAr_V1.Location = New Point(4, 25)
        Lbl_Mains_Val_kVAr_V1.Name = "Lbl_Mains_Val_kVAr_V1"
        Lbl_Mains_Val_kVAr_V1.Size = New Size(124, 24)
        Lbl_Mains_Val_kVAr_V1.TabIndex = 5
        Lbl_Mains_Val_kVAr_V1.Text = "0.0 kVAr"
        Lbl_Mains_Val_kVAr_V1.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Nm_kVAr_V3.Dock = DockStyle.Fill
        Lbl_Mains_Nm_kVAr_V3.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_kVAr_V3.Location = New Point(266, 1)
        Lbl_Mains_Nm_kVAr_V3.Name = "Lbl_Mains_Nm_kVAr_V3"
        Lbl_Mains_Nm_kVAr_V3.Size = New Size(124, 23)
        Lbl_Mains_Nm_kVAr_V3.TabIndex = 4
        Lbl_Mains_Nm_kVAr_V3.Text = "Q3"
        Lbl_Mains_Nm_kVAr_V3.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Nm_kVAr_V2.Dock = DockStyle.Fill
        Lbl_Mains_Nm_kVAr_V2.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_kVAr_V2.Location = New Point(135, 1)
        Lbl_Mains_Nm_kVAr_V2.Name = "Lbl_Mains_Nm_kVAr_V2"
        Lbl_Mains_Nm_kVAr_V2.Size = New Size(124, 23)
        Lbl_Mains_Nm_kVAr_V2.TabIndex = 3
        Lbl_Mains_Nm_kVAr_V2.Text = "Q2"
        Lbl_Mains_Nm_kVAr_V2.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Nm_kVAr_V1.Dock = DockStyle.Fill
        Lbl_Mains_Nm_kVAr_V1.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_kVAr_V1.Location = New Point(4, 1)
        Lbl_Mains_Nm_kVAr_V1.Name = "Lbl_Mains_Nm_kVAr_V1"
        Lbl_Mains_Nm_kVAr_V1.Size = New Size(124, 23)
        Lbl_Mains_Nm_kVAr_V1.TabIndex = 2
        Lbl_Mains_Nm_kVAr_V1.Text = "Q1"
        Lbl_Mains_Nm_kVAr_V1.TextAlign = ContentAlignment.MiddleCenter

        'Mains Apparent Power : Variables and Captions
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        TblLytPnl_Main_S.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single
        TblLytPnl_Main_S.ColumnCount = 4
        TblLytPnl_Main_S.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        TblLytPnl_Main_S.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        TblLytPnl_Main_S.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        TblLytPnl_Main_S.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        TblLytPnl_Main_S.Controls.Add(Lbl_Mains_Val_kVA_Tot, 3, 1)
        TblLytPnl_Main_S.Controls.Add(Lbl_Mains_Nm_kVA_Tot, 3, 0)
        TblLytPnl_Main_S.Controls.Add(Lbl_Mains_Val_kVA_V3, 2, 1)
        TblLytPnl_Main_S.Controls.Add(Lbl_Mains_Val_kVA_V2, 1, 1)
        TblLytPnl_Main_S.Controls.Add(Lbl_Mains_Val_kVA_V1, 0, 1)
        TblLytPnl_Main_S.Controls.Add(Lbl_Mains_Nm_kVA_V3, 2, 0)
        TblLytPnl_Main_S.Controls.Add(Lbl_Mains_Nm_kVA_V2, 1, 0)
        TblLytPnl_Main_S.Controls.Add(Lbl_Mains_Nm_kVA_V1, 0, 0)
        TblLytPnl_Main_S.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TblLytPnl_Main_S.Location = New Point(437, 252)
        TblLytPnl_Main_S.Name = "TblLytPnl_Main_S"
        TblLytPnl_Main_S.RowCount = 2
        TblLytPnl_Main_S.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        TblLytPnl_Main_S.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        TblLytPnl_Main_S.Size = New Size(525, 50)
        TblLytPnl_Main_S.TabIndex = 21
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Val_kVA_Tot.Dock = DockStyle.Fill
        Lbl_Mains_Val_kVA_Tot.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_kVA_Tot.Location = New Point(397, 25)
        Lbl_Mains_Val_kVA_Tot.Name = "Lbl_Mains_Val_kVA_Tot"
        Lbl_Mains_Val_kVA_Tot.Size = New Size(124, 24)
        Lbl_Mains_Val_kVA_Tot.TabIndex = 6
        Lbl_Mains_Val_kVA_Tot.Text = "0.0 kVA"
        Lbl_Mains_Val_kVA_Tot.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Nm_kVA_Tot.Dock = DockStyle.Fill
        Lbl_Mains_Nm_kVA_Tot.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_kVA_Tot.Location = New Point(397, 1)
        Lbl_Mains_Nm_kVA_Tot.Name = "Lbl_Mains_Nm_kVA_Tot"
        Lbl_Mains_Nm_kVA_Tot.Size = New Size(124, 23)
        Lbl_Mains_Nm_kVA_Tot.TabIndex = 7
        Lbl_Mains_Nm_kVA_Tot.Text = "Total"
        Lbl_Mains_Nm_kVA_Tot.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Val_kVA_V3.Dock = DockStyle.Fill
        Lbl_Mains_Val_kVA_V3.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_kVA_V3.Location = New Point(266, 25)
        Lbl_Mains_Val_kVA_V3.Name = "Lbl_Mains_Val_kVA_V3"
        Lbl_Mains_Val_kVA_V3.Size = New Size(124, 24)
        Lbl_Mains_Val_kVA_V3.TabIndex = 7
        Lbl_Mains_Val_kVA_V3.Text = "0.0 kVA"
        Lbl_Mains_Val_kVA_V3.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Val_kVA_V2.Dock = DockStyle.Fill
        Lbl_Mains_Val_kVA_V2.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_kVA_V2.Location = New Point(135, 25)
        Lbl_Mains_Val_kVA_V2.Name = "Lbl_Mains_Val_kVA_V2"
        Lbl_Mains_Val_kVA_V2.Size = New Size(124, 24)
        Lbl_Mains_Val_kVA_V2.TabIndex = 6
        Lbl_Mains_Val_kVA_V2.Text = "0.0 kVA"
        Lbl_Mains_Val_kVA_V2.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Val_kVA_V1.Dock = DockStyle.Fill
        Lbl_Mains_Val_kVA_V1.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_kVA_V1.Location = New Point(4, 25)
        Lbl_Mains_Val_kVA_V1.Name = "Lbl_Mains_Val_kVA_V1"
        Lbl_Mains_Val_kVA_V1.Size = New Size(124, 24)
        Lbl_Mains_Val_kVA_V1.TabIndex = 5
        Lbl_Mains_Val_kVA_V1.Text = "0.0 kVA"
        Lbl_Mains_Val_kVA_V1.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Nm_kVA_V3.Dock = DockStyle.Fill
        Lbl_Mains_Nm_kVA_V3.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_kVA_V3.Location = New Point(266, 1)
        Lbl_Mains_Nm_kVA_V3.Name = "Lbl_Mains_Nm_kVA_V3"
        Lbl_Mains_Nm_kVA_V3.Size = New Size(124, 23)
        Lbl_Mains_Nm_kVA_V3.TabIndex = 4
        Lbl_Mains_Nm_kVA_V3.Text = "S3"
        Lbl_Mains_Nm_kVA_V3.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Nm_kVA_V2.Dock = DockStyle.Fill
        Lbl_Mains_Nm_kVA_V2.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_kVA_V2.Location = New Point(135, 1)
        Lbl_Mains_Nm_kVA_V2.Name = "Lbl_Mains_Nm_kVA_V2"
        Lbl_Mains_Nm_kVA_V2.Size = New Size(124, 23)
        Lbl_Mains_Nm_kVA_V2.TabIndex = 3
        Lbl_Mains_Nm_kVA_V2.Text = "S2"
        Lbl_Mains_Nm_kVA_V2.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Nm_kVA_V1.Dock = DockStyle.Fill
        Lbl_Mains_Nm_kVA_V1.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_kVA_V1.Location = New Point(4, 1)
        Lbl_Mains_Nm_kVA_V1.Name = "Lbl_Mains_Nm_kVA_V1"
        Lbl_Mains_Nm_kVA_V1.Size = New Size(124, 23)
        Lbl_Mains_Nm_kVA_V1.TabIndex = 2
        Lbl_Mains_Nm_kVA_V1.Text = "S1"
        Lbl_Mains_Nm_kVA_V1.TextAlign = ContentAlignment.MiddleCenter

        'Mains Power Factor : Variables and Captions
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        TblLytPnl_Main_Pf.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single
        TblLytPnl_Main_Pf.ColumnCount = 4
        TblLytPnl_Main_Pf.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        TblLytPnl_Main_Pf.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        TblLytPnl_Main_Pf.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        TblLytPnl_Main_Pf.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        TblLytPnl_Main_Pf.Controls.Add(Lbl_Mains_Nm_Pf_V3, 2, 0)
        TblLytPnl_Main_Pf.Controls.Add(Lbl_Mains_Nm_Pf_V1, 0, 0)
        TblLytPnl_Main_Pf.Controls.Add(Lbl_Mains_Nm_Pf_V2, 1, 0)
        TblLytPnl_Main_Pf.Controls.Add(Lbl_Mains_Nm_Pf_Tot, 3, 0)
        TblLytPnl_Main_Pf.Controls.Add(Lbl_Mains_Val_Pf_V1, 0, 1)
        TblLytPnl_Main_Pf.Controls.Add(Lbl_Mains_Val_Pf_V2, 1, 1)
        TblLytPnl_Main_Pf.Controls.Add(Lbl_Mains_Val_Pf_Tot, 3, 1)
        TblLytPnl_Main_Pf.Controls.Add(Lbl_Mains_Val_Pf_V3, 2, 1)
        TblLytPnl_Main_Pf.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TblLytPnl_Main_Pf.Location = New Point(437, 352)
        TblLytPnl_Main_Pf.Name = "TblLytPnl_Main_Pf"
        TblLytPnl_Main_Pf.RowCount = 2
        TblLytPnl_Main_Pf.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        TblLytPnl_Main_Pf.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        TblLytPnl_Main_Pf.Size = New Size(525, 50)
        TblLytPnl_Main_Pf.TabIndex = 22
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Nm_Pf_V3.Dock = DockStyle.Fill
        Lbl_Mains_Nm_Pf_V3.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_Pf_V3.Location = New Point(266, 1)
        Lbl_Mains_Nm_Pf_V3.Name = "Lbl_Mains_Nm_Pf_V3"
        Lbl_Mains_Nm_Pf_V3.Size = New Size(124, 23)
        Lbl_Mains_Nm_Pf_V3.TabIndex = 11
        Lbl_Mains_Nm_Pf_V3.Text = "Pf 3"
        Lbl_Mains_Nm_Pf_V3.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Nm_Pf_V1.Dock = DockStyle.Fill
        Lbl_Mains_Nm_Pf_V1.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_Pf_V1.Location = New Point(4, 1)
        Lbl_Mains_Nm_Pf_V1.Name = "Lbl_Mains_Nm_Pf_V1"
        Lbl_Mains_Nm_Pf_V1.Size = New Size(124, 23)
        Lbl_Mains_Nm_Pf_V1.TabIndex = 8
        Lbl_Mains_Nm_Pf_V1.Text = "Pf 1"
        Lbl_Mains_Nm_Pf_V1.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Nm_Pf_V2.Dock = DockStyle.Fill
        Lbl_Mains_Nm_Pf_V2.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_Pf_V2.Location = New Point(135, 1)
        Lbl_Mains_Nm_Pf_V2.Name = "Lbl_Mains_Nm_Pf_V2"
        Lbl_Mains_Nm_Pf_V2.Size = New Size(124, 23)
        Lbl_Mains_Nm_Pf_V2.TabIndex = 9
        Lbl_Mains_Nm_Pf_V2.Text = "Pf 2"
        Lbl_Mains_Nm_Pf_V2.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Nm_Pf_Tot.Dock = DockStyle.Fill
        Lbl_Mains_Nm_Pf_Tot.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_Pf_Tot.Location = New Point(397, 1)
        Lbl_Mains_Nm_Pf_Tot.Name = "Lbl_Mains_Nm_Pf_Tot"
        Lbl_Mains_Nm_Pf_Tot.Size = New Size(124, 23)
        Lbl_Mains_Nm_Pf_Tot.TabIndex = 4
        Lbl_Mains_Nm_Pf_Tot.Text = "Total"
        Lbl_Mains_Nm_Pf_Tot.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Val_Pf_V1.Dock = DockStyle.Fill
        Lbl_Mains_Val_Pf_V1.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_Pf_V1.Location = New Point(4, 25)
        Lbl_Mains_Val_Pf_V1.Name = "Lbl_Mains_Val_Pf_V1"
        Lbl_Mains_Val_Pf_V1.Size = New Size(124, 24)
        Lbl_Mains_Val_Pf_V1.TabIndex = 5
        Lbl_Mains_Val_Pf_V1.Text = "0.00"
        Lbl_Mains_Val_Pf_V1.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Val_Pf_V2.Dock = DockStyle.Fill
        Lbl_Mains_Val_Pf_V2.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_Pf_V2.Location = New Point(135, 25)
        Lbl_Mains_Val_Pf_V2.Name = "Lbl_Mains_Val_Pf_V2"
        Lbl_Mains_Val_Pf_V2.Size = New Size(124, 24)
        Lbl_Mains_Val_Pf_V2.TabIndex = 6
        Lbl_Mains_Val_Pf_V2.Text = "0.00"
        Lbl_Mains_Val_Pf_V2.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Val_Pf_Tot.Dock = DockStyle.Fill
        Lbl_Mains_Val_Pf_Tot.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_Pf_Tot.Location = New Point(397, 25)
        Lbl_Mains_Val_Pf_Tot.Name = "Lbl_Mains_Val_Pf_Tot"
        Lbl_Mains_Val_Pf_Tot.Size = New Size(124, 24)
        Lbl_Mains_Val_Pf_Tot.TabIndex = 8
        Lbl_Mains_Val_Pf_Tot.Text = "0.00"
        Lbl_Mains_Val_Pf_Tot.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Val_Pf_V3.Dock = DockStyle.Fill
        Lbl_Mains_Val_Pf_V3.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_Pf_V3.Location = New Point(266, 25)
        Lbl_Mains_Val_Pf_V3.Name = "Lbl_Mains_Val_Pf_V3"
        Lbl_Mains_Val_Pf_V3.Size = New Size(124, 24)
        Lbl_Mains_Val_Pf_V3.TabIndex = 7
        Lbl_Mains_Val_Pf_V3.Text = "0.00"
        Lbl_Mains_Val_Pf_V3.TextAlign = ContentAlignment.MiddleCenter

        'Mains Power Captions
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Cap_Pf.BackColor = Color.CornflowerBlue
        Lbl_Mains_Cap_Pf.BorderStyle = BorderStyle.FixedSingle
        Lbl_Mains_Cap_Pf.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Cap_Pf.Location = New Point(437, 322)
        Lbl_Mains_Cap_Pf.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Mains_Cap_Pf.Name = "Lbl_Mains_Cap_Pf"
        Lbl_Mains_Cap_Pf.Size = New Size(525, 25)
        Lbl_Mains_Cap_Pf.TabIndex = 28
        Lbl_Mains_Cap_Pf.Text = "Power Factor"
        Lbl_Mains_Cap_Pf.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Cap_S.BackColor = Color.YellowGreen
        Lbl_Mains_Cap_S.BorderStyle = BorderStyle.FixedSingle
        Lbl_Mains_Cap_S.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Cap_S.Location = New Point(437, 222)
        Lbl_Mains_Cap_S.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Mains_Cap_S.Name = "Lbl_Mains_Cap_S"
        Lbl_Mains_Cap_S.Size = New Size(525, 25)
        Lbl_Mains_Cap_S.TabIndex = 26
        Lbl_Mains_Cap_S.Text = "Apparent  Power (S)"
        Lbl_Mains_Cap_S.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Cap_Q.BackColor = Color.YellowGreen
        Lbl_Mains_Cap_Q.BorderStyle = BorderStyle.FixedSingle
        Lbl_Mains_Cap_Q.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Cap_Q.Location = New Point(437, 122)
        Lbl_Mains_Cap_Q.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Mains_Cap_Q.Name = "Lbl_Mains_Cap_Q"
        Lbl_Mains_Cap_Q.Size = New Size(525, 25)
        Lbl_Mains_Cap_Q.TabIndex = 25
        Lbl_Mains_Cap_Q.Text = "Reactive Power (Q)"
        Lbl_Mains_Cap_Q.TextAlign = ContentAlignment.MiddleCenter
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Lbl_Mains_Cap_P.BackColor = Color.YellowGreen
        Lbl_Mains_Cap_P.BorderStyle = BorderStyle.FixedSingle
        Lbl_Mains_Cap_P.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Cap_P.Location = New Point(437, 22)
        Lbl_Mains_Cap_P.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Mains_Cap_P.Name = "Lbl_Mains_Cap_P"
        Lbl_Mains_Cap_P.Size = New Size(525, 25)
        Lbl_Mains_Cap_P.TabIndex = 27
        Lbl_Mains_Cap_P.Text = "Active Power (P)"
        Lbl_Mains_Cap_P.TextAlign = ContentAlignment.MiddleCenter

        'Mains Currents: Variables and Captions
        TblLytPnl_Main_Cur.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single
        TblLytPnl_Main_Cur.ColumnCount = 3
        TblLytPnl_Main_Cur.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33333!))
        TblLytPnl_Main_Cur.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33333!))
        TblLytPnl_Main_Cur.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33333!))
        TblLytPnl_Main_Cur.Controls.Add(Lbl_Mains_Val_A_I3, 2, 1)
        TblLytPnl_Main_Cur.Controls.Add(Lbl_Mains_Val_A_I2, 1, 1)
        TblLytPnl_Main_Cur.Controls.Add(Lbl_Mains_Val_A_I1, 0, 1)
        TblLytPnl_Main_Cur.Controls.Add(Lbl_Mains_Nm_A_I3, 2, 0)
        TblLytPnl_Main_Cur.Controls.Add(Lbl_Mains_Nm_A_I2, 1, 0)
        TblLytPnl_Main_Cur.Controls.Add(Lbl_Mains_Nm_A_I1, 0, 0)
        TblLytPnl_Main_Cur.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TblLytPnl_Main_Cur.Location = New Point(19, 252)
        TblLytPnl_Main_Cur.Name = "TblLytPnl_Main_Cur"
        TblLytPnl_Main_Cur.RowCount = 2
        TblLytPnl_Main_Cur.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        TblLytPnl_Main_Cur.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        TblLytPnl_Main_Cur.Size = New Size(400, 50)
        TblLytPnl_Main_Cur.TabIndex = 20
        '
        'Lbl_Mains_Val_A_I3
        '
        Lbl_Mains_Val_A_I3.Dock = DockStyle.Fill
        Lbl_Mains_Val_A_I3.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_A_I3.Location = New Point(270, 25)
        Lbl_Mains_Val_A_I3.Name = "Lbl_Mains_Val_A_I3"
        Lbl_Mains_Val_A_I3.Size = New Size(126, 24)
        Lbl_Mains_Val_A_I3.TabIndex = 7
        Lbl_Mains_Val_A_I3.Text = "0.0 A"
        Lbl_Mains_Val_A_I3.TextAlign = ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_A_I2
        '
        Lbl_Mains_Val_A_I2.Dock = DockStyle.Fill
        Lbl_Mains_Val_A_I2.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_A_I2.Location = New Point(137, 25)
        Lbl_Mains_Val_A_I2.Name = "Lbl_Mains_Val_A_I2"
        Lbl_Mains_Val_A_I2.Size = New Size(126, 24)
        Lbl_Mains_Val_A_I2.TabIndex = 6
        Lbl_Mains_Val_A_I2.Text = "0.0 A"
        Lbl_Mains_Val_A_I2.TextAlign = ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_A_I1
        '
        Lbl_Mains_Val_A_I1.Dock = DockStyle.Fill
        Lbl_Mains_Val_A_I1.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_A_I1.Location = New Point(4, 25)
        Lbl_Mains_Val_A_I1.Name = "Lbl_Mains_Val_A_I1"
        Lbl_Mains_Val_A_I1.Size = New Size(126, 24)
        Lbl_Mains_Val_A_I1.TabIndex = 5
        Lbl_Mains_Val_A_I1.Text = "0.0 A"
        Lbl_Mains_Val_A_I1.TextAlign = ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_I3
        '
        Lbl_Mains_Nm_A_I3.Dock = DockStyle.Fill
        Lbl_Mains_Nm_A_I3.Font = New Font("Courier New", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_A_I3.Location = New Point(270, 1)
        Lbl_Mains_Nm_A_I3.Name = "Lbl_Mains_Nm_A_I3"
        Lbl_Mains_Nm_A_I3.Size = New Size(126, 23)
        Lbl_Mains_Nm_A_I3.TabIndex = 4
        Lbl_Mains_Nm_A_I3.Text = "I3"
        Lbl_Mains_Nm_A_I3.TextAlign = ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_I2
        '
        Lbl_Mains_Nm_A_I2.Dock = DockStyle.Fill
        Lbl_Mains_Nm_A_I2.Font = New Font("Courier New", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_A_I2.Location = New Point(137, 1)
        Lbl_Mains_Nm_A_I2.Name = "Lbl_Mains_Nm_A_I2"
        Lbl_Mains_Nm_A_I2.Size = New Size(126, 23)
        Lbl_Mains_Nm_A_I2.TabIndex = 3
        Lbl_Mains_Nm_A_I2.Text = "I2"
        Lbl_Mains_Nm_A_I2.TextAlign = ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_I1
        '
        Lbl_Mains_Nm_A_I1.Dock = DockStyle.Fill
        Lbl_Mains_Nm_A_I1.Font = New Font("Courier New", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_A_I1.Location = New Point(4, 1)
        Lbl_Mains_Nm_A_I1.Name = "Lbl_Mains_Nm_A_I1"
        Lbl_Mains_Nm_A_I1.Size = New Size(126, 23)
        Lbl_Mains_Nm_A_I1.TabIndex = 2
        Lbl_Mains_Nm_A_I1.Text = "I1"
        Lbl_Mains_Nm_A_I1.TextAlign = ContentAlignment.MiddleCenter

        Lbl_Mains_Cap_Cur.BackColor = Color.DarkKhaki
        Lbl_Mains_Cap_Cur.BorderStyle = BorderStyle.FixedSingle
        Lbl_Mains_Cap_Cur.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Cap_Cur.Location = New Point(19, 222)
        Lbl_Mains_Cap_Cur.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Mains_Cap_Cur.Name = "Lbl_Mains_Cap_Cur"
        Lbl_Mains_Cap_Cur.Size = New Size(400, 25)
        Lbl_Mains_Cap_Cur.TabIndex = 19
        Lbl_Mains_Cap_Cur.Text = "Currents"
        Lbl_Mains_Cap_Cur.TextAlign = ContentAlignment.MiddleCenter

        'Mains Phase to Neutral Voltage 3Ph4W : Variables
        TblLytPnl_Main_PhtN.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single
        TblLytPnl_Main_PhtN.ColumnCount = 3
        TblLytPnl_Main_PhtN.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33333!))
        TblLytPnl_Main_PhtN.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33333!))
        TblLytPnl_Main_PhtN.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33333!))
        TblLytPnl_Main_PhtN.Controls.Add(Lbl_Mains_Val_V_V3N, 2, 1)
        TblLytPnl_Main_PhtN.Controls.Add(Lbl_Mains_Val_V_V2N, 1, 1)
        TblLytPnl_Main_PhtN.Controls.Add(Lbl_Mains_Val_V_V1N, 0, 1)
        TblLytPnl_Main_PhtN.Controls.Add(Lbl_Mains_Nm_V_V3N, 2, 0)
        TblLytPnl_Main_PhtN.Controls.Add(Lbl_Mains_Nm_V_V2N, 1, 0)
        TblLytPnl_Main_PhtN.Controls.Add(Lbl_Mains_Nm_V_V1N, 0, 0)
        TblLytPnl_Main_PhtN.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TblLytPnl_Main_PhtN.Location = New Point(19, 52)
        TblLytPnl_Main_PhtN.Name = "TblLytPnl_Main_PhtN"
        TblLytPnl_Main_PhtN.RowCount = 2
        TblLytPnl_Main_PhtN.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        TblLytPnl_Main_PhtN.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        TblLytPnl_Main_PhtN.Size = New Size(400, 50)
        TblLytPnl_Main_PhtN.TabIndex = 8
        '
        'Lbl_Mains_Val_V_V3N
        '
        Lbl_Mains_Val_V_V3N.Dock = DockStyle.Fill
        Lbl_Mains_Val_V_V3N.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_V_V3N.Location = New Point(270, 25)
        Lbl_Mains_Val_V_V3N.Name = "Lbl_Mains_Val_V_V3N"
        Lbl_Mains_Val_V_V3N.Size = New Size(126, 24)
        Lbl_Mains_Val_V_V3N.TabIndex = 7
        Lbl_Mains_Val_V_V3N.Text = "0.0 V"
        Lbl_Mains_Val_V_V3N.TextAlign = ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_V2N
        '
        Lbl_Mains_Val_V_V2N.Dock = DockStyle.Fill
        Lbl_Mains_Val_V_V2N.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_V_V2N.Location = New Point(137, 25)
        Lbl_Mains_Val_V_V2N.Name = "Lbl_Mains_Val_V_V2N"
        Lbl_Mains_Val_V_V2N.Size = New Size(126, 24)
        Lbl_Mains_Val_V_V2N.TabIndex = 6
        Lbl_Mains_Val_V_V2N.Text = "0.0 V"
        Lbl_Mains_Val_V_V2N.TextAlign = ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_V1N
        '
        Lbl_Mains_Val_V_V1N.Dock = DockStyle.Fill
        Lbl_Mains_Val_V_V1N.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_V_V1N.Location = New Point(4, 25)
        Lbl_Mains_Val_V_V1N.Name = "Lbl_Mains_Val_V_V1N"
        Lbl_Mains_Val_V_V1N.Size = New Size(126, 24)
        Lbl_Mains_Val_V_V1N.TabIndex = 5
        Lbl_Mains_Val_V_V1N.Tag = ""
        Lbl_Mains_Val_V_V1N.Text = "0.0 V"
        Lbl_Mains_Val_V_V1N.TextAlign = ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_V3N
        '
        Lbl_Mains_Nm_V_V3N.Dock = DockStyle.Fill
        Lbl_Mains_Nm_V_V3N.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_V_V3N.Location = New Point(270, 1)
        Lbl_Mains_Nm_V_V3N.Name = "Lbl_Mains_Nm_V_V3N"
        Lbl_Mains_Nm_V_V3N.Size = New Size(126, 23)
        Lbl_Mains_Nm_V_V3N.TabIndex = 4
        Lbl_Mains_Nm_V_V3N.Text = "V3-N"
        Lbl_Mains_Nm_V_V3N.TextAlign = ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_V2N
        '
        Lbl_Mains_Nm_V_V2N.Dock = DockStyle.Fill
        Lbl_Mains_Nm_V_V2N.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_V_V2N.Location = New Point(137, 1)
        Lbl_Mains_Nm_V_V2N.Name = "Lbl_Mains_Nm_V_V2N"
        Lbl_Mains_Nm_V_V2N.Size = New Size(126, 23)
        Lbl_Mains_Nm_V_V2N.TabIndex = 3
        Lbl_Mains_Nm_V_V2N.Text = "V2-N"
        Lbl_Mains_Nm_V_V2N.TextAlign = ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_V1N
        '
        Lbl_Mains_Nm_V_V1N.Dock = DockStyle.Fill
        Lbl_Mains_Nm_V_V1N.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_V_V1N.Location = New Point(4, 1)
        Lbl_Mains_Nm_V_V1N.Name = "Lbl_Mains_Nm_V_V1N"
        Lbl_Mains_Nm_V_V1N.Size = New Size(126, 23)
        Lbl_Mains_Nm_V_V1N.TabIndex = 2
        Lbl_Mains_Nm_V_V1N.Text = "V1-N"
        Lbl_Mains_Nm_V_V1N.TextAlign = ContentAlignment.MiddleCenter

        'Mains Phase to Phase Voltage : Variables and Captions
        TblLytPnl_Main_PhtPh.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single
        TblLytPnl_Main_PhtPh.ColumnCount = 3
        TblLytPnl_Main_PhtPh.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33333!))
        TblLytPnl_Main_PhtPh.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33333!))
        TblLytPnl_Main_PhtPh.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33333!))
        TblLytPnl_Main_PhtPh.Controls.Add(Lbl_Mains_Val_V_U31, 2, 1)
        TblLytPnl_Main_PhtPh.Controls.Add(Lbl_Mains_Val_V_U23, 1, 1)
        TblLytPnl_Main_PhtPh.Controls.Add(Lbl_Mains_Val_V_U12, 0, 1)
        TblLytPnl_Main_PhtPh.Controls.Add(Lbl_Mains_Nm_V_U31, 2, 0)
        TblLytPnl_Main_PhtPh.Controls.Add(Lbl_Mains_Nm_V_U23, 1, 0)
        TblLytPnl_Main_PhtPh.Controls.Add(Lbl_Mains_Nm_V_U12, 0, 0)
        TblLytPnl_Main_PhtPh.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TblLytPnl_Main_PhtPh.Location = New Point(19, 152)
        TblLytPnl_Main_PhtPh.Name = "TblLytPnl_Main_PhtPh"
        TblLytPnl_Main_PhtPh.RowCount = 2
        TblLytPnl_Main_PhtPh.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        TblLytPnl_Main_PhtPh.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        TblLytPnl_Main_PhtPh.Size = New Size(400, 50)
        TblLytPnl_Main_PhtPh.TabIndex = 9
        '
        'Lbl_Mains_Val_V_U31
        '
        Lbl_Mains_Val_V_U31.Dock = DockStyle.Fill
        Lbl_Mains_Val_V_U31.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_V_U31.Location = New Point(270, 25)
        Lbl_Mains_Val_V_U31.Name = "Lbl_Mains_Val_V_U31"
        Lbl_Mains_Val_V_U31.Size = New Size(126, 24)
        Lbl_Mains_Val_V_U31.TabIndex = 7
        Lbl_Mains_Val_V_U31.Text = "0.0 V"
        Lbl_Mains_Val_V_U31.TextAlign = ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_U23
        '
        Lbl_Mains_Val_V_U23.Dock = DockStyle.Fill
        Lbl_Mains_Val_V_U23.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_V_U23.Location = New Point(137, 25)
        Lbl_Mains_Val_V_U23.Name = "Lbl_Mains_Val_V_U23"
        Lbl_Mains_Val_V_U23.Size = New Size(126, 24)
        Lbl_Mains_Val_V_U23.TabIndex = 6
        Lbl_Mains_Val_V_U23.Text = "0.0 V"
        Lbl_Mains_Val_V_U23.TextAlign = ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_U12
        '
        Lbl_Mains_Val_V_U12.Dock = DockStyle.Fill
        Lbl_Mains_Val_V_U12.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_V_U12.Location = New Point(4, 25)
        Lbl_Mains_Val_V_U12.Name = "Lbl_Mains_Val_V_U12"
        Lbl_Mains_Val_V_U12.Size = New Size(126, 24)
        Lbl_Mains_Val_V_U12.TabIndex = 5
        Lbl_Mains_Val_V_U12.Text = "0.0 V"
        Lbl_Mains_Val_V_U12.TextAlign = ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_U31
        '
        Lbl_Mains_Nm_V_U31.Dock = DockStyle.Fill
        Lbl_Mains_Nm_V_U31.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_V_U31.Location = New Point(270, 1)
        Lbl_Mains_Nm_V_U31.Name = "Lbl_Mains_Nm_V_U31"
        Lbl_Mains_Nm_V_U31.Size = New Size(126, 23)
        Lbl_Mains_Nm_V_U31.TabIndex = 4
        Lbl_Mains_Nm_V_U31.Text = "U3-1"
        Lbl_Mains_Nm_V_U31.TextAlign = ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_U23
        '
        Lbl_Mains_Nm_V_U23.Dock = DockStyle.Fill
        Lbl_Mains_Nm_V_U23.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_V_U23.Location = New Point(137, 1)
        Lbl_Mains_Nm_V_U23.Name = "Lbl_Mains_Nm_V_U23"
        Lbl_Mains_Nm_V_U23.Size = New Size(126, 23)
        Lbl_Mains_Nm_V_U23.TabIndex = 3
        Lbl_Mains_Nm_V_U23.Text = "U2-3"
        Lbl_Mains_Nm_V_U23.TextAlign = ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_U12
        '
        Lbl_Mains_Nm_V_U12.Dock = DockStyle.Fill
        Lbl_Mains_Nm_V_U12.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_V_U12.Location = New Point(4, 1)
        Lbl_Mains_Nm_V_U12.Name = "Lbl_Mains_Nm_V_U12"
        Lbl_Mains_Nm_V_U12.Size = New Size(126, 23)
        Lbl_Mains_Nm_V_U12.TabIndex = 2
        Lbl_Mains_Nm_V_U12.Text = "U1-2"
        Lbl_Mains_Nm_V_U12.TextAlign = ContentAlignment.MiddleCenter

        Lbl_Mains_Cap_PhtPh.BackColor = Color.LightSteelBlue
        Lbl_Mains_Cap_PhtPh.BorderStyle = BorderStyle.FixedSingle
        Lbl_Mains_Cap_PhtPh.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Cap_PhtPh.Location = New Point(19, 122)
        Lbl_Mains_Cap_PhtPh.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Mains_Cap_PhtPh.Name = "Lbl_Mains_Cap_PhtPh"
        Lbl_Mains_Cap_PhtPh.Size = New Size(400, 25)
        Lbl_Mains_Cap_PhtPh.TabIndex = 16
        Lbl_Mains_Cap_PhtPh.Text = "Phase To Phase Voltages"
        Lbl_Mains_Cap_PhtPh.TextAlign = ContentAlignment.MiddleCenter

        'Mains Frequency / Current : Variables and Captions
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        TblLytPnl_Main_FrqNCur.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single
        TblLytPnl_Main_FrqNCur.ColumnCount = 3
        TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.34!))
        TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33!))
        TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33!))
        TblLytPnl_Main_FrqNCur.Controls.Add(Lbl_Mains_Nm_Hz_NA, 0, 0)
        TblLytPnl_Main_FrqNCur.Controls.Add(Lbl_Mains_Nm_V_Vavg, 1, 0)
        TblLytPnl_Main_FrqNCur.Controls.Add(Lbl_Mains_Val_Hz_NA, 0, 1)
        TblLytPnl_Main_FrqNCur.Controls.Add(Lbl_Mains_Val_V_Vavg, 1, 1)
        TblLytPnl_Main_FrqNCur.Controls.Add(Lbl_Mains_Nm_V_Uavg, 2, 0)
        TblLytPnl_Main_FrqNCur.Controls.Add(Lbl_Mains_Val_V_Uavg, 2, 1)
        TblLytPnl_Main_FrqNCur.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TblLytPnl_Main_FrqNCur.Location = New Point(19, 352)
        TblLytPnl_Main_FrqNCur.Name = "TblLytPnl_Main_FrqNCur"
        TblLytPnl_Main_FrqNCur.RowCount = 2
        TblLytPnl_Main_FrqNCur.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        TblLytPnl_Main_FrqNCur.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        TblLytPnl_Main_FrqNCur.Size = New Size(400, 50)
        TblLytPnl_Main_FrqNCur.TabIndex = 5
        '
        'Lbl_Mains_Nm_Hz_NA
        '
        Lbl_Mains_Nm_Hz_NA.Dock = DockStyle.Fill
        Lbl_Mains_Nm_Hz_NA.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_Hz_NA.Location = New Point(4, 1)
        Lbl_Mains_Nm_Hz_NA.Name = "Lbl_Mains_Nm_Hz_NA"
        Lbl_Mains_Nm_Hz_NA.Size = New Size(126, 23)
        Lbl_Mains_Nm_Hz_NA.TabIndex = 2
        Lbl_Mains_Nm_Hz_NA.Text = "Frequency"
        Lbl_Mains_Nm_Hz_NA.TextAlign = ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_Vavg
        '
        Lbl_Mains_Nm_V_Vavg.Dock = DockStyle.Fill
    End Sub

End Class
End Namespace
