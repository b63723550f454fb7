<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_HRM_440
    Inherits System.Windows.Forms.UserControl

    'UserControl은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오. 
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tableLayoutControl = New System.Windows.Forms.TableLayoutPanel()
        Me.lblVal_I2 = New System.Windows.Forms.Label()
        Me.lblVal_I1 = New System.Windows.Forms.Label()
        Me.lblVal_V1 = New System.Windows.Forms.Label()
        Me.lblVal_I3 = New System.Windows.Forms.Label()
        Me.lblNum = New System.Windows.Forms.Label()
        Me.lblVal_V2 = New System.Windows.Forms.Label()
        Me.lblVal_V3 = New System.Windows.Forms.Label()
        Me.lblUnit = New System.Windows.Forms.Label()
        Me.tableLayoutControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'tableLayoutControl
        '
        Me.tableLayoutControl.BackColor = System.Drawing.Color.Gainsboro
        Me.tableLayoutControl.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tableLayoutControl.ColumnCount = 8
        Me.tableLayoutControl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tableLayoutControl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tableLayoutControl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tableLayoutControl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tableLayoutControl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tableLayoutControl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tableLayoutControl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tableLayoutControl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tableLayoutControl.Controls.Add(Me.lblVal_I2, 2, 0)
        Me.tableLayoutControl.Controls.Add(Me.lblVal_I1, 1, 0)
        Me.tableLayoutControl.Controls.Add(Me.lblVal_V1, 4, 0)
        Me.tableLayoutControl.Controls.Add(Me.lblVal_I3, 3, 0)
        Me.tableLayoutControl.Controls.Add(Me.lblNum, 0, 0)
        Me.tableLayoutControl.Controls.Add(Me.lblVal_V2, 5, 0)
        Me.tableLayoutControl.Controls.Add(Me.lblVal_V3, 6, 0)
        Me.tableLayoutControl.Controls.Add(Me.lblUnit, 7, 0)
        Me.tableLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.tableLayoutControl.Name = "tableLayoutControl"
        Me.tableLayoutControl.RowCount = 1
        Me.tableLayoutControl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.tableLayoutControl.Size = New System.Drawing.Size(402, 36)
        Me.tableLayoutControl.TabIndex = 1
        '
        'lblVal_I2
        '
        Me.lblVal_I2.AutoSize = True
        Me.lblVal_I2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVal_I2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVal_I2.ForeColor = System.Drawing.Color.Black
        Me.lblVal_I2.Location = New System.Drawing.Point(104, 1)
        Me.lblVal_I2.Name = "lblVal_I2"
        Me.lblVal_I2.Size = New System.Drawing.Size(43, 34)
        Me.lblVal_I2.TabIndex = 10
        Me.lblVal_I2.Text = "0.0"
        Me.lblVal_I2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVal_I1
        '
        Me.lblVal_I1.AutoSize = True
        Me.lblVal_I1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVal_I1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVal_I1.ForeColor = System.Drawing.Color.Black
        Me.lblVal_I1.Location = New System.Drawing.Point(54, 1)
        Me.lblVal_I1.Name = "lblVal_I1"
        Me.lblVal_I1.Size = New System.Drawing.Size(43, 34)
        Me.lblVal_I1.TabIndex = 9
        Me.lblVal_I1.Text = "0.0"
        Me.lblVal_I1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVal_V1
        '
        Me.lblVal_V1.AutoSize = True
        Me.lblVal_V1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVal_V1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVal_V1.ForeColor = System.Drawing.Color.Black
        Me.lblVal_V1.Location = New System.Drawing.Point(204, 1)
        Me.lblVal_V1.Name = "lblVal_V1"
        Me.lblVal_V1.Size = New System.Drawing.Size(43, 34)
        Me.lblVal_V1.TabIndex = 8
        Me.lblVal_V1.Text = "0.0"
        Me.lblVal_V1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVal_I3
        '
        Me.lblVal_I3.AutoSize = True
        Me.lblVal_I3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVal_I3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVal_I3.ForeColor = System.Drawing.Color.Black
        Me.lblVal_I3.Location = New System.Drawing.Point(154, 1)
        Me.lblVal_I3.Name = "lblVal_I3"
        Me.lblVal_I3.Size = New System.Drawing.Size(43, 34)
        Me.lblVal_I3.TabIndex = 7
        Me.lblVal_I3.Text = "0.0"
        Me.lblVal_I3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNum
        '
        Me.lblNum.AutoSize = True
        Me.lblNum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNum.ForeColor = System.Drawing.Color.Black
        Me.lblNum.Location = New System.Drawing.Point(4, 1)
        Me.lblNum.Name = "lblNum"
        Me.lblNum.Size = New System.Drawing.Size(43, 34)
        Me.lblNum.TabIndex = 6
        Me.lblNum.Text = "Num"
        Me.lblNum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVal_V2
        '
        Me.lblVal_V2.AutoSize = True
        Me.lblVal_V2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVal_V2.Location = New System.Drawing.Point(254, 1)
        Me.lblVal_V2.Name = "lblVal_V2"
        Me.lblVal_V2.Size = New System.Drawing.Size(43, 34)
        Me.lblVal_V2.TabIndex = 11
        Me.lblVal_V2.Text = "0.0"
        Me.lblVal_V2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVal_V3
        '
        Me.lblVal_V3.AutoSize = True
        Me.lblVal_V3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVal_V3.Location = New System.Drawing.Point(304, 1)
        Me.lblVal_V3.Name = "lblVal_V3"
        Me.lblVal_V3.Size = New System.Drawing.Size(43, 34)
        Me.lblVal_V3.TabIndex = 12
        Me.lblVal_V3.Text = "0.0"
        Me.lblVal_V3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUnit
        '
        Me.lblUnit.AutoSize = True
        Me.lblUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUnit.Location = New System.Drawing.Point(354, 1)
        Me.lblUnit.Name = "lblUnit"
        Me.lblUnit.Size = New System.Drawing.Size(44, 34)
        Me.lblUnit.TabIndex = 13
        Me.lblUnit.Text = "%"
        Me.lblUnit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DK_HRM_440
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tableLayoutControl)
        Me.Name = "DK_HRM_440"
        Me.Size = New System.Drawing.Size(402, 36)
        Me.tableLayoutControl.ResumeLayout(False)
        Me.tableLayoutControl.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tableLayoutControl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblVal_I1 As System.Windows.Forms.Label
    Friend WithEvents lblVal_V1 As System.Windows.Forms.Label
    Friend WithEvents lblVal_I3 As System.Windows.Forms.Label
    Friend WithEvents lblNum As System.Windows.Forms.Label
    Friend WithEvents lblVal_I2 As System.Windows.Forms.Label
    Friend WithEvents lblVal_V2 As System.Windows.Forms.Label
    Friend WithEvents lblVal_V3 As System.Windows.Forms.Label
    Friend WithEvents lblUnit As System.Windows.Forms.Label

End Class
