' Packs the PC clock into a byte array, joins byte pairs into 16-bit words of
' MBVariable.MBWrRegBuf, and enables or disables a named button inside the tab layout. It also
' builds the form's per-feeder display controls. GetActiveFiderCountAndCreateMeasurementElements
' reads the feeder count from the device into activeFiderCount, using 4 when the read reports
' failure. The state, THD, maximum/average and energy creators all branch on that shared field, so
' they must run after it. A count of 4, 8 or 12 builds one, two or three groups of four feeders,
' and the harmonic rows do not depend on the count.
Option Explicit On
Imports System.Drawing.Printing
Imports System.Management
Imports WMPLib
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math


Namespace D9001D
Partial Public Class frmGlobalMain_440
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 14 bytes, two for each of seven clock fields in the order of t1: year, month, day,
    ''' weekday, hour, minute, second. Each field is split by IntToByte and stored at positions 2i
    ''' and 2i+1.
    ''' </summary>
    Private Function SetRTCtoDevice() As Byte()
        Dim refcurtime(13) As Byte
        Try
            Dim t1(6) As Integer                    't1 is Base Bytes Array Variable (yr,mo,date,day,hr,min,sc)
            ' Now is read once, so all seven fields come from one instant, and a second rolling
            ' over between reads cannot pair an old minute with a new hour.
            Dim TmNow As DateTime = Now
            t1(0) = TmNow.Year                   ' Get current System Time
            t1(1) = TmNow.Month
            t1(2) = TmNow.Day
            ' DayOfWeek converts to its enum value, which runs from 0 for Sunday to 6 for
            ' Saturday.
            t1(3) = TmNow.DayOfWeek
            t1(4) = TmNow.Hour
            t1(5) = TmNow.Minute
            t1(6) = TmNow.Second

            ' Each field keeps the first two elements of the IntToByte result; the hour, at index
            ' 4, goes to bytes 8 and 9.
            For myIndex As Integer = 0 To t1.Length - 1
                Dim reftbl() As Byte = IntToByte(t1(myIndex))
                refcurtime(myIndex * 2) = reftbl(0)
                refcurtime(myIndex * 2 + 1) = reftbl(1)
            Next
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_440/SetRTCtoDevice() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The array is returned even after an exception, partly filled, with every byte not yet
        ' written still zero.
        Return refcurtime
    End Function

    ''' <summary>
    ''' Writes word i of MBVariable.MBWrRegBuf from bytes 2i and 2i+1, starting at word 0. The
    ''' odd-indexed byte is the high half and the even-indexed byte the low half, so the pair
    ''' {&amp;H34, &amp;H12} becomes &amp;H1234.
    ''' </summary>
    Private Sub ConvBytesToInt(ByVal refByteArray As Byte())
        Try
            ' The upper bound is half the length minus one, so 14 bytes give 0 To 6, and an empty
            ' array gives -1 and writes nothing. For odd lengths CInt rounds halves to even: 7
            ' bytes give 2.5 to 2, so the last byte is ignored. 5 bytes give 1.5 to 2, so the loop
            ' reads index 5 and throws into the Catch after words 0 and 1 are written.
            For myIndex As Integer = 0 To CInt(((refByteArray.Length / 2D) - 1)) ' Divide by 2 Since Each Integer is represented by 2 bytes
                ' The byte is widened to UShort before the shift, so the high byte ends up in bits
                ' 8 to 15 rather than being shifted within an 8-bit value.
                MBVariable.MBWrRegBuf(myIndex) = CType(CType(CUShort(refByteArray(myIndex * 2 + 1)) << 8, UShort) Or refByteArray(myIndex * 2), UInt16)
            Next
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_440/ConvBytesToInt() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Enabled on the Button named strComponentName, inside GroupBox strGrpBxName, on a page
    ''' of TabControl strTabCntrlName. Each level searches only the direct children of the level
    ''' above, starting at Pnl_Main, so a control nested one container deeper is not reached. If
    ''' nothing matches, nothing changes; if names repeat, every match is set.
    ''' </summary>
    Private Sub FindCompSetEnable(ByVal strComponentName As String, ByVal boolComponentEnable As Boolean, ByVal strTabCntrlName As String, ByVal strTabPageIndex As Integer, ByVal strGrpBxName As String)
        Try
            For Each ctrlItem As Control In Me.Pnl_Main.Controls
                If (TypeOf ctrlItem Is TabControl And ctrlItem.Name = strTabCntrlName) Then
                    For Each ctrlSubItem As Control In ctrlItem.Controls
                        ' The page is chosen by its TabIndex property, which is its tab-order
                        ' value, not its position in the TabPages collection.
                        If (TypeOf ctrlSubItem Is TabPage And ctrlSubItem.TabIndex = strTabPageIndex) Then
                            For Each ctrlgbitem As Control In ctrlSubItem.Controls
                                If (TypeOf ctrlgbitem Is GroupBox And ctrlgbitem.Name = strGrpBxName) Then
                                    For Each ctrlBtnItem As Control In ctrlgbitem.Controls
                                        If (TypeOf ctrlBtnItem Is Button And ctrlBtnItem.Name = strComponentName) Then
                                            ctrlBtnItem.Enabled = boolComponentEnable
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_440/FindCompSetEnable() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#Region "Measurement Elements Creation"

    ''' <summary>
    ''' Must run before the other feeder-dependent creators, because it sets the activeFiderCount
    ''' field that all of them read.
    ''' </summary>
    Private Sub GetActiveFiderCountAndCreateMeasurementElements()
        Try
            ' Clearing the read buffer first means MBRdRegBuf(0) cannot still hold a value from an
            ' earlier read when it is taken as the count.
            Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
            MBVariable.SetMBVars(61, 1, 1)
            ' A return of 1 is treated as success. Any other return sets the count to 4, while an
            ' exception from the read skips both branches and leaves activeFiderCount as it was.
            If (MBVariable.Glb_ReadHoldingRegister() = 1) Then
                activeFiderCount = MBVariable.MBRdRegBuf(0)
            Else
                activeFiderCount = 4
            End If
            ' The groups are cumulative: 8 builds the first two groups of four and 12 builds all
            ' three. Any other value, such as 6, adds no controls here, and because
            ' activeFiderCount keeps that value the later creators add none either.
            Select Case (activeFiderCount)
                Case 4
                    Create_Main_F1_F2_F3_F4_MeasurementElements()
                Case 8
                    Create_Main_F1_F2_F3_F4_MeasurementElements()
                    Create_F5_F6_F7_F8_MeasurementElements()
                Case 12
                    Create_Main_F1_F2_F3_F4_MeasurementElements()
                    Create_F5_F6_F7_F8_MeasurementElements()
                    Create_F9_F10_F11_F12_MeasurementElements()
            End Select
        Catch ex As Exception
            If (False) Then MsgBox(" GetActiveFiderCount()  : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Also adds the separate DK_Measurements_Main_440 control to TabPg_Main, so it exists for
    ''' every supported count. None of the creators remove earlier controls, so a repeat call adds a
    ''' second set and the fields then point to the new one.
    ''' </summary>
    Private Sub Create_Main_F1_F2_F3_F4_MeasurementElements()
        MainDkMeasurement440 = New DK_MultiControls.DK_Measurements_440
        MainDkMeasurement440.getName = "Main"
        ' Main has a row of its own at Top 15. Feeders fill a two-column grid, odd numbers at Left
        ' 20 and even numbers at Left 420, with rows 180 apart starting at Top 195.
        MainDkMeasurement440.Left = 20
        MainDkMeasurement440.Top = 15
        TabPg_Measurements.Controls.Add(MainDkMeasurement440)

        F1DkMeasurement440 = New DK_MultiControls.DK_Measurements_440
        F1DkMeasurement440.getName = "Fider1"
        F1DkMeasurement440.Left = 20
        F1DkMeasurement440.Top = 195
        TabPg_Measurements.Controls.Add(F1DkMeasurement440)

        F2DkMeasurement440 = New DK_MultiControls.DK_Measurements_440
        F2DkMeasurement440.getName = "Fider2"
        F2DkMeasurement440.Left = 420
        F2DkMeasurement440.Top = 195
        TabPg_Measurements.Controls.Add(F2DkMeasurement440)

        F3DkMeasurement440 = New DK_MultiControls.DK_Measurements_440
        F3DkMeasurement440.getName = "Fider3"
        F3DkMeasurement440.Left = 20
        F3DkMeasurement440.Top = 375
        TabPg_Measurements.Controls.Add(F3DkMeasurement440)

        F4DkMeasurement440 = New DK_MultiControls.DK_Measurements_440
        F4DkMeasurement440.getName = "Fider4"
        F4DkMeasurement440.Left = 420
        F4DkMeasurement440.Top = 375
        TabPg_Measurements.Controls.Add(F4DkMeasurement440)

        M_DkMeasurement440 = New DK_MultiControls.DK_Measurements_Main_440
        M_DkMeasurement440.Left = 20
        M_DkMeasurement440.Top = 15
        TabPg_Main.Controls.Add(M_DkMeasurement440)
    End Sub

    ''' <summary>
    ''' Continues the same grid: feeder n sits at Top 195 + 180 × ((n − 1) \ 2), so feeder 7 lands
    ''' at 195 + 540 = 735, Left 20.
    ''' </summary>
    Private Sub Create_F5_F6_F7_F8_MeasurementElements()
        F5DkMeasurement440 = New DK_MultiControls.DK_Measurements_440
        F5DkMeasurement440.getName = "Fider5"
        F5DkMeasurement440.Left = 20
        F5DkMeasurement440.Top = 555
        TabPg_Measurements.Controls.Add(F5DkMeasurement440)

        F6DkMeasurement440 = New DK_MultiControls.DK_Measurements_440
        F6DkMeasurement440.getName = "Fider6"
        F6DkMeasurement440.Left = 420
        F6DkMeasurement440.Top = 555
        TabPg_Measurements.Controls.Add(F6DkMeasurement440)

        F7DkMeasurement440 = New DK_MultiControls.DK_Measurements_440
        F7DkMeasurement440.getName = "Fider7"
        F7DkMeasurement440.Left = 20
        F7DkMeasurement440.Top = 735
        TabPg_Measurements.Controls.Add(F7DkMeasurement440)

        F8DkMeasurement440 = New DK_MultiControls.DK_Measurements_440
        F8DkMeasurement440.getName = "Fider8"
        F8DkMeasurement440.Left = 420
        F8DkMeasurement440.Top = 735
        TabPg_Measurements.Controls.Add(F8DkMeasurement440)
    End Sub

    ''' <summary>
    ''' Rows five and six of the grid: feeder 11 gives 195 + 180 × 5 = 1095 at Left 20, and feeder
    ''' 12 takes the same Top at Left 420.
    ''' </summary>
    Private Sub Create_F9_F10_F11_F12_MeasurementElements()
        F9DkMeasurement440 = New DK_MultiControls.DK_Measurements_440
        F9DkMeasurement440.getName = "Fider9"
        F9DkMeasurement440.Left = 20
        F9DkMeasurement440.Top = 915
        TabPg_Measurements.Controls.Add(F9DkMeasurement440)

        F10DkMeasurement440 = New DK_MultiControls.DK_Measurements_440
        F10DkMeasurement440.getName = "Fider10"
        F10DkMeasurement440.Left = 420
        F10DkMeasurement440.Top = 915
        TabPg_Measurements.Controls.Add(F10DkMeasurement440)

        F11DkMeasurement440 = New DK_MultiControls.DK_Measurements_440
        F11DkMeasurement440.getName = "Fider11"
        F11DkMeasurement440.Left = 20
        F11DkMeasurement440.Top = 1095
        TabPg_Measurements.Controls.Add(F11DkMeasurement440)

        F12DkMeasurement440 = New DK_MultiControls.DK_Measurements_440
        F12DkMeasurement440.getName = "Fider12"
        F12DkMeasurement440.Left = 420
        F12DkMeasurement440.Top = 1095
        TabPg_Measurements.Controls.Add(F12DkMeasurement440)
    End Sub

#End Region

#Region "Fider State Elements"
    ''' <summary>
    ''' Must run after activeFiderCount is set; it branches on the count exactly as the measurement
    ''' creator does, so an unsupported count creates no state controls.
    ''' </summary>
    Private Sub createFiderStates()
        Select Case (activeFiderCount)
            Case 4
                Create_Main_F1_F2_F3_F4_FiderStateElements()
            Case 8
                Create_Main_F1_F2_F3_F4_FiderStateElements()
                Create_F5_F6_F7_F8_FiderStateElements()
            Case 12
                Create_Main_F1_F2_F3_F4_FiderStateElements()
                Create_F5_F6_F7_F8_FiderStateElements()
                Create_F9_F10_F11_F12_FiderStateElements()
        End Select
    End Sub

    ''' <summary>
    ''' Main sits alone at Top 15. Feeders go four per row at Left 20, 200, 380 and 560, which are
    ''' 180 apart, with rows 115 apart starting at Top 130.
    ''' </summary>
    Private Sub Create_Main_F1_F2_F3_F4_FiderStateElements()
        MainDkFiderState440 = New DK_MultiControls.DK_Fider_States_440
        MainDkFiderState440.getName = "Main"
        MainDkFiderState440.Left = 20
        MainDkFiderState440.Top = 15
        TabPg_States.Controls.Add(MainDkFiderState440)

        F1DkFiderState440 = New DK_MultiControls.DK_Fider_States_440
        F1DkFiderState440.getName = "Fid 01"
        F1DkFiderState440.Left = 20
        F1DkFiderState440.Top = 130
        TabPg_States.Controls.Add(F1DkFiderState440)

        F2DkFiderState440 = New DK_MultiControls.DK_Fider_States_440
        F2DkFiderState440.getName = "Fid 02"
        F2DkFiderState440.Left = 200
        F2DkFiderState440.Top = 130
        TabPg_States.Controls.Add(F2DkFiderState440)

        F3DkFiderState440 = New DK_MultiControls.DK_Fider_States_440
        F3DkFiderState440.getName = "Fid 03"
        F3DkFiderState440.Left = 380
        F3DkFiderState440.Top = 130
        TabPg_States.Controls.Add(F3DkFiderState440)

        F4DkFiderState440 = New DK_MultiControls.DK_Fider_States_440
        F4DkFiderState440.getName = "Fid 04"
        F4DkFiderState440.Left = 560
        F4DkFiderState440.Top = 130
        TabPg_States.Controls.Add(F4DkFiderState440)
    End Sub

    Private Sub Create_F5_F6_F7_F8_FiderStateElements()
        F5DkFiderState440 = New DK_MultiControls.DK_Fider_States_440
        F5DkFiderState440.getName = "Fid 05"
        F5DkFiderState440.Left = 20
        F5DkFiderState440.Top = 245
        TabPg_States.Controls.Add(F5DkFiderState440)

        F6DkFiderState440 = New DK_MultiControls.DK_Fider_States_440
        F6DkFiderState440.getName = "Fid 06"
        F6DkFiderState440.Left = 200
        F6DkFiderState440.Top = 245
        TabPg_States.Controls.Add(F6DkFiderState440)

        F7DkFiderState440 = New DK_MultiControls.DK_Fider_States_440
        F7DkFiderState440.getName = "Fid 07"
        F7DkFiderState440.Left = 380
        F7DkFiderState440.Top = 245
        TabPg_States.Controls.Add(F7DkFiderState440)

        F8DkFiderState440 = New DK_MultiControls.DK_Fider_States_440
        F8DkFiderState440.getName = "Fid 08"
        F8DkFiderState440.Left = 560
        F8DkFiderState440.Top = 245
        TabPg_States.Controls.Add(F8DkFiderState440)
    End Sub

    ''' <summary>
    ''' Feeder n sits at Left 20 + 180 × ((n − 1) Mod 4) and Top 130 + 115 × ((n − 1) \ 4), so
    ''' feeder 10 gives Left 200 and Top 360.
    ''' </summary>
    Private Sub Create_F9_F10_F11_F12_FiderStateElements()
        F9DkFiderState440 = New DK_MultiControls.DK_Fider_States_440
        F9DkFiderState440.getName = "Fid 09"
        F9DkFiderState440.Left = 20
        F9DkFiderState440.Top = 360
        TabPg_States.Controls.Add(F9DkFiderState440)

        F10DkFiderState440 = New DK_MultiControls.DK_Fider_States_440
        F10DkFiderState440.getName = "Fid 10"
        F10DkFiderState440.Left = 200
        F10DkFiderState440.Top = 360
        TabPg_States.Controls.Add(F10DkFiderState440)

        F11DkFiderState440 = New DK_MultiControls.DK_Fider_States_440
        F11DkFiderState440.getName = "Fid 11"
        F11DkFiderState440.Left = 380
        F11DkFiderState440.Top = 360
        TabPg_States.Controls.Add(F11DkFiderState440)

        F12DkFiderState440 = New DK_MultiControls.DK_Fider_States_440
        F12DkFiderState440.getName = "Fid 12"
        F12DkFiderState440.Left = 560
        F12DkFiderState440.Top = 360
        TabPg_States.Controls.Add(F12DkFiderState440)
    End Sub

#End Region

#Region "Fider THD Elements"

    ''' <summary>
    ''' Uses the same count-driven branching as the other creators; only the first group also
    ''' creates the Main voltage and current controls.
    ''' </summary>
    Private Sub createTHDElements()
        Select Case (activeFiderCount)
            Case 4
                Create_Main_F1_F2_F3_F4_FiderTHDElements()
            Case 8
                Create_Main_F1_F2_F3_F4_FiderTHDElements()
                Create_F5_F6_F7_F8_FiderTHDElements()
            Case 12
                Create_Main_F1_F2_F3_F4_FiderTHDElements()
                Create_F5_F6_F7_F8_FiderTHDElements()
                Create_F9_F10_F11_F12_FiderTHDElements()
        End Select
    End Sub

    Private Sub Create_Main_F1_F2_F3_F4_FiderTHDElements()
        MainDkFiderTHDV440 = New DK_MultiControls.DK_THD_440
        MainDkFiderTHDV440.getName = "MainTHDV"
        MainDkFiderTHDV440.Left = 20
        MainDkFiderTHDV440.Top = 15
        TabPg_THD.Controls.Add(MainDkFiderTHDV440)

        MainDkFiderTHDI440 = New DK_MultiControls.DK_THD_440
        MainDkFiderTHDI440.getName = "MainTHDI"
        MainDkFiderTHDI440.Left = 200
        MainDkFiderTHDI440.Top = 15
        TabPg_THD.Controls.Add(MainDkFiderTHDI440)

        F1DkFiderTHDI440 = New DK_MultiControls.DK_THD_440
        F1DkFiderTHDI440.getName = "Fid 01"
        F1DkFiderTHDI440.Left = 20
        F1DkFiderTHDI440.Top = 150
        TabPg_THD.Controls.Add(F1DkFiderTHDI440)

        F2DkFiderTHDI440 = New DK_MultiControls.DK_THD_440
        F2DkFiderTHDI440.getName = "Fid 02"
        F2DkFiderTHDI440.Left = 200
        F2DkFiderTHDI440.Top = 150
        TabPg_THD.Controls.Add(F2DkFiderTHDI440)

        F3DkFiderTHDI440 = New DK_MultiControls.DK_THD_440
        F3DkFiderTHDI440.getName = "Fid 03"
        F3DkFiderTHDI440.Left = 380
        F3DkFiderTHDI440.Top = 150
        TabPg_THD.Controls.Add(F3DkFiderTHDI440)

        F4DkFiderTHDI440 = New DK_MultiControls.DK_THD_440
        F4DkFiderTHDI440.getName = "Fid 04"
        F4DkFiderTHDI440.Left = 560
        F4DkFiderTHDI440.Top = 150
        TabPg_THD.Controls.Add(F4DkFiderTHDI440)
    End Sub

    ''' <summary>
    ''' Feeder 6 gives (6 − 1) \ 4 = 1, so Top is 150 + 135 = 285, and (6 − 1) Mod 4 = 1, so Left is
    ''' 200.
    ''' </summary>
    Private Sub Create_F5_F6_F7_F8_FiderTHDElements()
        F5DkFiderTHDI440 = New DK_MultiControls.DK_THD_440
        F5DkFiderTHDI440.getName = "Fid 05"
        F5DkFiderTHDI440.Left = 20
        F5DkFiderTHDI440.Top = 285
        TabPg_THD.Controls.Add(F5DkFiderTHDI440)

        F6DkFiderTHDI440 = New DK_MultiControls.DK_THD_440
        F6DkFiderTHDI440.getName = "Fid 06"
        F6DkFiderTHDI440.Left = 200
        F6DkFiderTHDI440.Top = 285
        TabPg_THD.Controls.Add(F6DkFiderTHDI440)

        F7DkFiderTHDI440 = New DK_MultiControls.DK_THD_440
        F7DkFiderTHDI440.getName = "Fid 07"
        F7DkFiderTHDI440.Left = 380
        F7DkFiderTHDI440.Top = 285
        TabPg_THD.Controls.Add(F7DkFiderTHDI440)

        F8DkFiderTHDI440 = New DK_MultiControls.DK_THD_440
        F8DkFiderTHDI440.getName = "Fid 08"
        F8DkFiderTHDI440.Left = 560
        F8DkFiderTHDI440.Top = 285
        TabPg_THD.Controls.Add(F8DkFiderTHDI440)
    End Sub

    Private Sub Create_F9_F10_F11_F12_FiderTHDElements()
        F9DkFiderTHDI440 = New DK_MultiControls.DK_THD_440
        F9DkFiderTHDI440.getName = "Fid 09"
        F9DkFiderTHDI440.Left = 20
        F9DkFiderTHDI440.Top = 420
        TabPg_THD.Controls.Add(F9DkFiderTHDI440)

        F10DkFiderTHDI440 = New DK_MultiControls.DK_THD_440
        F10DkFiderTHDI440.getName = "Fid 10"
        F10DkFiderTHDI440.Left = 200
        F10DkFiderTHDI440.Top = 420
        TabPg_THD.Controls.Add(F10DkFiderTHDI440)

        F11DkFiderTHDI440 = New DK_MultiControls.DK_THD_440
        F11DkFiderTHDI440.getName = "Fid 11"
        F11DkFiderTHDI440.Left = 380
        F11DkFiderTHDI440.Top = 420
        TabPg_THD.Controls.Add(F11DkFiderTHDI440)

        F12DkFiderTHDI440 = New DK_MultiControls.DK_THD_440
        F12DkFiderTHDI440.getName = "Fid 12"
        F12DkFiderTHDI440.Left = 560
        F12DkFiderTHDI440.Top = 420
        TabPg_THD.Controls.Add(F12DkFiderTHDI440)
    End Sub

#End Region

#Region "Harmonics Dynamic Creation"

    ''' <summary>
    ''' Builds 40 rows, for harmonic numbers 2 through 41, whatever activeFiderCount holds. Each row
    ''' is placed on TabPg_Hrm and appended to lstHarmonics. List position equals the harmonic
    ''' number minus 2 only when lstHarmonics starts empty, and a second call appends a second full
    ''' set.
    ''' </summary>
    Private Sub createHarmonicElements()
        For myEleCnt As Byte = 2 To 41
            Dim tempHarmonicElement As DK_MultiControls.DK_HRM_440 = New DK_MultiControls.DK_HRM_440
            ' Names run from hrmElement2 to hrmElement41, so a row can be looked up by its
            ' harmonic number.
            tempHarmonicElement.Name = "hrmElement" + myEleCnt.ToString
            tempHarmonicElement.getNum = myEleCnt
            tempHarmonicElement.getTableBackColorOrder = myEleCnt
            tempHarmonicElement.Left = 20
            ' The literal 30 is an Integer, so the product is an Integer and cannot overflow a
            ' Byte. Row 41 lands at Top 1230, and the first row starts at 60 rather than 0.
            tempHarmonicElement.Top = 30 * myEleCnt
            TabPg_Hrm.Controls.Add(tempHarmonicElement)
            lstHarmonics.Add(tempHarmonicElement)
        Next
    End Sub

#End Region

#Region "Create Maximum/Average Values Measurements"
    ''' <summary>
    ''' Branches on activeFiderCount like the other creators, so it must run after the count has
    ''' been read.
    ''' </summary>
    Private Sub createMaxAvgValues()
        Select Case activeFiderCount
            Case 4
                Create_Main_F1_F2_F3_F4_MaxAvgValElements()
            Case 8
                Create_Main_F1_F2_F3_F4_MaxAvgValElements()
                Create_F5_F6_F7_F8_MaxAvgValElements()
            Case 12
                Create_Main_F1_F2_F3_F4_MaxAvgValElements()
                Create_F5_F6_F7_F8_MaxAvgValElements()
                Create_F9_F10_F11_F12_MaxAvgValElements()
        End Select
    End Sub

    ''' <summary>
    ''' Main sits alone at Top 15. Feeders go four per row at Left 20, 270, 520 and 770, which are
    ''' 250 apart, with rows 180 apart starting at Top 195.
    ''' </summary>
    Private Sub Create_Main_F1_F2_F3_F4_MaxAvgValElements()
        MainDkMaxAvgVal440 = New DK_MultiControls.DK_MaximumAverageValues_440
        MainDkMaxAvgVal440.getName = "Main"
        MainDkMaxAvgVal440.Left = 20
        MainDkMaxAvgVal440.Top = 15
        TabPg_MaxAvgVal.Controls.Add(MainDkMaxAvgVal440)

        F1DkMaxAvgVal440 = New DK_MultiControls.DK_MaximumAverageValues_440
        F1DkMaxAvgVal440.getName = "F01"
        F1DkMaxAvgVal440.Left = 20
        F1DkMaxAvgVal440.Top = 195
        TabPg_MaxAvgVal.Controls.Add(F1DkMaxAvgVal440)

        F2DkMaxAvgVal440 = New DK_MultiControls.DK_MaximumAverageValues_440
        F2DkMaxAvgVal440.getName = "F02"
        F2DkMaxAvgVal440.Left = 270
        F2DkMaxAvgVal440.Top = 195
        TabPg_MaxAvgVal.Controls.Add(F2DkMaxAvgVal440)

        F3DkMaxAvgVal440 = New DK_MultiControls.DK_MaximumAverageValues_440
        F3DkMaxAvgVal440.getName = "F03"
        F3DkMaxAvgVal440.Left = 520
        F3DkMaxAvgVal440.Top = 195
        TabPg_MaxAvgVal.Controls.Add(F3DkMaxAvgVal440)

        F4DkMaxAvgVal440 = New DK_MultiControls.DK_MaximumAverageValues_440
        F4DkMaxAvgVal440.getName = "F04"
        F4DkMaxAvgVal440.Left = 770
        F4DkMaxAvgVal440.Top = 195
        TabPg_MaxAvgVal.Controls.Add(F4DkMaxAvgVal440)
    End Sub

    Private Sub Create_F5_F6_F7_F8_MaxAvgValElements()
        F5DkMaxAvgVal440 = New DK_MultiControls.DK_MaximumAverageValues_440
        F5DkMaxAvgVal440.getName = "F05"
        F5DkMaxAvgVal440.Left = 20
        F5DkMaxAvgVal440.Top = 375
        TabPg_MaxAvgVal.Controls.Add(F5DkMaxAvgVal440)

        F6DkMaxAvgVal440 = New DK_MultiControls.DK_MaximumAverageValues_440
        F6DkMaxAvgVal440.getName = "F06"
        F6DkMaxAvgVal440.Left = 270
        F6DkMaxAvgVal440.Top = 375
        TabPg_MaxAvgVal.Controls.Add(F6DkMaxAvgVal440)

        F7DkMaxAvgVal440 = New DK_MultiControls.DK_MaximumAverageValues_440
        F7DkMaxAvgVal440.getName = "F07"
        F7DkMaxAvgVal440.Left = 520
        F7DkMaxAvgVal440.Top = 375
        TabPg_MaxAvgVal.Controls.Add(F7DkMaxAvgVal440)

        F8DkMaxAvgVal440 = New DK_MultiControls.DK_MaximumAverageValues_440
        F8DkMaxAvgVal440.getName = "F08"
        F8DkMaxAvgVal440.Left = 770
        F8DkMaxAvgVal440.Top = 375
        TabPg_MaxAvgVal.Controls.Add(F8DkMaxAvgVal440)
    End Sub

    ''' <summary>
    ''' Feeder 9 starts the third row: (9 − 1) \ 4 = 2, so Top is 195 + 360 = 555, at Left 20.
    ''' </summary>
    Private Sub Create_F9_F10_F11_F12_MaxAvgValElements()
        F9DkMaxAvgVal440 = New DK_MultiControls.DK_MaximumAverageValues_440
        F9DkMaxAvgVal440.getName = "F09"
        F9DkMaxAvgVal440.Left = 20
        F9DkMaxAvgVal440.Top = 555
        TabPg_MaxAvgVal.Controls.Add(F9DkMaxAvgVal440)

        F10DkMaxAvgVal440 = New DK_MultiControls.DK_MaximumAverageValues_440
        F10DkMaxAvgVal440.getName = "F10"
        F10DkMaxAvgVal440.Left = 270
        F10DkMaxAvgVal440.Top = 555
        TabPg_MaxAvgVal.Controls.Add(F10DkMaxAvgVal440)

        F11DkMaxAvgVal440 = New DK_MultiControls.DK_MaximumAverageValues_440
        F11DkMaxAvgVal440.getName = "F11"
        F11DkMaxAvgVal440.Left = 520
        F11DkMaxAvgVal440.Top = 555
        TabPg_MaxAvgVal.Controls.Add(F11DkMaxAvgVal440)

        F12DkMaxAvgVal440 = New DK_MultiControls.DK_MaximumAverageValues_440
        F12DkMaxAvgVal440.getName = "F12"
        F12DkMaxAvgVal440.Left = 770
        F12DkMaxAvgVal440.Top = 555
        TabPg_MaxAvgVal.Controls.Add(F12DkMaxAvgVal440)
    End Sub
#End Region

#Region "Create Energy Elements"
    ''' <summary>
    ''' Depends on activeFiderCount, like the other per-feeder creators. One row for Main and each
    ''' feeder, 100 apart from 15: the import counters at Left 20, the export counters at Left 340.
    ''' </summary>
    Private Sub createEnergyElements()
        Select Case activeFiderCount
            Case 4
                Create_Main_F1_F2_F3_F4_EnergyElements()
            Case 8
                Create_Main_F1_F2_F3_F4_EnergyElements()
                Create_F5_F6_F7_F8_EnergyElements()
            Case 12
                Create_Main_F1_F2_F3_F4_EnergyElements()
                Create_F5_F6_F7_F8_EnergyElements()
                Create_F9_F10_F11_F12_EnergyElements()
        End Select
    End Sub

    ''' <summary>
    ''' Creates one energy control, positions it, adds it to TabPg_Energy and returns it so the
    ''' caller can store it in its own field. Unlike the other element types, no getName is set.
    ''' </summary>
    Private Function Create_EnergyElement(ByVal left As Integer, ByVal top As Integer) As DK_MultiControls.DK_Energy_440
        Dim tmpEnergy As New DK_MultiControls.DK_Energy_440
        tmpEnergy.Left = left
        tmpEnergy.Top = top
        TabPg_Energy.Controls.Add(tmpEnergy)
        Return tmpEnergy
    End Function

    Private Sub Create_Main_F1_F2_F3_F4_EnergyElements()
        ' Each row pairs an import control at the left with an export control at the right for the
        ' same source, Main or one feeder.
        MainDkEnergyImport440 = Create_EnergyElement(20, 15)
        MainDkEnergyExport440 = Create_EnergyElement(340, 15)
        F1DkEnergyImport440 = Create_EnergyElement(20, 115)
        F1DkEnergyExport440 = Create_EnergyElement(340, 115)
        F2DkEnergyImport440 = Create_EnergyElement(20, 215)
        F2DkEnergyExport440 = Create_EnergyElement(340, 215)
        F3DkEnergyImport440 = Create_EnergyElement(20, 315)
        F3DkEnergyExport440 = Create_EnergyElement(340, 315)
        F4DkEnergyImport440 = Create_EnergyElement(20, 415)
        F4DkEnergyExport440 = Create_EnergyElement(340, 415)
    End Sub

    Private Sub Create_F5_F6_F7_F8_EnergyElements()
        F5DkEnergyImport440 = Create_EnergyElement(20, 515)
        F5DkEnergyExport440 = Create_EnergyElement(340, 515)
        F6DkEnergyImport440 = Create_EnergyElement(20, 615)
        F6DkEnergyExport440 = Create_EnergyElement(340, 615)
        F7DkEnergyImport440 = Create_EnergyElement(20, 715)
        F7DkEnergyExport440 = Create_EnergyElement(340, 715)
        F8DkEnergyImport440 = Create_EnergyElement(20, 815)
        F8DkEnergyExport440 = Create_EnergyElement(340, 815)
    End Sub

    ''' <summary>
    ''' Feeder n's row is at Top 15 + 100 × n, so feeder 9 lands at 915 and feeder 12 at 1215.
    ''' </summary>
    Private Sub Create_F9_F10_F11_F12_EnergyElements()
        F9DkEnergyImport440 = Create_EnergyElement(20, 915)
        F9DkEnergyExport440 = Create_EnergyElement(340, 915)
        F10DkEnergyImport440 = Create_EnergyElement(20, 1015)
        F10DkEnergyExport440 = Create_EnergyElement(340, 1015)
        F11DkEnergyImport440 = Create_EnergyElement(20, 1115)
        F11DkEnergyExport440 = Create_EnergyElement(340, 1115)
        F12DkEnergyImport440 = Create_EnergyElement(20, 1215)
        F12DkEnergyExport440 = Create_EnergyElement(340, 1215)
    End Sub
#End Region

End Class
End Namespace
