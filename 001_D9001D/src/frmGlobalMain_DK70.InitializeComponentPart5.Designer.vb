Namespace D9001D
Partial Public Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'Lbl_Mains_Val_B_P1_P3
        '
        Me.Lbl_Mains_Val_B_P1_P3.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_B_P1_P3.TabIndex = 6
        Me.Lbl_Mains_Val_B_P1_P3.Text = "0.0 Bar"
        Me.Lbl_Mains_Val_B_P1_P3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_B_P1_P2
        '
        Me.Lbl_Mains_Val_B_P1_P2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_B_P1_P2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_B_P1_P2.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_B_P1_P2.Name = "Lbl_Mains_Val_B_P1_P2"
        Me.Lbl_Mains_Val_B_P1_P2.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_B_P1_P2.TabIndex = 5
        Me.Lbl_Mains_Val_B_P1_P2.Tag = ""
        Me.Lbl_Mains_Val_B_P1_P2.Text = "0.0 Bar"
        Me.Lbl_Mains_Val_B_P1_P2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_B_P2_P3
        '
        Me.Lbl_Mains_Nm_B_P2_P3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_B_P2_P3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_B_P2_P3.Location = New System.Drawing.Point(270, 1)
        Me.Lbl_Mains_Nm_B_P2_P3.Name = "Lbl_Mains_Nm_B_P2_P3"
        Me.Lbl_Mains_Nm_B_P2_P3.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_B_P2_P3.TabIndex = 4
        Me.Lbl_Mains_Nm_B_P2_P3.Text = "P2-P3"
        Me.Lbl_Mains_Nm_B_P2_P3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_B_P1_P3
        '
        Me.Lbl_Mains_Nm_B_P1_P3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_B_P1_P3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_B_P1_P3.Location = New System.Drawing.Point(137, 1)
        Me.Lbl_Mains_Nm_B_P1_P3.Name = "Lbl_Mains_Nm_B_P1_P3"
        Me.Lbl_Mains_Nm_B_P1_P3.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_B_P1_P3.TabIndex = 3
        Me.Lbl_Mains_Nm_B_P1_P3.Text = "P1-P3"
        Me.Lbl_Mains_Nm_B_P1_P3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_B_P1_P2
        '
        Me.Lbl_Mains_Nm_B_P1_P2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_B_P1_P2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_B_P1_P2.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_B_P1_P2.Name = "Lbl_Mains_Nm_B_P1_P2"
        Me.Lbl_Mains_Nm_B_P1_P2.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_B_P1_P2.TabIndex = 2
        Me.Lbl_Mains_Nm_B_P1_P2.Text = "P1-P2"
        Me.Lbl_Mains_Nm_B_P1_P2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(492, 119)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(400, 25)
        Me.Label10.TabIndex = 54
        Me.Label10.Text = "P1-P2 / P1-P3 / P2-P3"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel11.ColumnCount = 3
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Mains_Val_B_P3, 2, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Mains_Val_B_P2, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Mains_Val_B_P1, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Mains_Nm_B_P3, 2, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Mains_Nm_B_P2, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Mains_Nm_B_P1, 0, 0)
        Me.TableLayoutPanel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(492, 52)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 2
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(400, 50)
        Me.TableLayoutPanel11.TabIndex = 51
        '
        'Lbl_Mains_Val_B_P3
        '
        Me.Lbl_Mains_Val_B_P3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_B_P3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_B_P3.Location = New System.Drawing.Point(270, 25)
        Me.Lbl_Mains_Val_B_P3.Name = "Lbl_Mains_Val_B_P3"
        Me.Lbl_Mains_Val_B_P3.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_B_P3.TabIndex = 7
        Me.Lbl_Mains_Val_B_P3.Text = "0.0 Bar"
        Me.Lbl_Mains_Val_B_P3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_B_P2
        '
        Me.Lbl_Mains_Val_B_P2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_B_P2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_B_P2.Location = New System.Drawing.Point(137, 25)
        Me.Lbl_Mains_Val_B_P2.Name = "Lbl_Mains_Val_B_P2"
        Me.Lbl_Mains_Val_B_P2.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_B_P2.TabIndex = 6
        Me.Lbl_Mains_Val_B_P2.Text = "0.0 Bar"
        Me.Lbl_Mains_Val_B_P2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_B_P1
        '
        Me.Lbl_Mains_Val_B_P1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_B_P1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_B_P1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_B_P1.Name = "Lbl_Mains_Val_B_P1"
        Me.Lbl_Mains_Val_B_P1.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_B_P1.TabIndex = 5
        Me.Lbl_Mains_Val_B_P1.Tag = ""
        Me.Lbl_Mains_Val_B_P1.Text = "0.0 Bar"
        Me.Lbl_Mains_Val_B_P1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_B_P3
        '
        Me.Lbl_Mains_Nm_B_P3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_B_P3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_B_P3.Location = New System.Drawing.Point(270, 1)
        Me.Lbl_Mains_Nm_B_P3.Name = "Lbl_Mains_Nm_B_P3"
        Me.Lbl_Mains_Nm_B_P3.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_B_P3.TabIndex = 4
        Me.Lbl_Mains_Nm_B_P3.Text = "P3"
        Me.Lbl_Mains_Nm_B_P3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_B_P2
        '
        Me.Lbl_Mains_Nm_B_P2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_B_P2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_B_P2.Location = New System.Drawing.Point(137, 1)
        Me.Lbl_Mains_Nm_B_P2.Name = "Lbl_Mains_Nm_B_P2"
        Me.Lbl_Mains_Nm_B_P2.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_B_P2.TabIndex = 3
        Me.Lbl_Mains_Nm_B_P2.Text = "P2"
        Me.Lbl_Mains_Nm_B_P2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_B_P1
        '
        Me.Lbl_Mains_Nm_B_P1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_B_P1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_B_P1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_B_P1.Name = "Lbl_Mains_Nm_B_P1"
        Me.Lbl_Mains_Nm_B_P1.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_B_P1.TabIndex = 2
        Me.Lbl_Mains_Nm_B_P1.Text = "P1"
        Me.Lbl_Mains_Nm_B_P1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_p1p3
        '
        Me.Lbl_Mains_Cap_p1p3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Mains_Cap_p1p3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_p1p3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_p1p3.Location = New System.Drawing.Point(492, 22)
        Me.Lbl_Mains_Cap_p1p3.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_p1p3.Name = "Lbl_Mains_Cap_p1p3"
        Me.Lbl_Mains_Cap_p1p3.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Mains_Cap_p1p3.TabIndex = 52
        Me.Lbl_Mains_Cap_p1p3.Text = "P1-P3"
        Me.Lbl_Mains_Cap_p1p3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel10.ColumnCount = 2
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.Lbl_Mains_Nm_C_T2_T4, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Lbl_Mains_Nm_C_T3_T4, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Lbl_Mains_Val_C_T2_T4, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Lbl_Mains_Val_C_T3_T4, 1, 1)
        Me.TableLayoutPanel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(19, 347)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 2
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(425, 50)
        Me.TableLayoutPanel10.TabIndex = 49
        '
        'Lbl_Mains_Nm_C_T2_T4
        '
        Me.Lbl_Mains_Nm_C_T2_T4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_C_T2_T4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_C_T2_T4.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_C_T2_T4.Name = "Lbl_Mains_Nm_C_T2_T4"
        Me.Lbl_Mains_Nm_C_T2_T4.Size = New System.Drawing.Size(205, 23)
        Me.Lbl_Mains_Nm_C_T2_T4.TabIndex = 2
        Me.Lbl_Mains_Nm_C_T2_T4.Text = "T2-T4"
        Me.Lbl_Mains_Nm_C_T2_T4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_C_T3_T4
        '
        Me.Lbl_Mains_Nm_C_T3_T4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_C_T3_T4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_C_T3_T4.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Mains_Nm_C_T3_T4.Name = "Lbl_Mains_Nm_C_T3_T4"
        Me.Lbl_Mains_Nm_C_T3_T4.Size = New System.Drawing.Size(205, 23)
        Me.Lbl_Mains_Nm_C_T3_T4.TabIndex = 3
        Me.Lbl_Mains_Nm_C_T3_T4.Text = "T3-T4"
        Me.Lbl_Mains_Nm_C_T3_T4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_C_T2_T4
        '
        Me.Lbl_Mains_Val_C_T2_T4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_C_T2_T4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_C_T2_T4.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_C_T2_T4.Name = "Lbl_Mains_Val_C_T2_T4"
        Me.Lbl_Mains_Val_C_T2_T4.Size = New System.Drawing.Size(205, 24)
        Me.Lbl_Mains_Val_C_T2_T4.TabIndex = 9
        Me.Lbl_Mains_Val_C_T2_T4.Text = "0 °C"
        Me.Lbl_Mains_Val_C_T2_T4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_C_T3_T4
        '
        Me.Lbl_Mains_Val_C_T3_T4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_C_T3_T4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_C_T3_T4.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Mains_Val_C_T3_T4.Name = "Lbl_Mains_Val_C_T3_T4"
        Me.Lbl_Mains_Val_C_T3_T4.Size = New System.Drawing.Size(205, 24)
        Me.Lbl_Mains_Val_C_T3_T4.TabIndex = 10
        Me.Lbl_Mains_Val_C_T3_T4.Text = "0 °C"
        Me.Lbl_Mains_Val_C_T3_T4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_DiffT_24_34
        '
        Me.Lbl_Mains_Cap_DiffT_24_34.BackColor = System.Drawing.Color.IndianRed
        Me.Lbl_Mains_Cap_DiffT_24_34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_DiffT_24_34.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_DiffT_24_34.Location = New System.Drawing.Point(19, 316)
        Me.Lbl_Mains_Cap_DiffT_24_34.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_DiffT_24_34.Name = "Lbl_Mains_Cap_DiffT_24_34"
        Me.Lbl_Mains_Cap_DiffT_24_34.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_Mains_Cap_DiffT_24_34.TabIndex = 50
        Me.Lbl_Mains_Cap_DiffT_24_34.Text = "T2-T4 / T3-T4"
        Me.Lbl_Mains_Cap_DiffT_24_34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Mains_Nm_C_T2_T3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Mains_Nm_C_T1_T4, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Mains_Val_C_T2_T3, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Mains_Val_C_T1_T4, 1, 1)
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(19, 247)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(425, 50)
        Me.TableLayoutPanel2.TabIndex = 47
        '
        'Lbl_Mains_Nm_C_T2_T3
        '
        Me.Lbl_Mains_Nm_C_T2_T3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_C_T2_T3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_C_T2_T3.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_C_T2_T3.Name = "Lbl_Mains_Nm_C_T2_T3"
        Me.Lbl_Mains_Nm_C_T2_T3.Size = New System.Drawing.Size(205, 23)
        Me.Lbl_Mains_Nm_C_T2_T3.TabIndex = 2
        Me.Lbl_Mains_Nm_C_T2_T3.Text = "T2-T3"
        Me.Lbl_Mains_Nm_C_T2_T3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_C_T1_T4
        '
        Me.Lbl_Mains_Nm_C_T1_T4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_C_T1_T4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_C_T1_T4.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Mains_Nm_C_T1_T4.Name = "Lbl_Mains_Nm_C_T1_T4"
        Me.Lbl_Mains_Nm_C_T1_T4.Size = New System.Drawing.Size(205, 23)
        Me.Lbl_Mains_Nm_C_T1_T4.TabIndex = 3
        Me.Lbl_Mains_Nm_C_T1_T4.Text = "T1-T4"
        Me.Lbl_Mains_Nm_C_T1_T4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_C_T2_T3
        '
        Me.Lbl_Mains_Val_C_T2_T3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_C_T2_T3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_C_T2_T3.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_C_T2_T3.Name = "Lbl_Mains_Val_C_T2_T3"
        Me.Lbl_Mains_Val_C_T2_T3.Size = New System.Drawing.Size(205, 24)
        Me.Lbl_Mains_Val_C_T2_T3.TabIndex = 9
        Me.Lbl_Mains_Val_C_T2_T3.Text = "0 °C"
        Me.Lbl_Mains_Val_C_T2_T3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_C_T1_T4
        '
        Me.Lbl_Mains_Val_C_T1_T4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_C_T1_T4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_C_T1_T4.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Mains_Val_C_T1_T4.Name = "Lbl_Mains_Val_C_T1_T4"
        Me.Lbl_Mains_Val_C_T1_T4.Size = New System.Drawing.Size(205, 24)
        Me.Lbl_Mains_Val_C_T1_T4.TabIndex = 10
        Me.Lbl_Mains_Val_C_T1_T4.Text = "0 °C"
        Me.Lbl_Mains_Val_C_T1_T4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_DiffT_23_14
        '
        Me.Lbl_Mains_Cap_DiffT_23_14.BackColor = System.Drawing.Color.Firebrick
        Me.Lbl_Mains_Cap_DiffT_23_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_DiffT_23_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_DiffT_23_14.Location = New System.Drawing.Point(19, 216)
        Me.Lbl_Mains_Cap_DiffT_23_14.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_DiffT_23_14.Name = "Lbl_Mains_Cap_DiffT_23_14"
        Me.Lbl_Mains_Cap_DiffT_23_14.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_Mains_Cap_DiffT_23_14.TabIndex = 48
        Me.Lbl_Mains_Cap_DiffT_23_14.Text = "T2-T3 / T1-T4"
        Me.Lbl_Mains_Cap_DiffT_23_14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel9.ColumnCount = 5
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 95.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_Mains_Val_C_T5, 4, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_Mains_Val_C_T4, 3, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_Mains_Nm_C_T4, 3, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_Mains_Val_C_T3, 2, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_Mains_Val_C_T2, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_Mains_Val_C_T1, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_Mains_Nm_C_T3, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_Mains_Nm_C_T2, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_Mains_Nm_C_T1, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_Mains_Nm_C_T5, 4, 0)
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(19, 52)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(425, 50)
        Me.TableLayoutPanel9.TabIndex = 45
        '
        'Lbl_Mains_Val_C_T5
        '
        Me.Lbl_Mains_Val_C_T5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_C_T5.Location = New System.Drawing.Point(348, 25)
        Me.Lbl_Mains_Val_C_T5.Name = "Lbl_Mains_Val_C_T5"
        Me.Lbl_Mains_Val_C_T5.Size = New System.Drawing.Size(79, 23)
        Me.Lbl_Mains_Val_C_T5.TabIndex = 10
        Me.Lbl_Mains_Val_C_T5.Text = "0 °C"
        Me.Lbl_Mains_Val_C_T5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_C_T4
        '
        Me.Lbl_Mains_Val_C_T4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_C_T4.Location = New System.Drawing.Point(262, 25)
        Me.Lbl_Mains_Val_C_T4.Name = "Lbl_Mains_Val_C_T4"
        Me.Lbl_Mains_Val_C_T4.Size = New System.Drawing.Size(79, 24)
        Me.Lbl_Mains_Val_C_T4.TabIndex = 8
        Me.Lbl_Mains_Val_C_T4.Text = "0 °C"
        Me.Lbl_Mains_Val_C_T4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_C_T4
        '
        Me.Lbl_Mains_Nm_C_T4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_C_T4.Location = New System.Drawing.Point(262, 1)
        Me.Lbl_Mains_Nm_C_T4.Name = "Lbl_Mains_Nm_C_T4"
        Me.Lbl_Mains_Nm_C_T4.Size = New System.Drawing.Size(79, 23)
        Me.Lbl_Mains_Nm_C_T4.TabIndex = 5
        Me.Lbl_Mains_Nm_C_T4.Text = "T4"
        Me.Lbl_Mains_Nm_C_T4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_C_T3
        '
        Me.Lbl_Mains_Val_C_T3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_C_T3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_C_T3.Location = New System.Drawing.Point(176, 25)
        Me.Lbl_Mains_Val_C_T3.Name = "Lbl_Mains_Val_C_T3"
        Me.Lbl_Mains_Val_C_T3.Size = New System.Drawing.Size(79, 24)
        Me.Lbl_Mains_Val_C_T3.TabIndex = 7
        Me.Lbl_Mains_Val_C_T3.Text = "0 °C"
        Me.Lbl_Mains_Val_C_T3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_C_T2
        '
        Me.Lbl_Mains_Val_C_T2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_C_T2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_C_T2.Location = New System.Drawing.Point(90, 25)
        Me.Lbl_Mains_Val_C_T2.Name = "Lbl_Mains_Val_C_T2"
        Me.Lbl_Mains_Val_C_T2.Size = New System.Drawing.Size(79, 24)
        Me.Lbl_Mains_Val_C_T2.TabIndex = 6
        Me.Lbl_Mains_Val_C_T2.Text = "0 °C"
        Me.Lbl_Mains_Val_C_T2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_C_T1
        '
        Me.Lbl_Mains_Val_C_T1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_C_T1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_C_T1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_C_T1.Name = "Lbl_Mains_Val_C_T1"
        Me.Lbl_Mains_Val_C_T1.Size = New System.Drawing.Size(79, 24)
        Me.Lbl_Mains_Val_C_T1.TabIndex = 5
        Me.Lbl_Mains_Val_C_T1.Text = "0 °C"
        Me.Lbl_Mains_Val_C_T1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_C_T3
        '
        Me.Lbl_Mains_Nm_C_T3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_C_T3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_C_T3.Location = New System.Drawing.Point(176, 1)
        Me.Lbl_Mains_Nm_C_T3.Name = "Lbl_Mains_Nm_C_T3"
        Me.Lbl_Mains_Nm_C_T3.Size = New System.Drawing.Size(79, 23)
        Me.Lbl_Mains_Nm_C_T3.TabIndex = 4
        Me.Lbl_Mains_Nm_C_T3.Text = "T3"
        Me.Lbl_Mains_Nm_C_T3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_C_T2
        '
        Me.Lbl_Mains_Nm_C_T2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_C_T2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_C_T2.Location = New System.Drawing.Point(90, 1)
        Me.Lbl_Mains_Nm_C_T2.Name = "Lbl_Mains_Nm_C_T2"
        Me.Lbl_Mains_Nm_C_T2.Size = New System.Drawing.Size(79, 23)
        Me.Lbl_Mains_Nm_C_T2.TabIndex = 3
        Me.Lbl_Mains_Nm_C_T2.Text = "T2"
        Me.Lbl_Mains_Nm_C_T2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_C_T1
        '
        Me.Lbl_Mains_Nm_C_T1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_C_T1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_C_T1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_C_T1.Name = "Lbl_Mains_Nm_C_T1"
        Me.Lbl_Mains_Nm_C_T1.Size = New System.Drawing.Size(79, 23)
        Me.Lbl_Mains_Nm_C_T1.TabIndex = 2
        Me.Lbl_Mains_Nm_C_T1.Text = "T1"
        Me.Lbl_Mains_Nm_C_T1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_C_T5
        '
        Me.Lbl_Mains_Nm_C_T5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Mains_Nm_C_T5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Mains_Nm_C_T5.Location = New System.Drawing.Point(348, 1)
        Me.Lbl_Mains_Nm_C_T5.Name = "Lbl_Mains_Nm_C_T5"
        Me.Lbl_Mains_Nm_C_T5.Size = New System.Drawing.Size(89, 23)
        Me.Lbl_Mains_Nm_C_T5.TabIndex = 9
        Me.Lbl_Mains_Nm_C_T5.Text = "T5"
        Me.Lbl_Mains_Nm_C_T5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_t1_t5
        '
        Me.Lbl_Mains_Cap_t1_t5.BackColor = System.Drawing.Color.Red
        Me.Lbl_Mains_Cap_t1_t5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_t1_t5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Cap_t1_t5.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Mains_Cap_t1_t5.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_t1_t5.Name = "Lbl_Mains_Cap_t1_t5"
        Me.Lbl_Mains_Cap_t1_t5.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_Mains_Cap_t1_t5.TabIndex = 46
        Me.Lbl_Mains_Cap_t1_t5.Text = "T1-T5"
        Me.Lbl_Mains_Cap_t1_t5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_Mains_Nm_C_T1_T2, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_Mains_Nm_C_T1_T3, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_Mains_Val_C_T1_T2, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_Mains_Val_C_T1_T3, 1, 1)
        Me.TableLayoutPanel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(19, 150)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(425, 50)
        Me.TableLayoutPanel4.TabIndex = 23
        '
        'Lbl_Mains_Nm_C_T1_T2
        '
        Me.Lbl_Mains_Nm_C_T1_T2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_C_T1_T2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_C_T1_T2.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_C_T1_T2.Name = "Lbl_Mains_Nm_C_T1_T2"
        Me.Lbl_Mains_Nm_C_T1_T2.Size = New System.Drawing.Size(205, 23)
        Me.Lbl_Mains_Nm_C_T1_T2.TabIndex = 2
        Me.Lbl_Mains_Nm_C_T1_T2.Text = "T1-T2"
        Me.Lbl_Mains_Nm_C_T1_T2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_C_T1_T3
        '
        Me.Lbl_Mains_Nm_C_T1_T3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_C_T1_T3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_C_T1_T3.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Mains_Nm_C_T1_T3.Name = "Lbl_Mains_Nm_C_T1_T3"
        Me.Lbl_Mains_Nm_C_T1_T3.Size = New System.Drawing.Size(205, 23)
        Me.Lbl_Mains_Nm_C_T1_T3.TabIndex = 3
        Me.Lbl_Mains_Nm_C_T1_T3.Text = "T1-T3"
        Me.Lbl_Mains_Nm_C_T1_T3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_C_T1_T2
        '
        Me.Lbl_Mains_Val_C_T1_T2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_C_T1_T2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_C_T1_T2.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_C_T1_T2.Name = "Lbl_Mains_Val_C_T1_T2"
        Me.Lbl_Mains_Val_C_T1_T2.Size = New System.Drawing.Size(205, 24)
        Me.Lbl_Mains_Val_C_T1_T2.TabIndex = 9
        Me.Lbl_Mains_Val_C_T1_T2.Text = "0 °C"
        Me.Lbl_Mains_Val_C_T1_T2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_C_T1_T3
        '
        Me.Lbl_Mains_Val_C_T1_T3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_C_T1_T3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_C_T1_T3.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Mains_Val_C_T1_T3.Name = "Lbl_Mains_Val_C_T1_T3"
        Me.Lbl_Mains_Val_C_T1_T3.Size = New System.Drawing.Size(205, 24)
        Me.Lbl_Mains_Val_C_T1_T3.TabIndex = 10
        Me.Lbl_Mains_Val_C_T1_T3.Text = "0 °C"
        Me.Lbl_Mains_Val_C_T1_T3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_DiffT_12_13
        '
        Me.Lbl_Mains_Cap_DiffT_12_13.BackColor = System.Drawing.Color.Brown
        Me.Lbl_Mains_Cap_DiffT_12_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_DiffT_12_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_DiffT_12_13.Location = New System.Drawing.Point(19, 119)
        Me.Lbl_Mains_Cap_DiffT_12_13.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_DiffT_12_13.Name = "Lbl_Mains_Cap_DiffT_12_13"
        Me.Lbl_Mains_Cap_DiffT_12_13.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_Mains_Cap_DiffT_12_13.TabIndex = 24
        Me.Lbl_Mains_Cap_DiffT_12_13.Text = "T1-T2 / T1-T3"
        Me.Lbl_Mains_Cap_DiffT_12_13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_DigitalIn
        '
        Me.TabPg_DigitalIn.Controls.Add(Me.Panel_Input_1)
        Me.TabPg_DigitalIn.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_DigitalIn.Name = "TabPg_DigitalIn"
        Me.TabPg_DigitalIn.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_DigitalIn.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_DigitalIn.TabIndex = 1
        Me.TabPg_DigitalIn.Text = "Digital Inputs"
        Me.TabPg_DigitalIn.UseVisualStyleBackColor = True
        '
        'Panel_Input_1
        '
        Me.Panel_Input_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_8)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_7)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_8)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_7)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_8)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_7)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_6)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_5)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_6)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_5)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_6)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_5)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_4)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_3)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_4)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_3)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_4)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_3)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_2)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_1)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_2)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_1)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_2)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_1)
        Me.Panel_Input_1.Controls.Add(Me.Label79)
        Me.Panel_Input_1.Controls.Add(Me.Label80)
        Me.Panel_Input_1.Controls.Add(Me.Label81)
        Me.Panel_Input_1.Location = New System.Drawing.Point(19, 22)
        Me.Panel_Input_1.Name = "Panel_Input_1"
        Me.Panel_Input_1.Size = New System.Drawing.Size(643, 342)
        Me.Panel_Input_1.TabIndex = 45
        '
        'Lbl_Input_stt_8
        '
        Me.Lbl_Input_stt_8.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_8.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_8.Location = New System.Drawing.Point(481, 291)
        Me.Lbl_Input_stt_8.Name = "Lbl_Input_stt_8"
        Me.Lbl_Input_stt_8.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_8.TabIndex = 90
        Me.Lbl_Input_stt_8.Text = "N/A"
        Me.Lbl_Input_stt_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_stt_7
        '
        Me.Lbl_Input_stt_7.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_7.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_7.Location = New System.Drawing.Point(481, 256)
        Me.Lbl_Input_stt_7.Name = "Lbl_Input_stt_7"
        Me.Lbl_Input_stt_7.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_7.TabIndex = 89
        Me.Lbl_Input_stt_7.Text = "N/A"
        Me.Lbl_Input_stt_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_8
        '
        Me.Lbl_Input_fnc_8.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_8.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_8.Location = New System.Drawing.Point(171, 291)
        Me.Lbl_Input_fnc_8.Name = "Lbl_Input_fnc_8"
        Me.Lbl_Input_fnc_8.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Input_fnc_8.TabIndex = 88
        Me.Lbl_Input_fnc_8.Text = "Digital Input"
        Me.Lbl_Input_fnc_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_7
        '
        Me.Lbl_Input_fnc_7.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_7.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_7.Location = New System.Drawing.Point(171, 256)
        Me.Lbl_Input_fnc_7.Name = "Lbl_Input_fnc_7"
        Me.Lbl_Input_fnc_7.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Input_fnc_7.TabIndex = 87
        Me.Lbl_Input_fnc_7.Text = "Digital Input"
        Me.Lbl_Input_fnc_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_8
        '
        Me.Lbl_Input_No_8.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_No_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_No_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_No_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_No_8.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_No_8.Location = New System.Drawing.Point(11, 291)
        Me.Lbl_Input_No_8.Name = "Lbl_Input_No_8"
        Me.Lbl_Input_No_8.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_No_8.TabIndex = 86
        Me.Lbl_Input_No_8.Text = "8"
        Me.Lbl_Input_No_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_7
        '
        Me.Lbl_Input_No_7.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_No_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_No_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_No_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_No_7.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_No_7.Location = New System.Drawing.Point(11, 256)
        Me.Lbl_Input_No_7.Name = "Lbl_Input_No_7"
        Me.Lbl_Input_No_7.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_No_7.TabIndex = 85
        Me.Lbl_Input_No_7.Text = "7"
        Me.Lbl_Input_No_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_stt_6
        '
        Me.Lbl_Input_stt_6.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_6.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_6.Location = New System.Drawing.Point(480, 221)
        Me.Lbl_Input_stt_6.Name = "Lbl_Input_stt_6"
        Me.Lbl_Input_stt_6.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_6.TabIndex = 84
        Me.Lbl_Input_stt_6.Text = "N/A"
        Me.Lbl_Input_stt_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_stt_5
        '
        Me.Lbl_Input_stt_5.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_5.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_5.Location = New System.Drawing.Point(480, 186)
        Me.Lbl_Input_stt_5.Name = "Lbl_Input_stt_5"
        Me.Lbl_Input_stt_5.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_5.TabIndex = 83
        Me.Lbl_Input_stt_5.Text = "N/A"
        Me.Lbl_Input_stt_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_6
        '
        Me.Lbl_Input_fnc_6.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_6.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_6.Location = New System.Drawing.Point(170, 221)
        Me.Lbl_Input_fnc_6.Name = "Lbl_Input_fnc_6"
        Me.Lbl_Input_fnc_6.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Input_fnc_6.TabIndex = 82
        Me.Lbl_Input_fnc_6.Text = "Digital Input"
        Me.Lbl_Input_fnc_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_5
        '
        Me.Lbl_Input_fnc_5.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_5.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_5.Location = New System.Drawing.Point(170, 186)
        Me.Lbl_Input_fnc_5.Name = "Lbl_Input_fnc_5"
    End Sub

End Class
End Namespace
