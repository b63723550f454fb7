Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SenderChart_D650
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim DataPoint3 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim DataPoint4 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim DataPoint5 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim DataPoint6 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim DataPoint7 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim DataPoint8 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim DataPoint9 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim DataPoint10 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim DataPoint11 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim DataPoint12 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim DataPoint13 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim DataPoint14 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim DataPoint15 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim DataPoint16 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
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
        ChartArea1.Area3DStyle.WallWidth = 5
        ChartArea1.AxisX.MajorGrid.Interval = 0R
        ChartArea1.AxisX.MajorGrid.IntervalOffset = 0R
        ChartArea1.AxisX.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisX.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.SystemColors.ActiveCaption
        ChartArea1.AxisX.MajorTickMark.Interval = 0R
        ChartArea1.AxisX.MajorTickMark.IntervalOffset = 0R
        ChartArea1.AxisX.MajorTickMark.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisX.MajorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisX.Minimum = 0R
        ChartArea1.AxisX.MinorGrid.Enabled = True
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.SystemColors.ActiveCaption
        ChartArea1.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.DashDot
        ChartArea1.AxisX.MinorTickMark.Enabled = True
        ChartArea1.AxisX.Title = "X-Values (Ohm)"
        ChartArea1.AxisY.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea1.AxisY.LabelStyle.Format = "0.0"
        ChartArea1.AxisY.MajorGrid.Interval = 0R
        ChartArea1.AxisY.MajorGrid.IntervalOffset = 0R
        ChartArea1.AxisY.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisY.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.SystemColors.ActiveCaption
        ChartArea1.AxisY.MajorTickMark.Interval = 0R
        ChartArea1.AxisY.MajorTickMark.IntervalOffset = 0R
        ChartArea1.AxisY.MajorTickMark.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisY.MajorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisY.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisY.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated270
        ChartArea1.AxisY.Title = "Y-Values"
        ChartArea1.AxisY2.MajorGrid.Enabled = False
        ChartArea1.AxisY2.MajorTickMark.Interval = 0R
        ChartArea1.AxisY2.MajorTickMark.IntervalOffset = 0R
        ChartArea1.AxisY2.MajorTickMark.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisY2.MajorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.BackColor = System.Drawing.SystemColors.Info
        ChartArea1.Name = "ChartArea1"
        Me.Snd1Chart.ChartAreas.Add(ChartArea1)
        Legend1.Enabled = False
        Legend1.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Row
        Legend1.Name = "Legend1"
        Legend1.TableStyle = System.Windows.Forms.DataVisualization.Charting.LegendTableStyle.Wide
        Me.Snd1Chart.Legends.Add(Legend1)
        Me.Snd1Chart.Location = New System.Drawing.Point(25, 50)
        Me.Snd1Chart.Name = "Snd1Chart"
        Me.Snd1Chart.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Bright
        Series1.BorderColor = System.Drawing.Color.White
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Color = System.Drawing.Color.Black
        Series1.Legend = "Legend1"
        Series1.MarkerBorderColor = System.Drawing.Color.Red
        Series1.MarkerColor = System.Drawing.Color.Red
        Series1.MarkerImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Series1.MarkerSize = 7
        Series1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series1.Name = "Unit1Series"
        DataPoint1.LabelToolTip = ""
        Series1.Points.Add(DataPoint1)
        Series1.Points.Add(DataPoint2)
        Series1.Points.Add(DataPoint3)
        Series1.Points.Add(DataPoint4)
        Series1.Points.Add(DataPoint5)
        Series1.Points.Add(DataPoint6)
        Series1.Points.Add(DataPoint7)
        Series1.Points.Add(DataPoint8)
        Series1.Points.Add(DataPoint9)
        Series1.Points.Add(DataPoint10)
        Series1.Points.Add(DataPoint11)
        Series1.Points.Add(DataPoint12)
        Series1.Points.Add(DataPoint13)
        Series1.Points.Add(DataPoint14)
        Series1.Points.Add(DataPoint15)
        Series1.Points.Add(DataPoint16)
        Series1.SmartLabelStyle.CalloutBackColor = System.Drawing.Color.Black
        Series1.ToolTip = "X: #VALX\nY: #VAL"
        Me.Snd1Chart.Series.Add(Series1)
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
        '
        'SenderChart_D650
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
        Me.Name = "SenderChart_D650"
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
