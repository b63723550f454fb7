Imports System.IO.Ports

Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Management
Imports System.Windows.Forms.DataVisualization.Charting
Imports DK_MultiControls
Imports AquaGauge


Namespace D9001D
Partial Public Class frmGlobalMain_411
    Inherits System.Windows.Forms.Form

#Region "Calculation Structure"
    Private Structure Calculations
        Public V_R_rms As UInteger
        Public V_S_rms As UInteger
        Public V_T_rms As UInteger

        Public V_RS_rms As UInteger
        Public V_ST_rms As UInteger
        Public V_TR_rms As UInteger


        Public I_R_rms As UInteger
        Public I_S_rms As UInteger
        Public I_T_rms As UInteger
        Public I_NM_rms As UInteger

        Public P_R As Integer
        Public P_S As Integer
        Public P_T As Integer
        Public MainTotalP As Integer

        Public Q_R As Integer
        Public Q_S As Integer
        Public Q_T As Integer
        Public MainTotalQ As Integer

        Public S_R As UInteger
        Public S_S As UInteger
        Public S_T As UInteger
        Public MainTotalS As UInteger

        Public CosR As Short
        Public CosS As Short
        Public CosT As Short
        Public MainTotalCos As Short

        Public MainFreq As UShort

    End Structure
    Private Structure EventLog
        Public RecordTime As UInteger 'Event recorded time(UnixEpoch)
        Public Evnt As Byte 'event type
        Public Arg As Byte 'event arugument
        Public InputStates() As Byte '(3Byte) Input States (2.6)
        Public OutStates() As Byte '(3Byte) Output States (2.6)

        Public AlarmBits As UInteger '(4Byte) Alarm Register

        Public R_V1 As UShort '(2Byte) V L1 RMS Voltage
        Public R_V2 As UShort '(2Byte) V L2 RMS Voltage
        Public R_V3 As UShort '(2Byte) V L3 RMS Voltage
        Public R_U12 As UShort '(2Byte) Line to Line RMS Voltage
        Public R_U23 As UShort '(2Byte) Line to Line RMS Voltage
        Public R_U31 As UShort '(2Byte) Line to Line RMS Voltage

        Public R_I1 As UShort '(2Byte) I L1 RMS Current
        Public R_I2 As UShort '(2Byte) I L2 RMS Current
        Public R_I3 As UShort '(2Byte) I L3 RMS Current

        Public R_Freq As UShort '(2Byte) Frequency (0.1Hz Res.)

        Public R_TotP As UShort '(2Byte) Total Power
        Public R_TotQ As UShort '(2Byte) Total Reactive Power
        Public R_TotS As UShort '(2Byte) Total Apperant Power
        Public R_Cos As UShort '(2Byte) Cos

        Public R_THD() As Byte '(9Byte)
        Public R_State As Byte
        Public R_Status As Byte
        Public R_Reserved() As Byte '(8Byte) Reserved
        Public R_CRC As Byte '(1Byte) Checksum

        ''' <summary>
        ''' The arrays exist only when this constructor is called; a default-initialised EventLog
        ''' has them as Nothing. The commented field widths add up to 64 bytes.
        ''' </summary>
        Public Sub New(ByVal InitState As Integer)
            ' ReDim uses the upper bound, so (2) gives the 3 bytes, (8) the 9 THD bytes and (7)
            ' the 8 reserved bytes.
            ReDim InputStates(2) : ReDim OutStates(2)
            ReDim R_THD(8)
            ReDim R_Reserved(7)
        End Sub
    End Structure
    Private Class Counters
        Public kWh1_Import As UInteger '(4Byte) TRF Bank kWh Import Counter
        Public kWh1_Export As UInteger '(4Byte) TRF Bank kWh EXPORT Counter
        Public kVArh1_Inductive As UInteger '(4Byte) TRF Bank kVArh Import Counter
        Public kVArh1_Capacitive As UInteger '(4Byte) TRF Bank kVArh Pot Counter
        Public Hours_Mains As UInteger '(4Byte) TRF Bank Operating Hours Counter

        Public kWh2_Import As UInteger '(4Byte) Motor Bank kWh Import Counter
        Public kWh2_Export As UInteger '(4Byte) Motor Bank kWh Export Counter
        Public kVArh2_Inductiv As UInteger '(4Byte) Motor Bank kVArh Inductive Counter
        Public kVArh2_Capacitive As UInteger '(4Byte) Motor Bank kVArh Capacitive Counter
        Public Hours_Genset As UInteger '(4Byte) Motor Bank Operating Hours Counter
        Public Hours_Fan As UInteger '(4Byte) FanMotor Operating Hours Counter

        Public T1_kWh As UInteger '(4Byte) TRF#1 kWh Counter
        Public T2_kWh As UInteger '(4Byte) TRF#2 kWh Counter
        Public T3_kWh As UInteger '(4Byte) TR# 3 kWh Counter
        Public T4_kWh As UInteger '(4Byte) TR#4kWh Counter
        Public T5_kWh As UInteger '(4Byte) TR#5kWh Counter
        Public T6_kWh As UInteger '(4Byte) TR#6kWh Counter
        Public T7_kWh As UInteger '(4Byte) TR#7kWh Counter
        Public T8_kWh As UInteger '(4Byte) TR#8kWh Counter

        Public Daily_kWh As UInteger
        Public Daily_kVArhI As UInteger
        Public Daily_kVArhC As UInteger

        Public InputCounters() As UInteger 'Input Counter Variables

        Public Demand_I As UInteger '(4Byte) Phase Current of Trf Bank Demand Value
        Public Demand_I2 As UInteger
        Public Demand_I3 As UInteger
        Public Demand_Io As UInteger '(4Byte) Residual Current of Trf Bank Demand Value
        Public Demand_kW As UInteger '(4Byte) Active Power of Trf Bank Demand Value
        Public Demand_kVAr As UInteger '(4Byte) Reactive Power (kVAr) of Trf Bank Demand Value

        Public Min_V1 As UInteger '(4Byte) Min V L1 value
        Public Min_V2 As UInteger '(4Byte) Min V L2 value
        Public Min_V3 As UInteger '(4Byte) Min V L3 value
        Public Min_U12 As UInteger '(4Byte) Min Vline12 value

        Public Min_U23 As UInteger '(4Byte) Min Vline23 value
        Public Min_U32 As UInteger '(4Byte) Min Vline31 value
        Public Min_I1 As UInteger '(4Byte) Min I L1 value
        Public Min_I2 As UInteger '(4Byte) Min I L2 value
        Public Min_I3 As UInteger '(4Byte) Min I L3 value
        Public Min_Io As UInteger '(4Byte) Min Io value
        Public Min_Frq As UInteger '(4Byte) Min Frequency value
        Public Min_kW_Im As UInteger '(4Byte) Min kW Import value
        Public Min_kW_Ex As UInteger '(4Byte) Min kW Export value
        Public Min_kVAr_Ind As UInteger '(4Byte) Min kVAr Inductive value
        Public Min_kVAr_Cap As UInteger '(4Byte) Min kVAr Capacitive value

        Public Max_V1 As UInteger '(4Byte) Max V L1 value
        Public Max_V2 As UInteger '(4Byte) Max V L2 value
        Public Max_V3 As UInteger '(4Byte) Max V L3 value
        Public Max_U12 As UInteger '(4Byte) Max Vline12 value
        Public Max_U23 As UInteger '(4Byte) Max Vline23 value
        Public Max_U32 As UInteger '(4Byte) Max Vline31 value
        Public Max_I1 As UInteger '(4Byte) Max I L1 value
        Public Max_I2 As UInteger '(4Byte) Max I L2 value
        Public Max_I3 As UInteger '(4Byte) Max I L3 value
        Public Max_Io As UInteger '(4Byte) Max Io value
        Public Max_Frq As UInteger '(4Byte) Max Frequency value
        Public Max_kW_Im As UInteger '(4Byte) Max kW Import value
        Public Max_kW_Ex As UInteger '(4Byte) Max kW Export value
        Public Max_kVAr_Ind As UInteger '(4Byte) Max kVAr Inductive value
        Public Max_kVAr_Cap As UInteger '(4Byte) Max kVAr Capacitive value
        Public Sub New()
            ' Upper bound 1, so two input counters.
            ReDim InputCounters(1)
        End Sub
    End Class

#End Region
#Region "Jobs and Read/Write Buttons Enums 2015 06 24 Update()"
    Private Enum Jobs
        ReadScadaValues = 1
        ReadScopeAndTHD
        ReadEvents

        ''' <summary>
        ''' Takes 4 by sequence; 5 has no member and WriteEvent is pinned at 6, so inserting members
        ''' above this shifts the implicit values.
        ''' </summary>
        ReadIONamesUpdate
        WriteEvent = 6

    End Enum
    ''' <summary>
    ''' Implicit values start at 0 with ReadAvaible.
    ''' </summary>
    Private Enum ReadWriteButtonsState
        ReadAvaible
        WriteAvaible
        JustRead
        JustWrite
        AllAvaible
        AllDisable
    End Enum
    ''' <summary>
    ''' Byte offsets in DK411_ConfigBuffer (register * 2): the input and output words open the
    ''' Input (&amp;H180) and Output (&amp;H1C0) parameter blocks, the user names the InputString
    ''' block (&amp;H200), one 22-byte slot each.
    ''' </summary>
    Private Enum BufferIndex
        IN1_Fnc = &H300
        IN2_Fnc = &H302
        Out1_Fnc = &H380
        Out2_Fnc = &H382
        IN1_UsrNam = &H400
        IN2_UsrNam = &H416
    End Enum
    Private Enum ConstBufferLenght
        Usr_Nam = &H16
    End Enum
    ''' <summary>
    ''' Input function codes below General are the eight user functions, named by the user.
    ''' </summary>
    Private Enum eDK411_FunctionSettings
        General = 8
    End Enum
#End Region
#Region "JobTodo Class"
    Private Class JobToDo
        Public ID As Integer
        Public RunCount As Integer
        Public RunAlways As Boolean
        Public RemoveFlag As Boolean
    End Class
#End Region


#Region "Set RTC Clock to Device"
    Private Function SetRTCtoDevice() As Byte()

        'Converts .Net time to Byte Array for Modbus Multiple Write 
        ' (RTCValue0,RTCValue1,RTCValue2,RTCValue3,RTCValue4,RTCValue5,RTCValue6) 

        Dim RTCByteArray(13) As Byte

        Try
            Dim RTCValue(6) As Integer
            Dim TmNow As DateTime = Now
            RTCValue(0) = TmNow.Year ' 2017
            RTCValue(1) = TmNow.Month ' 01
            RTCValue(2) = TmNow.Day ' 1 - 31
            RTCValue(3) = CInt(TmNow.DayOfWeek) '0-6 Sunday 0
            RTCValue(4) = TmNow.Hour ' 0-23
            RTCValue(5) = TmNow.Minute ' 0-59
            RTCValue(6) = TmNow.Second ' 0-59

            For i As Integer = 0 To RTCValue.Length - 1
                ' Only the first two bytes of each converted value are kept.
                Dim Temp() As Byte = IntToByte(RTCValue(i))
                RTCByteArray(i * 2) = Temp(0)
                RTCByteArray(i * 2 + 1) = Temp(1)
            Next

        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_411/SetRTCtoDevice() -->" & vbCrLf & _
                            ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        ' If conversion fails, the bytes from the failed value onward stay zero.
        Return RTCByteArray
    End Function

#End Region
#Region "Convert Byte() To Int -> Fill MBWrRegBuf() "
    Private Sub ConvBytesToInt(ByVal refByteArray() As Byte)
        Try
            ' Empty input gives CInt(-1), so nothing is written. MBWrRegBuf must hold at least
            ' Length / 2 words; an exception stops the loop with earlier words already written.
            For i As Integer = 0 To CInt((refByteArray.Length / 2D) - 1)
                ' Low byte at the even index, high byte at the odd one, e.g. {&HE1, &H07} gives
                ' &H07E1 = 2017.
                MBWrRegBuf(i) = Convert.ToUInt16((CInt(refByteArray(i * 2 + 1)) << 8) Or CInt(refByteArray(i * 2)))
            Next
        Catch ex As Exception
            ' The message is never shown, so failures are silently ignored.
            If False Then
                MessageBox.Show("frmGlobalMain_411/ConvBytesToInt() -->" & vbCrLf & _
                            ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
#End Region
#Region "Find Component and Set Enable Properties"
    ''' <summary>
    ''' Walks exactly four levels: Pnl_Main, TabControl by name, TabPage by TabIndex (not its
    ''' position in TabPages), GroupBox by name, then Button by name. No match does nothing; every
    ''' matching button is set.
    ''' </summary>
    Private Sub FindCompSetEnable(ByVal strComponentName As String, ByVal boolComponentEnable As Boolean, ByVal strTabCntrlName As String, _
                                  ByVal strTabPageIndex As Integer, ByVal strGrpBxName As String)
        Try
            For Each ctlTabcntrolInPnl As Control In Pnl_Main.Controls
                If (TypeOf ctlTabcntrolInPnl Is TabControl) And (ctlTabcntrolInPnl.Name = strTabCntrlName) Then
                    For Each ctlTabPageInTabCntrl As Control In ctlTabcntrolInPnl.Controls
                        If (TypeOf ctlTabPageInTabCntrl Is TabPage) And (ctlTabPageInTabCntrl.TabIndex = strTabPageIndex) Then
                            For Each ctlGrpBxInTabPge As Control In ctlTabPageInTabCntrl.Controls
                                If (TypeOf ctlGrpBxInTabPge Is GroupBox) And (ctlGrpBxInTabPge.Name = strGrpBxName) Then
                                    For Each ctlBtnInGrpBx As Control In ctlGrpBxInTabPge.Controls
                                        If (TypeOf ctlBtnInGrpBx Is Button) And (ctlBtnInGrpBx.Name = strComponentName) Then ctlBtnInGrpBx.Enabled = boolComponentEnable
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_411/FindCompSetEnable() -->" & vbCrLf & _
                            ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try
    End Sub
#End Region
#Region "Current Measurement Range Multiplier Change"
    Private Sub CurrTrfRatioMulEventHandler(ByVal sender As Object, ByVal e As EventArgs)

        ' Expects the sender inside a DK_ComboControl3 whose parent is a GroupBox; otherwise these
        ' casts throw, since this handler has no Try.
        Dim ctrl As DK_MultiControls.DK_ComboControl3 = CType((CType(sender, Control)).Parent, DK_MultiControls.DK_ComboControl3)
        Dim ctrlContainer As String = (CType(sender, Control)).Parent.Parent.Name
        Dim CtrlGrpBx As GroupBox = CType((CType(sender, Control)).Parent.Parent, GroupBox)
        Dim SearchControl As String = "CBK_Cntrl_CurrentTrf.Ratio"

        ' Only direct children of the same GroupBox are searched; a ratio control nested deeper is
        ' not rescaled.
        For Each ctl As Control In CtrlGrpBx.Controls
            If (ctl.Name = SearchControl) And (TypeOf ctl Is DK_MultiControls.DK_ComboControl3) Then
                Dim ctlReduce As DK_MultiControls.DK_ComboControl3
                ctlReduce = CType(ctl, DK_MultiControls.DK_ComboControl3)
                ' Rescales only when the multiplier actually changes, so repeated events with the
                ' same value do not multiply or divide the ratio again.
                If CurrenTrfRaioMulLast <> ctrl.ReadValue Then
                    CurrenTrfRaioMulLast = ctrl.ReadValue
                    If ctrl.ReadValue = 5 Then
                        ctlReduce.IncrementValue = 5
                        ctlReduce.TrcBarTick = 5
                        ' The ratio is read before UpdateAll and the scaled value is written back
                        ' after it, so scaling is based on the value shown before the increment
                        ' changed.
                        Dim TempCurrValue As Integer = ctlReduce.ReadValue
                        ctlReduce.UpdateAll()
                        ' Only values up to 13106 are multiplied, so the result stays within 16
                        ' bits (13106 * 5 = 65530); larger values are left as UpdateAll set them.
                        If TempCurrValue <= 13106 Then ctlReduce.ReadValue = (TempCurrValue * 5)
                        ' The mapping is inverted: a multiplier of 5 is stored as 0 and a
                        ' multiplier of 1 as 1. Any other ReadValue updates only
                        ' CurrenTrfRaioMulLast.
                        CurrentTrfRatioMul = &H0
                    ElseIf ctrl.ReadValue = 1 Then
                        ctlReduce.IncrementValue = 1
                        ctlReduce.TrcBarTick = 1
                        Dim TempCurrValue As Integer = ctlReduce.ReadValue
                        ctlReduce.UpdateAll()
                        ' CInt rounds to nearest, so 13 becomes 3 (2.6) and 12 becomes 2 (2.4); a
                        ' 1-then-5 round trip can change the value.
                        ctlReduce.ReadValue = CInt(TempCurrValue / 5)
                        CurrentTrfRatioMul = &H1

                    End If
                End If
            End If
        Next
    End Sub
#End Region

End Class
End Namespace
