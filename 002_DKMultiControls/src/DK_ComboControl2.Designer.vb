<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_ComboControl2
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
        Me.lbl_PrmUnit = New System.Windows.Forms.Label()
        Me.nmUpDw_Prm = New System.Windows.Forms.NumericUpDown()
        Me.trc_Prm = New System.Windows.Forms.TrackBar()
        Me.lbl_PrmName = New System.Windows.Forms.Label()
        CType(Me.nmUpDw_Prm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trc_Prm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_PrmUnit
        '
        Me.lbl_PrmUnit.AutoSize = True
        Me.lbl_PrmUnit.BackColor = System.Drawing.Color.White
        Me.lbl_PrmUnit.Location = New System.Drawing.Point(520, 7)
        Me.lbl_PrmUnit.Name = "lbl_PrmUnit"
        Me.lbl_PrmUnit.Size = New System.Drawing.Size(26, 13)
        Me.lbl_PrmUnit.TabIndex = 11
        Me.lbl_PrmUnit.Text = "Unit"
        '
        'nmUpDw_Prm
        '
        Me.nmUpDw_Prm.Location = New System.Drawing.Point(420, 5)
        Me.nmUpDw_Prm.Name = "nmUpDw_Prm"
        Me.nmUpDw_Prm.Size = New System.Drawing.Size(100, 20)
        Me.nmUpDw_Prm.TabIndex = 10
        '
        'trc_Prm
        '
        Me.trc_Prm.BackColor = System.Drawing.Color.White
        Me.trc_Prm.Cursor = System.Windows.Forms.Cursors.Default
        Me.trc_Prm.Location = New System.Drawing.Point(165, 5)
        Me.trc_Prm.Maximum = 200
        Me.trc_Prm.Name = "trc_Prm"
        Me.trc_Prm.Size = New System.Drawing.Size(250, 45)
        Me.trc_Prm.TabIndex = 9
        Me.trc_Prm.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trc_Prm.Value = 90
        '
        'lbl_PrmName
        '
        Me.lbl_PrmName.BackColor = System.Drawing.Color.White
        Me.lbl_PrmName.Location = New System.Drawing.Point(13, 7)
        Me.lbl_PrmName.Name = "lbl_PrmName"
        Me.lbl_PrmName.Size = New System.Drawing.Size(150, 20)
        Me.lbl_PrmName.TabIndex = 8
        Me.lbl_PrmName.Text = "Parameter"
        '
        'DK_ComboControl2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lbl_PrmUnit)
        Me.Controls.Add(Me.nmUpDw_Prm)
        Me.Controls.Add(Me.trc_Prm)
        Me.Controls.Add(Me.lbl_PrmName)
        Me.Name = "DK_ComboControl2"
        Me.Size = New System.Drawing.Size(581, 57)
        CType(Me.nmUpDw_Prm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trc_Prm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_PrmUnit As System.Windows.Forms.Label
    Friend WithEvents nmUpDw_Prm As System.Windows.Forms.NumericUpDown
    Friend WithEvents trc_Prm As System.Windows.Forms.TrackBar
    Friend WithEvents lbl_PrmName As System.Windows.Forms.Label

End Class
