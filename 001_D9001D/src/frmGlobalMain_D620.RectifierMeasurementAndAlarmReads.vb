' Reads blocks of holding registers from a controller and shows them on this form: measurements
' for four rectifiers and their average, run counters, shutdown and warning alarms, and the clock
' time. Every read follows the same steps. MBVariable.SetMBVars picks the start register and word
' count, Glb_ReadHoldingRegister fills the shared MBVariable.MBRdRegBuf, and only a return of 1
' lets the words be scaled and written to labels. Because that one buffer is shared, each block
' must be consumed before the next read starts, and a failed read leaves the labels with their
' previous text. Bit-packed words become text through Get_RectifierState, Get_RectifierALarms and
' Resolve_EventAlarm.
Imports System.IO.Ports
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Data.SqlClient
Imports D9001D.DBase
Imports System.Math
Imports DKCmpntLib1
Imports D9001D.mdlGlobal_D620


Namespace D9001D
Partial Public Class frmGlobalMain_D620
    Inherits System.Windows.Forms.Form

#Region "Read Data From Controller Functions"

    ''' <summary>
    ''' Reads 12 words from register 14806 and shows them as six counters of rectifier 4. Each
    ''' counter is a pair of words joined by Convert_MBUshortToUint32. Unlike the measurement reads,
    ''' the buffer is not cleared first.
    ''' </summary>
    Private Sub Read_CounterValuesFromRectifier4()

        MBVariable.SetMBVars(14806, 12, 1)

        If MBVariable.Glb_ReadHoldingRegister() = 1 Then

            ' The first four counters pass 1 as the fourth argument of Convert_CalcTypeWithArgs,
            ' while the last two pass 0, so they are converted differently.
            UsrCnt_Rec4_ACinp.CounterValue = Convert_CalcTypeWithArgs(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 0), "", 1, 1, 1)
            UsrCnt_Rec4_Indc.CounterValue = Convert_CalcTypeWithArgs(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 2), "", 1, 1, 1)
            UsrCnt_Rec4_Capc.CounterValue = Convert_CalcTypeWithArgs(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 4), "", 1, 1, 1)
            UsrCnt_Rec4_DCout.CounterValue = Convert_CalcTypeWithArgs(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 6), "", 1, 1, 1)
            UsrCnt_Rec4_Opert.CounterValue = Convert_CalcTypeWithArgs(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 8), "", 1, 0, 1)
            ' The sixth pair starts at the offset held in RqstEvntScd rather than at a literal.
            ' The same value also indexes the power-factor word in the measurement blocks, so
            ' changing it moves both reads.
            UsrCnt_Rec4_PowOn.CounterValue = Convert_CalcTypeWithArgs(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, RqstEvntScd), "", 1, 0, 1)

        End If

    End Sub

    ''' <summary>
    ''' Same six-counter layout and conversions as Read_CounterValuesFromRectifier4, read from
    ''' register 16102 into the average counters.
    ''' </summary>
    Private Sub Read_CounterValuesFromRectifierAvg()

        MBVariable.SetMBVars(16102, 12, 1)

        If MBVariable.Glb_ReadHoldingRegister() = 1 Then

            UsrCnt_RecG_ACinp.CounterValue = Convert_CalcTypeWithArgs(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 0), "", 1, 1, 1)
            UsrCnt_RecG_Indc.CounterValue = Convert_CalcTypeWithArgs(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 2), "", 1, 1, 1)
            UsrCnt_RecG_Capc.CounterValue = Convert_CalcTypeWithArgs(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 4), "", 1, 1, 1)
            UsrCnt_RecG_DCout.CounterValue = Convert_CalcTypeWithArgs(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 6), "", 1, 1, 1)
            UsrCnt_RecG_Opert.CounterValue = Convert_CalcTypeWithArgs(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 8), "", 1, 0, 1)
            UsrCnt_RecG_PowOn.CounterValue = Convert_CalcTypeWithArgs(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, RqstEvntScd), "", 1, 0, 1)

        End If

    End Sub

    ''' <summary>
    ''' Reads the 32-word block of rectifier 1 from register 11204. Rectifiers 2 to 4 start 32
    ''' registers apart (11236, 11268, 11300) and use identical offsets and scaling, so a layout
    ''' change must be made in all four methods.
    ''' </summary>
    Private Sub Read_MeasurmentsFromRectifier1()

        ' Clearing the shared buffer makes any word the read does not fill read as zero, instead
        ' of a value left over from an earlier block.
        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)

        MBVariable.SetMBVars(11204, 32, 1)

        If MBVariable.Glb_ReadHoldingRegister() = 1 Then

            Dim varU16 As Int32 = 0
            Dim varI32 As Int32 = 0
            Dim varI16 As Int16 = 0

            ' The unsigned word is held in an Int32, so values up to 65535 stay positive. It is
            ' scaled by 1/1000: 53250 gives "53.25V", and the "0.##" format drops trailing zeros,
            ' so 48000 gives "48V".
            varU16 = MBVariable.MBRdRegBuf(0)
            Lbl_Rec1_Val_V_Vout.Text = (CDec(varU16) / 1000).ToString("0.##") & "V"

            varU16 = MBVariable.MBRdRegBuf(1)
            ' The other single-word readings scale by 1/100, so 1234 gives "12.34A". Word 4 is not
            ' used in this layout.
            Lbl_Rec1_Val_I_Iout.Text = (CDec(varU16) / 100).ToString("0.##") & "A"

            varU16 = MBVariable.MBRdRegBuf(2)
            Lbl_Rec1_Val_Perc_Pout.Text = (CDec(varU16) / 100).ToString("0.##") & "%"

            varU16 = MBVariable.MBRdRegBuf(3)
            Lbl_Rec1_Val_V_Vpfc.Text = (CDec(varU16) / 100).ToString("0.##") & "V"

            varU16 = MBVariable.MBRdRegBuf(5)
            Lbl_Rec1_Val_V_Vrms.Text = (CDec(varU16) / 100).ToString("0.##") & "V"

            varU16 = MBVariable.MBRdRegBuf(6)
            Lbl_Rec1_Val_I_Irms.Text = (CDec(varU16) / 100).ToString("0.##") & "A"

            ' Reactive, active and apparent power each span two words (8–9, 12–13, 14–15).
            ' Convert_MBUshortToInt32 joins each pair into a signed value, which is then scaled by
            ' 1/100.
            varI32 = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 8)
            Lbl_Rec1_Val_Qvar.Text = (CDec(varI32) / 100).ToString("0.##") & "VAr"

            ' Power factor is one signed word at offset RqstEvntScd, scaled by 1/10000: 9800 gives
            ' "0.98Cap". The "Cap" suffix is added whatever the sign.
            varI16 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, RqstEvntScd)
            Lbl_Rec1_Val_Cos.Text = (CDec(varI16) / 10000).ToString("0.##") & "Cap"

            varI32 = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 12)
            Lbl_Rec1_Val_Pwatt.Text = (CDec(varI32) / 100).ToString("0.##") & "Watt"

            varI32 = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 14)
            Lbl_Rec1_Val_Sva.Text = (CDec(varI32) / 100).ToString("0.##") & "VA"

            ' Words 27 to 29 go through Convert_MBUshortToInt16 and are scaled by 1/10, so a
            ' converted value of -25 shows as "-2.5°C".
            varU16 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 27)
            Lbl_Val_Rec1_Ntc1.Text = (CDec(varU16) / 10).ToString("0.##") & "°C"

            varU16 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 28)
            Lbl_Val_Rec1_Ntc2.Text = (CDec(varU16) / 10).ToString("0.##") & "°C"

            varU16 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 29)
            Lbl_Val_Rec1_Ntc3.Text = (CDec(varU16) / 10).ToString("0.##") & "°C"

            ' The fan reading is word 16, read unsigned and scaled by 1/10: 455 gives "45.5%".
            varU16 = MBVariable.MBRdRegBuf(16)
            Lbl_Val_Rec1_Fan.Text = (CDec(varU16) / 10).ToString("0.##") & "%"

            ' Bit 11 of word 31 flags a communication failure (for example 0x0800). In that case
            ' only the state label changes, and the alarm label keeps whatever text it had before.
            If Not CType((MBVariable.MBRdRegBuf(31) >> 11) And 1, Boolean) Then

                ' The state comes from the top four bits of word 31, and the alarm text from the
                ' sixteen flag bits of word 30.
                Lbl_Rec1_State.Text = Get_RectifierState(MBVariable.MBRdRegBuf(31))

                Lbl_Rec1_Val_Alarm.Text = Get_RectifierALarms(MBVariable.MBRdRegBuf(30))

            Else

                Lbl_Rec1_State.Text = "Rectifier Communication Fail"

            End If


        End If

    End Sub

    ''' <summary>
    ''' Rectifier 2 block at register 11236, with the same offsets, scaling and failure bit as
    ''' rectifier 1.
    ''' </summary>
    Private Sub Read_MeasurmentsFromRectifier2()

        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)

        MBVariable.SetMBVars(11236, 32, 1)

        If MBVariable.Glb_ReadHoldingRegister() = 1 Then

            Dim varU16 As Int32 = 0
            Dim varI32 As Int32 = 0
            Dim varI16 As Int16 = 0

            varU16 = MBVariable.MBRdRegBuf(0)
            Lbl_Rec2_Val_V_Vout.Text = (CDec(varU16) / 1000).ToString("0.##") & "V"

            varU16 = MBVariable.MBRdRegBuf(1)
            Lbl_Rec2_Val_I_Iout.Text = (CDec(varU16) / 100).ToString("0.##") & "A"

            varU16 = MBVariable.MBRdRegBuf(2)
            Lbl_Rec2_Val_Perc_Pout.Text = (CDec(varU16) / 100).ToString("0.##") & "%"

            varU16 = MBVariable.MBRdRegBuf(3)
            Lbl_Rec2_Val_V_Vpfc.Text = (CDec(varU16) / 100).ToString("0.##") & "V"

            varU16 = MBVariable.MBRdRegBuf(5)
            Lbl_Rec2_Val_V_Vrms.Text = (CDec(varU16) / 100).ToString("0.##") & "V"

            varU16 = MBVariable.MBRdRegBuf(6)
            Lbl_Rec2_Val_I_Irms.Text = (CDec(varU16) / 100).ToString("0.##") & "A"

            varI32 = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 8)
            Lbl_Rec2_Val_Qvar.Text = (CDec(varI32) / 100).ToString("0.##") & "VAr"

            varI16 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, RqstEvntScd)
            Lbl_Rec2_Val_Cos.Text = (CDec(varI16) / 10000).ToString("0.##") & "Cap"

            varI32 = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 12)
            Lbl_Rec2_Val_Pwatt.Text = (CDec(varI32) / 100).ToString("0.##") & "Watt"

            varI32 = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 14)
            Lbl_Rec2_Val_Sva.Text = (CDec(varI32) / 100).ToString("0.##") & "VA"


            varU16 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 27)
            Lbl_Val_Rec2_Ntc1.Text = (CDec(varU16) / 10).ToString("0.##") & "°C"

            varU16 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 28)
            Lbl_Val_Rec2_Ntc2.Text = (CDec(varU16) / 10).ToString("0.##") & "°C"

            varU16 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 29)
            Lbl_Val_Rec2_Ntc3.Text = (CDec(varU16) / 10).ToString("0.##") & "°C"

            varU16 = MBVariable.MBRdRegBuf(16)
            Lbl_Val_Rec2_Fan.Text = (CDec(varU16) / 10).ToString("0.##") & "%"

            If Not CType((MBVariable.MBRdRegBuf(31) >> 11) And 1, Boolean) Then

                Lbl_Rec2_State.Text = Get_RectifierState(MBVariable.MBRdRegBuf(31))

                Lbl_Rec2_Val_Alarm.Text = Get_RectifierALarms(MBVariable.MBRdRegBuf(30))

            Else

                Lbl_Rec2_State.Text = "Rectifier Communication Fail"

            End If

        End If

    End Sub

    ''' <summary>
    ''' Rectifier 3 block at register 11268, laid out like rectifier 1.
    ''' </summary>
    Private Sub Read_MeasurmentsFromRectifier3()

        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)

        MBVariable.SetMBVars(11268, 32, 1)

        If MBVariable.Glb_ReadHoldingRegister() = 1 Then

            Dim varU16 As Int32 = 0
            Dim varI32 As Int32 = 0
            Dim varI16 As Int16 = 0

            varU16 = MBVariable.MBRdRegBuf(0)
            Lbl_Rec3_Val_V_Vout.Text = (CDec(varU16) / 1000).ToString("0.##") & "V"

            varU16 = MBVariable.MBRdRegBuf(1)
            Lbl_Rec3_Val_I_Iout.Text = (CDec(varU16) / 100).ToString("0.##") & "A"

            varU16 = MBVariable.MBRdRegBuf(2)
            Lbl_Rec3_Val_Perc_Pout.Text = (CDec(varU16) / 100).ToString("0.##") & "%"

            varU16 = MBVariable.MBRdRegBuf(3)
            Lbl_Rec3_Val_V_Vpfc.Text = (CDec(varU16) / 100).ToString("0.##") & "V"

            varU16 = MBVariable.MBRdRegBuf(5)
            Lbl_Rec3_Val_V_Vrms.Text = (CDec(varU16) / 100).ToString("0.##") & "V"

            varU16 = MBVariable.MBRdRegBuf(6)
            Lbl_Rec3_Val_I_Irms.Text = (CDec(varU16) / 100).ToString("0.##") & "A"

            varI32 = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 8)
            Lbl_Rec3_Val_Qvar.Text = (CDec(varI32) / 100).ToString("0.##") & "VAr"

            varI16 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, RqstEvntScd)
            Lbl_Rec3_Val_Cos.Text = (CDec(varI16) / 10000).ToString("0.##") & "Cap"

            varI32 = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 12)
            Lbl_Rec3_Val_Pwatt.Text = (CDec(varI32) / 100).ToString("0.##") & "Watt"

            varI32 = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 14)
            Lbl_Rec3_Val_Sva.Text = (CDec(varI32) / 100).ToString("0.##") & "VA"


            varU16 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 27)
            Lbl_Val_Rec3_Ntc1.Text = (CDec(varU16) / 10).ToString("0.##") & "°C"

            varU16 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 28)
            Lbl_Val_Rec3_Ntc2.Text = (CDec(varU16) / 10).ToString("0.##") & "°C"

            varU16 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 29)
            Lbl_Val_Rec3_Ntc3.Text = (CDec(varU16) / 10).ToString("0.##") & "°C"

            varU16 = MBVariable.MBRdRegBuf(16)
            Lbl_Val_Rec3_Fan.Text = (CDec(varU16) / 10).ToString("0.##") & "%"

            If Not CType((MBVariable.MBRdRegBuf(31) >> 11) And 1, Boolean) Then

                Lbl_Rec3_State.Text = Get_RectifierState(MBVariable.MBRdRegBuf(31))

                Lbl_Rec3_Val_Alarm.Text = Get_RectifierALarms(MBVariable.MBRdRegBuf(30))

            Else

                Lbl_Rec3_State.Text = "Rectifier Communication Fail"

            End If

        End If

    End Sub

    ''' <summary>
    ''' Rectifier 4 block at register 11300, laid out like rectifier 1.
    ''' </summary>
    Private Sub Read_MeasurmentsFromRectifier4()

        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)

        MBVariable.SetMBVars(11300, 32, 1)

        If MBVariable.Glb_ReadHoldingRegister() = 1 Then

            Dim varU16 As Int32 = 0
            Dim varI32 As Int32 = 0
            Dim varI16 As Int16 = 0

            varU16 = MBVariable.MBRdRegBuf(0)
            Lbl_Rec4_Val_V_Vout.Text = (CDec(varU16) / 1000).ToString("0.##") & "V"

            varU16 = MBVariable.MBRdRegBuf(1)
            Lbl_Rec4_Val_I_Iout.Text = (CDec(varU16) / 100).ToString("0.##") & "A"

            varU16 = MBVariable.MBRdRegBuf(2)
            Lbl_Rec4_Val_Perc_Pout.Text = (CDec(varU16) / 100).ToString("0.##") & "%"

            varU16 = MBVariable.MBRdRegBuf(3)
            Lbl_Rec4_Val_V_Vpfc.Text = (CDec(varU16) / 100).ToString("0.##") & "V"

            varU16 = MBVariable.MBRdRegBuf(5)
            Lbl_Rec4_Val_V_Vrms.Text = (CDec(varU16) / 100).ToString("0.##") & "V"

            varU16 = MBVariable.MBRdRegBuf(6)
            Lbl_Rec4_Val_I_Irms.Text = (CDec(varU16) / 100).ToString("0.##") & "A"

            varI32 = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 8)
            Lbl_Rec4_Val_Qvar.Text = (CDec(varI32) / 100).ToString("0.##") & "VAr"

            varI16 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, RqstEvntScd)
            Lbl_Rec4_Val_Cos.Text = (CDec(varI16) / 10000).ToString("0.##") & "Cap"

            varI32 = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 12)
            Lbl_Rec4_Val_Pwatt.Text = (CDec(varI32) / 100).ToString("0.##") & "Watt"

            varI32 = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 14)
            Lbl_Rec4_Val_Sva.Text = (CDec(varI32) / 100).ToString("0.##") & "VA"


            varU16 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 27)
            Lbl_Val_Rec4_Ntc1.Text = (CDec(varU16) / 10).ToString("0.##") & "°C"

            varU16 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 28)
            Lbl_Val_Rec4_Ntc2.Text = (CDec(varU16) / 10).ToString("0.##") & "°C"

            varU16 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 29)
            Lbl_Val_Rec4_Ntc3.Text = (CDec(varU16) / 10).ToString("0.##") & "°C"

            varU16 = MBVariable.MBRdRegBuf(16)
            Lbl_Val_Rec4_Fan.Text = (CDec(varU16) / 10).ToString("0.##") & "%"

            If Not CType((MBVariable.MBRdRegBuf(31) >> 11) And 1, Boolean) Then

                Lbl_Rec4_State.Text = Get_RectifierState(MBVariable.MBRdRegBuf(31))

                Lbl_Rec4_Val_Alarm.Text = Get_RectifierALarms(MBVariable.MBRdRegBuf(30))

            Else

                Lbl_Rec4_State.Text = "Rectifier Communication Fail"

            End If

        End If

    End Sub

    ''' <summary>
    ''' The average block at 11176 has its own layout. Words 0 to 5 are packed with no gap,
    ''' capacitive and inductive reactive power are two-word values at 7–8 and 9–10, the two power
    ''' factors are words 11 and 12 with no unit, and temperatures are words 17 to 19. No state,
    ''' alarm or fan word is read here.
    ''' </summary>
    Private Sub Read_MeasurmentsFromRectifierAvg()

        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)

        MBVariable.SetMBVars(11176, 32, 1)

        If MBVariable.Glb_ReadHoldingRegister() = 1 Then

            Dim varU32 As Int32 = 0
            Dim varI32 As Int32 = 0

            ' Output voltage uses the same 1/1000 scaling as a single rectifier, and words 1 to 5
            ' use 1/100.
            varU32 = MBVariable.MBRdRegBuf(0)
            Lbl_RecG_Val_V_Vout.Text = (CDec(varU32) / 1000).ToString("0.##") & "V"

            varU32 = MBVariable.MBRdRegBuf(1)
            Lbl_RecG_Val_I_Iout.Text = (CDec(varU32) / 100).ToString("0.##") & "A"

            varU32 = MBVariable.MBRdRegBuf(2)
            Lbl_RecG_Val_Perc_Pout.Text = (CDec(varU32) / 100).ToString("0.##") & "%"

            varU32 = MBVariable.MBRdRegBuf(3)
            Lbl_RecG_Val_V_Vpfc.Text = (CDec(varU32) / 100).ToString("0.##") & "V"

            varU32 = MBVariable.MBRdRegBuf(4)
            Lbl_RecG_Val_V_Vrms.Text = (CDec(varU32) / 100).ToString("0.##") & "V"

            varU32 = MBVariable.MBRdRegBuf(5)
            Lbl_RecG_Val_I_Irms.Text = (CDec(varU32) / 100).ToString("0.##") & "A"

            ' Signed two-word values are scaled by 1/100, so a joined value of 150000 gives
            ' "1500VAr".
            varI32 = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 7)
            Lbl_RecG_Val_Qcap.Text = (CDec(varI32) / 100).ToString("0.##") & "VAr"

            varI32 = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 9)
            Lbl_RecG_Val_Qind.Text = (CDec(varI32) / 100).ToString("0.##") & "VAr"

            ' Power factors are scaled by 1/10000, so 9500 shows as "0.95".
            varU32 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 11)
            Lbl_RecG_Val_CosCap.Text = (CDec(varU32) / 10000).ToString("0.##")

            varU32 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 12)
            Lbl_RecG_Val_CosInd.Text = (CDec(varU32) / 10000).ToString("0.##")

            varU32 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 17)
            Lbl_Val_RecG_Ntc1.Text = (CDec(varU32) / 10).ToString("0.##") & "°C"

            varU32 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 18)
            Lbl_Val_RecG_Ntc2.Text = (CDec(varU32) / 10).ToString("0.##") & "°C"

            varU32 = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 19)
            Lbl_Val_RecG_Ntc3.Text = (CDec(varU32) / 10).ToString("0.##") & "°C"

        End If

    End Sub

    ''' <summary>
    ''' Only bits 12 to 15 count. For example, 0x1000 gives code 1, "Rectifier On Stand By", and
    ''' 0x0800 (bit 11 alone) gives code 0, "Rectifier Operational". Codes 7 to 15 return an empty
    ''' string, which blanks the label.
    ''' </summary>
    Private Function Get_RectifierState(ByVal val As UInt16) As String

        Select Case CByte((val >> 12) And &HF)

            Case 0 : Return "Rectifier Operational"

            Case 1 : Return "Rectifier On Stand By"

            Case 2 : Return "Rectifier Stopped"

            Case 3 : Return "FW Update Mode"

            Case 4 : Return "PFC Diode, LLC Normal"

            Case 5 : Return "PFC Normal, LLC Fixed Freq"

            Case 6 : Return "PFC Diode, LLC Fixed Freq"

            Case Else : Return ""

        End Select

    End Function

    ''' <summary>
    ''' Each set bit i, from 0 to 15 and lowest first, adds strD650_RectifierAlarms(i) followed by
    ''' CR LF. A value of 5 yields entries 0 and 2, and 0 yields "". The name table needs an entry
    ''' for every bit that can be set, up to index 15.
    ''' </summary>
    Private Function Get_RectifierALarms(ByVal val As UInt16) As String

        Dim i As Int32
        Dim retVal As String = ""
        Dim flag As Byte = 0

        For i = 0 To 15

            ' Shifting right by i and masking with 1 leaves 0 or 1, which fits in a Byte.
            flag = (val >> i) And &H1

            If (flag = 1) Then
                retVal &= strD650_RectifierAlarms(i) & vbCrLf
            End If

        Next

        Return retVal

    End Function

    ''' <summary>
    ''' Bit b of byte k is alarm k * 8 + b, named by strD650_Alarms; each name ends with CR LF.
    ''' </summary>
    Private Function Resolve_EventAlarm(ByVal AlarmBytes() As Byte) As String
        Dim AlarmStr As String = ""

        ' The name index grows as ByteLoop * 8 + bitIx, so byte 2, bit 3 is alarm 19. An empty
        ' array returns "".
        For ByteLoop As Integer = 0 To (AlarmBytes.Length - 1)
            For bitIx As Integer = 0 To 7
                If (AlarmBytes(ByteLoop) And (CUInt(1) << bitIx)) > 0 Then
                    ' Each name is trimmed before CR LF is added, so padding in the table never
                    ' shows in the label.
                    AlarmStr += strD650_Alarms(ByteLoop * 8 + bitIx).Trim() + vbCrLf
                End If
            Next
        Next

        Return AlarmStr
    End Function

    ''' <summary>
    ''' The general page's readings: engine speed.
    ''' </summary>
    Private Sub Read_MeasurmentsAndCounters()
        Read_RPM()
    End Sub

    ''' <summary>
    ''' The rectifier pages: measurements of rectifiers 1 to 4 and their average, and the counters of
    ''' rectifier 4 and the average.
    ''' </summary>
    Private Sub Read_MeasurmentAndCounterFromRectifiers()
        Read_MeasurmentsFromRectifier1()
        Read_MeasurmentsFromRectifier2()
        Read_MeasurmentsFromRectifier3()
        Read_MeasurmentsFromRectifier4()
        Read_MeasurmentsFromRectifierAvg()
        ' The counter reads run after every measurement block and do not clear the shared buffer
        ' first.
        Read_CounterValuesFromRectifier4()
        Read_CounterValuesFromRectifierAvg()
    End Sub

    ''' <summary>
    ''' Reads two 16-word blocks, shutdown alarms at 10504 and warnings at 10536. Each block is
    ''' unpacked to bytes and decoded by Resolve_EventAlarm, and the two results are then merged
    ''' into the general alarm summary and icon.
    ''' </summary>
    Private Sub Read_Alarms()

        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)

        MBVariable.SetMBVars(10504, 16, 1)

        If MBVariable.Glb_ReadHoldingRegister() = 1 Then

            Dim alrmBf() As Byte = ConvertUshortArrToByteArr(MBVariable.MBRdRegBuf, 16)

            ' An extra CR LF is added here, so a block with no bits set leaves the label holding
            ' just CR LF. The checks below treat that the same as an empty label.
            Lbl_Alarm_Val_Alarm.Text = Resolve_EventAlarm(alrmBf) & vbCrLf

        End If

        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)

        MBVariable.SetMBVars(10536, 16, 1)

        If MBVariable.Glb_ReadHoldingRegister() = 1 Then

            Dim alrmBf() As Byte = ConvertUshortArrToByteArr(MBVariable.MBRdRegBuf, 16)

            ' Same decoding for the warning block, which also gets the extra CR LF.
            Lbl_Alarm_Val_Wrn.Text = Resolve_EventAlarm(alrmBf) & vbCrLf

        End If

        Dim strTmp As String = ""

        ' The summary is built from the label text rather than from the fresh read. After a failed
        ' read it therefore repeats the last decoded alarms.
        If Not (Lbl_Alarm_Val_Alarm.Text.Length = 0) And Not (Lbl_Alarm_Val_Alarm.Text = vbCrLf) Then

            strTmp = "ShutDown:" & vbCrLf

            strTmp &= Lbl_Alarm_Val_Alarm.Text

        End If

        If Not (Lbl_Alarm_Val_Wrn.Text.Length = 0) And Not (Lbl_Alarm_Val_Wrn.Text = vbCrLf) Then

            ' A warning section follows any shutdown section, and when no shutdown alarms exist it
            ' starts the text.
            strTmp &= "Warning:" & vbCrLf

            strTmp &= Lbl_Alarm_Val_Wrn.Text & vbCrLf

        End If

        ' With neither section present, the summary reads "NoAlarm" with image 0 in black;
        ' otherwise image 1 is shown in red. MBVariable.AlrmImg must hold at least two images.
        If strTmp.Length = 0 Then

            strTmp &= "NoAlarm"

            PctrBx_AlrmIcn.BackgroundImage = MBVariable.AlrmImg(0)

            Lbl_Gnrl_Alrms.ForeColor = Color.Black

        Else

            PctrBx_AlrmIcn.BackgroundImage = MBVariable.AlrmImg(1)

            Lbl_Gnrl_Alrms.ForeColor = Color.Red

        End If

        Lbl_Gnrl_Alarm_Val.Text = strTmp

    End Sub


    ''' <summary>
    ''' Reads 7 words from register 5120 and shows only words 4, 5 and 6 as hour, minute and second.
    ''' Each is padded to two digits, so 7 shows as "07".
    ''' </summary>
    Private Sub Read_RTC()

        ' Any exception is caught and nothing is reported, so the clock labels keep their previous
        ' values.
        Try

            Dim rtc(6) As UInt16

            Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)

            MBVariable.SetMBVars(5120, 7, 1)

            If MBVariable.Glb_ReadHoldingRegister = 1 Then

                Lbl_Time_Val_Hour.Text = MBVariable.MBRdRegBuf(4).ToString("00")
                Lbl_Time_Val_Min.Text = MBVariable.MBRdRegBuf(5).ToString("00")
                Lbl_Time_Val_Sec.Text = MBVariable.MBRdRegBuf(6).ToString("00")

            End If

        Catch ex As Exception

            If False Then MessageBox.Show(ex.Message & vbCrLf & "frmGlobalMain_411\Read_RTC()", MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

#End Region

End Class
End Namespace
