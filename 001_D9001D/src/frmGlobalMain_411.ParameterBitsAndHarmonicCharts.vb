' Turns device configuration bytes into 16-bit registers, reads and writes single bits of register
' values, and finds parameter addresses by name. It also drives the SCADA tab and its two charts.
' Selecting the first page of the left tab control shows the SCADA panel, starts Tmr_Scada and may
' queue monitoring job 1; leaving that page undoes all three. Read_Calculations walks nine
' channels and, for each one, either reads a block of holding registers into the shared MBRdRegBuf
' and plots it or empties the matching series. The series are looked up by name, so
' Init_ScopeChart and Init_HarmonicChart must create the nine named series first.
Option Explicit On
Option Infer Off

Imports System.Threading.Thread

Imports System.IO.Ports

Namespace D9001D
Partial Public Class frmGlobalMain_411
    Inherits System.Windows.Forms.Form

#Region "Configuration saved to device varibles"
    'Array that contians parameters that are saved/read from device

#End Region


#Region "Convertors"
    'This function converts bytes to parameters that are saved/read from device
    Private Sub ConvertParametersToInt()
        ' Each pair of bytes becomes one register, low byte first. For a buffer of 2n bytes this
        ' fills MBWrRegBuf(0) to MBWrRegBuf(n-1), so MBWrRegBuf must hold at least n entries.
        For i As Integer = 0 To CInt((DK411_ConfigBuffer.Length / 2) - 1)
            ' The high byte is widened to UInt16 before the shift, so it survives the move into
            ' bits 8 to 15. Example: bytes &H34 and &H12 give &H1234.
            MBWrRegBuf(i) = CType(CType(DK411_ConfigBuffer(i * 2 + 1), UInt16) << 8, UInt16) Or CType(DK411_ConfigBuffer(i * 2), UInt16)
        Next

    End Sub

    'This function moves values from Read Registers into Write Registers
    Private Sub MoveReadRegToWriteReg(ByRef RdReg() As UInt16, ByRef WrReg() As UInt16)

        ' Values are copied one index at a time into WrReg's own array. UInt16 is a value type, so
        ' later writes to RdReg do not change WrReg. WrReg must be at least as long as RdReg.
        For iRdReg As Integer = 0 To UBound(RdReg)
            WrReg(iRdReg) = RdReg(iRdReg)
        Next


    End Sub

    'This function sets or clears selected bit from	a value
    Private Sub SetClearBIT(ByRef dstVal As UInt16, ByVal setVal As Integer, ByVal Bit As Integer)
        Dim ClrMask As UInt16
        ' Meant for Bit 0 to 15, the range GetBitValue returns. Bit 15 gives &H8000, which still
        ' fits in a UInt16.
        Dim SetMask As UInt16 = 1 << Bit
        ' XOR with &HFFFF flips all 16 bits, so only the chosen bit is zero. Example: Bit 3 gives
        ' SetMask &H0008 and ClrMask &HFFF7.
        ClrMask = SetMask Xor &HFFFF
        ' Any positive setVal sets the bit; zero or a negative value clears it.
        If setVal > 0 Then
            ' dstVal is ByRef, so the caller's register is changed in place. All other bits are
            ' kept.
            dstVal = dstVal Or SetMask
        Else
            dstVal = dstVal And ClrMask
        End If
    End Sub
    'This function gets value of the selected bit from parameter
    Private Function GetBitParameterValue(ByRef srcVal As UInt16, ByVal Bit As Integer) As Integer
        ' Returns 1 when the bit is set and 0 otherwise. Example: srcVal &H0005 gives 1 for Bit 2
        ' and 0 for Bit 1.
        GetBitParameterValue = 0
        Dim ClrMask As UInt16
        Dim BitMask As UInt16 = 1 << Bit
        ClrMask = BitMask Xor &HFFFF
        If (srcVal And BitMask) > 0 Then GetBitParameterValue = 1
    End Function

    ''' <summary>
    ''' Maps the suffixes "_BIT0d" to "_BIT15d" to bit numbers 0 to 15. Any other string, including
    ''' an empty one, gives -1, which tells callers the name carries no bit.
    ''' </summary>
    Private Function GetBitValue(ByVal str As String) As Integer
        GetBitValue = -1
        Select Case str
            Case "_BIT0d"
                GetBitValue = 0
            Case "_BIT1d"
                GetBitValue = 1
            Case "_BIT2d"
                GetBitValue = 2
            Case "_BIT3d"
                GetBitValue = 3
            Case "_BIT4d"
                GetBitValue = 4
            Case "_BIT5d"
                GetBitValue = 5
            Case "_BIT6d"
                GetBitValue = 6
            Case "_BIT7d"
                GetBitValue = 7
            Case "_BIT8d"
                GetBitValue = 8
            Case "_BIT9d"
                GetBitValue = 9
            Case "_BIT10d"
                GetBitValue = 10
            Case "_BIT11d"
                GetBitValue = 11
            Case "_BIT12d"
                GetBitValue = 12
            Case "_BIT13d"
                GetBitValue = 13
            Case "_BIT14d"
                GetBitValue = 14
            Case "_BIT15d"
                GetBitValue = 15
            Case Else
                GetBitValue = -1
        End Select
    End Function

    'This function returns parameter address from dataset
    Private Function GetParameterAddress(ByVal Str As String) As Integer
        ' Stays -1 when no row matches the name.
        GetParameterAddress = -1
        ' A linear scan of the ParameterCollection table, with column 1 read as the name and
        ' column 2 as the address. Because of Exit For, the first matching row wins when names
        ' repeat.
        For Each rw As DataRow In DT_Config.Tables("ParameterCollection").Rows
            If rw(1) = Str Then
                GetParameterAddress = rw(2)
                Exit For
            End If
        Next

    End Function


#End Region


    Private Sub Main_TabLeft_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Main_TabLeft.SelectedIndexChanged
        ' Runs on every tab change, so the panels, the timer and job 1 always follow the selected
        ' page.
        CheckIfScadaPanelSelected()
    End Sub

    Private Sub CheckIfScadaPanelSelected()
        ' The timer is switched on here but switched off again in the Else branch. After the call
        ' it runs only while page 0 is selected.
        Tmr_Scada.Enabled = True
        'Check which tab is selected
        If Me.Main_TabLeft.SelectedIndex = 0 Then
            Pnl_Scada.Visible = True
            Pnl_Main.Visible = False
            Tmr_Scada.Enabled = True

            ' Job 1 is queued only when all three hold: the device is connected, the first device
            ' type word is not &HDC70, and CancelMonitoring is set.
            If ConnectStatus And Not (DevTypInfo(0) = &HDC70) And ConnectionDataPack.CancelMonitoring Then
                AddJob(1, 0, True)
            End If

        Else
            Pnl_Scada.Visible = False
            Pnl_Main.Visible = True
            Tmr_Scada.Enabled = False
            ' Removes the job that AddJob(1, ...) queued, so monitoring stops when the page is
            ' left.
            RemoveJob(1)
        End If
    End Sub

    Private Sub Btn_ReadHarmonics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ReadHarmonics.Click, Btn_ReadHarmonics2.Click
        ' Both buttons share this handler and toggle one flag. Green means the flag is now on and
        ' red means off, and both buttons always show the same color.
        If HarmonicsReadEnable = True Then
            Btn_ReadHarmonics.BackColor = Color.Red
            Btn_ReadHarmonics2.BackColor = Color.Red
            HarmonicsReadEnable = False
        Else
            Btn_ReadHarmonics.BackColor = Color.Green
            Btn_ReadHarmonics2.BackColor = Color.Green
            HarmonicsReadEnable = True
        End If
    End Sub

#Region "Scada Commands"

    Private Sub Read_Calculations()

        ' Channels 0 to 8 map, in order, to the series V1, V2, V3, U12, U23, U31, I1, I2 and I3.
        ' Both flag arrays need at least nine entries. Each enabled flag costs one device read, so
        ' one call can make up to 18 reads.
        For i As Integer = 0 To 8

            If HarmonicScopeChannles(i) Then
                Update_HarmonicScopeValues(i)
            Else
                Clear_HarmonicScopeValues(i)
            End If

            If HarmonicTHDChannels(i) Then
                Update_HarmonicTHDValues(i)
            Else
                Clear_HarmonicTHDValues(i)
            End If
        Next
    End Sub

    Private Sub Clear_HarmonicScopeValues(ByVal channel As Integer)

        Dim dSeries As New DataVisualization.Charting.Series

        ' Errors are swallowed here, so a missing series name does not reach the caller. A channel
        ' outside 0 to 8 leaves dSeries as a new unattached series, and clearing it has no visible
        ' effect.
        Try
            Select Case channel
                Case 0
                    dSeries = Chart1.Series("V1")
                Case 1
                    dSeries = Chart1.Series("V2")
                Case 2
                    dSeries = Chart1.Series("V3")
                Case 3
                    dSeries = Chart1.Series("U12")
                Case 4
                    dSeries = Chart1.Series("U23")
                Case 5
                    dSeries = Chart1.Series("U31")
                Case 6
                    dSeries = Chart1.Series("I1")
                Case 7
                    dSeries = Chart1.Series("I2")
                Case 8
                    dSeries = Chart1.Series("I3")
            End Select

            dSeries.Points.Clear()
        Catch ex As Exception

        End Try


    End Sub

    Private Sub Clear_HarmonicTHDValues(ByVal channel As Integer)

        Dim dSeries As New DataVisualization.Charting.Series

        ' There is no Try here, unlike the scope version. A series name missing from Chart_THD
        ' raises an exception to the caller.
        Select Case channel
            Case 0
                dSeries = Chart_THD.Series("V1")
            Case 1
                dSeries = Chart_THD.Series("V2")
            Case 2
                dSeries = Chart_THD.Series("V3")
            Case 3
                dSeries = Chart_THD.Series("U12")
            Case 4
                dSeries = Chart_THD.Series("U23")
            Case 5
                dSeries = Chart_THD.Series("U31")
            Case 6
                dSeries = Chart_THD.Series("I1")
            Case 7
                dSeries = Chart_THD.Series("I2")
            Case 8
                dSeries = Chart_THD.Series("I3")
        End Select

        dSeries.Points.Clear()

    End Sub


    Private Sub Update_HarmonicScopeValues(ByVal channel As Integer)
        Dim readOK As Integer
        Dim BytesToRead As Integer

        Dim Temp(256) As Integer
        ' Each channel's block starts 289 registers after the previous one. Example: channel 2
        ' gives &H5065 + 578 = 21159.
        Dim regAddress As Integer = &H5065 + channel * 289

        Dim dSeries As New DataVisualization.Charting.Series

        Select Case channel
            Case 0
                dSeries = Chart1.Series("V1")
            Case 1
                dSeries = Chart1.Series("V2")
            Case 2
                dSeries = Chart1.Series("V3")
            Case 3
                dSeries = Chart1.Series("U12")
            Case 4
                dSeries = Chart1.Series("U23")
            Case 5
                dSeries = Chart1.Series("U31")
            Case 6
                dSeries = Chart1.Series("I1")
            Case 7
                dSeries = Chart1.Series("I2")
            Case 8
                dSeries = Chart1.Series("I3")
        End Select

        Array.Clear(Temp, 0, Temp.Length)
        ' The shared read buffer is zeroed first, so any entry the read does not fill plots as 0
        ' rather than as a stale value.
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        SetMBVars(CUShort(regAddress), &H40, &H4)
        readOK = Glb_ReadHoldingRegister()
        ' Any result other than 1 returns before Points.Clear, so the previous trace stays on
        ' screen.
        If readOK <> 1 Then Exit Sub

        With dSeries

            .Points.Clear()
            ' Plots 164 entries, so MBRdRegBuf must hold at least that many.
            For i As Integer = 0 To 163

                ' X steps by 5, from 0 to 815. Y is the register read as a signed value, for
                ' example &HFFFE plots as -2.
                .Points.AddXY(i * 5, UShortToShort(MBRdRegBuf(i)))

            Next

        End With

    End Sub

    Private Sub Update_HarmonicTHDValues(ByVal channel As Integer)
        Dim readOK As Integer
        Dim BytesToRead As Integer

        Dim Temp(32) As Integer
        ' Uses the same 289-register stride as the scope block. Example: channel 1 reads from
        ' 20548 + 289 = 20837.
        Dim regAddress As Integer = &H5044 + channel * 289

        Dim dSeries As New DataVisualization.Charting.Series

        Select Case channel
            Case 0
                dSeries = Chart_THD.Series("V1")
            Case 1
                dSeries = Chart_THD.Series("V2")
            Case 2
                dSeries = Chart_THD.Series("V3")
            Case 3
                dSeries = Chart_THD.Series("U12")
            Case 4
                dSeries = Chart_THD.Series("U23")
            Case 5
                dSeries = Chart_THD.Series("U31")
            Case 6
                dSeries = Chart_THD.Series("I1")
            Case 7
                dSeries = Chart_THD.Series("I2")
            Case 8
                dSeries = Chart_THD.Series("I3")
        End Select
        Array.Clear(Temp, 0, Temp.Length)
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        SetMBVars(CUShort(regAddress), &H20, &H1)
        readOK = Glb_ReadHoldingRegister()
        ' The chart changes only on a result of 1. Otherwise the old bars stay.
        If readOK = 1 Then

            With dSeries


                .Points.Clear()
                .XAxisType = DataVisualization.Charting.AxisType.Primary


                ' Creates 32 placeholder points first, so indexes 0 to 31 exist before the loop
                ' below overwrites them.
                For i As Integer = 0 To 31

                    .Points.AddXY(i, 0)

                Next

                ' Even X slots stay at zero with no label, which leaves a gap between bars. Odd
                ' slots carry a register value divided by 10, with its label shown. Example: a raw
                ' value of 125 shows as 12.5.
                For i As Integer = 0 To 15

                    .Points(i * 2).XValue = i * 2
                    .Points(i * 2).YValues(0) = 0
                    .Points(i * 2).IsValueShownAsLabel = False

                    ' Slot 1 takes MBRdRegBuf(0). Every later slot i*2+1 takes MBRdRegBuf(i+1), so
                    ' slot 3 uses index 2 and slot 31 uses index 16. Index 1 is never plotted.
                    If i = 0 Then
                        .Points(i * 2 + 1).XValue = i * 2 + 1
                        .Points(i * 2 + 1).YValues(0) = UShortToShort(MBRdRegBuf(i)) / 10
                        .Points(i * 2 + 1).IsValueShownAsLabel = True
                    Else
                        .Points(i * 2 + 1).XValue = i * 2 + 1
                        .Points(i * 2 + 1).YValues(0) = UShortToShort(MBRdRegBuf(i + 1)) / 10
                        .Points(i * 2 + 1).IsValueShownAsLabel = True
                    End If
                Next

                ' Makes the chart recompute its automatic axis values for the new point values.
                Chart_THD.ResetAutoValues()

            End With

        End If


    End Sub


    ''' <summary>
    ''' Reads a 16-bit value as two's complement. Example: 65535 becomes -1, 32768 becomes -32768,
    ''' and 32767 stays 32767. The subtraction runs in Integer, so the result fits in a Short.
    ''' </summary>
    Public Shared Function UShortToShort(ByVal u As UShort) As Short
        If u > Short.MaxValue Then
            Return CShort(u - 65536)
        Else
            Return CShort(u)
        End If
    End Function


#End Region


#Region "Scada Form"

    Private Sub Init_ScopeChart()

        Me.Chart1.Series.Add("V1")


        ' ±4096 is the same range the scale buttons give for ScopeScaleValue = 4.
        Chart1.ChartAreas(0).AxisY.Maximum = 4096
        Chart1.ChartAreas(0).AxisY.Minimum = -4096


        ' All nine series share these settings except their color. The legend is hidden, the chart
        ' type is spline, and X values are integers.
        With Me.Chart1.Series("V1")
            .IsVisibleInLegend = False
            .Color = Color.Red
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            ' "ChartArea1" and "Legend1" must already exist on Chart1, because the series only
            ' refer to them by name.
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Me.Chart1.Series.Add("V2")


        With Me.Chart1.Series("V2")
            .IsVisibleInLegend = False
            .Color = Color.Green
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Me.Chart1.Series.Add("V3")

        With Me.Chart1.Series("V3")
            .IsVisibleInLegend = False
            .Color = Color.Blue
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Me.Chart1.Series.Add("U12")


        With Me.Chart1.Series("U12")
            .IsVisibleInLegend = False
            .Color = Color.Aqua
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Me.Chart1.Series.Add("U23")


        With Me.Chart1.Series("U23")
            .IsVisibleInLegend = False
            .Color = Color.Bisque
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Me.Chart1.Series.Add("U31")

        With Me.Chart1.Series("U31")
            .IsVisibleInLegend = False
            .Color = Color.HotPink
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Me.Chart1.Series.Add("I1")

        With Me.Chart1.Series("I1")
            .IsVisibleInLegend = False
            .Color = Color.DarkRed
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Me.Chart1.Series.Add("I2")

        With Me.Chart1.Series("I2")
            .IsVisibleInLegend = False
            .Color = Color.DarkGreen
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Me.Chart1.Series.Add("I3")

        With Me.Chart1.Series("I3")
            .IsVisibleInLegend = False
            .Color = Color.DarkBlue
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
    End Sub

    ''' <summary>
    ''' Uses the same nine names and colors as the scope chart, so a channel number picks matching
    ''' series on both charts. The columns suit the odd and even slot layout filled by
    ''' Update_HarmonicTHDValues.
    ''' </summary>
    Private Sub Init_HarmonicChart()

        Me.Chart_THD.Series.Add("V1")

        With Me.Chart_THD.Series("V1")
            .IsVisibleInLegend = False
            .Color = Color.Red

            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Me.Chart_THD.Series.Add("V2")
        With Me.Chart_THD.Series("V2")
            .IsVisibleInLegend = False
            .Color = Color.Green
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Me.Chart_THD.Series.Add("V3")

        With Me.Chart_THD.Series("V3")
            .IsVisibleInLegend = False
            .Color = Color.Blue
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Me.Chart_THD.Series.Add("U12")


        With Me.Chart_THD.Series("U12")
            .IsVisibleInLegend = False
            .Color = Color.Aqua
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Me.Chart_THD.Series.Add("U23")

        With Me.Chart_THD.Series("U23")
            .IsVisibleInLegend = False
            .Color = Color.Bisque
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Me.Chart_THD.Series.Add("U31")

        With Me.Chart_THD.Series("U31")
            .IsVisibleInLegend = False
            .Color = Color.HotPink
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Me.Chart_THD.Series.Add("I1")

        With Me.Chart_THD.Series("I1")
            .IsVisibleInLegend = False
            .Color = Color.DarkRed
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Me.Chart_THD.Series.Add("I2")

        With Me.Chart_THD.Series("I2")
            .IsVisibleInLegend = False
            .Color = Color.DarkGreen
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Me.Chart_THD.Series.Add("I3")

        With Me.Chart_THD.Series("I3")
            .IsVisibleInLegend = False
            .Color = Color.DarkBlue
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
    End Sub


#End Region

    Private Sub Btn_Scope_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Scl_Up.Click
        ' ScopeScaleValue is held within 1 to 7, so the range runs from ±1024 to ±7168. Example:
        ' stepping from 4 to 5 sets ±5120.
        If ScopeScaleValue < 7 Then
            ScopeScaleValue += 1

        End If

        ' The axis is rewritten even when the limit stops the step. The range then snaps to the
        ' formula if anything else changed it.
        Chart1.ChartAreas(0).AxisY.Maximum = ScopeScaleValue * 1024
        Chart1.ChartAreas(0).AxisY.Minimum = ScopeScaleValue * -1024

    End Sub

    Private Sub Btn_Scope_Scl_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Scl_Down.Click
        ' A lower bound of 1 keeps the range from collapsing to zero.
        If ScopeScaleValue > 1 Then
            ScopeScaleValue -= 1
        End If

        Chart1.ChartAreas(0).AxisY.Maximum = ScopeScaleValue * 1024
        Chart1.ChartAreas(0).AxisY.Minimum = ScopeScaleValue * -1024

    End Sub

    Private Sub Btn_SelectColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor.Click
        ' One shared Color_Dialog serves all color buttons, and it opens on the last color chosen.
        ' Cancel leaves both the series and the button unchanged. Only Chart1 changes; Chart_THD
        ' keeps its own colors.
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("V1").Color = Color_Dialog.Color
            Btn_SelectColor.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor1.Click
        ' Same flow as the V1 button: the chosen color goes to both the V2 series and this button.
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("V2").Color = Color_Dialog.Color
            Btn_SelectColor1.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor2.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("V3").Color = Color_Dialog.Color
            Btn_SelectColor2.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor3.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("U12").Color = Color_Dialog.Color
            Btn_SelectColor3.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor4.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("U23").Color = Color_Dialog.Color
            Btn_SelectColor4.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor5.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("U31").Color = Color_Dialog.Color
            Btn_SelectColor5.BackColor = Color_Dialog.Color
        End If
    End Sub

End Class
End Namespace
