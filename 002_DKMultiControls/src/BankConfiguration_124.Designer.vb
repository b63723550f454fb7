<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BankConfiguration_124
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
        Me.lbl_PrmName = New System.Windows.Forms.Label()
        Me.cmb_ConnType = New System.Windows.Forms.ComboBox()
        Me.nmUpDw_ValCap = New System.Windows.Forms.NumericUpDown()
        CType(Me.nmUpDw_ValCap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_PrmName
        '
        Me.lbl_PrmName.BackColor = System.Drawing.Color.White
        Me.lbl_PrmName.Location = New System.Drawing.Point(13, 7)
        Me.lbl_PrmName.Name = "lbl_PrmName"
        Me.lbl_PrmName.Size = New System.Drawing.Size(150, 20)
        Me.lbl_PrmName.Text = "Parameter"
        Me.lbl_PrmName.TabIndex = 0
        '
        'cmb_ConnType
        '
        Me.cmb_ConnType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ConnType.FormattingEnabled = True
        Me.cmb_ConnType.Items.AddRange(New Object() {"A", "BB", "CCCC", "AB", "BC", "AC", "AABAAC"})
        Me.cmb_ConnType.Location = New System.Drawing.Point(165, 5)
        Me.cmb_ConnType.Name = "cmb_ConnType"
        Me.cmb_ConnType.Size = New System.Drawing.Size(80, 21)
        Me.cmb_ConnType.TabIndex = 1
        '
        'nmUpDw_ValCap
        '
        Me.nmUpDw_ValCap.DecimalPlaces = 1
        Me.nmUpDw_ValCap.Location = New System.Drawing.Point(250, 5)
        Me.nmUpDw_ValCap.Name = "nmUpDw_ValCap"
        Me.nmUpDw_ValCap.Maximum = New Decimal(New Integer() {32767, 0, 0, 65536})
        Me.nmUpDw_ValCap.Minimum = New Decimal(New Integer() {32768, 0, 0, -2147418112})
        Me.nmUpDw_ValCap.Size = New System.Drawing.Size(80, 20)
        Me.nmUpDw_ValCap.TabIndex = 2
        '
        'BankConfiguration_124
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.nmUpDw_ValCap)
        Me.Controls.Add(Me.cmb_ConnType)
        Me.Controls.Add(Me.lbl_PrmName)
        Me.Name = "BankConfiguration_124"
        Me.Size = New System.Drawing.Size(340, 30)
        CType(Me.nmUpDw_ValCap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_PrmName As System.Windows.Forms.Label
    Friend WithEvents cmb_ConnType As System.Windows.Forms.ComboBox
    Friend WithEvents nmUpDw_ValCap As System.Windows.Forms.NumericUpDown

End Class
