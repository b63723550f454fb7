<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_Measurements_440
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
        Me.lblName = New System.Windows.Forms.Label()
        Me.lbl_Col1 = New System.Windows.Forms.Label()
        Me.lbl_Col2 = New System.Windows.Forms.Label()
        Me.lbl_Col3 = New System.Windows.Forms.Label()
        Me.lbl_Col4 = New System.Windows.Forms.Label()
        Me.lbl_Row1 = New System.Windows.Forms.Label()
        Me.lbl_VL_1 = New System.Windows.Forms.Label()
        Me.lbl_VL_2 = New System.Windows.Forms.Label()
        Me.lbl_VL_3 = New System.Windows.Forms.Label()
        Me.lbl_Row2 = New System.Windows.Forms.Label()
        Me.lbl_IL_1 = New System.Windows.Forms.Label()
        Me.lbl_IL_2 = New System.Windows.Forms.Label()
        Me.lbl_IL_3 = New System.Windows.Forms.Label()
        Me.lbl_Row3 = New System.Windows.Forms.Label()
        Me.lbl_CL_1 = New System.Windows.Forms.Label()
        Me.lbl_CL_2 = New System.Windows.Forms.Label()
        Me.lbl_CL_3 = New System.Windows.Forms.Label()
        Me.lbl_Row4 = New System.Windows.Forms.Label()
        Me.lbl_PL_1 = New System.Windows.Forms.Label()
        Me.lbl_PL_2 = New System.Windows.Forms.Label()
        Me.lbl_PL_3 = New System.Windows.Forms.Label()
        Me.lbl_PA_T = New System.Windows.Forms.Label()
        Me.lbl_Row5 = New System.Windows.Forms.Label()
        Me.lbl_QL_1 = New System.Windows.Forms.Label()
        Me.lbl_QL_2 = New System.Windows.Forms.Label()
        Me.lbl_QL_3 = New System.Windows.Forms.Label()
        Me.lbl_QA_T = New System.Windows.Forms.Label()
        Me.lbl_Row6 = New System.Windows.Forms.Label()
        Me.lbl_SL_1 = New System.Windows.Forms.Label()
        Me.lbl_SL_2 = New System.Windows.Forms.Label()
        Me.lbl_SL_3 = New System.Windows.Forms.Label()
        Me.lbl_SA_T = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(5, 4)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(39, 13)
        Me.lblName.Text = "Name"
        Me.lblName.TabIndex = 0
        '
        'lbl_Col1
        '
        Me.lbl_Col1.Location = New System.Drawing.Point(50, 22)
        Me.lbl_Col1.Name = "lbl_Col1"
        Me.lbl_Col1.Size = New System.Drawing.Size(78, 18)
        Me.lbl_Col1.Text = "L1"
        Me.lbl_Col1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Col1.TabIndex = 1
        '
        'lbl_Col2
        '
        Me.lbl_Col2.Location = New System.Drawing.Point(130, 22)
        Me.lbl_Col2.Name = "lbl_Col2"
        Me.lbl_Col2.Size = New System.Drawing.Size(78, 18)
        Me.lbl_Col2.Text = "L2"
        Me.lbl_Col2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Col2.TabIndex = 2
        '
        'lbl_Col3
        '
        Me.lbl_Col3.Location = New System.Drawing.Point(210, 22)
        Me.lbl_Col3.Name = "lbl_Col3"
        Me.lbl_Col3.Size = New System.Drawing.Size(78, 18)
        Me.lbl_Col3.Text = "L3"
        Me.lbl_Col3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Col3.TabIndex = 3
        '
        'lbl_Col4
        '
        Me.lbl_Col4.Location = New System.Drawing.Point(290, 22)
        Me.lbl_Col4.Name = "lbl_Col4"
        Me.lbl_Col4.Size = New System.Drawing.Size(78, 18)
        Me.lbl_Col4.Text = "Total"
        Me.lbl_Col4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Col4.TabIndex = 4
        '
        'lbl_Row1
        '
        Me.lbl_Row1.Location = New System.Drawing.Point(5, 42)
        Me.lbl_Row1.Name = "lbl_Row1"
        Me.lbl_Row1.Size = New System.Drawing.Size(43, 18)
        Me.lbl_Row1.Text = "V"
        Me.lbl_Row1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Row1.TabIndex = 5
        '
        'lbl_VL_1
        '
        Me.lbl_VL_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_VL_1.Location = New System.Drawing.Point(50, 42)
        Me.lbl_VL_1.Name = "lbl_VL_1"
        Me.lbl_VL_1.Size = New System.Drawing.Size(78, 18)
        Me.lbl_VL_1.Text = "0"
        Me.lbl_VL_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_VL_1.TabIndex = 6
        '
        'lbl_VL_2
        '
        Me.lbl_VL_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_VL_2.Location = New System.Drawing.Point(130, 42)
        Me.lbl_VL_2.Name = "lbl_VL_2"
        Me.lbl_VL_2.Size = New System.Drawing.Size(78, 18)
        Me.lbl_VL_2.Text = "0"
        Me.lbl_VL_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_VL_2.TabIndex = 7
        '
        'lbl_VL_3
        '
        Me.lbl_VL_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_VL_3.Location = New System.Drawing.Point(210, 42)
        Me.lbl_VL_3.Name = "lbl_VL_3"
        Me.lbl_VL_3.Size = New System.Drawing.Size(78, 18)
        Me.lbl_VL_3.Text = "0"
        Me.lbl_VL_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_VL_3.TabIndex = 8
        '
        'lbl_Row2
        '
        Me.lbl_Row2.Location = New System.Drawing.Point(5, 62)
        Me.lbl_Row2.Name = "lbl_Row2"
        Me.lbl_Row2.Size = New System.Drawing.Size(43, 18)
        Me.lbl_Row2.Text = "I"
        Me.lbl_Row2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Row2.TabIndex = 9
        '
        'lbl_IL_1
        '
        Me.lbl_IL_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_IL_1.Location = New System.Drawing.Point(50, 62)
        Me.lbl_IL_1.Name = "lbl_IL_1"
        Me.lbl_IL_1.Size = New System.Drawing.Size(78, 18)
        Me.lbl_IL_1.Text = "0"
        Me.lbl_IL_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_IL_1.TabIndex = 10
        '
        'lbl_IL_2
        '
        Me.lbl_IL_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_IL_2.Location = New System.Drawing.Point(130, 62)
        Me.lbl_IL_2.Name = "lbl_IL_2"
        Me.lbl_IL_2.Size = New System.Drawing.Size(78, 18)
        Me.lbl_IL_2.Text = "0"
        Me.lbl_IL_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_IL_2.TabIndex = 11
        '
        'lbl_IL_3
        '
        Me.lbl_IL_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_IL_3.Location = New System.Drawing.Point(210, 62)
        Me.lbl_IL_3.Name = "lbl_IL_3"
        Me.lbl_IL_3.Size = New System.Drawing.Size(78, 18)
        Me.lbl_IL_3.Text = "0"
        Me.lbl_IL_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_IL_3.TabIndex = 12
        '
        'lbl_Row3
        '
        Me.lbl_Row3.Location = New System.Drawing.Point(5, 82)
        Me.lbl_Row3.Name = "lbl_Row3"
        Me.lbl_Row3.Size = New System.Drawing.Size(43, 18)
        Me.lbl_Row3.Text = "Cos"
        Me.lbl_Row3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Row3.TabIndex = 13
        '
        'lbl_CL_1
        '
        Me.lbl_CL_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_CL_1.Location = New System.Drawing.Point(50, 82)
        Me.lbl_CL_1.Name = "lbl_CL_1"
        Me.lbl_CL_1.Size = New System.Drawing.Size(78, 18)
        Me.lbl_CL_1.Text = "0"
        Me.lbl_CL_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_CL_1.TabIndex = 14
        '
        'lbl_CL_2
        '
        Me.lbl_CL_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_CL_2.Location = New System.Drawing.Point(130, 82)
        Me.lbl_CL_2.Name = "lbl_CL_2"
        Me.lbl_CL_2.Size = New System.Drawing.Size(78, 18)
        Me.lbl_CL_2.Text = "0"
        Me.lbl_CL_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_CL_2.TabIndex = 15
        '
        'lbl_CL_3
        '
        Me.lbl_CL_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_CL_3.Location = New System.Drawing.Point(210, 82)
        Me.lbl_CL_3.Name = "lbl_CL_3"
        Me.lbl_CL_3.Size = New System.Drawing.Size(78, 18)
        Me.lbl_CL_3.Text = "0"
        Me.lbl_CL_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_CL_3.TabIndex = 16
        '
        'lbl_Row4
        '
        Me.lbl_Row4.Location = New System.Drawing.Point(5, 102)
        Me.lbl_Row4.Name = "lbl_Row4"
        Me.lbl_Row4.Size = New System.Drawing.Size(43, 18)
        Me.lbl_Row4.Text = "P"
        Me.lbl_Row4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Row4.TabIndex = 17
        '
        'lbl_PL_1
        '
        Me.lbl_PL_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_PL_1.Location = New System.Drawing.Point(50, 102)
        Me.lbl_PL_1.Name = "lbl_PL_1"
        Me.lbl_PL_1.Size = New System.Drawing.Size(78, 18)
        Me.lbl_PL_1.Text = "0"
        Me.lbl_PL_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_PL_1.TabIndex = 18
        '
        'lbl_PL_2
        '
        Me.lbl_PL_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_PL_2.Location = New System.Drawing.Point(130, 102)
        Me.lbl_PL_2.Name = "lbl_PL_2"
        Me.lbl_PL_2.Size = New System.Drawing.Size(78, 18)
        Me.lbl_PL_2.Text = "0"
        Me.lbl_PL_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_PL_2.TabIndex = 19
        '
        'lbl_PL_3
        '
        Me.lbl_PL_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_PL_3.Location = New System.Drawing.Point(210, 102)
        Me.lbl_PL_3.Name = "lbl_PL_3"
        Me.lbl_PL_3.Size = New System.Drawing.Size(78, 18)
        Me.lbl_PL_3.Text = "0"
        Me.lbl_PL_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_PL_3.TabIndex = 20
        '
        'lbl_PA_T
        '
        Me.lbl_PA_T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_PA_T.Location = New System.Drawing.Point(290, 102)
        Me.lbl_PA_T.Name = "lbl_PA_T"
        Me.lbl_PA_T.Size = New System.Drawing.Size(78, 18)
        Me.lbl_PA_T.Text = "0"
        Me.lbl_PA_T.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_PA_T.TabIndex = 21
        '
        'lbl_Row5
        '
        Me.lbl_Row5.Location = New System.Drawing.Point(5, 122)
        Me.lbl_Row5.Name = "lbl_Row5"
        Me.lbl_Row5.Size = New System.Drawing.Size(43, 18)
        Me.lbl_Row5.Text = "Q"
        Me.lbl_Row5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Row5.TabIndex = 22
        '
        'lbl_QL_1
        '
        Me.lbl_QL_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_QL_1.Location = New System.Drawing.Point(50, 122)
        Me.lbl_QL_1.Name = "lbl_QL_1"
        Me.lbl_QL_1.Size = New System.Drawing.Size(78, 18)
        Me.lbl_QL_1.Text = "0"
        Me.lbl_QL_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_QL_1.TabIndex = 23
        '
        'lbl_QL_2
        '
        Me.lbl_QL_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_QL_2.Location = New System.Drawing.Point(130, 122)
        Me.lbl_QL_2.Name = "lbl_QL_2"
        Me.lbl_QL_2.Size = New System.Drawing.Size(78, 18)
        Me.lbl_QL_2.Text = "0"
        Me.lbl_QL_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_QL_2.TabIndex = 24
        '
        'lbl_QL_3
        '
        Me.lbl_QL_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_QL_3.Location = New System.Drawing.Point(210, 122)
        Me.lbl_QL_3.Name = "lbl_QL_3"
        Me.lbl_QL_3.Size = New System.Drawing.Size(78, 18)
        Me.lbl_QL_3.Text = "0"
        Me.lbl_QL_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_QL_3.TabIndex = 25
        '
        'lbl_QA_T
        '
        Me.lbl_QA_T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_QA_T.Location = New System.Drawing.Point(290, 122)
        Me.lbl_QA_T.Name = "lbl_QA_T"
        Me.lbl_QA_T.Size = New System.Drawing.Size(78, 18)
        Me.lbl_QA_T.Text = "0"
        Me.lbl_QA_T.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_QA_T.TabIndex = 26
        '
        'lbl_Row6
        '
        Me.lbl_Row6.Location = New System.Drawing.Point(5, 142)
        Me.lbl_Row6.Name = "lbl_Row6"
        Me.lbl_Row6.Size = New System.Drawing.Size(43, 18)
        Me.lbl_Row6.Text = "S"
        Me.lbl_Row6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Row6.TabIndex = 27
        '
        'lbl_SL_1
        '
        Me.lbl_SL_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_SL_1.Location = New System.Drawing.Point(50, 142)
        Me.lbl_SL_1.Name = "lbl_SL_1"
        Me.lbl_SL_1.Size = New System.Drawing.Size(78, 18)
        Me.lbl_SL_1.Text = "0"
        Me.lbl_SL_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_SL_1.TabIndex = 28
        '
        'lbl_SL_2
        '
        Me.lbl_SL_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_SL_2.Location = New System.Drawing.Point(130, 142)
        Me.lbl_SL_2.Name = "lbl_SL_2"
        Me.lbl_SL_2.Size = New System.Drawing.Size(78, 18)
        Me.lbl_SL_2.Text = "0"
        Me.lbl_SL_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_SL_2.TabIndex = 29
        '
        'lbl_SL_3
        '
        Me.lbl_SL_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_SL_3.Location = New System.Drawing.Point(210, 142)
        Me.lbl_SL_3.Name = "lbl_SL_3"
        Me.lbl_SL_3.Size = New System.Drawing.Size(78, 18)
        Me.lbl_SL_3.Text = "0"
        Me.lbl_SL_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_SL_3.TabIndex = 30
        '
        'lbl_SA_T
        '
        Me.lbl_SA_T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_SA_T.Location = New System.Drawing.Point(290, 142)
        Me.lbl_SA_T.Name = "lbl_SA_T"
        Me.lbl_SA_T.Size = New System.Drawing.Size(78, 18)
        Me.lbl_SA_T.Text = "0"
        Me.lbl_SA_T.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_SA_T.TabIndex = 31
        '
        'DK_Measurements_440
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lbl_SA_T)
        Me.Controls.Add(Me.lbl_SL_3)
        Me.Controls.Add(Me.lbl_SL_2)
        Me.Controls.Add(Me.lbl_SL_1)
        Me.Controls.Add(Me.lbl_Row6)
        Me.Controls.Add(Me.lbl_QA_T)
        Me.Controls.Add(Me.lbl_QL_3)
        Me.Controls.Add(Me.lbl_QL_2)
        Me.Controls.Add(Me.lbl_QL_1)
        Me.Controls.Add(Me.lbl_Row5)
        Me.Controls.Add(Me.lbl_PA_T)
        Me.Controls.Add(Me.lbl_PL_3)
        Me.Controls.Add(Me.lbl_PL_2)
        Me.Controls.Add(Me.lbl_PL_1)
        Me.Controls.Add(Me.lbl_Row4)
        Me.Controls.Add(Me.lbl_CL_3)
        Me.Controls.Add(Me.lbl_CL_2)
        Me.Controls.Add(Me.lbl_CL_1)
        Me.Controls.Add(Me.lbl_Row3)
        Me.Controls.Add(Me.lbl_IL_3)
        Me.Controls.Add(Me.lbl_IL_2)
        Me.Controls.Add(Me.lbl_IL_1)
        Me.Controls.Add(Me.lbl_Row2)
        Me.Controls.Add(Me.lbl_VL_3)
        Me.Controls.Add(Me.lbl_VL_2)
        Me.Controls.Add(Me.lbl_VL_1)
        Me.Controls.Add(Me.lbl_Row1)
        Me.Controls.Add(Me.lbl_Col4)
        Me.Controls.Add(Me.lbl_Col3)
        Me.Controls.Add(Me.lbl_Col2)
        Me.Controls.Add(Me.lbl_Col1)
        Me.Controls.Add(Me.lblName)
        Me.Name = "DK_Measurements_440"
        Me.Size = New System.Drawing.Size(380, 170)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lbl_Col1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Col2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Col3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Col4 As System.Windows.Forms.Label
    Friend WithEvents lbl_Row1 As System.Windows.Forms.Label
    Friend WithEvents lbl_VL_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_VL_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_VL_3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Row2 As System.Windows.Forms.Label
    Friend WithEvents lbl_IL_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_IL_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_IL_3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Row3 As System.Windows.Forms.Label
    Friend WithEvents lbl_CL_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_CL_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_CL_3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Row4 As System.Windows.Forms.Label
    Friend WithEvents lbl_PL_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_PL_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_PL_3 As System.Windows.Forms.Label
    Friend WithEvents lbl_PA_T As System.Windows.Forms.Label
    Friend WithEvents lbl_Row5 As System.Windows.Forms.Label
    Friend WithEvents lbl_QL_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_QL_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_QL_3 As System.Windows.Forms.Label
    Friend WithEvents lbl_QA_T As System.Windows.Forms.Label
    Friend WithEvents lbl_Row6 As System.Windows.Forms.Label
    Friend WithEvents lbl_SL_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_SL_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_SL_3 As System.Windows.Forms.Label
    Friend WithEvents lbl_SA_T As System.Windows.Forms.Label

End Class
