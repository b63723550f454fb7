<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_Energy_440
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
        Me.lbl_Col1 = New System.Windows.Forms.Label()
        Me.lbl_Col2 = New System.Windows.Forms.Label()
        Me.lbl_Col3 = New System.Windows.Forms.Label()
        Me.lbl_Row1 = New System.Windows.Forms.Label()
        Me.lbl_P_L1 = New System.Windows.Forms.Label()
        Me.lbl_P_L2 = New System.Windows.Forms.Label()
        Me.lbl_P_L3 = New System.Windows.Forms.Label()
        Me.lbl_Row2 = New System.Windows.Forms.Label()
        Me.lbl_Qi_L1 = New System.Windows.Forms.Label()
        Me.lbl_Qi_L2 = New System.Windows.Forms.Label()
        Me.lbl_Qi_L3 = New System.Windows.Forms.Label()
        Me.lbl_Row3 = New System.Windows.Forms.Label()
        Me.lbl_Qc_L1 = New System.Windows.Forms.Label()
        Me.lbl_Qc_L2 = New System.Windows.Forms.Label()
        Me.lbl_Qc_L3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbl_Col1
        '
        Me.lbl_Col1.Location = New System.Drawing.Point(50, 5)
        Me.lbl_Col1.Name = "lbl_Col1"
        Me.lbl_Col1.Size = New System.Drawing.Size(78, 18)
        Me.lbl_Col1.Text = "L1"
        Me.lbl_Col1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Col1.TabIndex = 0
        '
        'lbl_Col2
        '
        Me.lbl_Col2.Location = New System.Drawing.Point(130, 5)
        Me.lbl_Col2.Name = "lbl_Col2"
        Me.lbl_Col2.Size = New System.Drawing.Size(78, 18)
        Me.lbl_Col2.Text = "L2"
        Me.lbl_Col2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Col2.TabIndex = 1
        '
        'lbl_Col3
        '
        Me.lbl_Col3.Location = New System.Drawing.Point(210, 5)
        Me.lbl_Col3.Name = "lbl_Col3"
        Me.lbl_Col3.Size = New System.Drawing.Size(78, 18)
        Me.lbl_Col3.Text = "L3"
        Me.lbl_Col3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Col3.TabIndex = 2
        '
        'lbl_Row1
        '
        Me.lbl_Row1.Location = New System.Drawing.Point(5, 25)
        Me.lbl_Row1.Name = "lbl_Row1"
        Me.lbl_Row1.Size = New System.Drawing.Size(43, 18)
        Me.lbl_Row1.Text = "P"
        Me.lbl_Row1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Row1.TabIndex = 3
        '
        'lbl_P_L1
        '
        Me.lbl_P_L1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_L1.Location = New System.Drawing.Point(50, 25)
        Me.lbl_P_L1.Name = "lbl_P_L1"
        Me.lbl_P_L1.Size = New System.Drawing.Size(78, 18)
        Me.lbl_P_L1.Text = "0"
        Me.lbl_P_L1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_P_L1.TabIndex = 4
        '
        'lbl_P_L2
        '
        Me.lbl_P_L2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_L2.Location = New System.Drawing.Point(130, 25)
        Me.lbl_P_L2.Name = "lbl_P_L2"
        Me.lbl_P_L2.Size = New System.Drawing.Size(78, 18)
        Me.lbl_P_L2.Text = "0"
        Me.lbl_P_L2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_P_L2.TabIndex = 5
        '
        'lbl_P_L3
        '
        Me.lbl_P_L3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_L3.Location = New System.Drawing.Point(210, 25)
        Me.lbl_P_L3.Name = "lbl_P_L3"
        Me.lbl_P_L3.Size = New System.Drawing.Size(78, 18)
        Me.lbl_P_L3.Text = "0"
        Me.lbl_P_L3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_P_L3.TabIndex = 6
        '
        'lbl_Row2
        '
        Me.lbl_Row2.Location = New System.Drawing.Point(5, 45)
        Me.lbl_Row2.Name = "lbl_Row2"
        Me.lbl_Row2.Size = New System.Drawing.Size(43, 18)
        Me.lbl_Row2.Text = "Qi"
        Me.lbl_Row2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Row2.TabIndex = 7
        '
        'lbl_Qi_L1
        '
        Me.lbl_Qi_L1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Qi_L1.Location = New System.Drawing.Point(50, 45)
        Me.lbl_Qi_L1.Name = "lbl_Qi_L1"
        Me.lbl_Qi_L1.Size = New System.Drawing.Size(78, 18)
        Me.lbl_Qi_L1.Text = "0"
        Me.lbl_Qi_L1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Qi_L1.TabIndex = 8
        '
        'lbl_Qi_L2
        '
        Me.lbl_Qi_L2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Qi_L2.Location = New System.Drawing.Point(130, 45)
        Me.lbl_Qi_L2.Name = "lbl_Qi_L2"
        Me.lbl_Qi_L2.Size = New System.Drawing.Size(78, 18)
        Me.lbl_Qi_L2.Text = "0"
        Me.lbl_Qi_L2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Qi_L2.TabIndex = 9
        '
        'lbl_Qi_L3
        '
        Me.lbl_Qi_L3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Qi_L3.Location = New System.Drawing.Point(210, 45)
        Me.lbl_Qi_L3.Name = "lbl_Qi_L3"
        Me.lbl_Qi_L3.Size = New System.Drawing.Size(78, 18)
        Me.lbl_Qi_L3.Text = "0"
        Me.lbl_Qi_L3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Qi_L3.TabIndex = 10
        '
        'lbl_Row3
        '
        Me.lbl_Row3.Location = New System.Drawing.Point(5, 65)
        Me.lbl_Row3.Name = "lbl_Row3"
        Me.lbl_Row3.Size = New System.Drawing.Size(43, 18)
        Me.lbl_Row3.Text = "Qc"
        Me.lbl_Row3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Row3.TabIndex = 11
        '
        'lbl_Qc_L1
        '
        Me.lbl_Qc_L1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Qc_L1.Location = New System.Drawing.Point(50, 65)
        Me.lbl_Qc_L1.Name = "lbl_Qc_L1"
        Me.lbl_Qc_L1.Size = New System.Drawing.Size(78, 18)
        Me.lbl_Qc_L1.Text = "0"
        Me.lbl_Qc_L1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Qc_L1.TabIndex = 12
        '
        'lbl_Qc_L2
        '
        Me.lbl_Qc_L2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Qc_L2.Location = New System.Drawing.Point(130, 65)
        Me.lbl_Qc_L2.Name = "lbl_Qc_L2"
        Me.lbl_Qc_L2.Size = New System.Drawing.Size(78, 18)
        Me.lbl_Qc_L2.Text = "0"
        Me.lbl_Qc_L2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Qc_L2.TabIndex = 13
        '
        'lbl_Qc_L3
        '
        Me.lbl_Qc_L3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Qc_L3.Location = New System.Drawing.Point(210, 65)
        Me.lbl_Qc_L3.Name = "lbl_Qc_L3"
        Me.lbl_Qc_L3.Size = New System.Drawing.Size(78, 18)
        Me.lbl_Qc_L3.Text = "0"
        Me.lbl_Qc_L3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Qc_L3.TabIndex = 14
        '
        'DK_Energy_440
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lbl_Qc_L3)
        Me.Controls.Add(Me.lbl_Qc_L2)
        Me.Controls.Add(Me.lbl_Qc_L1)
        Me.Controls.Add(Me.lbl_Row3)
        Me.Controls.Add(Me.lbl_Qi_L3)
        Me.Controls.Add(Me.lbl_Qi_L2)
        Me.Controls.Add(Me.lbl_Qi_L1)
        Me.Controls.Add(Me.lbl_Row2)
        Me.Controls.Add(Me.lbl_P_L3)
        Me.Controls.Add(Me.lbl_P_L2)
        Me.Controls.Add(Me.lbl_P_L1)
        Me.Controls.Add(Me.lbl_Row1)
        Me.Controls.Add(Me.lbl_Col3)
        Me.Controls.Add(Me.lbl_Col2)
        Me.Controls.Add(Me.lbl_Col1)
        Me.Name = "DK_Energy_440"
        Me.Size = New System.Drawing.Size(300, 90)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Col1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Col2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Col3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Row1 As System.Windows.Forms.Label
    Friend WithEvents lbl_P_L1 As System.Windows.Forms.Label
    Friend WithEvents lbl_P_L2 As System.Windows.Forms.Label
    Friend WithEvents lbl_P_L3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Row2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Qi_L1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Qi_L2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Qi_L3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Row3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Qc_L1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Qc_L2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Qc_L3 As System.Windows.Forms.Label

End Class
