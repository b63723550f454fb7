' Reads one channel's block of 18 harmonic registers through a holding-register read and redraws
' that channel's series on Chart_THD. Update_HarmonicTHDValues maps the channel index to a series
' name and clears the shared buffers. It then sets up the read and, only when the read returns 1,
' rebuilds the series from MBRdRegBuf. Register words are treated as signed tenths through
' UShortToShort.
Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The channel index selects both the register block and the series, with 0 to 5 for voltages
    ''' and 6 to 35 for currents I1 to I30.
    ''' </summary>
    Private Sub Update_HarmonicTHDValues(channel As Integer)
        Try
            Dim intCode As Integer
            Dim intStartAddress As Integer
            Dim intValues(17) As Integer
            ' ----- Harmonic THD
            intStartAddress = 21073 + 18 * channel
            ' If channel is outside 0 to 35, this detached Series is kept, so the read still
            ' happens but nothing on Chart_THD changes.
            Dim ChartSeries_THD As New Windows.Forms.DataVisualization.Charting.Series

            Select Case channel
                Case 0
                    ChartSeries_THD = Chart_THD.Series("V1")
                Case 1
                    ChartSeries_THD = Chart_THD.Series("V2")
                Case 2
                    ChartSeries_THD = Chart_THD.Series("V3")
                Case 3
                    ChartSeries_THD = Chart_THD.Series("U12")
                Case 4
                    ChartSeries_THD = Chart_THD.Series("U23")
                Case 5
                    ChartSeries_THD = Chart_THD.Series("U31")
                Case 6
                    ChartSeries_THD = Chart_THD.Series("I1")
                Case 7
                    ChartSeries_THD = Chart_THD.Series("I2")
                Case 8
                    ChartSeries_THD = Chart_THD.Series("I3")
                Case 9
                    ChartSeries_THD = Chart_THD.Series("I4")
                Case 10
                    ChartSeries_THD = Chart_THD.Series("I5")
                Case 11
                    ChartSeries_THD = Chart_THD.Series("I6")
                Case 12
                    ChartSeries_THD = Chart_THD.Series("I7")
                Case 13
                    ChartSeries_THD = Chart_THD.Series("I8")
                Case 14
                    ChartSeries_THD = Chart_THD.Series("I9")
                Case 15
                    ChartSeries_THD = Chart_THD.Series("I10")
                Case 16
                    ChartSeries_THD = Chart_THD.Series("I11")
                Case 17
                    ChartSeries_THD = Chart_THD.Series("I12")
                Case 18
                    ChartSeries_THD = Chart_THD.Series("I13")
                Case 19
                    ChartSeries_THD = Chart_THD.Series("I14")
                Case 20
                    ChartSeries_THD = Chart_THD.Series("I15")
                Case 21
                    ChartSeries_THD = Chart_THD.Series("I16")
                Case 22
                    ChartSeries_THD = Chart_THD.Series("I17")
                Case 23
                    ChartSeries_THD = Chart_THD.Series("I18")
                Case 24
                    ChartSeries_THD = Chart_THD.Series("I19")
                Case 25
                    ChartSeries_THD = Chart_THD.Series("I20")
                Case 26
                    ChartSeries_THD = Chart_THD.Series("I21")
                Case 27
                    ChartSeries_THD = Chart_THD.Series("I22")
                Case 28
                    ChartSeries_THD = Chart_THD.Series("I23")
                Case 29
                    ChartSeries_THD = Chart_THD.Series("I24")
                Case 30
                    ChartSeries_THD = Chart_THD.Series("I25")
                Case 31
                    ChartSeries_THD = Chart_THD.Series("I26")
                Case 32
                    ChartSeries_THD = Chart_THD.Series("I27")
                Case 33
                    ChartSeries_THD = Chart_THD.Series("I28")
                Case 34
                    ChartSeries_THD = Chart_THD.Series("I29")
                Case 35
                    ChartSeries_THD = Chart_THD.Series("I30")
            End Select
            ' Both arrays are zeroed before the read, so a short read cannot leave another
            ' channel's values in MBRdRegBuf.
            Array.Clear(intValues, 0, intValues.Length)
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            ' Sets the start address and a count of 18 before Glb_ReadHoldingRegister, which fills
            ' MBRdRegBuf.
            SetMBVars(intStartAddress, 18, 1)
            intCode = Glb_ReadHoldingRegister()
            ' Any return code other than 1 leaves the series showing its previous points.
            If intCode = 1 Then
                With ChartSeries_THD
                    ' --- Clear Series
                    ChartSeries_THD.Points.Clear()
                    ChartSeries_THD.XAxisType =
                    System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
                    ' --- Create DataPoint Objects before accessing
                    For n = 0 To 15
                        ' Points.Clear leaves an empty collection, so 16 placeholder points are
                        ' added first; the indexed writes below would fail without them.
                        .Points.AddXY(n, 0)
                    Next
                    ' --- THD in May 18, 2018
                    .Points(0).SetValueXY("THD", UShortToShort(MBRdRegBuf(17)) / 10%)
                    ' --- Display Data Labels
                    .Points(0).IsValueShownAsLabel = True
                    ' Point 0 holds the total from register index 17, labelled "THD". Points 1 to
                    ' 15 take register indices 1 to 15 and get X values 3 to 17, so n = 1 gives X
                    ' 3.
                    For n = 1 To 15
                        .Points(n).XValue = n + 2
                        ' Dividing by the Integer literal 10% gives a Double in tenths: a raw 123
                        ' gives 12.3, and a raw 65531 becomes -5 and gives -0.5.
                        .Points(n).YValues(0) = UShortToShort(MBRdRegBuf(n)) / 10%
                        ' --- Display Data Labels
                        .Points(n).IsValueShownAsLabel = True
                    Next
                    ' --- Reset Auto Values before rebinding the Chart
                    Chart_THD.ResetAutoValues()
                End With
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reinterprets a 16-bit register as two's-complement signed: 0 to 32767 pass through
    ''' unchanged, 32768 gives -32768 and 65535 gives -1.
    ''' </summary>
    Public Shared Function UShortToShort(u As UShort) As Short
        If u > 32767 Then
            ' The subtraction runs as Integer because 65536 is an Integer literal, so the result
            ' is already in Short range before CShort.
            Return CShort(u - 65536)
        Else
            Return CShort(u)
        End If
    End Function

End Class
End Namespace
