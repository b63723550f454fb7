' Edits one page of a sender characteristic table: sixteen X/Y point pairs shown as NumericUpDown
' rows in a TableLayoutPanel and plotted on a chart. The caller sets the page index and the
' three-dimensional table before the form loads. Load copies that page into SndTblVal, CrtNumUpDwn
' builds the rows and fills the buffers, and DrwChart plots the buffers. Each edit updates its
' buffer and redraws, and X edits also push later X values upward so they keep rising. Only OK
' writes the controls back into the shared table, scaled by ten for pages other than 0 and 1,
' while Cancel closes without writing.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing
Imports System.Math

Namespace D9001D
Public Class SenderChart_Glb_DK
    Public MaxVal As [Double] = 0
    Public SndTypIx(7) As Int32
    Public SndOutTyp(7) As Int32
    ''' <summary>
    ''' Index 0 of the second dimension is X and index 1 is Y, as raw integers of the current page
    ''' exactly as stored in the table.
    ''' </summary>
    Public SndTblVal(15, 1) As Int32
    ''' <summary>
    ''' ResValBuf holds the X values the chart plots, and PhyValPriBuf holds the Y values.
    ''' </summary>
    Private ResValBuf(15) As Decimal
    Private PhyValPriBuf(15) As [Double]
    Private PhyValSecBuf(15) As [Double]
    Private ResValTbl(15) As NumericUpDown
    Private PhyValPriTbl(15) As NumericUpDown
    Private PhyValSecLbl(15) As Label
    Private DataLbl(15) As Label
    Private CapTblLbl(2) As Label
    Private CapTblCmb(0) As ComboBox
    Dim RiseFuncCnt As Int32
    Dim FallFuncCnt As Int32
    Dim CurveSlope As Int32
    Dim NumUpDwnPhyMaxVal As Decimal = 2000
    Dim NumUpDwnPhyMinVal As Decimal = -100
    Dim CapTblLblStr(,) As String = {{"Data No", "X-Values (Ohm)", "Y-Values (°C)", "Y-Values (°F)"}, _
                                              {"Data No", "X-Values (mA)", "Y-Values (Bar)", "Y-Values (Psi)"}, _
                                              {"Data No", "X-Values (Ohm)", "Y-Values (%)", "Y-Values (%)"}, _
                                              {"Data No", "X-Values (Ohm)", "Y-Values (V)", "Y-Values (V)"}, _
                                              {"Data No", "X-Values (Ohm)", "Y-Values (mA)", "Y-Values (mA)"}}
    Private _senderPgNoIdx As Int32
    ''' <summary>
    ''' Indexed as page 0 to 8, point 0 to 15, then 0 for X or 1 for Y. Pages 0 and 1 hold whole
    ''' units, and every other page holds tenths stored times ten.
    ''' </summary>
    Private _senderTable(8, 15, 1) As Int32
    ''' <summary>
    ''' When True, the next ResValTblValChng call skips the buffer update and redraw, then clears
    ''' the flag.
    ''' </summary>
    Private Is_CapTblCmb_Val_Change As Boolean = False
    ''' <summary>
    ''' Off: load and language errors are swallowed, as in the sibling editors.
    ''' </summary>
    Private ShowDebugMsgs As Boolean = False
    ''' <summary>
    ''' Must be set before the form loads, because Load and CrtNumUpDwn pick the page, ranges and
    ''' captions from it.
    ''' </summary>
    Public Property getSenderPgIdx() As Int32
        Get
            Return _senderPgNoIdx
        End Get
        Set(ByVal value As Int32)
            _senderPgNoIdx = value
        End Set
    End Property
    ''' <summary>
    ''' The setter keeps the caller's array reference, so OK writes its results straight into the
    ''' caller's array.
    ''' </summary>
    Public Property getSetSenderTable() As Int32(,,)
        Get
            Return _senderTable
        End Get
        Set(ByVal value As Int32(,,))
            _senderTable = value
        End Set
    End Property
    Private Sub SenderChart_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ChangeComponentLanguage()
            SndTypIx(0) = 0
            SndTypIx(1) = 1
            SndTypIx(2) = 2

            For i As Int32 = 0 To 15
                SndTblVal(i, 0) = CInt(_senderTable(_senderPgNoIdx, i, 0))
                SndTblVal(i, 1) = CInt(_senderTable(_senderPgNoIdx, i, 1))
            Next
            ' Computes the slope from the raw stored Y values; Load itself does not use the
            ' result.
            GetCurveSlope(0)
            CrtNumUpDwn()
            DrwChart()
        Catch ex As Exception
            If ShowDebugMsgs Then MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Sub DrwChart()
        Dim MySeries As New Series
        ' Reuses the designer's first series, whose Points(i) indexing needs at least 16 existing
        ' points. The values are rewritten in place, then the series is re-added so
        ' ResetAutoValues can rescale the axes.
        MySeries = Snd1Chart.Series(0)
        Snd1Chart.Series.Clear()
        For i As Int32 = 0 To 15
            ' MaxVal is a running maximum over all redraws and starts at 0, so negative Y values
            ' never raise it.
            If PhyValPriBuf(i) > MaxVal Then MaxVal = PhyValPriBuf(i)
            MySeries.Points(i).YValues(0) = PhyValPriBuf(i)
            ' On pages other than 0 and 1, ResValBuf keeps the stored times-ten scale, so a
            ' control showing 12.3 plots at 123.
            MySeries.Points(i).XValue = CDbl(ResValBuf(i))
        Next
        Snd1Chart.Series.Add(MySeries)
        Snd1Chart.ResetAutoValues()
    End Sub
    Sub CrtNumUpDwn()
        Dim i As Int32
        Dim Mlt As [Double]
        Try
            Dim Offs As Int32 = 3
            Mlt = 0
            ' Clearing first keeps a rebuild from stacking controls. Row 0 holds captions; columns
            ' 0, 1 and 2 hold the data number, X and Y.
            TblLytPnl_SndChrt.Controls.Clear()
            NumUpDwnPhyMaxVal = CDec(2000)
            NumUpDwnPhyMinVal = CDec(-100)
            CapTblLbl(0) = New System.Windows.Forms.Label()
            CapTblLbl(0).Text = CapTblLblStr(0, 0)
            CapTblLbl(0).TextAlign = ContentAlignment.MiddleCenter
            CapTblLbl(0).Dock = DockStyle.Fill
            TblLytPnl_SndChrt.Controls.Add(CapTblLbl(0), 0, 0)
            CapTblLbl(1) = New System.Windows.Forms.Label()
            ' Pages 0 and 1 get the Ohm/°C captions, and all other pages get the mA/Bar captions.
            If (_senderPgNoIdx = 0 Or _senderPgNoIdx = 1) Then
                CapTblLbl(1).Text = CapTblLblStr(0, 1)
            Else
                CapTblLbl(1).Text = CapTblLblStr(1, 1)
            End If
            CapTblLbl(1).TextAlign = ContentAlignment.MiddleCenter
            CapTblLbl(1).Dock = DockStyle.Fill
            TblLytPnl_SndChrt.Controls.Add(CapTblLbl(1), 1, 0)
            CapTblLbl(2) = New System.Windows.Forms.Label()
            If (_senderPgNoIdx = 0 Or _senderPgNoIdx = 1) Then
                CapTblLbl(2).Text = CapTblLblStr(0, 2)
            Else
                CapTblLbl(2).Text = CapTblLblStr(1, 2)
            End If
            CapTblLbl(2).TextAlign = ContentAlignment.MiddleCenter
            CapTblLbl(2).Dock = DockStyle.Fill
            TblLytPnl_SndChrt.Controls.Add(CapTblLbl(2), 2, 0)
            For i = 0 To 15
                DataLbl(i) = New System.Windows.Forms.Label
                ' The "00" format gives row labels "01" to "16".
                DataLbl(i).Text = String.Format("{0:00}", i + 1)
                DataLbl(i).TextAlign = ContentAlignment.MiddleCenter
                DataLbl(i).Dock = DockStyle.Fill
                TblLytPnl_SndChrt.Controls.Add(DataLbl(i), 0, i + 1)
                ResValTbl(i) = New NumericUpDown()
                ' Pages 0 and 1 take whole ohms from 0 to 65535. Other pages take tenths from 0 to
                ' 512, so stored 123 shows as 12.3 through DivVal. A stored value outside the
                ' range throws on assignment, and the Catch below reports it with the table only
                ' partly built.
                If (_senderPgNoIdx = 0 Or _senderPgNoIdx = 1) Then
                    ResValTbl(i).DecimalPlaces = 0
                    ResValTbl(i).Increment = 1
                    ResValTbl(i).Minimum = 0
                    ResValTbl(i).Maximum = 65535
                    ResValBuf(i) = CDec(SndTblVal(i, 0))
                    ResValTbl(i).Value = ResValBuf(i)
                Else
                    ResValTbl(i).DecimalPlaces = 1
                    ResValTbl(i).Increment = CDec(0.1)
                    ResValTbl(i).Minimum = 0
                    ResValTbl(i).Maximum = 512
                    ResValBuf(i) = CDec(SndTblVal(i, 0))
                    ResValTbl(i).Value = DivVal(ResValBuf(i))
                End If
                ' The handler is attached after Value is set, so the initial fill does not fire
                ' it.
                AddHandler ResValTbl(i).ValueChanged, AddressOf ResValTblValChng
                ' Name carries the row index, which the handlers parse back with Val.
                ResValTbl(i).Name = i.ToString
                ResValTbl(i).Enabled = True
                ResValTbl(i).TextAlign = HorizontalAlignment.Center
                TblLytPnl_SndChrt.Controls.Add(ResValTbl(i), 1, i + 1)
                PhyValPriTbl(i) = New NumericUpDown()
                If (_senderPgNoIdx = 0 Or _senderPgNoIdx = 1) Then
                    PhyValPriTbl(i).DecimalPlaces = 0
                    PhyValPriTbl(i).Increment = 1
                    PhyValPriTbl(i).Minimum = -32768
                    PhyValPriTbl(i).Maximum = 32767
                    ' The -32768 to 32767 range matches the CShort conversion done on OK.
                    PhyValPriBuf(i) = SndTblVal(i, 1)
                    PhyValPriTbl(i).Value = CDec(PhyValPriBuf(i))
                Else
                    PhyValPriTbl(i).DecimalPlaces = 1
                    PhyValPriTbl(i).Increment = CDec(0.1)
                    PhyValPriTbl(i).Minimum = 0
                    PhyValPriTbl(i).Maximum = 32000
                    ' Y tenths range from 0 to 32000, for example stored 250 shows as 25.0.
                    PhyValPriBuf(i) = CDbl(DivVal(SndTblVal(i, 1)))
                    PhyValPriTbl(i).Value = CDec(PhyValPriBuf(i))
                End If
                AddHandler PhyValPriTbl(i).ValueChanged, AddressOf PhyValPriTblValChng
                PhyValPriTbl(i).Name = i.ToString
                PhyValPriTbl(i).Enabled = True
                PhyValPriTbl(i).TextAlign = HorizontalAlignment.Center
                TblLytPnl_SndChrt.Controls.Add(PhyValPriTbl(i), 2, i + 1)
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Sub ResValTblValChng(ByVal sender As Object, ByVal e As EventArgs)
        '****************************************
        '
        ' bleibt unverändert aller Daten
        '
        ' Function wird bei allen Num_Updown Wert Änderungen aufgerufen 
        '
        ' Die Resistant und dazu gehörigen PhyVal(viken Celz.,Farenh. usw...) dem Puffer Array Zuweisen
        '
        ' Chart Werte neu Berechnen.
        '
        '****************************************
        Try
            If Not (Is_CapTblCmb_Val_Change) Then
                Dim mySender As NumericUpDown = CType(sender, NumericUpDown)
                Dim NumUpDwnIdx As Int32 = CInt(Val(mySender.Name))
                If (_senderPgNoIdx = 0 Or _senderPgNoIdx = 1) Then
                    ResValBuf(NumUpDwnIdx) = mySender.Value
                Else
                    ResValBuf(NumUpDwnIdx) = MulVal(mySender.Value)
                End If
                ' Forces X to rise strictly. On pages 0 and 1, if row 3 is 100 and row 4 is 90,
                ' row 4 becomes 101. Each assignment raises ValueChanged for that row and
                ' re-enters this handler, which updates that buffer and cascades further before
                ' this loop goes on. Pushing a row past Maximum throws, and the Catch reports it.
                For i As Int32 = 0 To 14                              'alle numupdwns(X-Val) wert anpassen an den neuen geänderten wert
                    If ResValTbl(i).Value >= ResValTbl(i + 1).Value Then                             'bei überschreiten untere numupdwns anpassen
                        If (_senderPgNoIdx = 0 Or _senderPgNoIdx = 1) Then
                            ResValTbl(i + 1).Value = ResValTbl(i).Value + 1
                        Else
                            ResValTbl(i + 1).Value = CDec(CDbl(ResValTbl(i).Value) + 0.1)
                        End If
                    End If
                Next
                DrwChart()
            End If
            Is_CapTblCmb_Val_Change = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Sub PhyValPriTblValChng(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim mySender As NumericUpDown = CType(sender, NumericUpDown)
            Dim NumUpDwnIdx As Int32 = CInt(Val(mySender.Name))
            Dim NewValue As [Double] = CDbl(mySender.Value)
            ' Y edits are stored as entered and not forced into any order.
            PhyValPriBuf(NumUpDwnIdx) = CDbl(PhyValPriTbl(NumUpDwnIdx).Value)
            DrwChart()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Sub GetCurveSlope(ByVal BufTyp As [Byte])
        Dim i As Int32
        Try
            RiseFuncCnt = 0
            FallFuncCnt = 0
            CurveSlope = 0
            If BufTyp = 0 Then
                For i = 0 To 14                                     'counter positive und negativ werte
                    ' Equal neighbours count as neither rising nor falling.
                    If (SndTblVal(i, 1) < SndTblVal(i + 1, 1)) Then
                        RiseFuncCnt = RiseFuncCnt + 1
                    ElseIf (SndTblVal(i, 1) > SndTblVal(i + 1, 1)) Then
                        FallFuncCnt = FallFuncCnt + 1
                    End If
                Next
            ElseIf BufTyp = 1 Then
                For i = 0 To 14
                    If (PhyValPriBuf(i) < PhyValPriBuf(i + 1)) Then
                        RiseFuncCnt = RiseFuncCnt + 1
                    ElseIf (PhyValPriBuf(i) > PhyValPriBuf(i + 1)) Then
                        FallFuncCnt = FallFuncCnt + 1
                    End If
                Next
            End If
            ' Fifteen rising pairs and none falling give 1. A BufTyp other than 0 or 1 leaves both
            ' counts at zero, so the result is 0.
            If (RiseFuncCnt > FallFuncCnt) Then                         ' Ergbnis positive curve slope
                CurveSlope = 1
            ElseIf (RiseFuncCnt < FallFuncCnt) Then
                CurveSlope = -1
            Else
                CurveSlope = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Private Sub Btn_Snd1Chrt_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Snd1Chrt_OK.Click
        Try
            ' Recomputes the slope from the edited Y buffer before the values are saved.
            GetCurveSlope(1)
            For i As Int32 = 0 To 15
                If (_senderPgNoIdx = 0 Or _senderPgNoIdx = 1) Then
                    _senderTable(_senderPgNoIdx, i, 0) = CInt(ResValTbl(i).Value)
                    ' CShort fails for values outside -32768 to 32767, which the Y control's range
                    ' already prevents.
                    _senderTable(_senderPgNoIdx, i, 1) = CShort(PhyValPriTbl(i).Value)
                Else
                    ' Converts tenths back to stored integers, so 12.3 becomes 123.
                    _senderTable(_senderPgNoIdx, i, 0) = CInt(ResValTbl(i).Value * 10)
                    _senderTable(_senderPgNoIdx, i, 1) = CInt(PhyValPriTbl(i).Value * 10)
                End If
            Next
            ' Closes only after every row has been written, so a failed conversion leaves the form
            ' open.
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Private Function MulVal(ByVal val As Decimal) As Decimal
        Return (CDec(val * 10))
    End Function
    Private Function DivVal(ByVal val As Decimal) As Decimal
        Return (CDec(val / 10))
    End Function
    Private Sub ChangeComponentLanguage()
        Try
            ' If any lookup fails, the captions after it keep their designer text.
            Me.Text = languageDict("SenderChart")
            Btn_Snd1Chrt_OK.Text = languageDict("OK")
            Btn_Snd1Chrt_Cancel.Text = languageDict("Cancel")
        Catch ex As Exception
            If ShowDebugMsgs Then MessageBox.Show("SenderChart/ChangeComponentLanguage() -->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub Btn_Snd1Chrt_Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Snd1Chrt_Cancel.Click
        ' Closes without touching _senderTable, so the edits are discarded.
        Me.Close()
    End Sub
    Public mA_To_Ohm As New Dictionary(Of Decimal, Decimal)
End Class
End Namespace
