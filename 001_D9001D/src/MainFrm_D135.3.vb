Imports System.Threading

Namespace D9001D
Partial Public Class MainFrm_D135
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The button and menu handlers set these instead of doing I/O. RequestType is assigned before
    ''' RequestPending so that a poller seeing the flag already has the type. A second click before
    ''' the request is consumed replaces the type.
    ''' </summary>
    Public RequestPending As Boolean
    Public RequestType As Integer


    ''' <summary>
    ''' The rate, data, stop and parity fields hold combo box indices, not the actual line values.
    ''' </summary>
    Public Class CommSettings
        Public SlvAdr, BaudRate, DataBits, StopBits, Parity As Byte
    End Class
    Private NewComValues As CommSettings

    Private Structure SndTypDataPars
        Public SndTyp As Integer
        Public UnUsed As Integer
        Public AlarmLvl As Integer
        Public AlarmHnd As Integer
        Public AlarmOpn As Integer
        Public LoAlrm As Integer
        Public LoWarn As Integer
        Public HiAlrm As Integer
        Public HiWarn As Integer
    End Structure
    Private Structure INDataPars
        Public InpFunc As Integer
        Public LatchTyp As Integer
        Public AlarmTyp As Integer
        Public SmplTyp As Integer
        Public ContcTyp As Integer
        Public SwtchTyp As Integer
        Public InpDly As Integer
    End Structure

    ''' <summary>
    ''' Pumps the message loop about once per millisecond so the window stays responsive during the
    ''' wait. Click handlers can run inside it, so callers must tolerate re-entry. Zero or negative
    ''' ms returns at once.
    ''' </summary>
    Private Sub GUI_Wait(ByVal ms As Integer)
        Dim i As Integer
        For i = 0 To ms - 1
            Thread.Sleep(1)
            Application.DoEvents()
        Next
    End Sub
    ' Function Checks Status of In Application Programming (IAP) Sector. Bit = 0 Prog can be done.
    Private Function CheckIAP_Status(ByVal Sector As Integer) As Boolean
        Dim Var As UShort = 1
        Dim Sectors As UShort
        MBVariable.SetMBVars(10613, 1, 1)             ' 1 Glb_ReadHoldingRegisters 
        If MBVariable.Glb_ReadHoldingRegister() = 1 Then
            ' Call Successful
            Sectors = MBVariable.MBRdRegBuf(0)
            ' Masking with &HF keeps the shift within 0..15, inside the 16-bit UShort. For
            ' example, sector 3 tests mask &H0008, and sector 19 tests the same bit. A set bit
            ' means the sector is read-only.
            If ((Var << (Sector And &HF)) And Sectors) > 0 Then
                Return False          ' IAP Sector is READ only
            End If
            Return True
        End If
        ' A failed register read also returns False, so callers cannot tell a comms error from a
        ' read-only sector.
        Return False
    End Function

    Private Sub Btn_RdFrmDev_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Codes are 2 read device, 3 read file, 4 write device, 5 write file, 6 defaults, 7 auto
        ' minimum, 8 auto maximum.
        RequestType = 2
        RequestPending = True
        MBVariable.FastRqstRspns = True


    End Sub


    Private Sub Btn_WrToDev_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Save Current Values to Device
        RequestType = 4
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub

    Private Sub Btn_WrToFile_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Save Current Values to File  
        RequestType = 5
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub

    Private Sub Btn_RdFrmFile_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)

        RequestType = 3
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub

    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim On_Off1 As Boolean
        Dim On_Off2 As Boolean
        Dim On_Off3 As Boolean
        Dim On_Off4 As Boolean

        On_Off1 = Btn_RdFrmDev.Enabled
        On_Off2 = Btn_WrToDev.Enabled
        On_Off3 = Btn_RdFrmFile.Enabled
        On_Off4 = Btn_WrToFile.Enabled

        ' On tab 0 the button states are left as they were. On other tabs both read buttons are
        ' forced on, while the write buttons keep their state.
        If TbCntrl_MainsCnfg.SelectedIndex = 0 Then
            Btn_RdFrmDev.Enabled = On_Off1
            Btn_WrToDev.Enabled = On_Off2
            Btn_RdFrmFile.Enabled = On_Off3
            Btn_WrToFile.Enabled = On_Off4
        Else
            Btn_RdFrmDev.Enabled = True
            Btn_WrToDev.Enabled = On_Off2
            Btn_RdFrmFile.Enabled = True
            Btn_WrToFile.Enabled = On_Off4
        End If
    End Sub
#Region " RxD Form Settings Changed "

    Private Sub NumUpDwn_SlvAdr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' CByte throws for values above 255, so the address box range must stay within 0..255.
        NewComValues.SlvAdr = CByte(NumUpDwn_SlvAdr.Value)

    End Sub
    Private Sub CmbBx_BaudRate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' SelectedIndex is -1 with no selection, and CByte rejects that with an OverflowException.
        ' NewComValues must already exist before any of these events fire.
        NewComValues.BaudRate = CByte(CmbBx_BaudRate.SelectedIndex)

    End Sub
    Private Sub CmbBx_DataBit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        NewComValues.DataBits = CByte(CmbBx_DataBit.SelectedIndex)

    End Sub
    Private Sub CmbBx_Stopbit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        NewComValues.StopBits = CByte(CmbBx_Stopbit.SelectedIndex)

    End Sub
    Private Sub CmbBx_Parity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        NewComValues.Parity = CByte(CmbBx_Parity.SelectedIndex)

    End Sub

#End Region

    Private Sub NumUpDwn_TempCalibOffset_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' TrackBar.Value throws if it falls outside Minimum..Maximum, so each number box range
        ' must fit its slider. Setting Value from code does not raise Scroll, so the pair cannot
        ' loop.
        TrckBr_TempCalibOffset.Value = CInt(NumUpDwn_TempCalibOffset.Value)
    End Sub
    Private Sub TrckBr_TempCalibOffset_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)
        NumUpDwn_TempCalibOffset.Value = TrckBr_TempCalibOffset.Value
    End Sub

    Private Sub NumUpDwn_Temperature_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The slider works in tenths, so its range must be ten times the box range. For example,
        ' 23.4 becomes 234. CInt rounds halves to even, so 23.45 gives 234.
        TrckBr_Temperature.Value = CInt(NumUpDwn_Temperature.Value * 10)
    End Sub
    Private Sub TrckBr_Temperature_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)
        NumUpDwn_Temperature.Value = CDec(TrckBr_Temperature.Value) / 10D
    End Sub

    Private Sub NumUpDwn_PressureSensorRange_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TrckBr_PressureSensorRange.Value = CInt(NumUpDwn_PressureSensorRange.Value)
    End Sub
    Private Sub TrckBr_PressureSensorRange_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)
        NumUpDwn_PressureSensorRange.Value = TrckBr_PressureSensorRange.Value
    End Sub

    Private Sub NumUpDwn_PressureCalibMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TrckBr_PressureCalibMin.Value = CInt(NumUpDwn_PressureCalibMin.Value)
    End Sub
    Private Sub TrckBr_PressureCalibMin_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)
        NumUpDwn_PressureCalibMin.Value = TrckBr_PressureCalibMin.Value
    End Sub

    Private Sub NumUpDwn_PressureCalibMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TrckBr_PressureCalibMax.Value = CInt(NumUpDwn_PressureCalibMax.Value)
    End Sub
    Private Sub TrckBr_PressureCalibMax_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)
        NumUpDwn_PressureCalibMax.Value = TrckBr_PressureCalibMax.Value
    End Sub

    Private Sub NumUpDwn_Pressure_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TrckBr_Pressure.Value = CInt(NumUpDwn_Pressure.Value)
    End Sub
    Private Sub TrckBr_Pressure_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)
        NumUpDwn_Pressure.Value = TrckBr_Pressure.Value
    End Sub

    Private Sub NumUpDwn_OilLev_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TrckBr_OilLev.Value = CInt(NumUpDwn_OilLev.Value)
    End Sub
    Private Sub TrckBr_OilLev_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)
        NumUpDwn_OilLev.Value = TrckBr_OilLev.Value
    End Sub



    ''' <summary>
    ''' Writes Val to register 24 of slave 1 as a single-register write.
    ''' </summary>
    Private Sub Set24PrmDef(ByVal Val As UShort)
        Try
            Dim ReturnCode As Byte = 0
            ' Clears leftovers from earlier requests before this write is set up.
            Array.Clear(MBVariable.MBWrRegBuf, 0, MBVariable.MBWrRegBuf.Length)
            ' The value must be in place before SetMBVars and the write call.
            MBVariable.MBRegisterDataVar = Val

            MBVariable.SetMBVars(24, 1, 1)                      ' 2 Glb_WriteSingleRegister MBRegisterNr, SlaveNr,SetGet 

            ReturnCode = MBVariable.Glb_WriteSingleRegister()

            ' Only return code 1 is reported. Any other code ends silently.
            If ReturnCode = 1 Then
                MsgBox("Write OK... ", MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

        Catch ex As Exception
            MsgBox("SetAllPrmDef()  : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub SetAllParametersDefaultToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    Private Sub AutoSetMinPressureCalibrationValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RequestType = 7
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    Private Sub AutoSetMaxPressureCalibrationValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RequestType = 8
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

End Class
End Namespace
