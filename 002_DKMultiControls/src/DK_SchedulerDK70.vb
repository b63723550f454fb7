''' <summary>
''' Shows one scheduler entry as form controls and converts it to and from a StructScheduler value.
''' The day comes from a combo box, the start time and duration come from two time pickers, and the
''' start and stop pressures come from two numeric controls. Setting ParameterStruct writes the
''' struct into the controls through SetValueOfControl. Reading it rebuilds the struct from the
''' controls through GetValueOfControl, so whatever the user has edited is returned.
''' </summary>
Public Class DK_SchedulerDK70
    'Define StructScheduler struct ------------------------------------------------------
    Public Structure StructScheduler
        Dim StrtPress As Double    'Start Pressure
        Dim SchDay As String        'Scheduler Day
        Dim SchHour As UInt16       'Hours
        Dim SchMin As UInt16        'Minutes
        Dim SchDur As UInt16        'Duration
        Dim StpPress As Double     'Stop Pressure
    End Structure

    '----------------------------------------------------------------------------------------
    '   ParameterName 
    '----------------------------------------------------------------------------------------
    Private _PrmName As Object = "Parameter"
    ''' <summary>
    ''' The setter also copies the name into Label2, so the caption always matches the property.
    ''' </summary>
    Public Property ParameterName() As String
        Get
            Return _PrmName
        End Get
        Set(ByVal value As String)
            _PrmName = value
            'Set Name to parameter name label --------------------------------------------------
            Label2.Text = _PrmName
        End Set
    End Property

    '--------------------------------------------------------------------------------------
    '   ParameterValue in Integer value 16 bit
    '   ParameterValue in bytes flag 0x00 is byte value not exist and 000 is byte value exist
    '--------------------------------------------------------------------------------------
    Private _PrmValue As UInt16()
    Private _PrmStruct As StructScheduler
    Public Property ParameterStruct() As StructScheduler
        Get
            ' The stored field is overwritten on every read, so the controls, not the last value
            ' assigned, are the source of truth.
            _PrmStruct = GetValueOfControl()
            Return _PrmStruct
        End Get
        Set(ByVal value As StructScheduler)
            _PrmStruct = value
            SetValueOfControl(_PrmStruct)
        End Set
    End Property

    Private Function GetValueOfControl() As StructScheduler
        Dim _strct As StructScheduler
        _strct.SchDay = CStr(CmbBx_Cnfg_MdExrDay1.SelectedItem)
        _strct.SchHour = CUShort(DtTmPckr_ExrStrTm1.Value.Hour)
        _strct.SchMin = CUShort(DtTmPckr_ExrStrTm1.Value.Minute)
        ' Only the hour of the duration picker is read, so 05:45 gives SchDur = 5 and the minutes
        ' are dropped.
        _strct.SchDur = CUShort(DtTmPckr_ExrDrtTm1.Value.Hour)
        _strct.StrtPress = Convert.ToDouble(DtTmPckr_StrtPrss1.Value)
        _strct.StpPress = Convert.ToDouble(DtTmPckr_StpPrss1.Value)
        Return _strct
    End Function
    Private Sub SetValueOfControl(ByVal Strct As StructScheduler)
        CmbBx_Cnfg_MdExrDay1.SelectedItem = Strct.SchDay
        ' The date part is fixed and only hour and minute matter; SchHour must be 0–23 and SchMin
        ' 0–59, or the Date constructor throws. For example, 7 and 30 show as 07:30.
        DtTmPckr_ExrStrTm1.Value = New Date(CInt("2001"), CInt("12"), CInt("12"), Strct.SchHour, Strct.SchMin, 0)
        DtTmPckr_ExrDrtTm1.Value = New Date(CInt("2001"), CInt("12"), CInt("12"), Strct.SchDur, 0, 0)
        ' The pressures are converted to Decimal because the controls' Value takes Decimal, while
        ' the struct keeps Double.
        DtTmPckr_StrtPrss1.Value = CDec(Strct.StrtPress)
        DtTmPckr_StpPrss1.Value = CDec(Strct.StpPress)
    End Sub

    '-----------------------------------------------------------------------------------------
#Region "Control Class"
    '-----------------------------------------------------------------------------------------
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub
#End Region
    '-----------------------------------------------------------------------------------------
End Class
