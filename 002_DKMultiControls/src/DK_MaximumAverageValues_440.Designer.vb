<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_MaximumAverageValues_440
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblQaValue = New System.Windows.Forms.Label()
        Me.lblQaTag = New System.Windows.Forms.Label()
        Me.lblL2QaValue = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblL3QaValue = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblL3PaValue = New System.Windows.Forms.Label()
        Me.lblL2PaValue = New System.Windows.Forms.Label()
        Me.lblPaValue = New System.Windows.Forms.Label()
        Me.lblPaTag = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblL3PfValue = New System.Windows.Forms.Label()
        Me.lblL2PfValue = New System.Windows.Forms.Label()
        Me.lblL1PfValue = New System.Windows.Forms.Label()
        Me.lblPfTag = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblL3IaValue = New System.Windows.Forms.Label()
        Me.lblL2IaValue = New System.Windows.Forms.Label()
        Me.lblL1IaValue = New System.Windows.Forms.Label()
        Me.lblIaTag = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblL3VaValue = New System.Windows.Forms.Label()
        Me.lblL2VaValue = New System.Windows.Forms.Label()
        Me.lblL1VaValue = New System.Windows.Forms.Label()
        Me.lblVaTag = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblQaValue, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblQaTag, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblL2QaValue, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 4, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblL3QaValue, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label25, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblL3PaValue, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblL2PaValue, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPaValue, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPaTag, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label20, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblL3PfValue, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblL2PfValue, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblL1PfValue, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPfTag, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label15, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblL3IaValue, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblL2IaValue, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblL1IaValue, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblIaTag, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblL3VaValue, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblL2VaValue, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblL1VaValue, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblVaTag, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblName, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(231, 160)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblQaValue
        '
        Me.lblQaValue.AutoSize = True
        Me.lblQaValue.BackColor = System.Drawing.Color.Teal
        Me.lblQaValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblQaValue.Location = New System.Drawing.Point(50, 131)
        Me.lblQaValue.Name = "lblQaValue"
        Me.lblQaValue.Size = New System.Drawing.Size(39, 28)
        Me.lblQaValue.TabIndex = 30
        Me.lblQaValue.Text = "0.0"
        Me.lblQaValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblQaTag
        '
        Me.lblQaTag.AutoSize = True
        Me.lblQaTag.BackColor = System.Drawing.Color.Teal
        Me.lblQaTag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblQaTag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQaTag.Location = New System.Drawing.Point(4, 131)
        Me.lblQaTag.Name = "lblQaTag"
        Me.lblQaTag.Size = New System.Drawing.Size(39, 28)
        Me.lblQaTag.TabIndex = 29
        Me.lblQaTag.Text = "Qa"
        Me.lblQaTag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL2QaValue
        '
        Me.lblL2QaValue.AutoSize = True
        Me.lblL2QaValue.BackColor = System.Drawing.Color.Teal
        Me.lblL2QaValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblL2QaValue.Location = New System.Drawing.Point(96, 131)
        Me.lblL2QaValue.Name = "lblL2QaValue"
        Me.lblL2QaValue.Size = New System.Drawing.Size(39, 28)
        Me.lblL2QaValue.TabIndex = 28
        Me.lblL2QaValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Teal
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Location = New System.Drawing.Point(188, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 28)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "kVar"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL3QaValue
        '
        Me.lblL3QaValue.AutoSize = True
        Me.lblL3QaValue.BackColor = System.Drawing.Color.Teal
        Me.lblL3QaValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblL3QaValue.Location = New System.Drawing.Point(142, 131)
        Me.lblL3QaValue.Name = "lblL3QaValue"
        Me.lblL3QaValue.Size = New System.Drawing.Size(39, 28)
        Me.lblL3QaValue.TabIndex = 26
        Me.lblL3QaValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.CadetBlue
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.Location = New System.Drawing.Point(188, 105)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 25)
        Me.Label25.TabIndex = 25
        Me.Label25.Text = "kW"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL3PaValue
        '
        Me.lblL3PaValue.AutoSize = True
        Me.lblL3PaValue.BackColor = System.Drawing.Color.CadetBlue
        Me.lblL3PaValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblL3PaValue.Location = New System.Drawing.Point(142, 105)
        Me.lblL3PaValue.Name = "lblL3PaValue"
        Me.lblL3PaValue.Size = New System.Drawing.Size(39, 25)
        Me.lblL3PaValue.TabIndex = 24
        Me.lblL3PaValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL2PaValue
        '
        Me.lblL2PaValue.AutoSize = True
        Me.lblL2PaValue.BackColor = System.Drawing.Color.CadetBlue
        Me.lblL2PaValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblL2PaValue.Location = New System.Drawing.Point(96, 105)
        Me.lblL2PaValue.Name = "lblL2PaValue"
        Me.lblL2PaValue.Size = New System.Drawing.Size(39, 25)
        Me.lblL2PaValue.TabIndex = 23
        Me.lblL2PaValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPaValue
        '
        Me.lblPaValue.AutoSize = True
        Me.lblPaValue.BackColor = System.Drawing.Color.CadetBlue
        Me.lblPaValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPaValue.Location = New System.Drawing.Point(50, 105)
        Me.lblPaValue.Name = "lblPaValue"
        Me.lblPaValue.Size = New System.Drawing.Size(39, 25)
        Me.lblPaValue.TabIndex = 22
        Me.lblPaValue.Text = "0.0"
        Me.lblPaValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPaTag
        '
        Me.lblPaTag.AutoSize = True
        Me.lblPaTag.BackColor = System.Drawing.Color.CadetBlue
        Me.lblPaTag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPaTag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaTag.Location = New System.Drawing.Point(4, 105)
        Me.lblPaTag.Name = "lblPaTag"
        Me.lblPaTag.Size = New System.Drawing.Size(39, 25)
        Me.lblPaTag.TabIndex = 21
        Me.lblPaTag.Text = "Pa"
        Me.lblPaTag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Teal
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Location = New System.Drawing.Point(188, 79)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(39, 25)
        Me.Label20.TabIndex = 20
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL3PfValue
        '
        Me.lblL3PfValue.AutoSize = True
        Me.lblL3PfValue.BackColor = System.Drawing.Color.Teal
        Me.lblL3PfValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblL3PfValue.Location = New System.Drawing.Point(142, 79)
        Me.lblL3PfValue.Name = "lblL3PfValue"
        Me.lblL3PfValue.Size = New System.Drawing.Size(39, 25)
        Me.lblL3PfValue.TabIndex = 19
        Me.lblL3PfValue.Text = "0.000"
        Me.lblL3PfValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL2PfValue
        '
        Me.lblL2PfValue.AutoSize = True
        Me.lblL2PfValue.BackColor = System.Drawing.Color.Teal
        Me.lblL2PfValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblL2PfValue.Location = New System.Drawing.Point(96, 79)
        Me.lblL2PfValue.Name = "lblL2PfValue"
        Me.lblL2PfValue.Size = New System.Drawing.Size(39, 25)
        Me.lblL2PfValue.TabIndex = 18
        Me.lblL2PfValue.Text = "0.000"
        Me.lblL2PfValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL1PfValue
        '
        Me.lblL1PfValue.AutoSize = True
        Me.lblL1PfValue.BackColor = System.Drawing.Color.Teal
        Me.lblL1PfValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblL1PfValue.Location = New System.Drawing.Point(50, 79)
        Me.lblL1PfValue.Name = "lblL1PfValue"
        Me.lblL1PfValue.Size = New System.Drawing.Size(39, 25)
        Me.lblL1PfValue.TabIndex = 17
        Me.lblL1PfValue.Text = "0.000"
        Me.lblL1PfValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPfTag
        '
        Me.lblPfTag.AutoSize = True
        Me.lblPfTag.BackColor = System.Drawing.Color.Teal
        Me.lblPfTag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPfTag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPfTag.Location = New System.Drawing.Point(4, 79)
        Me.lblPfTag.Name = "lblPfTag"
        Me.lblPfTag.Size = New System.Drawing.Size(39, 25)
        Me.lblPfTag.TabIndex = 16
        Me.lblPfTag.Text = "Pf"
        Me.lblPfTag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.CadetBlue
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Location = New System.Drawing.Point(188, 53)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(39, 25)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "A"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL3IaValue
        '
        Me.lblL3IaValue.AutoSize = True
        Me.lblL3IaValue.BackColor = System.Drawing.Color.CadetBlue
        Me.lblL3IaValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblL3IaValue.Location = New System.Drawing.Point(142, 53)
        Me.lblL3IaValue.Name = "lblL3IaValue"
        Me.lblL3IaValue.Size = New System.Drawing.Size(39, 25)
        Me.lblL3IaValue.TabIndex = 14
        Me.lblL3IaValue.Text = "0.0"
        Me.lblL3IaValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL2IaValue
        '
        Me.lblL2IaValue.AutoSize = True
        Me.lblL2IaValue.BackColor = System.Drawing.Color.CadetBlue
        Me.lblL2IaValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblL2IaValue.Location = New System.Drawing.Point(96, 53)
        Me.lblL2IaValue.Name = "lblL2IaValue"
        Me.lblL2IaValue.Size = New System.Drawing.Size(39, 25)
        Me.lblL2IaValue.TabIndex = 13
        Me.lblL2IaValue.Text = "0.0"
        Me.lblL2IaValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL1IaValue
        '
        Me.lblL1IaValue.AutoSize = True
        Me.lblL1IaValue.BackColor = System.Drawing.Color.CadetBlue
        Me.lblL1IaValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblL1IaValue.Location = New System.Drawing.Point(50, 53)
        Me.lblL1IaValue.Name = "lblL1IaValue"
        Me.lblL1IaValue.Size = New System.Drawing.Size(39, 25)
        Me.lblL1IaValue.TabIndex = 12
        Me.lblL1IaValue.Text = "0.0"
        Me.lblL1IaValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIaTag
        '
        Me.lblIaTag.AutoSize = True
        Me.lblIaTag.BackColor = System.Drawing.Color.CadetBlue
        Me.lblIaTag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIaTag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIaTag.Location = New System.Drawing.Point(4, 53)
        Me.lblIaTag.Name = "lblIaTag"
        Me.lblIaTag.Size = New System.Drawing.Size(39, 25)
        Me.lblIaTag.TabIndex = 11
        Me.lblIaTag.Text = "Ia"
        Me.lblIaTag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Teal
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Location = New System.Drawing.Point(188, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 25)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "V"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL3VaValue
        '
        Me.lblL3VaValue.AutoSize = True
        Me.lblL3VaValue.BackColor = System.Drawing.Color.Teal
        Me.lblL3VaValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblL3VaValue.Location = New System.Drawing.Point(142, 27)
        Me.lblL3VaValue.Name = "lblL3VaValue"
        Me.lblL3VaValue.Size = New System.Drawing.Size(39, 25)
        Me.lblL3VaValue.TabIndex = 9
        Me.lblL3VaValue.Text = "0.0"
        Me.lblL3VaValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL2VaValue
        '
        Me.lblL2VaValue.AutoSize = True
        Me.lblL2VaValue.BackColor = System.Drawing.Color.Teal
        Me.lblL2VaValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblL2VaValue.Location = New System.Drawing.Point(96, 27)
        Me.lblL2VaValue.Name = "lblL2VaValue"
        Me.lblL2VaValue.Size = New System.Drawing.Size(39, 25)
        Me.lblL2VaValue.TabIndex = 8
        Me.lblL2VaValue.Text = "0.0"
        Me.lblL2VaValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL1VaValue
        '
        Me.lblL1VaValue.AutoSize = True
        Me.lblL1VaValue.BackColor = System.Drawing.Color.Teal
        Me.lblL1VaValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblL1VaValue.Location = New System.Drawing.Point(50, 27)
        Me.lblL1VaValue.Name = "lblL1VaValue"
        Me.lblL1VaValue.Size = New System.Drawing.Size(39, 25)
        Me.lblL1VaValue.TabIndex = 7
        Me.lblL1VaValue.Text = "0.0"
        Me.lblL1VaValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVaTag
        '
        Me.lblVaTag.AutoSize = True
        Me.lblVaTag.BackColor = System.Drawing.Color.Teal
        Me.lblVaTag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVaTag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVaTag.Location = New System.Drawing.Point(4, 27)
        Me.lblVaTag.Name = "lblVaTag"
        Me.lblVaTag.Size = New System.Drawing.Size(39, 25)
        Me.lblVaTag.TabIndex = 6
        Me.lblVaTag.Text = "Va"
        Me.lblVaTag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.CadetBlue
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(188, 1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 25)
        Me.Label5.TabIndex = 5
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.CadetBlue
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(142, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 25)
        Me.Label4.TabIndex = 4
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.CadetBlue
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(96, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 25)
        Me.Label3.TabIndex = 3
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.CadetBlue
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(50, 1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 25)
        Me.Label2.TabIndex = 2
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.BackColor = System.Drawing.Color.CadetBlue
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(4, 1)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(39, 25)
        Me.lblName.TabIndex = 1
        Me.lblName.Text = "Name"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DK_MaximumAverageValues_440
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "DK_MaximumAverageValues_440"
        Me.Size = New System.Drawing.Size(231, 160)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblQaValue As System.Windows.Forms.Label
    Friend WithEvents lblQaTag As System.Windows.Forms.Label
    Friend WithEvents lblL2QaValue As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblL3QaValue As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblL3PaValue As System.Windows.Forms.Label
    Friend WithEvents lblPaValue As System.Windows.Forms.Label
    Friend WithEvents lblPaTag As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblL3PfValue As System.Windows.Forms.Label
    Friend WithEvents lblL2PfValue As System.Windows.Forms.Label
    Friend WithEvents lblL1PfValue As System.Windows.Forms.Label
    Friend WithEvents lblPfTag As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblL3IaValue As System.Windows.Forms.Label
    Friend WithEvents lblL2IaValue As System.Windows.Forms.Label
    Friend WithEvents lblL1IaValue As System.Windows.Forms.Label
    Friend WithEvents lblIaTag As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblL3VaValue As System.Windows.Forms.Label
    Friend WithEvents lblL2VaValue As System.Windows.Forms.Label
    Friend WithEvents lblL1VaValue As System.Windows.Forms.Label
    Friend WithEvents lblVaTag As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblL2PaValue As System.Windows.Forms.Label

End Class
