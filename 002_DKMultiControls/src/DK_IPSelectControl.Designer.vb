<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_IPSelectControl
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
        Me.lbl_PrmName = New System.Windows.Forms.Label
        Me.Nm_IP1 = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Nm_IP2 = New System.Windows.Forms.NumericUpDown
        Me.Nm_IP4 = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.Nm_IP3 = New System.Windows.Forms.NumericUpDown
        CType(Me.Nm_IP1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nm_IP2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nm_IP4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nm_IP3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_PrmName
        '
        Me.lbl_PrmName.BackColor = System.Drawing.Color.White
        Me.lbl_PrmName.Location = New System.Drawing.Point(14, 13)
        Me.lbl_PrmName.Name = "lbl_PrmName"
        Me.lbl_PrmName.Size = New System.Drawing.Size(150, 20)
        Me.lbl_PrmName.TabIndex = 2
        Me.lbl_PrmName.Text = "Parameter Name"
        '
        'Nm_IP1
        '
        Me.Nm_IP1.Location = New System.Drawing.Point(170, 13)
        Me.Nm_IP1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Nm_IP1.Name = "Nm_IP1"
        Me.Nm_IP1.Size = New System.Drawing.Size(58, 20)
        Me.Nm_IP1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(229, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 20)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "-"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(303, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 20)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "-"
        '
        'Nm_IP2
        '
        Me.Nm_IP2.Location = New System.Drawing.Point(244, 13)
        Me.Nm_IP2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Nm_IP2.Name = "Nm_IP2"
        Me.Nm_IP2.Size = New System.Drawing.Size(58, 20)
        Me.Nm_IP2.TabIndex = 5
        '
        'Nm_IP4
        '
        Me.Nm_IP4.Location = New System.Drawing.Point(392, 13)
        Me.Nm_IP4.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Nm_IP4.Name = "Nm_IP4"
        Me.Nm_IP4.Size = New System.Drawing.Size(58, 20)
        Me.Nm_IP4.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(377, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 20)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "-"
        '
        'Nm_IP3
        '
        Me.Nm_IP3.Location = New System.Drawing.Point(318, 13)
        Me.Nm_IP3.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Nm_IP3.Name = "Nm_IP3"
        Me.Nm_IP3.Size = New System.Drawing.Size(58, 20)
        Me.Nm_IP3.TabIndex = 7
        '
        'DK_IPSelectControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Nm_IP4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Nm_IP3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Nm_IP2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Nm_IP1)
        Me.Controls.Add(Me.lbl_PrmName)
        Me.Name = "DK_IPSelectControl"
        Me.Size = New System.Drawing.Size(475, 46)
        CType(Me.Nm_IP1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nm_IP2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nm_IP4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nm_IP3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_PrmName As System.Windows.Forms.Label
    Friend WithEvents Nm_IP1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Nm_IP2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Nm_IP4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Nm_IP3 As System.Windows.Forms.NumericUpDown

End Class
