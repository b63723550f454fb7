Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Test_Debug
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.DataSet1 = New System.Data.DataSet
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.Spl_Main = New System.Windows.Forms.SplitContainer
        Me.Pnl_test = New System.Windows.Forms.Panel
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.Spl_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Spl_Main.Panel2.SuspendLayout()
        Me.Spl_Main.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(48, 48)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(902, 55)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'Spl_Main
        '
        Me.Spl_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Spl_Main.Location = New System.Drawing.Point(0, 55)
        Me.Spl_Main.Name = "Spl_Main"
        '
        'Spl_Main.Panel2
        '
        Me.Spl_Main.Panel2.Controls.Add(Me.Pnl_test)
        Me.Spl_Main.Size = New System.Drawing.Size(902, 420)
        Me.Spl_Main.SplitterDistance = 300
        Me.Spl_Main.TabIndex = 1
        '
        'Pnl_test
        '
        Me.Pnl_test.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_test.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_test.Name = "Pnl_test"
        Me.Pnl_test.Size = New System.Drawing.Size(598, 420)
        Me.Pnl_test.TabIndex = 0
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.TestNrmLedOn
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(52, 52)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'Test_Debug
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(902, 475)
        Me.Controls.Add(Me.Spl_Main)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Test_Debug"
        Me.Text = "Test_Debug"
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Spl_Main.Panel2.ResumeLayout(False)
        CType(Me.Spl_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Spl_Main.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Spl_Main As System.Windows.Forms.SplitContainer
    Friend WithEvents Pnl_test As System.Windows.Forms.Panel

End Class
End Namespace
