Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SenderChart_Glb_DK70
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
        Dim ChartArea8 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend8 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint17 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint18 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint19 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint20 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint21 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint22 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint23 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint24 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint25 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint3 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint4 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint5 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint6 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint7 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Me.TblLytPnl_SndChrt = New System.Windows.Forms.TableLayoutPanel()
        Me.Btn_Snd1Chrt_Cancel = New System.Windows.Forms.Button()
        Me.Btn_Snd1Chrt_OK = New System.Windows.Forms.Button()
        Me.Snd1Chart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Btn_SndChrt_SaveAs = New System.Windows.Forms.Button()
        CType(Me.Snd1Chart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TblLytPnl_SndChrt
        '
        Me.TblLytPnl_SndChrt.ColumnCount = 4
        Me.TblLytPnl_SndChrt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TblLytPnl_SndChrt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TblLytPnl_SndChrt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TblLytPnl_SndChrt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TblLytPnl_SndChrt.Location = New System.Drawing.Point(495, 50)
        Me.TblLytPnl_SndChrt.Name = "TblLytPnl_SndChrt"
        Me.TblLytPnl_SndChrt.RowCount = 18
        Me.TblLytPnl_SndChrt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLytPnl_SndChrt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLytPnl_SndChrt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLytPnl_SndChrt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLytPnl_SndChrt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLytPnl_SndChrt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLytPnl_SndChrt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLytPnl_SndChrt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLytPnl_SndChrt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLytPnl_SndChrt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLytPnl_SndChrt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLytPnl_SndChrt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLytPnl_SndChrt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLytPnl_SndChrt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLytPnl_SndChrt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLytPnl_SndChrt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLytPnl_SndChrt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLytPnl_SndChrt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLytPnl_SndChrt.Size = New System.Drawing.Size(375, 364)
        Me.TblLytPnl_SndChrt.TabIndex = 1
        '
        'Btn_Snd1Chrt_Cancel
        '
        Me.Btn_Snd1Chrt_Cancel.Location = New System.Drawing.Point(772, 420)
        Me.Btn_Snd1Chrt_Cancel.Name = "Btn_Snd1Chrt_Cancel"
        Me.Btn_Snd1Chrt_Cancel.Size = New System.Drawing.Size(100, 30)
        Me.Btn_Snd1Chrt_Cancel.TabIndex = 2
        Me.Btn_Snd1Chrt_Cancel.Text = "Cancel"
        Me.Btn_Snd1Chrt_Cancel.UseVisualStyleBackColor = True
        '
        'Btn_Snd1Chrt_OK
        '
        Me.Btn_Snd1Chrt_OK.Location = New System.Drawing.Point(666, 420)
        Me.Btn_Snd1Chrt_OK.Name = "Btn_Snd1Chrt_OK"
        Me.Btn_Snd1Chrt_OK.Size = New System.Drawing.Size(100, 30)
        Me.Btn_Snd1Chrt_OK.TabIndex = 3
        Me.Btn_Snd1Chrt_OK.Text = "OK"
        Me.Btn_Snd1Chrt_OK.UseVisualStyleBackColor = True
        '
        'Snd1Chart
        '
        Me.Snd1Chart.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Snd1Chart.BackSecondaryColor = System.Drawing.Color.White
        Me.Snd1Chart.BorderSkin.BackColor = System.Drawing.Color.DarkGray
        Me.Snd1Chart.BorderSkin.PageColor = System.Drawing.SystemColors.Control
        Me.Snd1Chart.BorderSkin.SkinStyle = System.Windows.Forms.DataVisualization.Charting.BorderSkinStyle.Raised
        ChartArea8.Area3DStyle.WallWidth = 5
        ChartArea8.AxisX.MajorGrid.Interval = 0R
        ChartArea8.AxisX.MajorGrid.IntervalOffset = 0R
        ChartArea8.AxisX.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea8.AxisX.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.[Auto]
        ChartArea8.AxisX.MajorGrid.LineColor = System.Drawing.SystemColors.ActiveCaption
        ChartArea8.AxisX.MajorTickMark.Interval = 0R
        ChartArea8.AxisX.MajorTickMark.IntervalOffset = 0R
        ChartArea8.AxisX.MajorTickMark.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea8.AxisX.MajorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.[Auto]
        ChartArea8.AxisX.Minimum = 0R
        ChartArea8.AxisX.MinorGrid.Enabled = True
        ChartArea8.AxisX.MinorGrid.LineColor = System.Drawing.SystemColors.ActiveCaption
        ChartArea8.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.DashDot
        ChartArea8.AxisX.MinorTickMark.Enabled = True
        ChartArea8.AxisX.Title = "X-Values (Ohm)"
        ChartArea8.AxisY.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea8.AxisY.LabelStyle.Format = "0.0"
        ChartArea8.AxisY.MajorGrid.Interval = 0R
        ChartArea8.AxisY.MajorGrid.IntervalOffset = 0R
        ChartArea8.AxisY.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea8.AxisY.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.[Auto]
        ChartArea8.AxisY.MajorGrid.LineColor = System.Drawing.SystemColors.ActiveCaption
        ChartArea8.AxisY.MajorTickMark.Interval = 0R
        ChartArea8.AxisY.MajorTickMark.IntervalOffset = 0R
        ChartArea8.AxisY.MajorTickMark.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea8.AxisY.MajorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.[Auto]
        ChartArea8.AxisY.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea8.AxisY.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated270
        ChartArea8.AxisY.Title = "Y-Values"
        ChartArea8.AxisY2.MajorGrid.Enabled = False
        ChartArea8.AxisY2.MajorTickMark.Interval = 0R
        ChartArea8.AxisY2.MajorTickMark.IntervalOffset = 0R
        ChartArea8.AxisY2.MajorTickMark.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea8.AxisY2.MajorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea8.BackColor = System.Drawing.SystemColors.Info
        ChartArea8.Name = "ChartArea1"
        Me.Snd1Chart.ChartAreas.Add(ChartArea8)
        Legend8.Enabled = False
        Legend8.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Row
        Legend8.Name = "Legend1"
        Legend8.TableStyle = System.Windows.Forms.DataVisualization.Charting.LegendTableStyle.Wide
        Me.Snd1Chart.Legends.Add(Legend8)
        Me.Snd1Chart.Location = New System.Drawing.Point(25, 50)
        Me.Snd1Chart.Name = "Snd1Chart"
        Me.Snd1Chart.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Bright
        Series8.BorderColor = System.Drawing.Color.White
        Series8.ChartArea = "ChartArea1"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series8.Color = System.Drawing.Color.Black
        Series8.Legend = "Legend1"
        Series8.MarkerBorderColor = System.Drawing.Color.Red
        Series8.MarkerColor = System.Drawing.Color.Red
        Series8.MarkerImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Series8.MarkerSize = 7
        Series8.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series8.Name = "Unit1Series"
        DataPoint17.LabelToolTip = ""
        Series8.Points.Add(DataPoint17)
        Series8.Points.Add(DataPoint18)
        Series8.Points.Add(DataPoint19)
        Series8.Points.Add(DataPoint20)
        Series8.Points.Add(DataPoint21)
        Series8.Points.Add(DataPoint22)
        Series8.Points.Add(DataPoint23)
        Series8.Points.Add(DataPoint24)
        Series8.Points.Add(DataPoint25)
        Series8.Points.Add(DataPoint1)
        Series8.Points.Add(DataPoint2)
        Series8.Points.Add(DataPoint3)
        Series8.Points.Add(DataPoint4)
        Series8.Points.Add(DataPoint5)
        Series8.Points.Add(DataPoint6)
        Series8.Points.Add(DataPoint7)
        Series8.SmartLabelStyle.CalloutBackColor = System.Drawing.Color.Black
        Series8.ToolTip = "X: #VALX\nY: #VAL"
        Me.Snd1Chart.Series.Add(Series8)
        Me.Snd1Chart.Size = New System.Drawing.Size(450, 340)
        Me.Snd1Chart.TabIndex = 0
        Me.Snd1Chart.Text = "Chart1"
        '
        'Btn_SndChrt_SaveAs
        '
        Me.Btn_SndChrt_SaveAs.Location = New System.Drawing.Point(560, 420)
        Me.Btn_SndChrt_SaveAs.Name = "Btn_SndChrt_SaveAs"
        Me.Btn_SndChrt_SaveAs.Size = New System.Drawing.Size(100, 30)
        Me.Btn_SndChrt_SaveAs.TabIndex = 4
        Me.Btn_SndChrt_SaveAs.Text = "Save As"
        Me.Btn_SndChrt_SaveAs.UseVisualStyleBackColor = True
        Me.Btn_SndChrt_SaveAs.Visible = False
        '
        'SenderChart_Glb_DK70
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 462)
        Me.Controls.Add(Me.Btn_SndChrt_SaveAs)
        Me.Controls.Add(Me.Snd1Chart)
        Me.Controls.Add(Me.Btn_Snd1Chrt_OK)
        Me.Controls.Add(Me.Btn_Snd1Chrt_Cancel)
        Me.Controls.Add(Me.TblLytPnl_SndChrt)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SenderChart_Glb_DK70"
        Me.ShowIcon = False
        Me.Text = "Sender Chart"
        CType(Me.Snd1Chart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TblLytPnl_SndChrt As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Btn_Snd1Chrt_Cancel As System.Windows.Forms.Button
    Friend WithEvents Btn_Snd1Chrt_OK As System.Windows.Forms.Button
    Friend WithEvents Snd1Chart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Btn_SndChrt_SaveAs As System.Windows.Forms.Button
End Class
End Namespace
