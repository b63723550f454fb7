Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutFrm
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
        Me.Lbl_About_Product = New System.Windows.Forms.Label()
        Me.Lbl_About_Version = New System.Windows.Forms.Label()
        Me.Lbl_About_Copyright = New System.Windows.Forms.Label()
        Me.Lbl_About_Company = New System.Windows.Forms.Label()
        Me.Btn_About_OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Lbl_About_Product
        '
        Me.Lbl_About_Product.Location = New System.Drawing.Point(12, 12)
        Me.Lbl_About_Product.Name = "Lbl_About_Product"
        Me.Lbl_About_Product.Size = New System.Drawing.Size(300, 17)
        Me.Lbl_About_Product.TabIndex = 0
        '
        'Lbl_About_Version
        '
        Me.Lbl_About_Version.Location = New System.Drawing.Point(12, 36)
        Me.Lbl_About_Version.Name = "Lbl_About_Version"
        Me.Lbl_About_Version.Size = New System.Drawing.Size(300, 17)
        Me.Lbl_About_Version.TabIndex = 1
        '
        'Lbl_About_Copyright
        '
        Me.Lbl_About_Copyright.Location = New System.Drawing.Point(12, 60)
        Me.Lbl_About_Copyright.Name = "Lbl_About_Copyright"
        Me.Lbl_About_Copyright.Size = New System.Drawing.Size(300, 17)
        Me.Lbl_About_Copyright.TabIndex = 2
        '
        'Lbl_About_Company
        '
        Me.Lbl_About_Company.Location = New System.Drawing.Point(12, 84)
        Me.Lbl_About_Company.Name = "Lbl_About_Company"
        Me.Lbl_About_Company.Size = New System.Drawing.Size(300, 17)
        Me.Lbl_About_Company.TabIndex = 3
        '
        'Btn_About_OK
        '
        Me.Btn_About_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Btn_About_OK.Location = New System.Drawing.Point(237, 112)
        Me.Btn_About_OK.Name = "Btn_About_OK"
        Me.Btn_About_OK.Size = New System.Drawing.Size(75, 23)
        Me.Btn_About_OK.TabIndex = 4
        Me.Btn_About_OK.Text = "OK"
        Me.Btn_About_OK.UseVisualStyleBackColor = True
        '
        'AboutFrm
        '
        Me.AcceptButton = Me.Btn_About_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btn_About_OK
        Me.ClientSize = New System.Drawing.Size(324, 147)
        Me.Controls.Add(Me.Btn_About_OK)
        Me.Controls.Add(Me.Lbl_About_Company)
        Me.Controls.Add(Me.Lbl_About_Copyright)
        Me.Controls.Add(Me.Lbl_About_Version)
        Me.Controls.Add(Me.Lbl_About_Product)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutFrm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Lbl_About_Product As System.Windows.Forms.Label
    Friend WithEvents Lbl_About_Version As System.Windows.Forms.Label
    Friend WithEvents Lbl_About_Copyright As System.Windows.Forms.Label
    Friend WithEvents Lbl_About_Company As System.Windows.Forms.Label
    Friend WithEvents Btn_About_OK As System.Windows.Forms.Button
End Class
End Namespace
