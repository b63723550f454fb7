Namespace D9001D
Partial Class frmGlobalMain_D620
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'Lbl_Val_Rec1_Ntc1
        '
        Lbl_Val_Rec1_Ntc1.Location = New System.Drawing.Point(4, 25)
        Lbl_Val_Rec1_Ntc1.Name = "Lbl_Val_Rec1_Ntc1"
        Lbl_Val_Rec1_Ntc1.Size = New System.Drawing.Size(129, 24)
        Lbl_Val_Rec1_Ntc1.TabIndex = 5
        Lbl_Val_Rec1_Ntc1.Text = "0.0 °C"
        Lbl_Val_Rec1_Ntc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec1_Ntc2
        '
        Lbl_Val_Rec1_Ntc2.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_Rec1_Ntc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Val_Rec1_Ntc2.Location = New System.Drawing.Point(140, 25)
        Lbl_Val_Rec1_Ntc2.Name = "Lbl_Val_Rec1_Ntc2"
        Lbl_Val_Rec1_Ntc2.Size = New System.Drawing.Size(129, 24)
        Lbl_Val_Rec1_Ntc2.TabIndex = 6
        Lbl_Val_Rec1_Ntc2.Text = "0.0 °C"
        Lbl_Val_Rec1_Ntc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec1_Fan
        '
        Lbl_Val_Rec1_Fan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Val_Rec1_Fan.Location = New System.Drawing.Point(412, 25)
        Lbl_Val_Rec1_Fan.Name = "Lbl_Val_Rec1_Fan"
        Lbl_Val_Rec1_Fan.Size = New System.Drawing.Size(99, 24)
        Lbl_Val_Rec1_Fan.TabIndex = 8
        Lbl_Val_Rec1_Fan.Text = "0.0 %"
        Lbl_Val_Rec1_Fan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec1_Ntc3
        '
        Lbl_Val_Rec1_Ntc3.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_Rec1_Ntc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Val_Rec1_Ntc3.Location = New System.Drawing.Point(276, 25)
        Lbl_Val_Rec1_Ntc3.Name = "Lbl_Val_Rec1_Ntc3"
        Lbl_Val_Rec1_Ntc3.Size = New System.Drawing.Size(129, 24)
        Lbl_Val_Rec1_Ntc3.TabIndex = 7
        Lbl_Val_Rec1_Ntc3.Text = "0.0 °C"
        Lbl_Val_Rec1_Ntc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec1_NTC
        '
        Lbl_Rec1_NTC.BackColor = System.Drawing.Color.DarkOrange
        Lbl_Rec1_NTC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Rec1_NTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Rec1_NTC.Location = New System.Drawing.Point(257, 15)
        Lbl_Rec1_NTC.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Rec1_NTC.Name = "Lbl_Rec1_NTC"
        Lbl_Rec1_NTC.Size = New System.Drawing.Size(546, 25)
        Lbl_Rec1_NTC.TabIndex = 46
        Lbl_Rec1_NTC.Text = "NTC"
        Lbl_Rec1_NTC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label3.Location = New System.Drawing.Point(20, 15)
        Label3.Margin = New System.Windows.Forms.Padding(3)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(216, 25)
        Label3.TabIndex = 26
        Label3.Text = "Rectifier-1"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Tbl_Rectifier1
        '
        Tbl_Rectifier1.BackColor = System.Drawing.Color.Transparent
        Tbl_Rectifier1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Tbl_Rectifier1.ColumnCount = 2
        Tbl_Rectifier1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Tbl_Rectifier1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_Sva, 1, 9)
        Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Nm_Sva, 0, 9)
        Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_Qvar, 1, 8)
        Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Nm_Qvar, 0, 8)
        Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_Pwatt, 1, 7)
        Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Nm_Pwatt, 0, 7)
        Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_Cos, 1, 6)
        Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Nm_Cos, 0, 6)
        Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_I_Irms, 1, 5)
        Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Nm_I_Irms, 0, 5)
        Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_V_Vrms, 1, 4)
        Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Nm_V_Vrms, 0, 4)
        Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_Perc_Pout, 1, 3)
        Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Nm_Perc_Pout, 0, 3)
        Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_V_Vpfc, 1, 2)
        Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Nm_V_Vpfc, 0, 2)
        Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_I_Iout, 1, 1)
        Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Nm_I_Iout, 0, 1)
        Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_V_Vout, 1, 0)
        Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Nm_V_Vout, 0, 0)
        Tbl_Rectifier1.Location = New System.Drawing.Point(20, 46)
        Tbl_Rectifier1.Name = "Tbl_Rectifier1"
        Tbl_Rectifier1.RowCount = 10
        Tbl_Rectifier1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Tbl_Rectifier1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Tbl_Rectifier1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Tbl_Rectifier1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Tbl_Rectifier1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Tbl_Rectifier1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Tbl_Rectifier1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Tbl_Rectifier1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Tbl_Rectifier1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Tbl_Rectifier1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Tbl_Rectifier1.Size = New System.Drawing.Size(216, 325)
        Tbl_Rectifier1.TabIndex = 25
        '
        'Lbl_Rec1_Val_Sva
        '
        Lbl_Rec1_Val_Sva.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec1_Val_Sva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec1_Val_Sva.Location = New System.Drawing.Point(77, 289)
        Lbl_Rec1_Val_Sva.Name = "Lbl_Rec1_Val_Sva"
        Lbl_Rec1_Val_Sva.Size = New System.Drawing.Size(135, 35)
        Lbl_Rec1_Val_Sva.TabIndex = 22
        Lbl_Rec1_Val_Sva.Text = "0.00VA"
        Lbl_Rec1_Val_Sva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Nm_Sva
        '
        Lbl_Rec1_Nm_Sva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec1_Nm_Sva.Location = New System.Drawing.Point(4, 289)
        Lbl_Rec1_Nm_Sva.Name = "Lbl_Rec1_Nm_Sva"
        Lbl_Rec1_Nm_Sva.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec1_Nm_Sva.TabIndex = 21
        Lbl_Rec1_Nm_Sva.Text = "Sva"
        Lbl_Rec1_Nm_Sva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Val_Qvar
        '
        Lbl_Rec1_Val_Qvar.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec1_Val_Qvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec1_Val_Qvar.Location = New System.Drawing.Point(77, 257)
        Lbl_Rec1_Val_Qvar.Name = "Lbl_Rec1_Val_Qvar"
        Lbl_Rec1_Val_Qvar.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec1_Val_Qvar.TabIndex = 20
        Lbl_Rec1_Val_Qvar.Text = "0.00VAr"
        Lbl_Rec1_Val_Qvar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Nm_Qvar
        '
        Lbl_Rec1_Nm_Qvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec1_Nm_Qvar.Location = New System.Drawing.Point(4, 257)
        Lbl_Rec1_Nm_Qvar.Name = "Lbl_Rec1_Nm_Qvar"
        Lbl_Rec1_Nm_Qvar.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec1_Nm_Qvar.TabIndex = 19
        Lbl_Rec1_Nm_Qvar.Text = "Qvar"
        Lbl_Rec1_Nm_Qvar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Val_Pwatt
        '
        Lbl_Rec1_Val_Pwatt.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec1_Val_Pwatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec1_Val_Pwatt.Location = New System.Drawing.Point(77, 225)
        Lbl_Rec1_Val_Pwatt.Name = "Lbl_Rec1_Val_Pwatt"
        Lbl_Rec1_Val_Pwatt.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec1_Val_Pwatt.TabIndex = 18
        Lbl_Rec1_Val_Pwatt.Text = "0.00Watt"
        Lbl_Rec1_Val_Pwatt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Nm_Pwatt
        '
        Lbl_Rec1_Nm_Pwatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec1_Nm_Pwatt.Location = New System.Drawing.Point(4, 225)
        Lbl_Rec1_Nm_Pwatt.Name = "Lbl_Rec1_Nm_Pwatt"
        Lbl_Rec1_Nm_Pwatt.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec1_Nm_Pwatt.TabIndex = 17
        Lbl_Rec1_Nm_Pwatt.Text = "Pwatt"
        Lbl_Rec1_Nm_Pwatt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Val_Cos
        '
        Lbl_Rec1_Val_Cos.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec1_Val_Cos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec1_Val_Cos.Location = New System.Drawing.Point(77, 193)
        Lbl_Rec1_Val_Cos.Name = "Lbl_Rec1_Val_Cos"
        Lbl_Rec1_Val_Cos.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec1_Val_Cos.TabIndex = 16
        Lbl_Rec1_Val_Cos.Text = "0.0000Cap"
        Lbl_Rec1_Val_Cos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Nm_Cos
        '
        Lbl_Rec1_Nm_Cos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec1_Nm_Cos.Location = New System.Drawing.Point(4, 193)
        Lbl_Rec1_Nm_Cos.Name = "Lbl_Rec1_Nm_Cos"
        Lbl_Rec1_Nm_Cos.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec1_Nm_Cos.TabIndex = 15
        Lbl_Rec1_Nm_Cos.Text = "Cos"
        Lbl_Rec1_Nm_Cos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Val_I_Irms
        '
        Lbl_Rec1_Val_I_Irms.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec1_Val_I_Irms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec1_Val_I_Irms.Location = New System.Drawing.Point(77, 161)
        Lbl_Rec1_Val_I_Irms.Name = "Lbl_Rec1_Val_I_Irms"
        Lbl_Rec1_Val_I_Irms.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec1_Val_I_Irms.TabIndex = 14
        Lbl_Rec1_Val_I_Irms.Text = "0.00A"
        Lbl_Rec1_Val_I_Irms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Nm_I_Irms
        '
        Lbl_Rec1_Nm_I_Irms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec1_Nm_I_Irms.Location = New System.Drawing.Point(4, 161)
        Lbl_Rec1_Nm_I_Irms.Name = "Lbl_Rec1_Nm_I_Irms"
        Lbl_Rec1_Nm_I_Irms.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec1_Nm_I_Irms.TabIndex = 13
        Lbl_Rec1_Nm_I_Irms.Text = "Irms"
        Lbl_Rec1_Nm_I_Irms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Val_V_Vrms
        '
        Lbl_Rec1_Val_V_Vrms.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec1_Val_V_Vrms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec1_Val_V_Vrms.Location = New System.Drawing.Point(77, 129)
        Lbl_Rec1_Val_V_Vrms.Name = "Lbl_Rec1_Val_V_Vrms"
        Lbl_Rec1_Val_V_Vrms.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec1_Val_V_Vrms.TabIndex = 12
        Lbl_Rec1_Val_V_Vrms.Text = "0.00V"
        Lbl_Rec1_Val_V_Vrms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Nm_V_Vrms
        '
        Lbl_Rec1_Nm_V_Vrms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec1_Nm_V_Vrms.Location = New System.Drawing.Point(4, 129)
        Lbl_Rec1_Nm_V_Vrms.Name = "Lbl_Rec1_Nm_V_Vrms"
        Lbl_Rec1_Nm_V_Vrms.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec1_Nm_V_Vrms.TabIndex = 11
        Lbl_Rec1_Nm_V_Vrms.Text = "Vrms"
        Lbl_Rec1_Nm_V_Vrms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Val_Perc_Pout
        '
        Lbl_Rec1_Val_Perc_Pout.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec1_Val_Perc_Pout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec1_Val_Perc_Pout.Location = New System.Drawing.Point(77, 97)
        Lbl_Rec1_Val_Perc_Pout.Name = "Lbl_Rec1_Val_Perc_Pout"
        Lbl_Rec1_Val_Perc_Pout.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec1_Val_Perc_Pout.TabIndex = 10
        Lbl_Rec1_Val_Perc_Pout.Text = "0.00%"
        Lbl_Rec1_Val_Perc_Pout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Nm_Perc_Pout
        '
        Lbl_Rec1_Nm_Perc_Pout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec1_Nm_Perc_Pout.Location = New System.Drawing.Point(4, 97)
        Lbl_Rec1_Nm_Perc_Pout.Name = "Lbl_Rec1_Nm_Perc_Pout"
        Lbl_Rec1_Nm_Perc_Pout.Size = New System.Drawing.Size(66, 23)
        Lbl_Rec1_Nm_Perc_Pout.TabIndex = 9
        Lbl_Rec1_Nm_Perc_Pout.Text = "%Pout"
        Lbl_Rec1_Nm_Perc_Pout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Val_V_Vpfc
        '
        Lbl_Rec1_Val_V_Vpfc.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec1_Val_V_Vpfc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec1_Val_V_Vpfc.Location = New System.Drawing.Point(77, 65)
        Lbl_Rec1_Val_V_Vpfc.Name = "Lbl_Rec1_Val_V_Vpfc"
        Lbl_Rec1_Val_V_Vpfc.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec1_Val_V_Vpfc.TabIndex = 8
        Lbl_Rec1_Val_V_Vpfc.Text = "0.00V"
        Lbl_Rec1_Val_V_Vpfc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Nm_V_Vpfc
        '
        Lbl_Rec1_Nm_V_Vpfc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec1_Nm_V_Vpfc.Location = New System.Drawing.Point(4, 65)
        Lbl_Rec1_Nm_V_Vpfc.Name = "Lbl_Rec1_Nm_V_Vpfc"
        Lbl_Rec1_Nm_V_Vpfc.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec1_Nm_V_Vpfc.TabIndex = 7
        Lbl_Rec1_Nm_V_Vpfc.Text = "Vpfc"
        Lbl_Rec1_Nm_V_Vpfc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Val_I_Iout
        '
        Lbl_Rec1_Val_I_Iout.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec1_Val_I_Iout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec1_Val_I_Iout.Location = New System.Drawing.Point(77, 33)
        Lbl_Rec1_Val_I_Iout.Name = "Lbl_Rec1_Val_I_Iout"
        Lbl_Rec1_Val_I_Iout.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec1_Val_I_Iout.TabIndex = 6
        Lbl_Rec1_Val_I_Iout.Text = "0.00A"
        Lbl_Rec1_Val_I_Iout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Nm_I_Iout
        '
        Lbl_Rec1_Nm_I_Iout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec1_Nm_I_Iout.Location = New System.Drawing.Point(4, 33)
        Lbl_Rec1_Nm_I_Iout.Name = "Lbl_Rec1_Nm_I_Iout"
        Lbl_Rec1_Nm_I_Iout.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec1_Nm_I_Iout.TabIndex = 5
        Lbl_Rec1_Nm_I_Iout.Text = "Iout"
        Lbl_Rec1_Nm_I_Iout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Val_V_Vout
        '
        Lbl_Rec1_Val_V_Vout.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec1_Val_V_Vout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec1_Val_V_Vout.Location = New System.Drawing.Point(77, 1)
        Lbl_Rec1_Val_V_Vout.Name = "Lbl_Rec1_Val_V_Vout"
        Lbl_Rec1_Val_V_Vout.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec1_Val_V_Vout.TabIndex = 4
        Lbl_Rec1_Val_V_Vout.Text = "0.000V"
        Lbl_Rec1_Val_V_Vout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Nm_V_Vout
        '
        Lbl_Rec1_Nm_V_Vout.BackColor = System.Drawing.Color.Transparent
        Lbl_Rec1_Nm_V_Vout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec1_Nm_V_Vout.Location = New System.Drawing.Point(4, 1)
        Lbl_Rec1_Nm_V_Vout.Name = "Lbl_Rec1_Nm_V_Vout"
        Lbl_Rec1_Nm_V_Vout.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec1_Nm_V_Vout.TabIndex = 3
        Lbl_Rec1_Nm_V_Vout.Text = "Vout"
        Lbl_Rec1_Nm_V_Vout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPg_Rectifier2
        '
        TabPg_Rectifier2.Controls.Add(Me.Lbl_Rec2_Cap_Alarm)
        TabPg_Rectifier2.Controls.Add(Me.Lbl_Rec2_Val_Alarm)
        TabPg_Rectifier2.Controls.Add(Me.Lbl_Rec2_State)
        TabPg_Rectifier2.Controls.Add(Me.Lbl_Rec2_Counter2)
        TabPg_Rectifier2.Controls.Add(Me.TableLayoutPanel16)
        TabPg_Rectifier2.Controls.Add(Me.Lbl_Rec2_Counter1)
        TabPg_Rectifier2.Controls.Add(Me.TableLayoutPanel17)
        TabPg_Rectifier2.Controls.Add(Me.TableLayoutPanel13)
        TabPg_Rectifier2.Controls.Add(Me.Lbl_Rec2_NTC)
        TabPg_Rectifier2.Controls.Add(Me.Label4)
        TabPg_Rectifier2.Controls.Add(Me.TableLayoutPanel1)
        TabPg_Rectifier2.Location = New System.Drawing.Point(4, 22)
        TabPg_Rectifier2.Name = "TabPg_Rectifier2"
        TabPg_Rectifier2.Padding = New System.Windows.Forms.Padding(3)
        TabPg_Rectifier2.Size = New System.Drawing.Size(1050, 625)
        TabPg_Rectifier2.TabIndex = 1
        TabPg_Rectifier2.Text = "Rectifier 2"
        TabPg_Rectifier2.UseVisualStyleBackColor = True
        '
        'Lbl_Rec2_Cap_Alarm
        '
        Lbl_Rec2_Cap_Alarm.BackColor = System.Drawing.Color.Red
        Lbl_Rec2_Cap_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Rec2_Cap_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Rec2_Cap_Alarm.Location = New System.Drawing.Point(822, 15)
        Lbl_Rec2_Cap_Alarm.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Rec2_Cap_Alarm.Name = "Lbl_Rec2_Cap_Alarm"
        Lbl_Rec2_Cap_Alarm.Size = New System.Drawing.Size(220, 25)
        Lbl_Rec2_Cap_Alarm.TabIndex = 62
        Lbl_Rec2_Cap_Alarm.Text = "Alarm"
        Lbl_Rec2_Cap_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec2_Val_Alarm
        '
        Lbl_Rec2_Val_Alarm.BackColor = System.Drawing.Color.Gainsboro
        Lbl_Rec2_Val_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Rec2_Val_Alarm.Cursor = System.Windows.Forms.Cursors.Default
        Lbl_Rec2_Val_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Rec2_Val_Alarm.Location = New System.Drawing.Point(822, 44)
        Lbl_Rec2_Val_Alarm.Name = "Lbl_Rec2_Val_Alarm"
        Lbl_Rec2_Val_Alarm.Size = New System.Drawing.Size(220, 326)
        Lbl_Rec2_Val_Alarm.TabIndex = 61
        Lbl_Rec2_Val_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec2_State
        '
        Lbl_Rec2_State.BackColor = System.Drawing.Color.MistyRose
        Lbl_Rec2_State.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Rec2_State.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Rec2_State.Location = New System.Drawing.Point(20, 377)
        Lbl_Rec2_State.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Rec2_State.Name = "Lbl_Rec2_State"
        Lbl_Rec2_State.Size = New System.Drawing.Size(216, 25)
        Lbl_Rec2_State.TabIndex = 60
        Lbl_Rec2_State.Text = "Rectifier-2 State"
        Lbl_Rec2_State.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec2_Counter2
        '
        Lbl_Rec2_Counter2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Lbl_Rec2_Counter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Rec2_Counter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Rec2_Counter2.Location = New System.Drawing.Point(542, 143)
        Lbl_Rec2_Counter2.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Rec2_Counter2.Name = "Lbl_Rec2_Counter2"
        Lbl_Rec2_Counter2.Size = New System.Drawing.Size(261, 25)
        Lbl_Rec2_Counter2.TabIndex = 59
        Lbl_Rec2_Counter2.Text = "Counters 2"
        Lbl_Rec2_Counter2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel16
        '
        TableLayoutPanel16.ColumnCount = 1
        TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel16.Controls.Add(Me.UsrCnt_Rec2_PowOn, 0, 2)
        TableLayoutPanel16.Controls.Add(Me.UsrCnt_Rec2_DCout, 0, 0)
        TableLayoutPanel16.Controls.Add(Me.UsrCnt_Rec2_Opert, 0, 1)
        TableLayoutPanel16.Location = New System.Drawing.Point(542, 171)
        TableLayoutPanel16.Name = "TableLayoutPanel16"
        TableLayoutPanel16.RowCount = 3
        TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel16.Size = New System.Drawing.Size(261, 200)
        TableLayoutPanel16.TabIndex = 58
        '
        'UsrCnt_Rec2_PowOn
        '
        UsrCnt_Rec2_PowOn.AutoSize = True
        UsrCnt_Rec2_PowOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec2_PowOn.CounterName = "PowOn"
        UsrCnt_Rec2_PowOn.CounterValue = "0"
        UsrCnt_Rec2_PowOn.Location = New System.Drawing.Point(3, 133)
        UsrCnt_Rec2_PowOn.Name = "UsrCnt_Rec2_PowOn"
        UsrCnt_Rec2_PowOn.Size = New System.Drawing.Size(255, 64)
        UsrCnt_Rec2_PowOn.TabIndex = 4
        UsrCnt_Rec2_PowOn.UnitName = "min"
        '
        'UsrCnt_Rec2_DCout
        '
        UsrCnt_Rec2_DCout.AutoSize = True
        UsrCnt_Rec2_DCout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec2_DCout.CounterName = "DCout"
        UsrCnt_Rec2_DCout.CounterValue = "0.0"
        UsrCnt_Rec2_DCout.Location = New System.Drawing.Point(3, 3)
        UsrCnt_Rec2_DCout.Name = "UsrCnt_Rec2_DCout"
        UsrCnt_Rec2_DCout.Size = New System.Drawing.Size(255, 59)
        UsrCnt_Rec2_DCout.TabIndex = 2
        UsrCnt_Rec2_DCout.UnitName = "kWh"
        '
        'UsrCnt_Rec2_Opert
        '
        UsrCnt_Rec2_Opert.AutoSize = True
        UsrCnt_Rec2_Opert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec2_Opert.CounterName = "Opert"
        UsrCnt_Rec2_Opert.CounterValue = "0"
        UsrCnt_Rec2_Opert.Location = New System.Drawing.Point(3, 68)
        UsrCnt_Rec2_Opert.Name = "UsrCnt_Rec2_Opert"
        UsrCnt_Rec2_Opert.Size = New System.Drawing.Size(255, 59)
        UsrCnt_Rec2_Opert.TabIndex = 3
        UsrCnt_Rec2_Opert.UnitName = "min"
        '
        'Lbl_Rec2_Counter1
        '
        Lbl_Rec2_Counter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Lbl_Rec2_Counter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Rec2_Counter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Rec2_Counter1.Location = New System.Drawing.Point(257, 143)
        Lbl_Rec2_Counter1.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Rec2_Counter1.Name = "Lbl_Rec2_Counter1"
        Lbl_Rec2_Counter1.Size = New System.Drawing.Size(261, 25)
        Lbl_Rec2_Counter1.TabIndex = 57
        Lbl_Rec2_Counter1.Text = "Counters 1"
        Lbl_Rec2_Counter1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel17
        '
        TableLayoutPanel17.ColumnCount = 1
        TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel17.Controls.Add(Me.UsrCnt_Rec2_Capc, 0, 2)
        TableLayoutPanel17.Controls.Add(Me.UsrCnt_Rec2_ACinp, 0, 0)
        TableLayoutPanel17.Controls.Add(Me.UsrCnt_Rec2_Indc, 0, 1)
        TableLayoutPanel17.Location = New System.Drawing.Point(257, 171)
        TableLayoutPanel17.Name = "TableLayoutPanel17"
        TableLayoutPanel17.RowCount = 3
        TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel17.Size = New System.Drawing.Size(261, 200)
        TableLayoutPanel17.TabIndex = 56
        '
        'UsrCnt_Rec2_Capc
        '
        UsrCnt_Rec2_Capc.AutoSize = True
        UsrCnt_Rec2_Capc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec2_Capc.CounterName = "Capc"
        UsrCnt_Rec2_Capc.CounterValue = "0.0"
        UsrCnt_Rec2_Capc.Location = New System.Drawing.Point(3, 133)
        UsrCnt_Rec2_Capc.Name = "UsrCnt_Rec2_Capc"
        UsrCnt_Rec2_Capc.Size = New System.Drawing.Size(255, 64)
        UsrCnt_Rec2_Capc.TabIndex = 4
        UsrCnt_Rec2_Capc.UnitName = "kVArh"
        '
        'UsrCnt_Rec2_ACinp
        '
        UsrCnt_Rec2_ACinp.AutoSize = True
        UsrCnt_Rec2_ACinp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec2_ACinp.CounterName = "ACinp"
        UsrCnt_Rec2_ACinp.CounterValue = "0.0"
        UsrCnt_Rec2_ACinp.Location = New System.Drawing.Point(3, 3)
        UsrCnt_Rec2_ACinp.Name = "UsrCnt_Rec2_ACinp"
        UsrCnt_Rec2_ACinp.Size = New System.Drawing.Size(255, 59)
        UsrCnt_Rec2_ACinp.TabIndex = 2
        UsrCnt_Rec2_ACinp.UnitName = "kWh"
        '
        'UsrCnt_Rec2_Indc
        '
        UsrCnt_Rec2_Indc.AutoSize = True
        UsrCnt_Rec2_Indc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec2_Indc.CounterName = "Indc"
        UsrCnt_Rec2_Indc.CounterValue = "0.0"
        UsrCnt_Rec2_Indc.Location = New System.Drawing.Point(3, 68)
        UsrCnt_Rec2_Indc.Name = "UsrCnt_Rec2_Indc"
        UsrCnt_Rec2_Indc.Size = New System.Drawing.Size(255, 59)
        UsrCnt_Rec2_Indc.TabIndex = 3
        UsrCnt_Rec2_Indc.UnitName = "kVArh"
        '
        'TableLayoutPanel13
        '
        TableLayoutPanel13.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel13.ColumnCount = 4
        TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel13.Controls.Add(Me.Lbl_Nm_Rec2_Ntc3, 2, 0)
        TableLayoutPanel13.Controls.Add(Me.Lbl_Nm_Rec2_Ntc1, 0, 0)
        TableLayoutPanel13.Controls.Add(Me.Lbl_Nm_Rec2_Ntc2, 1, 0)
        TableLayoutPanel13.Controls.Add(Me.Lbl_Nm_Rec2_Fan, 3, 0)
        TableLayoutPanel13.Controls.Add(Me.Lbl_Val_Rec2_Ntc1, 0, 1)
        TableLayoutPanel13.Controls.Add(Me.Lbl_Val_Rec2_Ntc2, 1, 1)
        TableLayoutPanel13.Controls.Add(Me.Lbl_Val_Rec2_Fan, 3, 1)
        TableLayoutPanel13.Controls.Add(Me.Lbl_Val_Rec2_Ntc3, 2, 1)
        TableLayoutPanel13.Location = New System.Drawing.Point(257, 46)
        TableLayoutPanel13.Name = "TableLayoutPanel13"
        TableLayoutPanel13.RowCount = 2
        TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 51.02041!))
        TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48.97959!))
        TableLayoutPanel13.Size = New System.Drawing.Size(546, 50)
        TableLayoutPanel13.TabIndex = 45
        '
        'Lbl_Nm_Rec2_Ntc3
        '
        Lbl_Nm_Rec2_Ntc3.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Nm_Rec2_Ntc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Nm_Rec2_Ntc3.Location = New System.Drawing.Point(276, 1)
        Lbl_Nm_Rec2_Ntc3.Name = "Lbl_Nm_Rec2_Ntc3"
        Lbl_Nm_Rec2_Ntc3.Size = New System.Drawing.Size(129, 23)
        Lbl_Nm_Rec2_Ntc3.TabIndex = 11
        Lbl_Nm_Rec2_Ntc3.Text = "NTC 3"
        Lbl_Nm_Rec2_Ntc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec2_Ntc1
        '
        Lbl_Nm_Rec2_Ntc1.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Nm_Rec2_Ntc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Nm_Rec2_Ntc1.Location = New System.Drawing.Point(4, 1)
        Lbl_Nm_Rec2_Ntc1.Name = "Lbl_Nm_Rec2_Ntc1"
        Lbl_Nm_Rec2_Ntc1.Size = New System.Drawing.Size(129, 23)
        Lbl_Nm_Rec2_Ntc1.TabIndex = 8
        Lbl_Nm_Rec2_Ntc1.Text = "NTC 1"
        Lbl_Nm_Rec2_Ntc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec2_Ntc2
        '
        Lbl_Nm_Rec2_Ntc2.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Nm_Rec2_Ntc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Nm_Rec2_Ntc2.Location = New System.Drawing.Point(140, 1)
        Lbl_Nm_Rec2_Ntc2.Name = "Lbl_Nm_Rec2_Ntc2"
        Lbl_Nm_Rec2_Ntc2.Size = New System.Drawing.Size(129, 23)
        Lbl_Nm_Rec2_Ntc2.TabIndex = 9
        Lbl_Nm_Rec2_Ntc2.Text = "NTC 2"
        Lbl_Nm_Rec2_Ntc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec2_Fan
        '
        Lbl_Nm_Rec2_Fan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Nm_Rec2_Fan.Location = New System.Drawing.Point(412, 1)
        Lbl_Nm_Rec2_Fan.Name = "Lbl_Nm_Rec2_Fan"
        Lbl_Nm_Rec2_Fan.Size = New System.Drawing.Size(99, 23)
        Lbl_Nm_Rec2_Fan.TabIndex = 4
        Lbl_Nm_Rec2_Fan.Text = "FAN"
        Lbl_Nm_Rec2_Fan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec2_Ntc1
        '
        Lbl_Val_Rec2_Ntc1.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_Rec2_Ntc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Val_Rec2_Ntc1.Location = New System.Drawing.Point(4, 25)
        Lbl_Val_Rec2_Ntc1.Name = "Lbl_Val_Rec2_Ntc1"
        Lbl_Val_Rec2_Ntc1.Size = New System.Drawing.Size(129, 24)
        Lbl_Val_Rec2_Ntc1.TabIndex = 5
        Lbl_Val_Rec2_Ntc1.Text = "0.0 °C"
        Lbl_Val_Rec2_Ntc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec2_Ntc2
        '
        Lbl_Val_Rec2_Ntc2.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_Rec2_Ntc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Val_Rec2_Ntc2.Location = New System.Drawing.Point(140, 25)
        Lbl_Val_Rec2_Ntc2.Name = "Lbl_Val_Rec2_Ntc2"
        Lbl_Val_Rec2_Ntc2.Size = New System.Drawing.Size(129, 24)
        Lbl_Val_Rec2_Ntc2.TabIndex = 6
        Lbl_Val_Rec2_Ntc2.Text = "0.0 °C"
        Lbl_Val_Rec2_Ntc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec2_Fan
        '
        Lbl_Val_Rec2_Fan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Val_Rec2_Fan.Location = New System.Drawing.Point(412, 25)
        Lbl_Val_Rec2_Fan.Name = "Lbl_Val_Rec2_Fan"
        Lbl_Val_Rec2_Fan.Size = New System.Drawing.Size(99, 24)
        Lbl_Val_Rec2_Fan.TabIndex = 8
        Lbl_Val_Rec2_Fan.Text = "0.0 %"
        Lbl_Val_Rec2_Fan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec2_Ntc3
        '
        Lbl_Val_Rec2_Ntc3.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_Rec2_Ntc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Val_Rec2_Ntc3.Location = New System.Drawing.Point(276, 25)
        Lbl_Val_Rec2_Ntc3.Name = "Lbl_Val_Rec2_Ntc3"
        Lbl_Val_Rec2_Ntc3.Size = New System.Drawing.Size(129, 24)
        Lbl_Val_Rec2_Ntc3.TabIndex = 7
        Lbl_Val_Rec2_Ntc3.Text = "0.0 °C"
        Lbl_Val_Rec2_Ntc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec2_NTC
        '
        Lbl_Rec2_NTC.BackColor = System.Drawing.Color.DarkOrange
        Lbl_Rec2_NTC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Rec2_NTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Rec2_NTC.Location = New System.Drawing.Point(257, 15)
        Lbl_Rec2_NTC.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Rec2_NTC.Name = "Lbl_Rec2_NTC"
        Lbl_Rec2_NTC.Size = New System.Drawing.Size(546, 25)
        Lbl_Rec2_NTC.TabIndex = 46
        Lbl_Rec2_NTC.Text = "NTC"
        Lbl_Rec2_NTC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label4.Location = New System.Drawing.Point(20, 15)
        Label4.Margin = New System.Windows.Forms.Padding(3)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(216, 25)
        Label4.TabIndex = 26
        Label4.Text = "Rectifier-2"
        Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel1.ColumnCount = 2
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Val_Sva, 1, 9)
        TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Nm_Sva, 0, 9)
        TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Val_Qvar, 1, 8)
        TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Nm_Qvar, 0, 8)
        TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Val_Pwatt, 1, 7)
        TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Nm_Pwatt, 0, 7)
        TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Val_Cos, 1, 6)
        TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Nm_Cos, 0, 6)
        TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Val_I_Irms, 1, 5)
        TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Nm_I_Irms, 0, 5)
        TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Val_V_Vrms, 1, 4)
        TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Nm_V_Vrms, 0, 4)
        TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Val_Perc_Pout, 1, 3)
        TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Nm_Perc_Pout, 0, 3)
        TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Val_V_Vpfc, 1, 2)
        TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Nm_V_Vpfc, 0, 2)
        TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Val_I_Iout, 1, 1)
        TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Nm_I_Iout, 0, 1)
        TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Val_V_Vout, 1, 0)
        TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Nm_V_Vout, 0, 0)
        TableLayoutPanel1.Location = New System.Drawing.Point(20, 46)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 10
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel1.Size = New System.Drawing.Size(216, 325)
        TableLayoutPanel1.TabIndex = 25
        '
        'Lbl_Rec2_Val_Sva
        '
        Lbl_Rec2_Val_Sva.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec2_Val_Sva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec2_Val_Sva.Location = New System.Drawing.Point(77, 289)
        Lbl_Rec2_Val_Sva.Name = "Lbl_Rec2_Val_Sva"
        Lbl_Rec2_Val_Sva.Size = New System.Drawing.Size(135, 35)
        Lbl_Rec2_Val_Sva.TabIndex = 22
        Lbl_Rec2_Val_Sva.Text = "0.00VA"
        Lbl_Rec2_Val_Sva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Nm_Sva
        '
        Lbl_Rec2_Nm_Sva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec2_Nm_Sva.Location = New System.Drawing.Point(4, 289)
        Lbl_Rec2_Nm_Sva.Name = "Lbl_Rec2_Nm_Sva"
        Lbl_Rec2_Nm_Sva.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec2_Nm_Sva.TabIndex = 21
        Lbl_Rec2_Nm_Sva.Text = "Sva"
        Lbl_Rec2_Nm_Sva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Val_Qvar
        '
        Lbl_Rec2_Val_Qvar.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec2_Val_Qvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec2_Val_Qvar.Location = New System.Drawing.Point(77, 257)
        Lbl_Rec2_Val_Qvar.Name = "Lbl_Rec2_Val_Qvar"
        Lbl_Rec2_Val_Qvar.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec2_Val_Qvar.TabIndex = 20
        Lbl_Rec2_Val_Qvar.Text = "0.00VAr"
        Lbl_Rec2_Val_Qvar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Nm_Qvar
        '
        Lbl_Rec2_Nm_Qvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec2_Nm_Qvar.Location = New System.Drawing.Point(4, 257)
        Lbl_Rec2_Nm_Qvar.Name = "Lbl_Rec2_Nm_Qvar"
        Lbl_Rec2_Nm_Qvar.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec2_Nm_Qvar.TabIndex = 19
        Lbl_Rec2_Nm_Qvar.Text = "Qvar"
        Lbl_Rec2_Nm_Qvar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Val_Pwatt
        '
        Lbl_Rec2_Val_Pwatt.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub
End Class
End Namespace
