Imports System.IO

Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Releases the components (its timers among them) on an explicit Dispose, so a closed window
    ''' stops polling.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#Region "Job List"

    ''' <summary>
    ''' The timer is stopped while the jobs run, so a slow Modbus poll cannot overlap the next tick,
    ''' and goes back to the state it had on entry. Until Load has run (events off) it does nothing:
    ''' a tick inside one of Load's reads would overwrite the read buffer that read fills.
    ''' </summary>
    Private Sub Tmr_Scada_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tmr_Scada.Tick
        If Not AllEvntEnb Then Exit Sub
        Dim state As Boolean = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        ApplicationJobList()
        Tmr_Scada.Enabled = state
    End Sub

    ''' <summary>
    ''' Runs each job not flagged for removal, then drops the flagged ones and those whose RunCount
    ''' is used up (RunAlways False, RunCount 1 runs once).
    ''' </summary>
    Private Sub ApplicationJobList()
        Dim RemoveList As IList(Of Integer) = New List(Of Integer)
        For i = 0 To JobList.Count - 1
            If JobList(i).RemoveFlag = False Then
                Select Case JobList(i).ID
                    Case Jobs.ReadScadaValues
                        Read_Measurments()
                        Read_Alarms()
                        Read_Counters()
                    Case Jobs.ReadEvents
                        Read_EventsFromDevice()
                    Case Jobs.WriteEvent
                        Write_EventToFile()
                End Select
            End If
        Next
        For i = JobList.Count - 1 To 0 Step -1
            If (JobList(i).RunAlways = False And JobList(i).RunCount - 1 = 0) Or JobList(i).RemoveFlag Then
                RemoveList.Add(i)
            Else
                JobList(i).RunCount -= 1
            End If
        Next
        For Each i In RemoveList
            JobList.RemoveAt(i)
        Next
    End Sub

    ''' <summary>
    ''' Flags the first job with this ID; it leaves the list on the next timer tick.
    ''' </summary>
    Private Sub RemoveJob(ByVal Job As Integer)
        Dim oJob = Check_IsJobAddedBefore(Job)
        If oJob IsNot Nothing Then oJob.RemoveFlag = True
    End Sub

    ''' <summary>
    ''' A job ID is queued once; adding it again only clears its RemoveFlag.
    ''' </summary>
    Private Sub AddJob(ByVal Job As Integer, ByVal runCount As Integer, ByVal runAlways As Boolean)
        Dim oJob = Check_IsJobAddedBefore(Job)
        If oJob Is Nothing Then
            JobList.Add(New JobToDo With {.ID = Job, .RunCount = runCount, .RunAlways = runAlways})
        Else
            oJob.RemoveFlag = False
        End If
    End Sub

    Private Function Check_IsJobAddedBefore(ByVal jobID As Integer) As JobToDo
        For Each jb In JobList
            If jb.ID = jobID Then Return jb
        Next
        Return Nothing
    End Function
#End Region

#Region "Scada reads"
    ''' <summary>
    ''' 96 registers from 20480: 32-bit values, low word first. Labels keep their text when the
    ''' read fails. The second argument of Convert_CalcType indexes Calc_DisplayTypes (0-5 volts,
    ''' 6-9 currents, 10-13 kW, 14-17 kVAr, 26 frequency).
    ''' </summary>
    Private Sub Read_Measurments()
        getTrfRatio()
        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
        MBVariable.SetMBVars(20480, 24, 4)
        If MBVariable.Glb_ReadHoldingRegister() <> 1 Then Exit Sub
        Dim buf() As UInt16 = MBVariable.MBRdRegBuf
        With DK411_Measurments
            .V_R_rms = Convert_MBUshortToUint32(buf, 0) : Lbl_Mains_Val_V_V1N.Text = Convert_CalcType(.V_R_rms, 0)
            .V_S_rms = Convert_MBUshortToUint32(buf, 2) : Lbl_Mains_Val_V_V2N.Text = Convert_CalcType(.V_S_rms, 1)
            .V_T_rms = Convert_MBUshortToUint32(buf, 4) : Lbl_Mains_Val_V_V3N.Text = Convert_CalcType(.V_T_rms, 2)
            .I_R_rms = Convert_MBUshortToUint32(buf, 6) : Lbl_Mains_Val_A_I1.Text = Convert_CalcType(.I_R_rms, 6)
            .I_S_rms = Convert_MBUshortToUint32(buf, 8) : Lbl_Mains_Val_A_I2.Text = Convert_CalcType(.I_S_rms, 7)
            .I_T_rms = Convert_MBUshortToUint32(buf, 10) : Lbl_Mains_Val_A_I3.Text = Convert_CalcType(.I_T_rms, 8)
            .I_NM_rms = Convert_MBUshortToUint32(buf, 12) : Lbl_Mains_Val_A_NCur.Text = Convert_CalcType(.I_NM_rms, 9)
            .Is_NM_rms = Convert_MBUshortToUint32(buf, 14) : Lbl_Mains_Val_A2_IN.Text = Convert_CalcType(.Is_NM_rms, 9)
            .Is_R_rms = Convert_MBUshortToUint32(buf, 16) : Lbl_Mains_Val_A2_I1.Text = Convert_CalcType(.Is_R_rms, 6)
            .Is_S_rms = Convert_MBUshortToUint32(buf, 18) : Lbl_Mains_Val_A2_I2.Text = Convert_CalcType(.Is_S_rms, 7)
            .Is_T_rms = Convert_MBUshortToUint32(buf, 20) : Lbl_Mains_Val_A2_I3.Text = Convert_CalcType(.Is_T_rms, 8)
            .NSQ_V = Convert_MBUshortToUint32(buf, 22) : Lbl_Mains_Val_NSQ_VN.Text = Convert_CalcType(.NSQ_V, 0)
            .NSQ_I = Convert_MBUshortToUint32(buf, 24) : Lbl_Mains_Val_NSQ_IN.Text = Convert_CalcType(.NSQ_I, 6)
            .T_32 = Convert_MBUshortToUint32(buf, 26) : Lbl_Mains_Val_QT32.Text = Convert_CalcType(.T_32, 14)
            .ZSQ_V = Convert_MBUshortToUint32(buf, 28) : Lbl_Mains_Val_ZSQ_VZ.Text = Convert_CalcType(.ZSQ_V, 0)
            .ZSQ_I = Convert_MBUshortToUint32(buf, 30) : Lbl_Mains_Val_ZSQ_IZ.Text = Convert_CalcType(.ZSQ_I, 6)
            .PSQ_V = Convert_MBUshortToUint32(buf, 32) : Lbl_Mains_Val_PSQ_VP.Text = Convert_CalcType(.PSQ_V, 0)
            .PSQ_I = Convert_MBUshortToUint32(buf, 34) : Lbl_Mains_Val_PSQ_IP.Text = Convert_CalcType(.PSQ_I, 6)
            .V_RS_rms = Convert_MBUshortToUint32(buf, 36) : Lbl_Mains_Val_V_U12.Text = Convert_CalcType(.V_RS_rms, 3)
            .V_ST_rms = Convert_MBUshortToUint32(buf, 38) : Lbl_Mains_Val_V_U23.Text = Convert_CalcType(.V_ST_rms, 4)
            .V_TR_rms = Convert_MBUshortToUint32(buf, 40) : Lbl_Mains_Val_V_U31.Text = Convert_CalcType(.V_TR_rms, 5)
            .P_R = Convert_MBUshortToInt32(buf, 42) : Lbl_Mains_Val_kW_V1.Text = Convert_CalcType(.P_R, 10)
            .P_S = Convert_MBUshortToInt32(buf, 44) : Lbl_Mains_Val_kW_V2.Text = Convert_CalcType(.P_S, 11)
            .P_T = Convert_MBUshortToInt32(buf, 46) : Lbl_Mains_Val_kW_V3.Text = Convert_CalcType(.P_T, 12)
            .MainTotalP = Convert_MBUshortToUint32(buf, 48) : Lbl_Mains_Val_kW_Tot.Text = Convert_CalcType(Convert_MBUshortToInt32(buf, 48), 13)
            .Q_R = Convert_MBUshortToUint32(buf, 50) : Lbl_Mains_Val_kVAr_V1.Text = Convert_CalcType(Convert_MBUshortToInt32(buf, 50), 14)
            .Q_S = Convert_MBUshortToUint32(buf, 52) : Lbl_Mains_Val_kVAr_V2.Text = Convert_CalcType(Convert_MBUshortToInt32(buf, 52), 15)
            .Q_T = Convert_MBUshortToUint32(buf, 54) : Lbl_Mains_Val_kVAr_V3.Text = Convert_CalcType(Convert_MBUshortToInt32(buf, 54), 16)
            .MainTotalQ = Convert_MBUshortToUint32(buf, 56) : Lbl_Mains_Val_kVAr_Tot.Text = Convert_CalcType(Convert_MBUshortToInt32(buf, 56), 17)
            .MainFreq = buf(70) : Lbl_Mains_Val_Hz_NA.Text = Convert_CalcType(.MainFreq, 26)
        End With
    End Sub

    ''' <summary>
    ''' Alarm bits are words 0-1 and warning bits words 4-5 of the 8 registers from 20576.
    ''' </summary>
    Private Sub Read_Alarms()
        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
        MBVariable.SetMBVars(20576, 8, 1)
        If MBVariable.Glb_ReadHoldingRegister() = 1 Then
            Lbl_Alarm_Val_Alarm.Text = Resolve_EventAlarm(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 0))
            Lbl_Alarm_Val_Wrn.Text = Resolve_EventWarning(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 4))
        End If
    End Sub

    ''' <summary>
    ''' Energy counters and the breaker counter, 32 bits each from register 12288.
    ''' </summary>
    Private Sub Read_Counters()
        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
        MBVariable.SetMBVars(12288, 20, 1)
        If MBVariable.Glb_ReadHoldingRegister() <> 1 Then Exit Sub
        With DK411_Counters
            .kWh1_Import = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 0)
            .kWh1_Export = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 2)
            .kVArh1_Inductive = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 4)
            .kVArh1_Capacitive = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 6)
            .CB_Counter = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 8)
            UsrCnt_kWhImp_1.CounterValue = Convert_CalcTypeWithType(.kWh1_Import, MB411_CalcTypes.kWht)
            UsrCnt_kWhExp_1.CounterValue = Convert_CalcTypeWithType(.kWh1_Export, MB411_CalcTypes.kWht)
            UsrCnt_kVArhInd_1.CounterValue = Convert_CalcTypeWithType(.kVArh1_Inductive, MB411_CalcTypes.kVArht)
            UsrCnt_kVArhCap_1.CounterValue = Convert_CalcTypeWithType(.kVArh1_Capacitive, MB411_CalcTypes.kVArht)
            UsrCnt_InputCounter2.CounterValue = .CB_Counter.ToString
        End With
    End Sub
#End Region

#Region "Convert Functions"
    ''' <summary>
    ''' Indexes of the set bits in ascending order, unused slots &amp;HFF.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInteger) As Integer()
        Dim ret(31) As Integer
        Dim cnt As Integer = 0
        For indx = 0 To 31
            ret(indx) = &HFF
        Next
        For indx = 0 To 31
            If (val And (&H1UI << indx)) > 0 Then ret(cnt) = indx : cnt += 1
        Next
        Return ret
    End Function
    Private Function Convert_BitmapIndexIntArray(ByVal val As UShort) As Integer()
        Dim ret() As Integer = Convert_BitmapIndexIntArray(CUInt(val))
        ReDim Preserve ret(15)
        Return ret
    End Function
    ''' <summary>
    ''' Two's complement reading of 16 bits: 65535 gives -1.
    ''' </summary>
    Private Function Convert_Uint16ToInt16(ByVal val As UInt16) As Int16
        If val > 32767 Then Return CShort(CInt(val) - 65536)
        Return CShort(val)
    End Function
    ''' <summary>
    ''' val1 is the low byte: (&amp;H34, &amp;H12) gives &amp;H1234.
    ''' </summary>
    Private Function BytesToUshort(ByVal val1 As Byte, ByVal val2 As Byte) As UInt16
        Return (CUShort(val2) << 8) Or val1
    End Function
    Private Function bytesToInt(ByVal val1 As Byte, ByVal val2 As Byte) As Integer
        Return (CInt(val2) << 8) Or val1
    End Function
    ''' <summary>
    ''' The low 16 bits, low byte first.
    ''' </summary>
    Private Function IntToByte(ByVal val As Integer) As Byte()
        Return {CByte(val And &HFF), CByte((val >> 8) And &HFF)}
    End Function
    ''' <summary>
    ''' "low" gives bits 0-1 of val, "high" val shifted right by 2, anything else val.
    ''' </summary>
    Private Function get2BitFromByte(ByVal str As String, ByVal val As Byte) As Byte
        If str = "low" Then Return val And &H3
        If str = "high" Then Return val >> 2
        Return val
    End Function
    ''' <summary>
    ''' HL above 0 picks the high byte of rdReg(indx), otherwise the low byte.
    ''' </summary>
    Private Function Convert_MBUshortToUint8(ByRef rdReg() As UInt16, ByVal indx As Integer, ByVal HL As Integer) As Byte
        If HL > 0 Then Return (rdReg(indx) >> 8) And &HFF
        Return rdReg(indx) And &HFF
    End Function
    ''' <summary>
    ''' rdReg(indx) is the low word, rdReg(indx + 1) the high word.
    ''' </summary>
    Private Function Convert_MBUshortToUint32(ByRef rdReg() As UInt16, ByVal indx As Integer) As UInt32
        Return (CUInt(rdReg(indx + 1)) << 16) Or rdReg(indx)
    End Function
    Private Function Convert_MBUshortToInt32(ByRef rdReg() As UInt16, ByVal indx As Integer) As Int32
        Return BitConverter.ToInt32(BitConverter.GetBytes(Convert_MBUshortToUint32(rdReg, indx)), 0)
    End Function
    ''' <summary>
    ''' lenght bits of Val from bit start: &amp;HABCD, 4, 8 gives &amp;HBC.
    ''' </summary>
    Private Function Get_MaskedValue(ByVal Val As UInteger, ByVal start As Integer, ByVal lenght As Integer) As UInteger
        Dim mask As UInteger = 0
        For cnt = start To start + lenght - 1
            mask = mask Or (&H1UI << cnt)
        Next
        Return (Val And mask) >> start
    End Function
#End Region

    'Buttons made from the device file: the RTC button sets the device clock
    Private Sub SimButEnbBtn_Click(ByVal sender As Object, ByVal e As EventArgs)
        If CType(sender, Control).Name = "Btn_Cntrl_SET_RTC" Then WriteRTCtoDevice()
    End Sub

#Region "Parameters File"
    Private Sub Btn_WrToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToFile.Click
        ' The GUI values go into the buffers and the register words before the file is saved.
        UpdateParametersGUIObjects(ParameterReadWriteOperation.Write)
        GetProcGUIComp()
        GetIEC104Comp()
        GetIEC103Comp()
        ConvertParametersToInt()
        ConvertMatrixParametersToInt16ForFile()
        Dim DtNow As DateTime = Now
        Dim SaveFileDlg As New SaveFileDialog
        With SaveFileDlg
            .Title = "Parameters Save To File"
            .AddExtension = True
            .Filter = "Parameters File (*.prm)|*.prm"
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            .FileName = "Parameters_" & MBVariable.DevTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBVariable.MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", DtNow, DtNow)
            If .ShowDialog() = DialogResult.OK Then
                If PrmtrsSaveToPrm(.FileName, MBVariable.MBWrRegBuf) Then MsgBox("Write OK!", MsgBoxStyle.Information, "Parameters Save To File")
                My.Settings.CnfgPrmPath = New FileInfo(.FileName).DirectoryName
            End If
        End With
    End Sub

    ''' <summary>
    ''' The layout PrmtrsLoadToPrm reads: three device-type words, the input, output and LED
    ''' counts, four matrix words, the DataBuf words, then the UInt32 sum of every UInt16 written.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Try
            Using BinWr As New BinaryWriter(New FileStream(filename, FileMode.Create, FileAccess.Write))
                Dim ChkSum As Integer = 0
                For Idx As Integer = 0 To 2
                    ChkSum += MBVariable.DevTypInfo(Idx)
                    BinWr.Write(MBVariable.DevTypInfo(Idx))
                Next
                For Each cnt As UInt16 In {MBVariable.inputCount, MBVariable.outputCount, MBVariable.ledCount}
                    ChkSum += cnt
                    BinWr.Write(cnt)
                Next
                For Idx As Integer = 0 To 3
                    BinWr.Write(MBVariable.Uint32ArrMatrixEnableDisableTable(Idx))
                Next
                For Each w As UInt16 In DataBuf
                    ChkSum += w
                    BinWr.Write(w)
                Next
                BinWr.Write(Convert.ToUInt32(ChkSum And &HFFFFFFFF))
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try
        Return True
    End Function

    Private Sub Btn_RdFrmFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click
        ' The buttons are off while the dialog is open and come back as they were; a good load
        ' also enables the writes.
        Dim RdFrmDevSts As Boolean = Btn_RdFrmDev.Enabled
        Dim WrToDevSts As Boolean = Btn_WrToDev.Enabled
        Dim WrToFileSts As Boolean = Btn_WrToFile.Enabled
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        Dim OpenFileDlg As New OpenFileDialog
        With OpenFileDlg
            .Title = "Parameter Load File"
            .Filter = "Prm File (*.prm)|*.prm"
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            If .ShowDialog() = DialogResult.OK Then
                If PrmtrsLoadToPrm(.FileName, MBVariable.MBRdRegBuf) Then
                    ConvertParametersToByte()
                    UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
                    SetProcGUIComp()
                    SetIEC104()
                    SetIEC103()
                    ConvertMatrixParametersToIntForFile()
                    MsgBox("Read OK!", MsgBoxStyle.Information, "Parameter Load File")
                    DeviceIsWriteable = True
                    WrToDevSts = True
                    WrToFileSts = True
                    BtnWriteMatrix.Enabled = True
                End If
                My.Settings.CnfgPrmPath = New FileInfo(.FileName).DirectoryName
            End If
        End With
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = RdFrmDevSts
        Btn_WrToDev.Enabled = WrToDevSts
        Btn_WrToFile.Enabled = WrToFileSts
    End Sub
#End Region

End Class
End Namespace
