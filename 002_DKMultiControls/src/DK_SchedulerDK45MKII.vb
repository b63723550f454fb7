''' <summary>
''' Pressure scheduler of 16 entries: a title and 16 DK_SchedulerDK70 rows numbered 1 to 16. Each
''' entry is a day, start time, duration and start and stop pressure.
''' </summary>
Public Class DK_SchedulerDK45MKII
    'Define StructScheduler struct ------------------------------------------------------
    Public Structure StructScheduler
        Dim StrtPress As Double    'Start Pressure
        Dim SchDay As String        'Scheduler Day
        Dim SchHour As UInt16       'Hours
        Dim SchMin As UInt16        'Minutes
        Dim SchDur As UInt16        'Duration
        Dim StpPress As Double     'Stop Pressure
    End Structure

    Private Const RowCount As Integer = 16
    Private Const RowHeight As Integer = 56
    Private _rows(RowCount - 1) As DK_SchedulerDK70

    Private _PrmName As String = "Parameter"
    Public Property ParameterName() As String
        Get
            Return _PrmName
        End Get
        Set(ByVal value As String)
            _PrmName = value
            lbl_PrmName.Text = _PrmName
        End Set
    End Property

    ''' <summary>
    ''' The 16 entries, read from the rows on every get. A set fills the rows from the first entries
    ''' of the list; the limits of a row are those of DK_SchedulerDK70.
    ''' </summary>
    Public Property ParameterList() As List(Of StructScheduler)
        Get
            Dim list As New List(Of StructScheduler)
            For Each row As DK_SchedulerDK70 In _rows
                Dim rowStruct As DK_SchedulerDK70.StructScheduler = row.ParameterStruct
                Dim entry As StructScheduler
                entry.StrtPress = rowStruct.StrtPress
                entry.SchDay = rowStruct.SchDay
                entry.SchHour = rowStruct.SchHour
                entry.SchMin = rowStruct.SchMin
                entry.SchDur = rowStruct.SchDur
                entry.StpPress = rowStruct.StpPress
                list.Add(entry)
            Next
            Return list
        End Get
        Set(ByVal value As List(Of StructScheduler))
            For idx As Integer = 0 To Math.Min(RowCount, value.Count) - 1
                Dim rowStruct As DK_SchedulerDK70.StructScheduler
                rowStruct.StrtPress = value(idx).StrtPress
                rowStruct.SchDay = value(idx).SchDay
                rowStruct.SchHour = value(idx).SchHour
                rowStruct.SchMin = value(idx).SchMin
                rowStruct.SchDur = value(idx).SchDur
                rowStruct.StpPress = value(idx).StpPress
                _rows(idx).ParameterStruct = rowStruct
            Next
        End Set
    End Property

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        For idx As Integer = 0 To RowCount - 1
            _rows(idx) = New DK_SchedulerDK70()
            _rows(idx).ParameterName = (idx + 1).ToString()
            _rows(idx).Left = 0
            _rows(idx).Top = 20 + idx * RowHeight
            Me.Controls.Add(_rows(idx))
        Next
    End Sub

End Class
