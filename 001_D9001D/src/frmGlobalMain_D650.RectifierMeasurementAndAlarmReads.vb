' Reads blocks of holding registers from the connected device and shows them as text on the form's
' labels: measurements for four rectifiers and their group average, rectifier state and alarm
' bits, shutdown and warning event alarms, the clock time and an RPM value. Every read uses the
' same steps on shared state: clear MBRdRegBuf, call SetMBVars with a start address and register
' count, call Glb_ReadHoldingRegister, and decode MBRdRegBuf into labels only when that returns 1.
' The buffer is shared, so reads must run one after another, and each block must be decoded before
' the next SetMBVars call. When a read fails, the labels keep their previous text. Two wrapper
' subs group the reads by page, and a button handler sends the RTC button to the clock write.
Imports System.IO.Ports
Imports System.Math
Imports System.Convert
Imports Microsoft.Win32
Imports System.Management
Imports System.Security.Cryptography
Imports System.Net.Mail

Namespace D9001D
Partial Public Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

#Region "REGION_READ_SUB_MODULE"

    ''' <summary>
    ''' Reads the 32-register block of rectifier 1 and fills its labels. Each raw register is
    ''' divided by a fixed scale, and "0.##" then drops trailing zeros. For example, 48000 / 1000
    ''' gives "48V", and 5432 / 100 gives "54.32A".
    ''' </summary>
    Private Sub Read_MeasurmentsFromRectifier1()

        Dim FlgError As Integer 'Errorcode
        Dim iValue As UInt32
        Dim iValueInt32 As Int32
        Dim iValueInt16 As Int16
        Dim DVal As Decimal
        Dim IsBitSet As Boolean
        Dim RecError As UInt16

        ' Clearing the buffer first means a short or failed read cannot leave an earlier block's
        ' values in place for the decoding below.
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

        ' The block starts at 11204 and holds 32 registers. Rectifiers 2 to 4 start 32 addresses
        ' apart (11236, 11268 and 11300), so buffer index k always names the same quantity for
        ' every rectifier.
        SetMBVars(11204, 32, 1)

        FlgError = Glb_ReadHoldingRegister()
        ' Only a return value of 1 counts as success. Any other code skips all updates, so the
        ' labels keep their last shown values.
        If (FlgError = 1) Then
            iValue = 0
            iValueInt32 = 0
            iValueInt16 = 0

            'PF Val V_Out
            iValue = MBRdRegBuf(0)
            ' Output voltage uses a scale of 1000 while most other registers use 100. For example,
            ' 53250 becomes 53.25, shown as "53.25V".
            Lbl_Rec1_Val_V_Vout.Text = (iValue / 1000D).ToString("0.##") & "V"

            'PF Val I_Out
            iValue = MBRdRegBuf(1)
            Lbl_Rec1_Val_I_Iout.Text = (iValue / 100D).ToString("0.##") & "A"

            'PF Val Perc_Pout
            iValue = MBRdRegBuf(2)
            Lbl_Rec1_Val_Perc_Pout.Text = (iValue / 100D).ToString("0.##") & "%"

            'PF Val V_Vpfc
            iValue = MBRdRegBuf(3)
            Lbl_Rec1_Val_V_Vpfc.Text = (iValue / 100D).ToString("0.##") & "V"

            'PF Val V_Vrms
            iValue = MBRdRegBuf(5)
            Lbl_Rec1_Val_V_Vrms.Text = (iValue / 100D).ToString("0.##") & "V"

            'PF Val I_Irms
            iValue = MBRdRegBuf(6)
            Lbl_Rec1_Val_I_Irms.Text = (iValue / 100D).ToString("0.##") & "A"

            'PF Val Q_var
            iValueInt32 = Convert_MBUshortToInt32(MBRdRegBuf, 8)
            Lbl_Rec1_Val_Qvar.Text = (iValueInt32 / 100D).ToString("0.##") & "VAr"

            'PF Val Cos()
            iValueInt16 = Convert_MBUshortToInt16(MBRdRegBuf, RqstEvntScd)
            ' The power factor is signed 16-bit and scaled by 10000. For example, 9500 gives
            ' "0.95Cap" and -9500 gives "-0.95Cap". Because of "0.##", 9567 rounds to "0.96".
            Lbl_Rec1_Val_Cos.Text = (iValueInt16 / 10000D).ToString("0.##") & "Cap"

            'PF Val P_watt
            iValueInt32 = Convert_MBUshortToInt32(MBRdRegBuf, 12)
            Lbl_Rec1_Val_Pwatt.Text = (iValueInt32 / 100D).ToString("0.##") & "Watt"

            'PF Val P_Sva
            iValueInt32 = Convert_MBUshortToInt32(MBRdRegBuf, 14)
            Lbl_Rec1_Val_Sva.Text = (iValueInt32 / 100D).ToString("0.##") & "VA"

            'PF Val Ntc1
            iValueInt16 = Convert_MBUshortToInt16(MBRdRegBuf, 27)
            ' Temperatures are read as signed 16-bit values in tenths of a degree, so sub-zero
            ' readings survive. For example, -55 shows as "-5.5°C" and 253 shows as "25.3°C".
            Lbl_Val_Rec1_Ntc1.Text = (iValueInt16 / 10D).ToString("0.##") & "°C"

            'PF Val Ntc2
            iValueInt16 = Convert_MBUshortToInt16(MBRdRegBuf, 28)
            Lbl_Val_Rec1_Ntc2.Text = (iValueInt16 / 10D).ToString("0.##") & "°C"

            'PF Val Ntc3
            iValueInt16 = Convert_MBUshortToInt16(MBRdRegBuf, 29)
            Lbl_Val_Rec1_Ntc3.Text = (iValueInt16 / 10D).ToString("0.##") & "°C"

            'PF Val %FanSpeed
            iValue = MBRdRegBuf(16)
            ' Fan speed is an unsigned register in tenths of a percent. For example, 755 shows as
            ' "75.5%".
            Lbl_Val_Rec1_Fan.Text = (iValue / 10D).ToString("0.##") & "%"

            'Rectifier COM error
            RecError = MBRdRegBuf(31)

            ' Bit 11 of register 31 is tested on its own. For example, &H0800 sets it, while
            ' &H1000 leaves it clear.
            IsBitSet = CBool((RecError >> 11) And 1)
            If Not IsBitSet Then
                ' State and alarms are decoded only while bit 11 is clear. The state comes from
                ' the top four bits of register 31, and the alarms come from the bit mask in
                ' register 30.
                Lbl_Rec1_State.Text = Get_RectifierState(MBRdRegBuf(31))
                Lbl_Rec1_Val_Alarm.Text = Get_RectifierALarms(MBRdRegBuf(30))
            Else
                ' In this branch only the state label changes. The alarm label keeps whatever text
                ' it had before.
                Lbl_Rec1_State.Text = "Rectifier Communication Fail"
            End If


        End If
    End Sub

    ''' <summary>
    ''' Same register layout, scaling and state handling as rectifier 1. Only the block start (32
    ''' higher) and the target labels differ.
    ''' </summary>
    Private Sub Read_MeasurmentsFromRectifier2()

        Dim FlgError As Integer 'Errorcode
        Dim iValue As UInt32
        Dim iValueInt32 As Int32
        Dim iValueInt16 As Int16
        Dim DVal As Decimal
        Dim IsBitSet As Boolean
        Dim RecError As UInt16
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

        ' Block for rectifier 2: addresses 11236 to 11267.
        SetMBVars(11236, 32, 1)

        FlgError = Glb_ReadHoldingRegister()
        If (FlgError = 1) Then
            iValue = 0
            iValueInt32 = 0
            iValueInt16 = 0

            'PF Val V_Out
            iValue = MBRdRegBuf(0)
            Lbl_Rec2_Val_V_Vout.Text = (iValue / 1000D).ToString("0.##") & "V"

            'PF Val I_Out
            iValue = MBRdRegBuf(1)
            Lbl_Rec2_Val_I_Iout.Text = (iValue / 100D).ToString("0.##") & "A"

            'PF Val Perc_Pout
            iValue = MBRdRegBuf(2)
            Lbl_Rec2_Val_Perc_Pout.Text = (iValue / 100D).ToString("0.##") & "%"

            'PF Val V_Vpfc
            iValue = MBRdRegBuf(3)
            Lbl_Rec2_Val_V_Vpfc.Text = (iValue / 100D).ToString("0.##") & "V"

            'PF Val V_Vrms
            iValue = MBRdRegBuf(5)
            Lbl_Rec2_Val_V_Vrms.Text = (iValue / 100D).ToString("0.##") & "V"

            'PF Val I_Irms
            iValue = MBRdRegBuf(6)
            Lbl_Rec2_Val_I_Irms.Text = (iValue / 100D).ToString("0.##") & "A"

            'PF Val Q_var
            iValueInt32 = Convert_MBUshortToInt32(MBRdRegBuf, 8)
            Lbl_Rec2_Val_Qvar.Text = (iValueInt32 / 100D).ToString("0.##") & "VAr"

            'PF Val Cos()
            iValueInt16 = Convert_MBUshortToInt16(MBRdRegBuf, RqstEvntScd)
            Lbl_Rec2_Val_Cos.Text = (iValueInt16 / 10000D).ToString("0.##") & "Cap"

            'PF Val P_watt 
            iValueInt32 = Convert_MBUshortToInt32(MBRdRegBuf, 12)
            Lbl_Rec2_Val_Pwatt.Text = (iValueInt32 / 100D).ToString("0.##") & "Watt"

            'PF Val P_Sva
            iValueInt32 = Convert_MBUshortToInt32(MBRdRegBuf, 14)
            Lbl_Rec2_Val_Sva.Text = (iValueInt32 / 100D).ToString("0.##") & "VA"

            'PF Val Ntc1
            iValueInt16 = Convert_MBUshortToInt16(MBRdRegBuf, 27)
            Lbl_Val_Rec2_Ntc1.Text = (iValueInt16 / 10D).ToString("0.##") & "°C"

            'PF Val Ntc2 
            iValueInt16 = Convert_MBUshortToInt16(MBRdRegBuf, 28)
            Lbl_Val_Rec2_Ntc2.Text = (iValueInt16 / 10D).ToString("0.##") & "°C"

            'PF Val Ntc3 
            iValueInt16 = Convert_MBUshortToInt16(MBRdRegBuf, 29)
            Lbl_Val_Rec2_Ntc3.Text = (iValueInt16 / 10D).ToString("0.##") & "°C"

            'PF Val %FanSpeed
            iValue = MBRdRegBuf(16)
            Lbl_Val_Rec2_Fan.Text = (iValue / 10D).ToString("0.##") & "%"

            'Rectifier COM error
            RecError = MBRdRegBuf(31)

            IsBitSet = CBool((RecError >> 11) And 1)
            If Not IsBitSet Then
                Lbl_Rec2_State.Text = Get_RectifierState(MBRdRegBuf(31))
                Lbl_Rec2_Val_Alarm.Text = Get_RectifierALarms(MBRdRegBuf(30))
            Else
                Lbl_Rec2_State.Text = "Rectifier Communication Fail"
            End If


        End If
    End Sub

    ''' <summary>
    ''' Same register layout, scaling and state handling as rectifier 1, applied to rectifier 3's
    ''' labels.
    ''' </summary>
    Private Sub Read_MeasurmentsFromRectifier3()

        Dim FlgError As Integer 'Errorcode
        Dim iValue As UInt32
        Dim iValueInt32 As Int32
        Dim iValueInt16 As Int16
        Dim DVal As Decimal
        Dim IsBitSet As Boolean
        Dim RecError As UInt16

        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

        ' Block for rectifier 3: addresses 11268 to 11299.
        SetMBVars(11268, 32, 1)

        FlgError = Glb_ReadHoldingRegister()
        If (FlgError = 1) Then
            iValue = 0
            iValueInt32 = 0
            iValueInt16 = 0
            'PF Val V_Out
            iValue = MBRdRegBuf(0)
            Lbl_Rec3_Val_V_Vout.Text = (iValue / 1000D).ToString("0.##") & "V"

            'PF Val I_Out
            iValue = MBRdRegBuf(1)
            Lbl_Rec3_Val_I_Iout.Text = (iValue / 100D).ToString("0.##") & "A"

            'PF Val Perc_Pout
            iValue = MBRdRegBuf(2)
            Lbl_Rec3_Val_Perc_Pout.Text = (iValue / 100D).ToString("0.##") & "%"

            'PF Val V_Vpfc
            iValue = MBRdRegBuf(3)
            Lbl_Rec3_Val_V_Vpfc.Text = (iValue / 100D).ToString("0.##") & "V"

            'PF Val V_Vrms
            iValue = MBRdRegBuf(5)
            Lbl_Rec3_Val_V_Vrms.Text = (iValue / 100D).ToString("0.##") & "V"

            'PF Val I_Irms
            iValue = MBRdRegBuf(6)
            Lbl_Rec3_Val_I_Irms.Text = (iValue / 100D).ToString("0.##") & "A"

            'PF Val Q_var
            iValueInt32 = Convert_MBUshortToInt32(MBRdRegBuf, 8)
            Lbl_Rec3_Val_Qvar.Text = (iValueInt32 / 100D).ToString("0.##") & "VAr"

            'PF Val Cos()
            iValueInt16 = Convert_MBUshortToInt16(MBRdRegBuf, RqstEvntScd)
            Lbl_Rec3_Val_Cos.Text = (iValueInt16 / 10000D).ToString("0.##") & "Cap"

            'PF Val P_watt 
            iValueInt32 = Convert_MBUshortToInt32(MBRdRegBuf, 12)
            Lbl_Rec3_Val_Pwatt.Text = (iValueInt32 / 100D).ToString("0.##") & "Watt"

            'PF Val P_Sva
            iValueInt32 = Convert_MBUshortToInt32(MBRdRegBuf, 14)
            Lbl_Rec3_Val_Sva.Text = (iValueInt32 / 100D).ToString("0.##") & "VA"

            'PF Val Ntc1
            iValueInt16 = Convert_MBUshortToInt16(MBRdRegBuf, 27)
            Lbl_Val_Rec3_Ntc1.Text = (iValueInt16 / 10D).ToString("0.##") & "°C"

            'PF Val Ntc2 
            iValueInt16 = Convert_MBUshortToInt16(MBRdRegBuf, 28)
            Lbl_Val_Rec3_Ntc2.Text = (iValueInt16 / 10D).ToString("0.##") & "°C"

            'PF Val Ntc3
            iValueInt16 = Convert_MBUshortToInt16(MBRdRegBuf, 29)
            Lbl_Val_Rec3_Ntc3.Text = (iValueInt16 / 10D).ToString("0.##") & "°C"

            'PF Val %FanSpeed
            iValue = MBRdRegBuf(16)
            Lbl_Val_Rec3_Fan.Text = (iValue / 10D).ToString("0.##") & "%"

            'Rectifier COM error
            RecError = MBRdRegBuf(31)

            IsBitSet = CBool((RecError >> 11) And 1)
            If Not IsBitSet Then
                Lbl_Rec3_State.Text = Get_RectifierState(MBRdRegBuf(31))
                Lbl_Rec3_Val_Alarm.Text = Get_RectifierALarms(MBRdRegBuf(30))
            Else
                Lbl_Rec3_State.Text = "Rectifier Communication Fail"
            End If


        End If
    End Sub


    ''' <summary>
    ''' Same register layout, scaling and state handling as rectifier 1, applied to rectifier 4's
    ''' labels.
    ''' </summary>
    Private Sub Read_MeasurmentsFromRectifier4()

        Dim FlgError As Integer 'Errorcode
        Dim iValue As UInt32
        Dim iValueInt32 As Int32
        Dim iValueInt16 As Int16
        Dim DVal As Decimal
        Dim IsBitSet As Boolean
        Dim RecError As UInt16

        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

        ' Block for rectifier 4: addresses 11300 to 11331.
        SetMBVars(11300, 32, 1)

        FlgError = Glb_ReadHoldingRegister()
        If (FlgError = 1) Then
            iValue = 0
            iValueInt32 = 0
            iValueInt16 = 0
            'PF Val V_Out
            iValue = MBRdRegBuf(0)
            Lbl_Rec4_Val_V_Vout.Text = (iValue / 1000D).ToString("0.##") & "V"

            'PF Val I_Out
            iValue = MBRdRegBuf(1)
            Lbl_Rec4_Val_I_Iout.Text = (iValue / 100D).ToString("0.##") & "A"

            'PF Val Perc_Pout
            iValue = MBRdRegBuf(2)
            Lbl_Rec4_Val_Perc_Pout.Text = (iValue / 100D).ToString("0.##") & "%"

            'PF Val V_Vpfc
            iValue = MBRdRegBuf(3)
            Lbl_Rec4_Val_V_Vpfc.Text = (iValue / 100D).ToString("0.##") & "V"

            'PF Val V_Vrms
            iValue = MBRdRegBuf(5)
            Lbl_Rec4_Val_V_Vrms.Text = (iValue / 100D).ToString("0.##") & "V"

            'PF Val I_Irms
            iValue = MBRdRegBuf(6)
            Lbl_Rec4_Val_I_Irms.Text = (iValue / 100D).ToString("0.##") & "A"

            'PF Val Q_var
            iValueInt32 = Convert_MBUshortToInt32(MBRdRegBuf, 8)
            Lbl_Rec4_Val_Qvar.Text = (iValueInt32 / 100D).ToString("0.##") & "VAr"

            'PF Val Cos()
            iValueInt16 = Convert_MBUshortToInt16(MBRdRegBuf, RqstEvntScd)
            Lbl_Rec4_Val_Cos.Text = (iValueInt16 / 10000D).ToString("0.##") & "Cap"

            'PF Val P_watt 
            iValueInt32 = Convert_MBUshortToInt32(MBRdRegBuf, 12)
            Lbl_Rec4_Val_Pwatt.Text = (iValueInt32 / 100D).ToString("0.##") & "Watt"

            'PF Val P_Sva
            iValueInt32 = Convert_MBUshortToInt32(MBRdRegBuf, 14)
            Lbl_Rec4_Val_Sva.Text = (iValueInt32 / 100D).ToString("0.##") & "VA"

            'PF Val Ntc1
            iValueInt16 = Convert_MBUshortToInt16(MBRdRegBuf, 27)
            Lbl_Val_Rec4_Ntc1.Text = (iValueInt16 / 10D).ToString("0.##") & "°C"

            'PF Val Ntc2 
            iValueInt16 = Convert_MBUshortToInt16(MBRdRegBuf, 28)
            Lbl_Val_Rec4_Ntc2.Text = (iValueInt16 / 10D).ToString("0.##") & "°C"

            'PF Val Ntc3
            iValueInt16 = Convert_MBUshortToInt16(MBRdRegBuf, 29)
            Lbl_Val_Rec4_Ntc3.Text = (iValueInt16 / 10D).ToString("0.##") & "°C"

            'PF Val %FanSpeed
            iValue = MBRdRegBuf(16)
            Lbl_Val_Rec4_Fan.Text = (iValue / 10D).ToString("0.##") & "%"

            'Rectifier COM error
            RecError = MBRdRegBuf(31)

            IsBitSet = CBool((RecError >> 11) And 1)
            If Not IsBitSet Then
                Lbl_Rec4_State.Text = Get_RectifierState(MBRdRegBuf(31))
                Lbl_Rec4_Val_Alarm.Text = Get_RectifierALarms(MBRdRegBuf(30))
            Else
                Lbl_Rec4_State.Text = "Rectifier Communication Fail"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the group-average block. It is laid out differently from the per-rectifier blocks:
    ''' Vrms and Irms sit at indices 4 and 5, capacitive and inductive reactive power are separate
    ''' 32-bit values at 7 and 9, the two power factors are at 11 and 12, and the temperatures are
    ''' at 17 to 19. This block has no state or alarm decoding.
    ''' </summary>
    Private Sub Read_MeasurmentsFromRectifierAvg()

        Dim FlgError As Integer 'Errorcode
        Dim iValue As UInt32
        Dim iValueInt32 As Int32
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

        ' Starts at 11176 and also reads 32 registers into the shared buffer.
        SetMBVars(11176, 32, 1)

        FlgError = Glb_ReadHoldingRegister()
        If (FlgError = 1) Then
            iValue = 0
            iValueInt32 = 0

            'PF Val V_Vout
            iValue = MBRdRegBuf(0)
            Lbl_RecG_Val_V_Vout.Text = (iValue / 1000D).ToString("0.##") & "V"

            'PF Val I_Iout
            iValue = MBRdRegBuf(1)
            Lbl_RecG_Val_I_Iout.Text = (iValue / 100D).ToString("0.##") & "A"

            'PF Val Perc_Pout
            iValue = MBRdRegBuf(2)
            Lbl_RecG_Val_Perc_Pout.Text = (iValue / 100D).ToString("0.##") & "%"

            'PF Val V_Vpfc
            iValue = MBRdRegBuf(3)
            Lbl_RecG_Val_V_Vpfc.Text = (iValue / 100D).ToString("0.##") & "V"

            'PF Val V_Vrms
            iValue = MBRdRegBuf(4)
            ' The indices here are one lower than in the per-rectifier blocks (4 instead of 5),
            ' because this block uses its own layout.
            Lbl_RecG_Val_V_Vrms.Text = (iValue / 100D).ToString("0.##") & "V"

            'PF Val I_Irms
            iValue = MBRdRegBuf(5)
            Lbl_RecG_Val_I_Irms.Text = (iValue / 100D).ToString("0.##") & "A"

            'Val Q_cap
            iValueInt32 = Convert_MBUshortToInt32(MBRdRegBuf, 7)
            ' Capacitive reactive power, signed 32-bit from index 7, scaled by 100. For example,
            ' 250000 shows as "2500VAr".
            Lbl_RecG_Val_Qcap.Text = (iValueInt32 / 100D).ToString("0.##") & "VAr"

            'Val Q_ind 
            iValueInt32 = Convert_MBUshortToInt32(MBRdRegBuf, 9)
            Lbl_RecG_Val_Qind.Text = (iValueInt32 / 100D).ToString("0.##") & "VAr"

            'Val Cos(cap)()
            iValueInt32 = Convert_MBUshortToInt16(MBRdRegBuf, 11)
            ' The signed 16-bit power factor is widened into an Int32 before scaling. The sign is
            ' kept, and no unit suffix is added to this label. For example, -8700 shows as
            ' "-0.87".
            Lbl_RecG_Val_CosCap.Text = (iValueInt32 / 10000D).ToString("0.##")

            'Val Cos(ind)()
            iValueInt32 = Convert_MBUshortToInt16(MBRdRegBuf, 12)
            Lbl_RecG_Val_CosInd.Text = (iValueInt32 / 10000D).ToString("0.##")

            'Val Ntc1
            iValueInt32 = Convert_MBUshortToInt16(MBRdRegBuf, 17)
            Lbl_Val_RecG_Ntc1.Text = (iValueInt32 / 10D).ToString("0.##") & "°C"

            'Val Ntc2 
            iValueInt32 = Convert_MBUshortToInt16(MBRdRegBuf, 18)
            Lbl_Val_RecG_Ntc2.Text = (iValueInt32 / 10D).ToString("0.##") & "°C"

            'Val Ntc3
            iValueInt32 = Convert_MBUshortToInt16(MBRdRegBuf, 19)
            Lbl_Val_RecG_Ntc3.Text = (iValueInt32 / 10D).ToString("0.##") & "°C"

        End If

    End Sub
    'Rectifier state:
    Private Function Get_RectifierState(ByVal val As UInt16) As String
        'Rectifier state STATe[4:0]
        '	= 0: Rectifier Operational
        '	= 1: Rectifier On Stand By
        '	= 2: Rectifier Stopped
        '	= 3: FW Update Mode
        '	= 4: PFC Diode, LLC Normal
        '	= 5: PFC Normal, LLC Fixed Freq
        '	= 6: PFC Diode, LLC Fixed Freq
        Dim Appstr As String = ""

        ' Only bits 15 to 12 choose the state. For example, &H2000 gives 2, "Rectifier Stopped".
        ' The lower bits, including the bit-11 flag, do not affect the result.
        Select Case CByte((val >> 12) And &HF)
            Case 0
                Appstr = "Rectifier Operational"
            Case 1
                Appstr = "Rectifier On Stand By"
            Case 2
                Appstr = "Rectifier Stopped"
            Case 3
                Appstr = "FW Update Mode"
            Case 4
                Appstr = "PFC Diode, LLC Normal"
            Case 5
                Appstr = "PFC Normal, LLC Fixed Freq"
            Case 6
                Appstr = "PFC Diode, LLC Fixed Freq"
            ' Codes 7 to 15 have no text, so the state label is shown blank.
            Case Else
                Appstr = ""
        End Select

        Return Appstr
    End Function

    ''' <summary>
    ''' Builds one line per set bit of the 16-bit alarm word. Bit i selects entry i of
    ''' strD650_RectifierAlarms, so that table needs an entry for every bit that can be set. For
    ''' example, &amp;H0005 gives entries 0 and 2, each followed by a newline. A zero word returns
    ''' an empty string.
    ''' </summary>
    Private Function Get_RectifierALarms(ByVal val As UInt16) As String
        Dim NumOfBitToCopy As Byte
        Dim Appstr As String = ""
        Dim ClarTmp As Byte = 0

        Dim Idx As Integer = 0
        For i As Integer = 0 To 15
            ' The mask on the shift count keeps it within 0 to 15. The result is 1 exactly when
            ' bit i is set.
            ClarTmp = CByte((val >> (i And &HF)) And &H1)
            If ClarTmp = 1 Then
                ' Idx grows in step with i, so the text order follows bit order from the lowest
                ' bit up.
                Appstr &= strD650_RectifierAlarms(Idx) & vbNewLine
            End If
            Idx += 1
        Next


        Return Appstr
    End Function

    ''' <summary>
    ''' Reads the shutdown and warning event words and shows each as text. It then builds a summary
    ''' string that drives the general page's alarm icon and label colour.
    ''' </summary>
    Private Sub Read_Alarms()
        Dim StrAlrm As String
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

        Dim FlgError As Integer 'Errorcode

        ' Shutdown alarms: 16 registers starting at 10504.
        SetMBVars(10504, 16, 1)
        FlgError = Glb_ReadHoldingRegister()

        If FlgError = 1 Then

            Dim bAlarm() As Byte
            ' Converts the 16 registers into a byte array for the event resolver. The conversion
            ' is done again for each block because the buffer is cleared between the two reads.
            bAlarm = ConvertUshortArrToByteArr(MBRdRegBuf, 16)
            ' A newline is always appended, so an empty result leaves exactly vbNewLine in the
            ' label. The emptiness checks further down test for that value.
            Lbl_Alarm_Val_Alarm.Text = Resolve_EventAlarm(bAlarm) & vbNewLine
        End If

        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

        ' Warnings: 16 registers starting at 10536, read into the same buffer after it has been
        ' cleared.
        SetMBVars(10536, 16, 1)
        FlgError = Glb_ReadHoldingRegister()

        If FlgError = 1 Then

            Dim bWrn() As Byte
            bWrn = ConvertUshortArrToByteArr(MBRdRegBuf, 16)
            Lbl_Alarm_Val_Wrn.Text = Resolve_EventAlarm(bWrn) & vbNewLine
        End If

        StrAlrm = ""
        ' An empty label, or one holding only the appended newline, means there is no shutdown
        ' alarm. If this read failed, the text left from the previous poll is used instead.
        If (Lbl_Alarm_Val_Alarm.Text.Length <> 0 And Lbl_Alarm_Val_Alarm.Text <> vbNewLine) Then
            StrAlrm = "ShutDown:" & vbNewLine
            StrAlrm = StrAlrm & Lbl_Alarm_Val_Alarm.Text
        End If
        ' Warnings are appended after any shutdown section under their own header, with one extra
        ' newline at the end.
        If (Lbl_Alarm_Val_Wrn.Text.Length <> 0 And Lbl_Alarm_Val_Wrn.Text <> vbNewLine) Then
            StrAlrm = StrAlrm & "Warning:" & vbNewLine
            StrAlrm = StrAlrm & Lbl_Alarm_Val_Wrn.Text & vbNewLine
        End If

        ' With neither section present, the summary becomes "NoAlarm" with icon 0 and black text.
        ' Any alarm or warning selects icon 1 and red text.
        If StrAlrm.Length = 0 Then
            StrAlrm = StrAlrm & "NoAlarm"
            PctrBx_AlrmIcn.BackgroundImage = AlrmImg(0)
            Lbl_Gnrl_Alrms.ForeColor = Color.Black
        Else
            PctrBx_AlrmIcn.BackgroundImage = AlrmImg(1)
            Lbl_Gnrl_Alrms.ForeColor = Color.Red
        End If
        Lbl_Gnrl_Alarm_Val.Text = StrAlrm

    End Sub

    ''' <summary>
    ''' Reads seven clock registers and shows hour, minute and second from indices 4, 5 and 6. Each
    ''' is padded to two digits, so 7 shows as "07".
    ''' </summary>
    Private Sub Read_RTC()
        Try
            Dim i As Int16
            Dim FlgError As Integer
            Dim RTC(6) As UInt16
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

            ' Reads 7 registers starting at 5120. Only the last three are displayed.
            SetMBVars(5120, 7, 1)
            FlgError = Glb_ReadHoldingRegister()

            If FlgError = 1 Then
                Lbl_Time_Val_Hour.Text = MBRdRegBuf(4).ToString("00")
                Lbl_Time_Val_Min.Text = MBRdRegBuf(5).ToString("00")
                Lbl_Time_Val_Sec.Text = MBRdRegBuf(6).ToString("00")
            End If

        Catch ex As Exception
            ' Exceptions are swallowed unless EXCEPTION_MSG_PERMISSION is True. When it is, a
            ' message box shows the error with a fixed location tag.
            If MBVariable.EXCEPTION_MSG_PERMISSION = True Then
                MessageBox.Show(ex.Message & vbNewLine & "frmGlobalMain_411\Read_RTC()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Reads the single register 10927 and shows its raw unsigned value without scaling.
    ''' </summary>
    Private Sub Read_RPM()
        Try
            Dim FlgError As Integer
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

            SetMBVars(10927, 1, 1)
            FlgError = Glb_ReadHoldingRegister()
            If (FlgError = 1) Then
                Lbl_Gnrl_Rpm_Val.Text = MBRdRegBuf(0).ToString
            End If
        Catch ex As Exception
            If MBVariable.EXCEPTION_MSG_PERMISSION = True Then
                MessageBox.Show(ex.Message & vbNewLine & "frmGlobalMain_411\Read_RPM()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The general page's readings: fan speed.
    ''' </summary>
    Private Sub Read_MeasurmentsAndCounters()
        ' Unlike the rectifier reads, Read_RPM traps its own exceptions, so a failure here cannot
        ' end the caller.
        Read_RPM()
    End Sub

    ''' <summary>
    ''' The rectifier pages: measurements of rectifiers 1 to 4 and their average.
    ''' </summary>
    Private Sub Read_MeasurmentAndCounterFromRectifiers()
        ' Each call reuses the shared buffer and SetMBVars settings, so these calls run strictly
        ' one after another. None of the rectifier reads has a Try block, so an exception in one
        ' skips the calls after it.
        Read_MeasurmentsFromRectifier1()
        Read_MeasurmentsFromRectifier2()
        Read_MeasurmentsFromRectifier3()
        Read_MeasurmentsFromRectifier4()
        Read_MeasurmentsFromRectifierAvg()
    End Sub

    'Buttons made from the device file: the RTC button sets the device clock
    Private Sub BtnGenFunctionality(ByVal sender As Object, ByVal e As EventArgs)
        ' The handler is shared by buttons and dispatches on the control's Name. Only
        ' "Btn_Cntrl_SET_RTC" does anything, and any other name is ignored. A sender that is not a
        ' Control makes CType throw.
        If CType(sender, Control).Name = "Btn_Cntrl_SET_RTC" Then WriteRTCtoDevice()
    End Sub

#End Region

End Class
End Namespace
