Namespace D9001D
Partial Class frmGlobalMain_DK45MKII
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()


        '
        'Label8
        '
        Me.Label8.Size = New System.Drawing.Size(99, 13)
        Me.Label8.TabIndex = 68
        Me.Label8.Text = "Regulator"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Gnrl_Sens1Press
        '
        Me.Lbl_Gnrl_Sens1Press.AutoSize = True
        Me.Lbl_Gnrl_Sens1Press.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_Sens1Press.Location = New System.Drawing.Point(3, 45)
        Me.Lbl_Gnrl_Sens1Press.Name = "Lbl_Gnrl_Sens1Press"
        Me.Lbl_Gnrl_Sens1Press.Size = New System.Drawing.Size(99, 16)
        Me.Lbl_Gnrl_Sens1Press.TabIndex = 39
        Me.Lbl_Gnrl_Sens1Press.Text = "Sens-1 Press"
        Me.Lbl_Gnrl_Sens1Press.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Gnrl_Sens1Press_Val
        '
        Me.Lbl_Gnrl_Sens1Press_Val.AutoSize = True
        Me.Lbl_Gnrl_Sens1Press_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_Sens1Press_Val.Location = New System.Drawing.Point(108, 45)
        Me.Lbl_Gnrl_Sens1Press_Val.Name = "Lbl_Gnrl_Sens1Press_Val"
        Me.Lbl_Gnrl_Sens1Press_Val.Size = New System.Drawing.Size(100, 16)
        Me.Lbl_Gnrl_Sens1Press_Val.TabIndex = 42
        Me.Lbl_Gnrl_Sens1Press_Val.Text = "---- Bar"
        Me.Lbl_Gnrl_Sens1Press_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Gnrl_Sens2Press
        '
        Me.Lbl_Gnrl_Sens2Press.AutoSize = True
        Me.Lbl_Gnrl_Sens2Press.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_Sens2Press.Location = New System.Drawing.Point(3, 61)
        Me.Lbl_Gnrl_Sens2Press.Name = "Lbl_Gnrl_Sens2Press"
        Me.Lbl_Gnrl_Sens2Press.Size = New System.Drawing.Size(99, 16)
        Me.Lbl_Gnrl_Sens2Press.TabIndex = 43
        Me.Lbl_Gnrl_Sens2Press.Text = "Sens-2 Press"
        Me.Lbl_Gnrl_Sens2Press.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Gnrl_Sens2Press_Val
        '
        Me.Lbl_Gnrl_Sens2Press_Val.AutoSize = True
        Me.Lbl_Gnrl_Sens2Press_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_Sens2Press_Val.Location = New System.Drawing.Point(108, 61)
        Me.Lbl_Gnrl_Sens2Press_Val.Name = "Lbl_Gnrl_Sens2Press_Val"
        Me.Lbl_Gnrl_Sens2Press_Val.Size = New System.Drawing.Size(100, 16)
        Me.Lbl_Gnrl_Sens2Press_Val.TabIndex = 46
        Me.Lbl_Gnrl_Sens2Press_Val.Text = "---- Bar"
        Me.Lbl_Gnrl_Sens2Press_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Gnrl_T1_T2
        '
        Me.Lbl_Gnrl_T1_T2.AutoSize = True
        Me.Lbl_Gnrl_T1_T2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_T1_T2.Location = New System.Drawing.Point(3, 77)
        Me.Lbl_Gnrl_T1_T2.Name = "Lbl_Gnrl_T1_T2"
        Me.Lbl_Gnrl_T1_T2.Size = New System.Drawing.Size(99, 16)
        Me.Lbl_Gnrl_T1_T2.TabIndex = 44
        Me.Lbl_Gnrl_T1_T2.Text = "T1-T2"
        Me.Lbl_Gnrl_T1_T2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Gnrl_T1_T2_Val
        '
        Me.Lbl_Gnrl_T1_T2_Val.AutoSize = True
        Me.Lbl_Gnrl_T1_T2_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_T1_T2_Val.Location = New System.Drawing.Point(108, 77)
        Me.Lbl_Gnrl_T1_T2_Val.Name = "Lbl_Gnrl_T1_T2_Val"
        Me.Lbl_Gnrl_T1_T2_Val.Size = New System.Drawing.Size(100, 16)
        Me.Lbl_Gnrl_T1_T2_Val.TabIndex = 47
        Me.Lbl_Gnrl_T1_T2_Val.Text = "---- °C"
        Me.Lbl_Gnrl_T1_T2_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Gnrl_P1_P2
        '
        Me.Lbl_Gnrl_P1_P2.AutoSize = True
        Me.Lbl_Gnrl_P1_P2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_P1_P2.Location = New System.Drawing.Point(3, 93)
        Me.Lbl_Gnrl_P1_P2.Name = "Lbl_Gnrl_P1_P2"
        Me.Lbl_Gnrl_P1_P2.Size = New System.Drawing.Size(99, 16)
        Me.Lbl_Gnrl_P1_P2.TabIndex = 45
        Me.Lbl_Gnrl_P1_P2.Text = "P1-P2"
        Me.Lbl_Gnrl_P1_P2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Gnrl_P1_P2_Val
        '
        Me.Lbl_Gnrl_P1_P2_Val.AutoSize = True
        Me.Lbl_Gnrl_P1_P2_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_P1_P2_Val.Location = New System.Drawing.Point(108, 93)
        Me.Lbl_Gnrl_P1_P2_Val.Name = "Lbl_Gnrl_P1_P2_Val"
        Me.Lbl_Gnrl_P1_P2_Val.Size = New System.Drawing.Size(100, 16)
        Me.Lbl_Gnrl_P1_P2_Val.TabIndex = 48
        Me.Lbl_Gnrl_P1_P2_Val.Text = "---- Bar"
        Me.Lbl_Gnrl_P1_P2_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Nm_V_L1N, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Val_V_L1N, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Nm_V_L2N, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Val_V_L2N, 1, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_Gnrl_Gens, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Nm_V_L3N, 0, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Val_V_L3N, 1, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Nm_V_L1L2, 0, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Val_V_L1L2, 1, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Nm_V_L2L3, 0, 5)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Val_V_L2L3, 1, 5)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Nm_V_L3L1, 0, 6)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Val_V_L3L1, 1, 6)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Nm_Freq, 0, 7)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Val_Hz_NA, 1, 7)
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(16, 18)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 15
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(150, 246)
        Me.TableLayoutPanel9.TabIndex = 71
        '
        'Lbl_GnrlInp_Nm_V_L1N
        '
        Me.Lbl_GnrlInp_Nm_V_L1N.AutoSize = True
        Me.Lbl_GnrlInp_Nm_V_L1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_V_L1N.Location = New System.Drawing.Point(3, 13)
        Me.Lbl_GnrlInp_Nm_V_L1N.Name = "Lbl_GnrlInp_Nm_V_L1N"
        Me.Lbl_GnrlInp_Nm_V_L1N.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Nm_V_L1N.TabIndex = 37
        Me.Lbl_GnrlInp_Nm_V_L1N.Text = "V L1-N:"
        Me.Lbl_GnrlInp_Nm_V_L1N.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_V_L1N
        '
        Me.Lbl_GnrlInp_Val_V_L1N.AutoSize = True
        Me.Lbl_GnrlInp_Val_V_L1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_V_L1N.Location = New System.Drawing.Point(78, 13)
        Me.Lbl_GnrlInp_Val_V_L1N.Name = "Lbl_GnrlInp_Val_V_L1N"
        Me.Lbl_GnrlInp_Val_V_L1N.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_V_L1N.TabIndex = 40
        Me.Lbl_GnrlInp_Val_V_L1N.Text = "---- V"
        Me.Lbl_GnrlInp_Val_V_L1N.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Nm_V_L2N
        '
        Me.Lbl_GnrlInp_Nm_V_L2N.AutoSize = True
        Me.Lbl_GnrlInp_Nm_V_L2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_V_L2N.Location = New System.Drawing.Point(3, 29)
        Me.Lbl_GnrlInp_Nm_V_L2N.Name = "Lbl_GnrlInp_Nm_V_L2N"
        Me.Lbl_GnrlInp_Nm_V_L2N.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Nm_V_L2N.TabIndex = 38
        Me.Lbl_GnrlInp_Nm_V_L2N.Text = "V L2-N:"
        Me.Lbl_GnrlInp_Nm_V_L2N.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_V_L2N
        '
        Me.Lbl_GnrlInp_Val_V_L2N.AutoSize = True
        Me.Lbl_GnrlInp_Val_V_L2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_V_L2N.Location = New System.Drawing.Point(78, 29)
        Me.Lbl_GnrlInp_Val_V_L2N.Name = "Lbl_GnrlInp_Val_V_L2N"
        Me.Lbl_GnrlInp_Val_V_L2N.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_V_L2N.TabIndex = 41
        Me.Lbl_GnrlInp_Val_V_L2N.Text = "---- V"
        Me.Lbl_GnrlInp_Val_V_L2N.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Gnrl_Gens
        '
        Me.Lbl_Gnrl_Gens.AutoSize = True
        Me.Lbl_Gnrl_Gens.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_Gens.Location = New System.Drawing.Point(3, 0)
        Me.Lbl_Gnrl_Gens.Name = "Lbl_Gnrl_Gens"
        Me.Lbl_Gnrl_Gens.Size = New System.Drawing.Size(69, 13)
        Me.Lbl_Gnrl_Gens.TabIndex = 68
        Me.Lbl_Gnrl_Gens.Text = "Input"
        Me.Lbl_Gnrl_Gens.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Nm_V_L3N
        '
        Me.Lbl_GnrlInp_Nm_V_L3N.AutoSize = True
        Me.Lbl_GnrlInp_Nm_V_L3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_V_L3N.Location = New System.Drawing.Point(3, 45)
        Me.Lbl_GnrlInp_Nm_V_L3N.Name = "Lbl_GnrlInp_Nm_V_L3N"
        Me.Lbl_GnrlInp_Nm_V_L3N.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Nm_V_L3N.TabIndex = 39
        Me.Lbl_GnrlInp_Nm_V_L3N.Text = "V L3-N:"
        Me.Lbl_GnrlInp_Nm_V_L3N.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_V_L3N
        '
        Me.Lbl_GnrlInp_Val_V_L3N.AutoSize = True
        Me.Lbl_GnrlInp_Val_V_L3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_V_L3N.Location = New System.Drawing.Point(78, 45)
        Me.Lbl_GnrlInp_Val_V_L3N.Name = "Lbl_GnrlInp_Val_V_L3N"
        Me.Lbl_GnrlInp_Val_V_L3N.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_V_L3N.TabIndex = 42
        Me.Lbl_GnrlInp_Val_V_L3N.Text = "---- V"
        Me.Lbl_GnrlInp_Val_V_L3N.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Nm_V_L1L2
        '
        Me.Lbl_GnrlInp_Nm_V_L1L2.AutoSize = True
        Me.Lbl_GnrlInp_Nm_V_L1L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_V_L1L2.Location = New System.Drawing.Point(3, 61)
        Me.Lbl_GnrlInp_Nm_V_L1L2.Name = "Lbl_GnrlInp_Nm_V_L1L2"
        Me.Lbl_GnrlInp_Nm_V_L1L2.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Nm_V_L1L2.TabIndex = 43
        Me.Lbl_GnrlInp_Nm_V_L1L2.Text = "V L1-L2:"
        Me.Lbl_GnrlInp_Nm_V_L1L2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_V_L1L2
        '
        Me.Lbl_GnrlInp_Val_V_L1L2.AutoSize = True
        Me.Lbl_GnrlInp_Val_V_L1L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_V_L1L2.Location = New System.Drawing.Point(78, 61)
        Me.Lbl_GnrlInp_Val_V_L1L2.Name = "Lbl_GnrlInp_Val_V_L1L2"
        Me.Lbl_GnrlInp_Val_V_L1L2.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_V_L1L2.TabIndex = 46
        Me.Lbl_GnrlInp_Val_V_L1L2.Text = "---- V"
        Me.Lbl_GnrlInp_Val_V_L1L2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Nm_V_L2L3
        '
        Me.Lbl_GnrlInp_Nm_V_L2L3.AutoSize = True
        Me.Lbl_GnrlInp_Nm_V_L2L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_V_L2L3.Location = New System.Drawing.Point(3, 77)
        Me.Lbl_GnrlInp_Nm_V_L2L3.Name = "Lbl_GnrlInp_Nm_V_L2L3"
        Me.Lbl_GnrlInp_Nm_V_L2L3.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Nm_V_L2L3.TabIndex = 44
        Me.Lbl_GnrlInp_Nm_V_L2L3.Text = "V L2-L3:"
        Me.Lbl_GnrlInp_Nm_V_L2L3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_V_L2L3
        '
        Me.Lbl_GnrlInp_Val_V_L2L3.AutoSize = True
        Me.Lbl_GnrlInp_Val_V_L2L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_V_L2L3.Location = New System.Drawing.Point(78, 77)
        Me.Lbl_GnrlInp_Val_V_L2L3.Name = "Lbl_GnrlInp_Val_V_L2L3"
        Me.Lbl_GnrlInp_Val_V_L2L3.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_V_L2L3.TabIndex = 47
        Me.Lbl_GnrlInp_Val_V_L2L3.Text = "---- V"
        Me.Lbl_GnrlInp_Val_V_L2L3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Nm_V_L3L1
        '
        Me.Lbl_GnrlInp_Nm_V_L3L1.AutoSize = True
        Me.Lbl_GnrlInp_Nm_V_L3L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_V_L3L1.Location = New System.Drawing.Point(3, 93)
        Me.Lbl_GnrlInp_Nm_V_L3L1.Name = "Lbl_GnrlInp_Nm_V_L3L1"
        Me.Lbl_GnrlInp_Nm_V_L3L1.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Nm_V_L3L1.TabIndex = 45
        Me.Lbl_GnrlInp_Nm_V_L3L1.Text = "V L3-L1:"
        Me.Lbl_GnrlInp_Nm_V_L3L1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_V_L3L1
        '
        Me.Lbl_GnrlInp_Val_V_L3L1.AutoSize = True
        Me.Lbl_GnrlInp_Val_V_L3L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_V_L3L1.Location = New System.Drawing.Point(78, 93)
        Me.Lbl_GnrlInp_Val_V_L3L1.Name = "Lbl_GnrlInp_Val_V_L3L1"
        Me.Lbl_GnrlInp_Val_V_L3L1.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_V_L3L1.TabIndex = 48
        Me.Lbl_GnrlInp_Val_V_L3L1.Text = "---- V"
        Me.Lbl_GnrlInp_Val_V_L3L1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Nm_Freq
        '
        Me.Lbl_GnrlInp_Nm_Freq.AutoSize = True
        Me.Lbl_GnrlInp_Nm_Freq.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_Freq.Location = New System.Drawing.Point(3, 109)
        Me.Lbl_GnrlInp_Nm_Freq.Name = "Lbl_GnrlInp_Nm_Freq"
        Me.Lbl_GnrlInp_Nm_Freq.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Nm_Freq.TabIndex = 69
        Me.Lbl_GnrlInp_Nm_Freq.Text = "Freq:"
        Me.Lbl_GnrlInp_Nm_Freq.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_Hz_NA
        '
        Me.Lbl_GnrlInp_Val_Hz_NA.AutoSize = True
        Me.Lbl_GnrlInp_Val_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_Hz_NA.Location = New System.Drawing.Point(78, 109)
        Me.Lbl_GnrlInp_Val_Hz_NA.Name = "Lbl_GnrlInp_Val_Hz_NA"
        Me.Lbl_GnrlInp_Val_Hz_NA.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_Hz_NA.TabIndex = 70
        Me.Lbl_GnrlInp_Val_Hz_NA.Text = "---Hz"
        Me.Lbl_GnrlInp_Val_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Gnrl_Alrms
        '
        Me.Lbl_Gnrl_Alrms.AutoSize = True
        Me.Lbl_Gnrl_Alrms.Location = New System.Drawing.Point(423, 18)
        Me.Lbl_Gnrl_Alrms.Name = "Lbl_Gnrl_Alrms"
        Me.Lbl_Gnrl_Alrms.Size = New System.Drawing.Size(38, 13)
        Me.Lbl_Gnrl_Alrms.TabIndex = 70
        Me.Lbl_Gnrl_Alrms.Text = "Alarms"
        '
        'Lbl_Gnrl_Alarm_Val
        '
        Me.Lbl_Gnrl_Alarm_Val.AutoSize = True
        Me.Lbl_Gnrl_Alarm_Val.Location = New System.Drawing.Point(427, 41)
        Me.Lbl_Gnrl_Alarm_Val.Name = "Lbl_Gnrl_Alarm_Val"
        Me.Lbl_Gnrl_Alarm_Val.Size = New System.Drawing.Size(19, 13)
        Me.Lbl_Gnrl_Alarm_Val.TabIndex = 4
        Me.Lbl_Gnrl_Alarm_Val.Text = "...."
        '
        'PctrBx_AlrmIcn
        '
        Me.PctrBx_AlrmIcn.BackgroundImage = Global.My.Resources.Resources.Warn
        Me.PctrBx_AlrmIcn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PctrBx_AlrmIcn.Location = New System.Drawing.Point(471, 11)
        Me.PctrBx_AlrmIcn.Name = "PctrBx_AlrmIcn"
        Me.PctrBx_AlrmIcn.Size = New System.Drawing.Size(50, 25)
        Me.PctrBx_AlrmIcn.TabIndex = 36
        Me.PctrBx_AlrmIcn.TabStop = False
        '
        'GrpBx_Gnrl_KeyBrd
        '
        Me.GrpBx_Gnrl_KeyBrd.BackColor = System.Drawing.Color.Transparent
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Lbl_PnlBtn_Stop)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Lbl_PnlBtn_Run)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Up)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Down)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Right)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Stop)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Left)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Run)
        Me.GrpBx_Gnrl_KeyBrd.Location = New System.Drawing.Point(325, 20)
        Me.GrpBx_Gnrl_KeyBrd.Name = "GrpBx_Gnrl_KeyBrd"
        Me.GrpBx_Gnrl_KeyBrd.Size = New System.Drawing.Size(423, 169)
        Me.GrpBx_Gnrl_KeyBrd.TabIndex = 11
        Me.GrpBx_Gnrl_KeyBrd.TabStop = False
        '
        'Lbl_PnlBtn_Stop
        '
        Me.Lbl_PnlBtn_Stop.AutoSize = True
        Me.Lbl_PnlBtn_Stop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_PnlBtn_Stop.Location = New System.Drawing.Point(342, 113)
        Me.Lbl_PnlBtn_Stop.Name = "Lbl_PnlBtn_Stop"
        Me.Lbl_PnlBtn_Stop.Size = New System.Drawing.Size(30, 13)
        Me.Lbl_PnlBtn_Stop.TabIndex = 16
        Me.Lbl_PnlBtn_Stop.Text = "OFF"
        '
        'Lbl_PnlBtn_Run
        '
        Me.Lbl_PnlBtn_Run.AutoSize = True
        Me.Lbl_PnlBtn_Run.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_PnlBtn_Run.Location = New System.Drawing.Point(278, 113)
        Me.Lbl_PnlBtn_Run.Name = "Lbl_PnlBtn_Run"
        Me.Lbl_PnlBtn_Run.Size = New System.Drawing.Size(25, 13)
        Me.Lbl_PnlBtn_Run.TabIndex = 13
        Me.Lbl_PnlBtn_Run.Text = "ON"
        '
        'Btn_Pnl_Up
        '
        Me.Btn_Pnl_Up.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_Up.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Up.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Up.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_Up.Location = New System.Drawing.Point(90, 29)
        Me.Btn_Pnl_Up.Name = "Btn_Pnl_Up"
        Me.Btn_Pnl_Up.Size = New System.Drawing.Size(40, 40)
        Me.Btn_Pnl_Up.TabIndex = 0
        Me.Btn_Pnl_Up.Text = "˄"
        Me.Btn_Pnl_Up.UseVisualStyleBackColor = True
        '
        'Btn_Pnl_Down
        '
        Me.Btn_Pnl_Down.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_Down.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Down.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Down.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_Down.Location = New System.Drawing.Point(90, 103)
        Me.Btn_Pnl_Down.Name = "Btn_Pnl_Down"
        Me.Btn_Pnl_Down.Size = New System.Drawing.Size(40, 40)
        Me.Btn_Pnl_Down.TabIndex = 1
        Me.Btn_Pnl_Down.Text = "˅"
        Me.Btn_Pnl_Down.UseVisualStyleBackColor = True
        '
        'Btn_Pnl_Right
        '
        Me.Btn_Pnl_Right.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_Right.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Right.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Right.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_Right.Location = New System.Drawing.Point(128, 66)
        Me.Btn_Pnl_Right.Name = "Btn_Pnl_Right"
        Me.Btn_Pnl_Right.Size = New System.Drawing.Size(40, 40)
        Me.Btn_Pnl_Right.TabIndex = 2
        Me.Btn_Pnl_Right.Text = "˃"
        Me.Btn_Pnl_Right.UseVisualStyleBackColor = True
        Me.Btn_Pnl_Right.Visible = False
        '
        'Btn_Pnl_Stop
        '
        Me.Btn_Pnl_Stop.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_Stop.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Stop.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Stop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_Stop.Location = New System.Drawing.Point(336, 58)
        Me.Btn_Pnl_Stop.Name = "Btn_Pnl_Stop"
        Me.Btn_Pnl_Stop.Size = New System.Drawing.Size(50, 50)
        Me.Btn_Pnl_Stop.TabIndex = 6
        Me.Btn_Pnl_Stop.Text = "0"
        Me.Btn_Pnl_Stop.UseVisualStyleBackColor = True
        '
        'Btn_Pnl_Left
        '
        Me.Btn_Pnl_Left.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_Left.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Left.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Left.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_Left.Location = New System.Drawing.Point(52, 67)
        Me.Btn_Pnl_Left.Name = "Btn_Pnl_Left"
        Me.Btn_Pnl_Left.Size = New System.Drawing.Size(40, 40)
        Me.Btn_Pnl_Left.TabIndex = 3
        Me.Btn_Pnl_Left.Text = "˂"
        Me.Btn_Pnl_Left.UseVisualStyleBackColor = True
        Me.Btn_Pnl_Left.Visible = False
        '
        'Btn_Pnl_Run
        '
        Me.Btn_Pnl_Run.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_Run.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Run.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_Run.Location = New System.Drawing.Point(270, 58)
        Me.Btn_Pnl_Run.Name = "Btn_Pnl_Run"
        Me.Btn_Pnl_Run.Size = New System.Drawing.Size(50, 50)
        Me.Btn_Pnl_Run.TabIndex = 4
        Me.Btn_Pnl_Run.Text = "I"
        Me.Btn_Pnl_Run.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1058, 651)
        Me.ShapeContainer1.TabIndex = 13
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BackColor = System.Drawing.Color.Gainsboro
        Me.RectangleShape1.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape1.BorderWidth = 7
        Me.RectangleShape1.CornerRadius = 12
        Me.RectangleShape1.Location = New System.Drawing.Point(15, 20)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(292, 164)
        '
        'TabPg_Mains
        '
        Me.TabPg_Mains.Controls.Add(Me.TblLytPnl_Main_PhtN)
        Me.TabPg_Mains.Controls.Add(Me.TblLytPnl_Main_PhtPh)
        Me.TabPg_Mains.Controls.Add(Me.Lbl_Mains_Cap_PhtPh)
        Me.TabPg_Mains.Controls.Add(Me.TblLytPnl_Main_FrqNCur)
        Me.TabPg_Mains.Controls.Add(Me.Lbl_Mains_Cap_FrqAvVolt)
        Me.TabPg_Mains.Controls.Add(Me.Lbl_Mains_Cap_PhtN)
        Me.TabPg_Mains.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Mains.Name = "TabPg_Mains"
        Me.TabPg_Mains.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Mains.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_Mains.TabIndex = 0
        Me.TabPg_Mains.Text = "Mains"
        Me.TabPg_Mains.UseVisualStyleBackColor = True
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
        Me.TblLytPnl_Main_PhtPh.Location = New System.Drawing.Point(476, 52)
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
        Me.Lbl_Mains_Cap_PhtPh.Location = New System.Drawing.Point(476, 22)
        Me.Lbl_Mains_Cap_PhtPh.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_PhtPh.Name = "Lbl_Mains_Cap_PhtPh"
        Me.Lbl_Mains_Cap_PhtPh.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Mains_Cap_PhtPh.TabIndex = 16
        Me.Lbl_Mains_Cap_PhtPh.Text = "Phase To Phase Voltages"
        Me.Lbl_Mains_Cap_PhtPh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_FrqNCur
        '
        Me.TblLytPnl_Main_FrqNCur.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_FrqNCur.ColumnCount = 2
        Me.TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Nm_Hz_NA, 0, 0)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Nm_V_AvVolt, 1, 0)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Val_Hz_NA, 0, 1)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Val_V_AvVolt, 1, 1)
        Me.TblLytPnl_Main_FrqNCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_FrqNCur.Location = New System.Drawing.Point(19, 166)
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
        'Lbl_Mains_Nm_V_AvVolt
        '
        Me.Lbl_Mains_Nm_V_AvVolt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_AvVolt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_AvVolt.Location = New System.Drawing.Point(203, 1)
        Me.Lbl_Mains_Nm_V_AvVolt.Name = "Lbl_Mains_Nm_V_AvVolt"
        Me.Lbl_Mains_Nm_V_AvVolt.Size = New System.Drawing.Size(193, 23)
        Me.Lbl_Mains_Nm_V_AvVolt.TabIndex = 3
        Me.Lbl_Mains_Nm_V_AvVolt.Text = "Average Volt"
        Me.Lbl_Mains_Nm_V_AvVolt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'Lbl_Mains_Val_V_AvVolt
        '
        Me.Lbl_Mains_Val_V_AvVolt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_AvVolt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_AvVolt.Location = New System.Drawing.Point(203, 25)
        Me.Lbl_Mains_Val_V_AvVolt.Name = "Lbl_Mains_Val_V_AvVolt"
        Me.Lbl_Mains_Val_V_AvVolt.Size = New System.Drawing.Size(193, 24)
        Me.Lbl_Mains_Val_V_AvVolt.TabIndex = 10
        Me.Lbl_Mains_Val_V_AvVolt.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_AvVolt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_FrqAvVolt
        '
        Me.Lbl_Mains_Cap_FrqAvVolt.BackColor = System.Drawing.Color.LightSlateGray
        Me.Lbl_Mains_Cap_FrqAvVolt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_FrqAvVolt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_FrqAvVolt.Location = New System.Drawing.Point(19, 136)
        Me.Lbl_Mains_Cap_FrqAvVolt.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_FrqAvVolt.Name = "Lbl_Mains_Cap_FrqAvVolt"
        Me.Lbl_Mains_Cap_FrqAvVolt.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Mains_Cap_FrqAvVolt.TabIndex = 18
        Me.Lbl_Mains_Cap_FrqAvVolt.Text = "Frequency / Neutral Current"
        Me.Lbl_Mains_Cap_FrqAvVolt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'TabPg_Time
        '
        Me.TabPg_Time.Controls.Add(Me.GrpBx_Cnfg_Mdl_TimeAdj)
        Me.TabPg_Time.Controls.Add(Me.TblLytPnl_Time)
        Me.TabPg_Time.Controls.Add(Me.Lbl_Time)
        Me.TabPg_Time.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Time.Name = "TabPg_Time"
        Me.TabPg_Time.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_Time.TabIndex = 9
        Me.TabPg_Time.Text = "Time"
        Me.TabPg_Time.UseVisualStyleBackColor = True
        '
        'GrpBx_Cnfg_Mdl_TimeAdj
        '
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Controls.Add(Me.TblLytPnl_Cnfg_Gnrl_Time_1)
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Controls.Add(Me.Btn_Cnfg_Mdl_TimeAdj)
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Location = New System.Drawing.Point(19, 118)
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Name = "GrpBx_Cnfg_Mdl_TimeAdj"
    End Sub
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Sens1Press As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Sens1Press_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Sens2Press As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Sens2Press_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_T1_T2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_T1_T2_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_P1_P2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_P1_P2_Val As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_GnrlInp_Nm_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Gens As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_V_L1L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L1L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_V_L2L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L2L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_V_L3L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L3L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_Freq As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Alrms As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Alarm_Val As System.Windows.Forms.Label
    Friend WithEvents PctrBx_AlrmIcn As System.Windows.Forms.PictureBox
    Friend WithEvents GrpBx_Gnrl_KeyBrd As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_PnlBtn_Stop As System.Windows.Forms.Label
    Friend WithEvents Lbl_PnlBtn_Run As System.Windows.Forms.Label
    Friend WithEvents Btn_Pnl_Up As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Down As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Right As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Stop As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Left As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Run As System.Windows.Forms.Button
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents TabPg_Mains As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_Main_PhtN As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_V_V3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_V2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_V1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_V3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_V2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_V1N As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_PhtPh As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_V_U31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_U23 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_U12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_U31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_U23 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_U12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_PhtPh As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_FrqNCur As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Nm_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_AvVolt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_AvVolt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_FrqAvVolt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_PhtN As System.Windows.Forms.Label
    Friend WithEvents TabPg_Time As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_Time As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Time As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Mdl_TimeAdj As System.Windows.Forms.GroupBox
    Friend WithEvents TblLytPnl_Cnfg_Gnrl_Time_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Btn_Cnfg_Mdl_TimeAdj As System.Windows.Forms.Button
End Class
End Namespace
