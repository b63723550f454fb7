Namespace D9001D
Partial Class MainFrm_Basic_Template
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()

        Me.TableLayoutPanel3.Size = New System.Drawing.Size(150, 250)
        Me.TableLayoutPanel3.TabIndex = 71
        '
        'Lbl_GnrlGens_Nm_V_L1N
        '
        Me.Lbl_GnrlGens_Nm_V_L1N.AutoSize = True
        Me.Lbl_GnrlGens_Nm_V_L1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Nm_V_L1N.Location = New System.Drawing.Point(3, 32)
        Me.Lbl_GnrlGens_Nm_V_L1N.Name = "Lbl_GnrlGens_Nm_V_L1N"
        Me.Lbl_GnrlGens_Nm_V_L1N.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Nm_V_L1N.TabIndex = 37
        Me.Lbl_GnrlGens_Nm_V_L1N.Text = "V L1-N:"
        Me.Lbl_GnrlGens_Nm_V_L1N.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlGens_Val_V_L1N
        '
        Me.Lbl_GnrlGens_Val_V_L1N.AutoSize = True
        Me.Lbl_GnrlGens_Val_V_L1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Val_V_L1N.Location = New System.Drawing.Point(78, 32)
        Me.Lbl_GnrlGens_Val_V_L1N.Name = "Lbl_GnrlGens_Val_V_L1N"
        Me.Lbl_GnrlGens_Val_V_L1N.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Val_V_L1N.TabIndex = 40
        Me.Lbl_GnrlGens_Val_V_L1N.Text = "---- V"
        Me.Lbl_GnrlGens_Val_V_L1N.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlGens_Nm_V_L2N
        '
        Me.Lbl_GnrlGens_Nm_V_L2N.AutoSize = True
        Me.Lbl_GnrlGens_Nm_V_L2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Nm_V_L2N.Location = New System.Drawing.Point(3, 47)
        Me.Lbl_GnrlGens_Nm_V_L2N.Name = "Lbl_GnrlGens_Nm_V_L2N"
        Me.Lbl_GnrlGens_Nm_V_L2N.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Nm_V_L2N.TabIndex = 38
        Me.Lbl_GnrlGens_Nm_V_L2N.Text = "V L2-N:"
        Me.Lbl_GnrlGens_Nm_V_L2N.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlGens_Val_V_L2N
        '
        Me.Lbl_GnrlGens_Val_V_L2N.AutoSize = True
        Me.Lbl_GnrlGens_Val_V_L2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Val_V_L2N.Location = New System.Drawing.Point(78, 47)
        Me.Lbl_GnrlGens_Val_V_L2N.Name = "Lbl_GnrlGens_Val_V_L2N"
        Me.Lbl_GnrlGens_Val_V_L2N.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Val_V_L2N.TabIndex = 41
        Me.Lbl_GnrlGens_Val_V_L2N.Text = "---- V"
        Me.Lbl_GnrlGens_Val_V_L2N.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Gnrl_Gens
        '
        Me.Lbl_Gnrl_Gens.AutoSize = True
        Me.Lbl_Gnrl_Gens.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_Gens.Location = New System.Drawing.Point(3, 0)
        Me.Lbl_Gnrl_Gens.Name = "Lbl_Gnrl_Gens"
        Me.Lbl_Gnrl_Gens.Size = New System.Drawing.Size(69, 32)
        Me.Lbl_Gnrl_Gens.TabIndex = 68
        Me.Lbl_Gnrl_Gens.Text = "Genset"
        Me.Lbl_Gnrl_Gens.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlGens_Nm_V_L3N
        '
        Me.Lbl_GnrlGens_Nm_V_L3N.AutoSize = True
        Me.Lbl_GnrlGens_Nm_V_L3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Nm_V_L3N.Location = New System.Drawing.Point(3, 62)
        Me.Lbl_GnrlGens_Nm_V_L3N.Name = "Lbl_GnrlGens_Nm_V_L3N"
        Me.Lbl_GnrlGens_Nm_V_L3N.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Nm_V_L3N.TabIndex = 39
        Me.Lbl_GnrlGens_Nm_V_L3N.Text = "V L3-N:"
        Me.Lbl_GnrlGens_Nm_V_L3N.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlGens_Val_V_L3N
        '
        Me.Lbl_GnrlGens_Val_V_L3N.AutoSize = True
        Me.Lbl_GnrlGens_Val_V_L3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Val_V_L3N.Location = New System.Drawing.Point(78, 62)
        Me.Lbl_GnrlGens_Val_V_L3N.Name = "Lbl_GnrlGens_Val_V_L3N"
        Me.Lbl_GnrlGens_Val_V_L3N.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Val_V_L3N.TabIndex = 42
        Me.Lbl_GnrlGens_Val_V_L3N.Text = "---- V"
        Me.Lbl_GnrlGens_Val_V_L3N.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlGens_Nm_V_L1L2
        '
        Me.Lbl_GnrlGens_Nm_V_L1L2.AutoSize = True
        Me.Lbl_GnrlGens_Nm_V_L1L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Nm_V_L1L2.Location = New System.Drawing.Point(3, 77)
        Me.Lbl_GnrlGens_Nm_V_L1L2.Name = "Lbl_GnrlGens_Nm_V_L1L2"
        Me.Lbl_GnrlGens_Nm_V_L1L2.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Nm_V_L1L2.TabIndex = 43
        Me.Lbl_GnrlGens_Nm_V_L1L2.Text = "V L1-L2:"
        Me.Lbl_GnrlGens_Nm_V_L1L2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlGens_Val_V_L1L2
        '
        Me.Lbl_GnrlGens_Val_V_L1L2.AutoSize = True
        Me.Lbl_GnrlGens_Val_V_L1L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Val_V_L1L2.Location = New System.Drawing.Point(78, 77)
        Me.Lbl_GnrlGens_Val_V_L1L2.Name = "Lbl_GnrlGens_Val_V_L1L2"
        Me.Lbl_GnrlGens_Val_V_L1L2.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Val_V_L1L2.TabIndex = 46
        Me.Lbl_GnrlGens_Val_V_L1L2.Text = "---- V"
        Me.Lbl_GnrlGens_Val_V_L1L2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlGens_Nm_V_L2L3
        '
        Me.Lbl_GnrlGens_Nm_V_L2L3.AutoSize = True
        Me.Lbl_GnrlGens_Nm_V_L2L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Nm_V_L2L3.Location = New System.Drawing.Point(3, 92)
        Me.Lbl_GnrlGens_Nm_V_L2L3.Name = "Lbl_GnrlGens_Nm_V_L2L3"
        Me.Lbl_GnrlGens_Nm_V_L2L3.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Nm_V_L2L3.TabIndex = 44
        Me.Lbl_GnrlGens_Nm_V_L2L3.Text = "V L2-L3:"
        Me.Lbl_GnrlGens_Nm_V_L2L3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlGens_Val_V_L2L3
        '
        Me.Lbl_GnrlGens_Val_V_L2L3.AutoSize = True
        Me.Lbl_GnrlGens_Val_V_L2L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Val_V_L2L3.Location = New System.Drawing.Point(78, 92)
        Me.Lbl_GnrlGens_Val_V_L2L3.Name = "Lbl_GnrlGens_Val_V_L2L3"
        Me.Lbl_GnrlGens_Val_V_L2L3.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Val_V_L2L3.TabIndex = 47
        Me.Lbl_GnrlGens_Val_V_L2L3.Text = "---- V"
        Me.Lbl_GnrlGens_Val_V_L2L3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlGens_Nm_V_L3L1
        '
        Me.Lbl_GnrlGens_Nm_V_L3L1.AutoSize = True
        Me.Lbl_GnrlGens_Nm_V_L3L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Nm_V_L3L1.Location = New System.Drawing.Point(3, 107)
        Me.Lbl_GnrlGens_Nm_V_L3L1.Name = "Lbl_GnrlGens_Nm_V_L3L1"
        Me.Lbl_GnrlGens_Nm_V_L3L1.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Nm_V_L3L1.TabIndex = 45
        Me.Lbl_GnrlGens_Nm_V_L3L1.Text = "V L3-L1:"
        Me.Lbl_GnrlGens_Nm_V_L3L1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlGens_Val_V_L3L1
        '
        Me.Lbl_GnrlGens_Val_V_L3L1.AutoSize = True
        Me.Lbl_GnrlGens_Val_V_L3L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Val_V_L3L1.Location = New System.Drawing.Point(78, 107)
        Me.Lbl_GnrlGens_Val_V_L3L1.Name = "Lbl_GnrlGens_Val_V_L3L1"
        Me.Lbl_GnrlGens_Val_V_L3L1.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Val_V_L3L1.TabIndex = 48
        Me.Lbl_GnrlGens_Val_V_L3L1.Text = "---- V"
        Me.Lbl_GnrlGens_Val_V_L3L1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlGens_Nm_A_L1
        '
        Me.Lbl_GnrlGens_Nm_A_L1.AutoSize = True
        Me.Lbl_GnrlGens_Nm_A_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Nm_A_L1.Location = New System.Drawing.Point(3, 122)
        Me.Lbl_GnrlGens_Nm_A_L1.Name = "Lbl_GnrlGens_Nm_A_L1"
        Me.Lbl_GnrlGens_Nm_A_L1.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Nm_A_L1.TabIndex = 49
        Me.Lbl_GnrlGens_Nm_A_L1.Text = "I L1-N:"
        Me.Lbl_GnrlGens_Nm_A_L1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlGens_Val_A_L1
        '
        Me.Lbl_GnrlGens_Val_A_L1.AutoSize = True
        Me.Lbl_GnrlGens_Val_A_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Val_A_L1.Location = New System.Drawing.Point(78, 122)
        Me.Lbl_GnrlGens_Val_A_L1.Name = "Lbl_GnrlGens_Val_A_L1"
        Me.Lbl_GnrlGens_Val_A_L1.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Val_A_L1.TabIndex = 50
        Me.Lbl_GnrlGens_Val_A_L1.Text = "---- A"
        Me.Lbl_GnrlGens_Val_A_L1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlGens_Val_Pf_Tot
        '
        Me.Lbl_GnrlGens_Val_Pf_Tot.AutoSize = True
        Me.Lbl_GnrlGens_Val_Pf_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Val_Pf_Tot.Location = New System.Drawing.Point(78, 227)
        Me.Lbl_GnrlGens_Val_Pf_Tot.Name = "Lbl_GnrlGens_Val_Pf_Tot"
        Me.Lbl_GnrlGens_Val_Pf_Tot.Size = New System.Drawing.Size(69, 23)
        Me.Lbl_GnrlGens_Val_Pf_Tot.TabIndex = 64
        Me.Lbl_GnrlGens_Val_Pf_Tot.Text = "----"
        Me.Lbl_GnrlGens_Val_Pf_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlGens_Nm_A_L2
        '
        Me.Lbl_GnrlGens_Nm_A_L2.AutoSize = True
        Me.Lbl_GnrlGens_Nm_A_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Nm_A_L2.Location = New System.Drawing.Point(3, 137)
        Me.Lbl_GnrlGens_Nm_A_L2.Name = "Lbl_GnrlGens_Nm_A_L2"
        Me.Lbl_GnrlGens_Nm_A_L2.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Nm_A_L2.TabIndex = 51
        Me.Lbl_GnrlGens_Nm_A_L2.Text = "I L2-N:"
        Me.Lbl_GnrlGens_Nm_A_L2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlGens_Val_A_L2
        '
        Me.Lbl_GnrlGens_Val_A_L2.AutoSize = True
        Me.Lbl_GnrlGens_Val_A_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Val_A_L2.Location = New System.Drawing.Point(78, 137)
        Me.Lbl_GnrlGens_Val_A_L2.Name = "Lbl_GnrlGens_Val_A_L2"
        Me.Lbl_GnrlGens_Val_A_L2.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Val_A_L2.TabIndex = 52
        Me.Lbl_GnrlGens_Val_A_L2.Text = "---- A"
        Me.Lbl_GnrlGens_Val_A_L2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlGens_Nm_A_L3
        '
        Me.Lbl_GnrlGens_Nm_A_L3.AutoSize = True
        Me.Lbl_GnrlGens_Nm_A_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Nm_A_L3.Location = New System.Drawing.Point(3, 152)
        Me.Lbl_GnrlGens_Nm_A_L3.Name = "Lbl_GnrlGens_Nm_A_L3"
        Me.Lbl_GnrlGens_Nm_A_L3.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Nm_A_L3.TabIndex = 53
        Me.Lbl_GnrlGens_Nm_A_L3.Text = "I L3-N:"
        Me.Lbl_GnrlGens_Nm_A_L3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlGens_Nm_Pf_Tot
        '
        Me.Lbl_GnrlGens_Nm_Pf_Tot.AutoSize = True
        Me.Lbl_GnrlGens_Nm_Pf_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Nm_Pf_Tot.Location = New System.Drawing.Point(3, 227)
        Me.Lbl_GnrlGens_Nm_Pf_Tot.Name = "Lbl_GnrlGens_Nm_Pf_Tot"
        Me.Lbl_GnrlGens_Nm_Pf_Tot.Size = New System.Drawing.Size(69, 23)
        Me.Lbl_GnrlGens_Nm_Pf_Tot.TabIndex = 63
        Me.Lbl_GnrlGens_Nm_Pf_Tot.Text = "PF Tot:"
        Me.Lbl_GnrlGens_Nm_Pf_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlGens_Val_A_L3
        '
        Me.Lbl_GnrlGens_Val_A_L3.AutoSize = True
        Me.Lbl_GnrlGens_Val_A_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Val_A_L3.Location = New System.Drawing.Point(78, 152)
        Me.Lbl_GnrlGens_Val_A_L3.Name = "Lbl_GnrlGens_Val_A_L3"
        Me.Lbl_GnrlGens_Val_A_L3.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Val_A_L3.TabIndex = 54
        Me.Lbl_GnrlGens_Val_A_L3.Text = "---- A"
        Me.Lbl_GnrlGens_Val_A_L3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlGens_Nm_Hz_NA
        '
        Me.Lbl_GnrlGens_Nm_Hz_NA.AutoSize = True
        Me.Lbl_GnrlGens_Nm_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Nm_Hz_NA.Location = New System.Drawing.Point(3, 167)
        Me.Lbl_GnrlGens_Nm_Hz_NA.Name = "Lbl_GnrlGens_Nm_Hz_NA"
        Me.Lbl_GnrlGens_Nm_Hz_NA.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Nm_Hz_NA.TabIndex = 61
        Me.Lbl_GnrlGens_Nm_Hz_NA.Text = "Freq:"
        Me.Lbl_GnrlGens_Nm_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlGens_Val_Hz_NA
        '
        Me.Lbl_GnrlGens_Val_Hz_NA.AutoSize = True
        Me.Lbl_GnrlGens_Val_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Val_Hz_NA.Location = New System.Drawing.Point(78, 167)
        Me.Lbl_GnrlGens_Val_Hz_NA.Name = "Lbl_GnrlGens_Val_Hz_NA"
        Me.Lbl_GnrlGens_Val_Hz_NA.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Val_Hz_NA.TabIndex = 62
        Me.Lbl_GnrlGens_Val_Hz_NA.Text = "---- Hz"
        Me.Lbl_GnrlGens_Val_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlGens_Nm_kW_Tot
        '
        Me.Lbl_GnrlGens_Nm_kW_Tot.AutoSize = True
        Me.Lbl_GnrlGens_Nm_kW_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Nm_kW_Tot.Location = New System.Drawing.Point(3, 182)
        Me.Lbl_GnrlGens_Nm_kW_Tot.Name = "Lbl_GnrlGens_Nm_kW_Tot"
        Me.Lbl_GnrlGens_Nm_kW_Tot.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Nm_kW_Tot.TabIndex = 55
        Me.Lbl_GnrlGens_Nm_kW_Tot.Text = "P Tot:"
        Me.Lbl_GnrlGens_Nm_kW_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlGens_Val_kW_Tot
        '
        Me.Lbl_GnrlGens_Val_kW_Tot.AutoSize = True
        Me.Lbl_GnrlGens_Val_kW_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Val_kW_Tot.Location = New System.Drawing.Point(78, 182)
        Me.Lbl_GnrlGens_Val_kW_Tot.Name = "Lbl_GnrlGens_Val_kW_Tot"
        Me.Lbl_GnrlGens_Val_kW_Tot.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Val_kW_Tot.TabIndex = 56
        Me.Lbl_GnrlGens_Val_kW_Tot.Text = "---- kW"
        Me.Lbl_GnrlGens_Val_kW_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlGens_Nm_kVar_Tot
        '
        Me.Lbl_GnrlGens_Nm_kVar_Tot.AutoSize = True
        Me.Lbl_GnrlGens_Nm_kVar_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Nm_kVar_Tot.Location = New System.Drawing.Point(3, 197)
        Me.Lbl_GnrlGens_Nm_kVar_Tot.Name = "Lbl_GnrlGens_Nm_kVar_Tot"
        Me.Lbl_GnrlGens_Nm_kVar_Tot.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Nm_kVar_Tot.TabIndex = 57
        Me.Lbl_GnrlGens_Nm_kVar_Tot.Text = "Q Tot:"
        Me.Lbl_GnrlGens_Nm_kVar_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlGens_Val_kVAr_Tot
        '
        Me.Lbl_GnrlGens_Val_kVAr_Tot.AutoSize = True
        Me.Lbl_GnrlGens_Val_kVAr_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Val_kVAr_Tot.Location = New System.Drawing.Point(78, 197)
        Me.Lbl_GnrlGens_Val_kVAr_Tot.Name = "Lbl_GnrlGens_Val_kVAr_Tot"
        Me.Lbl_GnrlGens_Val_kVAr_Tot.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Val_kVAr_Tot.TabIndex = 58
        Me.Lbl_GnrlGens_Val_kVAr_Tot.Text = "---- kVAr"
        Me.Lbl_GnrlGens_Val_kVAr_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlGens_Val_kVA_Tot
        '
        Me.Lbl_GnrlGens_Val_kVA_Tot.AutoSize = True
        Me.Lbl_GnrlGens_Val_kVA_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Val_kVA_Tot.Location = New System.Drawing.Point(78, 212)
        Me.Lbl_GnrlGens_Val_kVA_Tot.Name = "Lbl_GnrlGens_Val_kVA_Tot"
        Me.Lbl_GnrlGens_Val_kVA_Tot.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Val_kVA_Tot.TabIndex = 60
        Me.Lbl_GnrlGens_Val_kVA_Tot.Text = "---- kVA"
        Me.Lbl_GnrlGens_Val_kVA_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlGens_Nm_kVA_Tot
        '
        Me.Lbl_GnrlGens_Nm_kVA_Tot.AutoSize = True
        Me.Lbl_GnrlGens_Nm_kVA_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Nm_kVA_Tot.Location = New System.Drawing.Point(3, 212)
        Me.Lbl_GnrlGens_Nm_kVA_Tot.Name = "Lbl_GnrlGens_Nm_kVA_Tot"
        Me.Lbl_GnrlGens_Nm_kVA_Tot.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlGens_Nm_kVA_Tot.TabIndex = 59
        Me.Lbl_GnrlGens_Nm_kVA_Tot.Text = "S Tot:"
        Me.Lbl_GnrlGens_Nm_kVA_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PctrBx_GnsIcn
        '
        Me.PctrBx_GnsIcn.BackgroundImage = My.Resources.Resources.GensMim
        Me.PctrBx_GnsIcn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PctrBx_GnsIcn.Location = New System.Drawing.Point(78, 3)
        Me.PctrBx_GnsIcn.Name = "PctrBx_GnsIcn"
        Me.PctrBx_GnsIcn.Size = New System.Drawing.Size(50, 25)
        Me.PctrBx_GnsIcn.TabIndex = 34
        Me.PctrBx_GnsIcn.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Nm_V_L1N, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Nm_V_L2N, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Nm_V_L3N, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Nm_V_L1L2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Gnrl_Mains, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Nm_V_L2L3, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Val_V_L1N, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Val_V_L2N, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Val_V_L3N, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Val_V_L1L2, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Val_V_L2L3, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Nm_V_L3L1, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Val_V_L3L1, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Nm_A_L1, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Val_A_L1, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Nm_A_L2, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Val_A_L2, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Nm_A_L3, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Val_A_L3, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Nm_Hz_NA, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Val_Hz_NA, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Nm_kW_Tot, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Val_kW_Tot, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Nm_kVAr_Tot, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Val_kVAr_Tot, 1, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Nm_kVA_Tot, 0, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Val_kVA_Tot, 1, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Nm_Pf_Tot, 0, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_GnrlMains_Val_Pf_Tot, 1, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.PctrBx_MnsIcn, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(10, 15)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 15
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.2!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(150, 250)
        Me.TableLayoutPanel1.TabIndex = 33
        '
        'Lbl_GnrlMains_Nm_V_L1N
        '
        Me.Lbl_GnrlMains_Nm_V_L1N.AutoSize = True
        Me.Lbl_GnrlMains_Nm_V_L1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_V_L1N.Location = New System.Drawing.Point(3, 32)
        Me.Lbl_GnrlMains_Nm_V_L1N.Name = "Lbl_GnrlMains_Nm_V_L1N"
        Me.Lbl_GnrlMains_Nm_V_L1N.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Nm_V_L1N.TabIndex = 1
        Me.Lbl_GnrlMains_Nm_V_L1N.Text = "V L1-N:"
        Me.Lbl_GnrlMains_Nm_V_L1N.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlMains_Nm_V_L2N
        '
        Me.Lbl_GnrlMains_Nm_V_L2N.AutoSize = True
        Me.Lbl_GnrlMains_Nm_V_L2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_V_L2N.Location = New System.Drawing.Point(3, 47)
        Me.Lbl_GnrlMains_Nm_V_L2N.Name = "Lbl_GnrlMains_Nm_V_L2N"
        Me.Lbl_GnrlMains_Nm_V_L2N.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Nm_V_L2N.TabIndex = 2
        Me.Lbl_GnrlMains_Nm_V_L2N.Text = "V L2-N:"
        Me.Lbl_GnrlMains_Nm_V_L2N.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlMains_Nm_V_L3N
        '
        Me.Lbl_GnrlMains_Nm_V_L3N.AutoSize = True
        Me.Lbl_GnrlMains_Nm_V_L3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_V_L3N.Location = New System.Drawing.Point(3, 62)
        Me.Lbl_GnrlMains_Nm_V_L3N.Name = "Lbl_GnrlMains_Nm_V_L3N"
        Me.Lbl_GnrlMains_Nm_V_L3N.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Nm_V_L3N.TabIndex = 3
        Me.Lbl_GnrlMains_Nm_V_L3N.Text = "V L3-N:"
        Me.Lbl_GnrlMains_Nm_V_L3N.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlMains_Nm_V_L1L2
        '
        Me.Lbl_GnrlMains_Nm_V_L1L2.AutoSize = True
        Me.Lbl_GnrlMains_Nm_V_L1L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_V_L1L2.Location = New System.Drawing.Point(3, 77)
        Me.Lbl_GnrlMains_Nm_V_L1L2.Name = "Lbl_GnrlMains_Nm_V_L1L2"
        Me.Lbl_GnrlMains_Nm_V_L1L2.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Nm_V_L1L2.TabIndex = 7
        Me.Lbl_GnrlMains_Nm_V_L1L2.Text = "V L1-L2:"
        Me.Lbl_GnrlMains_Nm_V_L1L2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Gnrl_Mains
        '
        Me.Lbl_Gnrl_Mains.AutoSize = True
        Me.Lbl_Gnrl_Mains.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_Mains.Location = New System.Drawing.Point(3, 0)
        Me.Lbl_Gnrl_Mains.Name = "Lbl_Gnrl_Mains"
        Me.Lbl_Gnrl_Mains.Size = New System.Drawing.Size(69, 32)
        Me.Lbl_Gnrl_Mains.TabIndex = 67
        Me.Lbl_Gnrl_Mains.Text = "Mains"
        Me.Lbl_Gnrl_Mains.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlMains_Nm_V_L2L3
        '
        Me.Lbl_GnrlMains_Nm_V_L2L3.AutoSize = True
        Me.Lbl_GnrlMains_Nm_V_L2L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_V_L2L3.Location = New System.Drawing.Point(3, 92)
        Me.Lbl_GnrlMains_Nm_V_L2L3.Name = "Lbl_GnrlMains_Nm_V_L2L3"
        Me.Lbl_GnrlMains_Nm_V_L2L3.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Nm_V_L2L3.TabIndex = 8
        Me.Lbl_GnrlMains_Nm_V_L2L3.Text = "V L2-L3:"
        Me.Lbl_GnrlMains_Nm_V_L2L3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlMains_Val_V_L1N
        '
        Me.Lbl_GnrlMains_Val_V_L1N.AutoSize = True
        Me.Lbl_GnrlMains_Val_V_L1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Val_V_L1N.Location = New System.Drawing.Point(78, 32)
        Me.Lbl_GnrlMains_Val_V_L1N.Name = "Lbl_GnrlMains_Val_V_L1N"
        Me.Lbl_GnrlMains_Val_V_L1N.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Val_V_L1N.TabIndex = 4
        Me.Lbl_GnrlMains_Val_V_L1N.Text = "---- V"
        Me.Lbl_GnrlMains_Val_V_L1N.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Val_V_L2N
        '
        Me.Lbl_GnrlMains_Val_V_L2N.AutoSize = True
        Me.Lbl_GnrlMains_Val_V_L2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Val_V_L2N.Location = New System.Drawing.Point(78, 47)
        Me.Lbl_GnrlMains_Val_V_L2N.Name = "Lbl_GnrlMains_Val_V_L2N"
        Me.Lbl_GnrlMains_Val_V_L2N.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Val_V_L2N.TabIndex = 5
        Me.Lbl_GnrlMains_Val_V_L2N.Text = "---- V"
        Me.Lbl_GnrlMains_Val_V_L2N.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Val_V_L3N
        '
        Me.Lbl_GnrlMains_Val_V_L3N.AutoSize = True
        Me.Lbl_GnrlMains_Val_V_L3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Val_V_L3N.Location = New System.Drawing.Point(78, 62)
        Me.Lbl_GnrlMains_Val_V_L3N.Name = "Lbl_GnrlMains_Val_V_L3N"
        Me.Lbl_GnrlMains_Val_V_L3N.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Val_V_L3N.TabIndex = 6
        Me.Lbl_GnrlMains_Val_V_L3N.Text = "---- V"
        Me.Lbl_GnrlMains_Val_V_L3N.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Val_V_L1L2
        '
        Me.Lbl_GnrlMains_Val_V_L1L2.AutoSize = True
        Me.Lbl_GnrlMains_Val_V_L1L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Val_V_L1L2.Location = New System.Drawing.Point(78, 77)
        Me.Lbl_GnrlMains_Val_V_L1L2.Name = "Lbl_GnrlMains_Val_V_L1L2"
        Me.Lbl_GnrlMains_Val_V_L1L2.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Val_V_L1L2.TabIndex = 10
        Me.Lbl_GnrlMains_Val_V_L1L2.Text = "---- V"
        Me.Lbl_GnrlMains_Val_V_L1L2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Val_V_L2L3
        '
        Me.Lbl_GnrlMains_Val_V_L2L3.AutoSize = True
        Me.Lbl_GnrlMains_Val_V_L2L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Val_V_L2L3.Location = New System.Drawing.Point(78, 92)
        Me.Lbl_GnrlMains_Val_V_L2L3.Name = "Lbl_GnrlMains_Val_V_L2L3"
        Me.Lbl_GnrlMains_Val_V_L2L3.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Val_V_L2L3.TabIndex = 11
        Me.Lbl_GnrlMains_Val_V_L2L3.Text = "---- V"
        Me.Lbl_GnrlMains_Val_V_L2L3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Nm_V_L3L1
        '
        Me.Lbl_GnrlMains_Nm_V_L3L1.AutoSize = True
        Me.Lbl_GnrlMains_Nm_V_L3L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_V_L3L1.Location = New System.Drawing.Point(3, 107)
        Me.Lbl_GnrlMains_Nm_V_L3L1.Name = "Lbl_GnrlMains_Nm_V_L3L1"
        Me.Lbl_GnrlMains_Nm_V_L3L1.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Nm_V_L3L1.TabIndex = 9
        Me.Lbl_GnrlMains_Nm_V_L3L1.Text = "V L3-L1:"
        Me.Lbl_GnrlMains_Nm_V_L3L1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlMains_Val_V_L3L1
        '
        Me.Lbl_GnrlMains_Val_V_L3L1.AutoSize = True
        Me.Lbl_GnrlMains_Val_V_L3L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Val_V_L3L1.Location = New System.Drawing.Point(78, 107)
        Me.Lbl_GnrlMains_Val_V_L3L1.Name = "Lbl_GnrlMains_Val_V_L3L1"
        Me.Lbl_GnrlMains_Val_V_L3L1.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Val_V_L3L1.TabIndex = 12
        Me.Lbl_GnrlMains_Val_V_L3L1.Text = "---- V"
        Me.Lbl_GnrlMains_Val_V_L3L1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Nm_A_L1
        '
        Me.Lbl_GnrlMains_Nm_A_L1.AutoSize = True
        Me.Lbl_GnrlMains_Nm_A_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_A_L1.Location = New System.Drawing.Point(3, 122)
        Me.Lbl_GnrlMains_Nm_A_L1.Name = "Lbl_GnrlMains_Nm_A_L1"
        Me.Lbl_GnrlMains_Nm_A_L1.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Nm_A_L1.TabIndex = 13
        Me.Lbl_GnrlMains_Nm_A_L1.Text = "I L1-N:"
        Me.Lbl_GnrlMains_Nm_A_L1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlMains_Val_A_L1
        '
        Me.Lbl_GnrlMains_Val_A_L1.AutoSize = True
        Me.Lbl_GnrlMains_Val_A_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Val_A_L1.Location = New System.Drawing.Point(78, 122)
        Me.Lbl_GnrlMains_Val_A_L1.Name = "Lbl_GnrlMains_Val_A_L1"
        Me.Lbl_GnrlMains_Val_A_L1.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Val_A_L1.TabIndex = 14
        Me.Lbl_GnrlMains_Val_A_L1.Text = "---- A"
        Me.Lbl_GnrlMains_Val_A_L1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Nm_A_L2
        '
        Me.Lbl_GnrlMains_Nm_A_L2.AutoSize = True
        Me.Lbl_GnrlMains_Nm_A_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_A_L2.Location = New System.Drawing.Point(3, 137)
        Me.Lbl_GnrlMains_Nm_A_L2.Name = "Lbl_GnrlMains_Nm_A_L2"
        Me.Lbl_GnrlMains_Nm_A_L2.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Nm_A_L2.TabIndex = 15
        Me.Lbl_GnrlMains_Nm_A_L2.Text = "I L2-N:"
        Me.Lbl_GnrlMains_Nm_A_L2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlMains_Val_A_L2
        '
        Me.Lbl_GnrlMains_Val_A_L2.AutoSize = True
        Me.Lbl_GnrlMains_Val_A_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Val_A_L2.Location = New System.Drawing.Point(78, 137)
        Me.Lbl_GnrlMains_Val_A_L2.Name = "Lbl_GnrlMains_Val_A_L2"
        Me.Lbl_GnrlMains_Val_A_L2.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Val_A_L2.TabIndex = 16
        Me.Lbl_GnrlMains_Val_A_L2.Text = "---- A"
        Me.Lbl_GnrlMains_Val_A_L2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Nm_A_L3
        '
        Me.Lbl_GnrlMains_Nm_A_L3.AutoSize = True
        Me.Lbl_GnrlMains_Nm_A_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_A_L3.Location = New System.Drawing.Point(3, 152)
        Me.Lbl_GnrlMains_Nm_A_L3.Name = "Lbl_GnrlMains_Nm_A_L3"
        Me.Lbl_GnrlMains_Nm_A_L3.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Nm_A_L3.TabIndex = 17
        Me.Lbl_GnrlMains_Nm_A_L3.Text = "I L3-N:"
        Me.Lbl_GnrlMains_Nm_A_L3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlMains_Val_A_L3
        '
        Me.Lbl_GnrlMains_Val_A_L3.AutoSize = True
        Me.Lbl_GnrlMains_Val_A_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Val_A_L3.Location = New System.Drawing.Point(78, 152)
        Me.Lbl_GnrlMains_Val_A_L3.Name = "Lbl_GnrlMains_Val_A_L3"
        Me.Lbl_GnrlMains_Val_A_L3.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Val_A_L3.TabIndex = 18
        Me.Lbl_GnrlMains_Val_A_L3.Text = "---- A"
        Me.Lbl_GnrlMains_Val_A_L3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Nm_Hz_NA
        '
        Me.Lbl_GnrlMains_Nm_Hz_NA.AutoSize = True
        Me.Lbl_GnrlMains_Nm_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_Hz_NA.Location = New System.Drawing.Point(3, 167)
        Me.Lbl_GnrlMains_Nm_Hz_NA.Name = "Lbl_GnrlMains_Nm_Hz_NA"
        Me.Lbl_GnrlMains_Nm_Hz_NA.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Nm_Hz_NA.TabIndex = 25
        Me.Lbl_GnrlMains_Nm_Hz_NA.Text = "Freq:"
        Me.Lbl_GnrlMains_Nm_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlMains_Val_Hz_NA
        '
        Me.Lbl_GnrlMains_Val_Hz_NA.AutoSize = True
        Me.Lbl_GnrlMains_Val_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Val_Hz_NA.Location = New System.Drawing.Point(78, 167)
        Me.Lbl_GnrlMains_Val_Hz_NA.Name = "Lbl_GnrlMains_Val_Hz_NA"
        Me.Lbl_GnrlMains_Val_Hz_NA.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Val_Hz_NA.TabIndex = 26
        Me.Lbl_GnrlMains_Val_Hz_NA.Text = "---- Hz"
        Me.Lbl_GnrlMains_Val_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Nm_kW_Tot
        '
        Me.Lbl_GnrlMains_Nm_kW_Tot.AutoSize = True
        Me.Lbl_GnrlMains_Nm_kW_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_kW_Tot.Location = New System.Drawing.Point(3, 182)
        Me.Lbl_GnrlMains_Nm_kW_Tot.Name = "Lbl_GnrlMains_Nm_kW_Tot"
        Me.Lbl_GnrlMains_Nm_kW_Tot.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Nm_kW_Tot.TabIndex = 19
        Me.Lbl_GnrlMains_Nm_kW_Tot.Text = "P Tot:"
        Me.Lbl_GnrlMains_Nm_kW_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlMains_Val_kW_Tot
        '
        Me.Lbl_GnrlMains_Val_kW_Tot.AutoSize = True
        Me.Lbl_GnrlMains_Val_kW_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Val_kW_Tot.Location = New System.Drawing.Point(78, 182)
        Me.Lbl_GnrlMains_Val_kW_Tot.Name = "Lbl_GnrlMains_Val_kW_Tot"
        Me.Lbl_GnrlMains_Val_kW_Tot.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Val_kW_Tot.TabIndex = 20
        Me.Lbl_GnrlMains_Val_kW_Tot.Text = "---- kW"
        Me.Lbl_GnrlMains_Val_kW_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Nm_kVAr_Tot
        '
        Me.Lbl_GnrlMains_Nm_kVAr_Tot.AutoSize = True
        Me.Lbl_GnrlMains_Nm_kVAr_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_kVAr_Tot.Location = New System.Drawing.Point(3, 197)
        Me.Lbl_GnrlMains_Nm_kVAr_Tot.Name = "Lbl_GnrlMains_Nm_kVAr_Tot"
        Me.Lbl_GnrlMains_Nm_kVAr_Tot.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Nm_kVAr_Tot.TabIndex = 21
        Me.Lbl_GnrlMains_Nm_kVAr_Tot.Text = "Q Tot:"
        Me.Lbl_GnrlMains_Nm_kVAr_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlMains_Val_kVAr_Tot
        '
        Me.Lbl_GnrlMains_Val_kVAr_Tot.AutoSize = True
        Me.Lbl_GnrlMains_Val_kVAr_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Val_kVAr_Tot.Location = New System.Drawing.Point(78, 197)
        Me.Lbl_GnrlMains_Val_kVAr_Tot.Name = "Lbl_GnrlMains_Val_kVAr_Tot"
        Me.Lbl_GnrlMains_Val_kVAr_Tot.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Val_kVAr_Tot.TabIndex = 22
        Me.Lbl_GnrlMains_Val_kVAr_Tot.Text = "---- kVAr"
        Me.Lbl_GnrlMains_Val_kVAr_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Nm_kVA_Tot
        '
        Me.Lbl_GnrlMains_Nm_kVA_Tot.AutoSize = True
        Me.Lbl_GnrlMains_Nm_kVA_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_kVA_Tot.Location = New System.Drawing.Point(3, 212)
        Me.Lbl_GnrlMains_Nm_kVA_Tot.Name = "Lbl_GnrlMains_Nm_kVA_Tot"
        Me.Lbl_GnrlMains_Nm_kVA_Tot.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Nm_kVA_Tot.TabIndex = 23
        Me.Lbl_GnrlMains_Nm_kVA_Tot.Text = "S Tot:"
        Me.Lbl_GnrlMains_Nm_kVA_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlMains_Val_kVA_Tot
        '
        Me.Lbl_GnrlMains_Val_kVA_Tot.AutoSize = True
        Me.Lbl_GnrlMains_Val_kVA_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Val_kVA_Tot.Location = New System.Drawing.Point(78, 212)
        Me.Lbl_GnrlMains_Val_kVA_Tot.Name = "Lbl_GnrlMains_Val_kVA_Tot"
        Me.Lbl_GnrlMains_Val_kVA_Tot.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlMains_Val_kVA_Tot.TabIndex = 24
        Me.Lbl_GnrlMains_Val_kVA_Tot.Text = "---- kVA"
        Me.Lbl_GnrlMains_Val_kVA_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Nm_Pf_Tot
        '
        Me.Lbl_GnrlMains_Nm_Pf_Tot.AutoSize = True
        Me.Lbl_GnrlMains_Nm_Pf_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_Pf_Tot.Location = New System.Drawing.Point(3, 227)
        Me.Lbl_GnrlMains_Nm_Pf_Tot.Name = "Lbl_GnrlMains_Nm_Pf_Tot"
        Me.Lbl_GnrlMains_Nm_Pf_Tot.Size = New System.Drawing.Size(69, 23)
        Me.Lbl_GnrlMains_Nm_Pf_Tot.TabIndex = 27
        Me.Lbl_GnrlMains_Nm_Pf_Tot.Text = "PF Tot:"
        Me.Lbl_GnrlMains_Nm_Pf_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlMains_Val_Pf_Tot
        '
        Me.Lbl_GnrlMains_Val_Pf_Tot.AutoSize = True
        Me.Lbl_GnrlMains_Val_Pf_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Val_Pf_Tot.Location = New System.Drawing.Point(78, 227)
        Me.Lbl_GnrlMains_Val_Pf_Tot.Name = "Lbl_GnrlMains_Val_Pf_Tot"
        Me.Lbl_GnrlMains_Val_Pf_Tot.Size = New System.Drawing.Size(69, 23)
        Me.Lbl_GnrlMains_Val_Pf_Tot.TabIndex = 28
        Me.Lbl_GnrlMains_Val_Pf_Tot.Text = "----"
        Me.Lbl_GnrlMains_Val_Pf_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PctrBx_MnsIcn
        '
        Me.PctrBx_MnsIcn.BackgroundImage = My.Resources.Resources.MainsMim
        Me.PctrBx_MnsIcn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PctrBx_MnsIcn.Location = New System.Drawing.Point(78, 3)
        Me.PctrBx_MnsIcn.Name = "PctrBx_MnsIcn"
        Me.PctrBx_MnsIcn.Size = New System.Drawing.Size(50, 25)
        Me.PctrBx_MnsIcn.TabIndex = 33
        Me.PctrBx_MnsIcn.TabStop = False
        '
        'Lbl_Gnrl_Alrms
        '
        Me.Lbl_Gnrl_Alrms.AutoSize = True
        Me.Lbl_Gnrl_Alrms.Location = New System.Drawing.Point(597, 22)
        Me.Lbl_Gnrl_Alrms.Name = "Lbl_Gnrl_Alrms"
        Me.Lbl_Gnrl_Alrms.Size = New System.Drawing.Size(38, 13)
        Me.Lbl_Gnrl_Alrms.TabIndex = 70
        Me.Lbl_Gnrl_Alrms.Text = "Alarms"
        '
        'Lbl_Gnrl_Alarm_Val
        '
        Me.Lbl_Gnrl_Alarm_Val.AutoSize = True
        Me.Lbl_Gnrl_Alarm_Val.Location = New System.Drawing.Point(601, 45)
        Me.Lbl_Gnrl_Alarm_Val.Name = "Lbl_Gnrl_Alarm_Val"
        Me.Lbl_Gnrl_Alarm_Val.Size = New System.Drawing.Size(19, 13)
        Me.Lbl_Gnrl_Alarm_Val.TabIndex = 4
        Me.Lbl_Gnrl_Alarm_Val.Text = "...."
        '
        'PctrBx_AlrmIcn
        '
        Me.PctrBx_AlrmIcn.BackgroundImage = My.Resources.Resources.Warn
        Me.PctrBx_AlrmIcn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PctrBx_AlrmIcn.Location = New System.Drawing.Point(645, 15)
        Me.PctrBx_AlrmIcn.Name = "PctrBx_AlrmIcn"
        Me.PctrBx_AlrmIcn.Size = New System.Drawing.Size(50, 25)
        Me.PctrBx_AlrmIcn.TabIndex = 36
        Me.PctrBx_AlrmIcn.TabStop = False
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(908, 635)
        Me.ShapeContainer1.TabIndex = 32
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
        'TbPg_MainsScd
        '
        Me.TbPg_MainsScd.AutoScroll = True
        Me.TbPg_MainsScd.Controls.Add(Me.TblLytPnl_Main_P)
        Me.TbPg_MainsScd.Controls.Add(Me.TblLytPnl_Main_PhtN)
        Me.TbPg_MainsScd.Controls.Add(Me.TblLytPnl_Main_PhtPh)
        Me.TbPg_MainsScd.Controls.Add(Me.Lbl_Mains_Cap_PhtPh)
        Me.TbPg_MainsScd.Controls.Add(Me.TblLytPnl_Main_Q)
        Me.TbPg_MainsScd.Controls.Add(Me.TblLytPnl_Main_S)
        Me.TbPg_MainsScd.Controls.Add(Me.TblLytPnl_Main_Cur)
        Me.TbPg_MainsScd.Controls.Add(Me.TblLytPnl_Main_Pf)
        Me.TbPg_MainsScd.Controls.Add(Me.TblLytPnl_Main_FrqNCur)
        Me.TbPg_MainsScd.Controls.Add(Me.Lbl_Mains_Cap_Pf)
        Me.TbPg_MainsScd.Controls.Add(Me.Lbl_Mains_Cap_FrqNCur)
        Me.TbPg_MainsScd.Controls.Add(Me.Lbl_Mains_Cap_Cur)
        Me.TbPg_MainsScd.Controls.Add(Me.Lbl_Mains_Cap_S)
        Me.TbPg_MainsScd.Controls.Add(Me.Lbl_Mains_Cap_Q)
        Me.TbPg_MainsScd.Controls.Add(Me.Lbl_Mains_Cap_P)
        Me.TbPg_MainsScd.Controls.Add(Me.Lbl_Mains_Cap_PhtN)
        Me.TbPg_MainsScd.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_MainsScd.Name = "TbPg_MainsScd"
        Me.TbPg_MainsScd.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPg_MainsScd.Size = New System.Drawing.Size(908, 635)
        Me.TbPg_MainsScd.TabIndex = 0
        Me.TbPg_MainsScd.Tag = "0"
        Me.TbPg_MainsScd.Text = "Mains"
        Me.TbPg_MainsScd.UseVisualStyleBackColor = True
        '
        'TblLytPnl_Main_P
        '
        Me.TblLytPnl_Main_P.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_P.ColumnCount = 4
    End Sub
End Class
End Namespace
