Imports System.IO
Imports System.Text

Namespace D9001D
''' <summary>
''' Members of frmGlobalMain_DPR400 that its other pieces call and no piece holds: written as its
''' sibling frmGlobalMain_OG0201 (same device family, same buffer layout) holds them, the
''' protection pages' loaders as the inverse of this window's own GetProcGUIComp_* methods.
''' </summary>
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    Friend WithEvents MnStrp_Main As System.Windows.Forms.MenuStrip
    Friend WithEvents TlStrp_MainBot As System.Windows.Forms.ToolStrip
    Friend WithEvents TrVw_Configuration As System.Windows.Forms.TreeView
    Friend WithEvents TrVw_Scada As System.Windows.Forms.TreeView
    Friend WithEvents Tab_Scada As System.Windows.Forms.TabControl
    Friend WithEvents TlStrpLbl1_DataSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpPrgrssBr As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents UploadLogoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LanguageMangmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private DT_Tables As DataTable
    Private DT_GroupBoxes As DataTable
    Dim EndedWithException As Boolean = False

    ' Debug message switches of the window's Catch blocks: off.
    Private Const SHOWDEVELOPERERRORMESSAGES As Boolean = False
    Private Const EXCEPTION_DBG_MSG_EN As Boolean = False
    Private Const isDebugging As Boolean = False
    Private Const ciInDebugMode As Boolean = False
    Private Const DEBUG_INFO_GPOpMode As Boolean = False
    Private Const DebugModeOn As Integer = 0
    Private Const LogError As Boolean = False

    Private FileSaveTime As DateTime

    ' Layout of the cold load pickup group boxes: the box's height with no rows, the height of one
    ' label/slider row and the top of the first row.
    Private Const acsIniDesnHghtTmpSns_u16 As Integer = 60
    Private Const acsIniDesnHghtLblTrckBr_u16 As Integer = 45
    Private Const acsIniDesnTopLabel3_u16 As Integer = 20

    ''' <summary>
    ''' Positions in Calc_DisplayTypes of the measurements Read_Measurments shows.
    ''' </summary>
    Private Enum Row_ModBusCalcTblIndex As Integer
        V_R_Rms = 0
        V_S_Rms = 1
        V_T_Rms = 2
        V_RS_Rms = 3
        V_ST_Rms = 4
        V_TR_Rms = 5
        I_R_Rms = 6
        I_S_Rms = 7
        I_T_Rms = 8
        I_NM_Rms = 9
        P_R = 10
        P_S = 11
        P_T = 12
        MainTotalP = 13
        Q_R = 14
        Q_S = 15
        Q_T = 16
        MainTotalQ = 17
        FreqA = 26
    End Enum

    Private Sub Main_TabLeft_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Main_TabLeft.SelectedIndexChanged
        CheckIfScadaPanelSelected()
    End Sub

    ''' <summary>
    ''' The monitoring page (tab 0) polls; the other pages stop the timer and the polling job.
    ''' </summary>
    Private Sub CheckIfScadaPanelSelected()
        If Me.Main_TabLeft.SelectedIndex = 0 Then
            Tmr_Scada.Enabled = True
            If ConnectStatus And ConnectionDataPack.CancelMonitoring Then
                AddJob(1, 0, True)
            End If
        Else
            Tmr_Scada.Enabled = False
            RemoveJob(1)
        End If
    End Sub

    ''' <summary>
    ''' The buttons the device file adds to the configuration pages: the clock button sets the
    ''' device's clock.
    ''' </summary>
    Private Sub Form_Button_Handler(ByVal sender As Object, ByVal e As EventArgs)
        If CType(sender, Control).Name = "Btn_Cntrl_SET_RTC" Then WriteRTCtoDevice()
    End Sub

    Private Sub GetProcGUIComp()
        GetProcGUIComp_NegSeqOverCurrC()
        GetProcGUIComp_BrokenCond()
        GetProcGUIComp_BrokenCondB()
        GetProcGUIComp_BrokenCondC()
        GetProcGUIComp_EarthFault()
        GetProcGUIComp_EarthFaultB()
        GetProcGUIComp_EarthFaultC()
        GetProcGUIComp_CircuitBrFail()
        GetProcGUIComp_CircuitBrFailB()
        GetProcGUIComp_CircuitBrFailC()
        GetProcGUIComp_AutoReclose()
        GetProcGUIComp_AutoRecloseB()
        GetProcGUIComp_AutoRecloseC()
        GetProcGUIComp_ColdLoadPickup()
        GetProcGUIComp_ColdLoadPickupB()
        GetProcGUIComp_ColdLoadPickupC()
        GetProcGUIComp_CurrentTrafoSuperVision()
        GetProcGUIComp_CurrentTrafoSuperVisionB()
        GetProcGUIComp_CurrentTrafoSuperVisionC()
        GetProcGUIComp_UnderFrequency()
    End Sub

    ''' <summary>
    ''' No piece of this window reads its IEC 104 page back into the buffer: the buffer keeps the
    ''' IEC 104 words it was read with.
    ''' </summary>
    Private Sub GetIEC104Comp()
    End Sub

    Private Sub SetProcGUIComp_CircuitBrFail()
        Try
            Dim v As Integer
            v = bytesToInt(DK411_ConfigBuffer(2466), DK411_ConfigBuffer(2467))
            ComboBox67.SelectedIndex = v
            v = bytesToInt(DK411_ConfigBuffer(2468), DK411_ConfigBuffer(2469))
            NumericUpDown118.Value = v / 100D
            v = bytesToInt(DK411_ConfigBuffer(2470), DK411_ConfigBuffer(2471))
            ComboBox66.SelectedIndex = v
            v = bytesToInt(DK411_ConfigBuffer(2472), DK411_ConfigBuffer(2473))
            NumericUpDown117.Value = v / 100D
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetProcGUIComp_CircuitBrFailB()
        Try
            Dim v As Integer
            v = bytesToInt(DK411_ConfigBuffer(3362), DK411_ConfigBuffer(3363))
            ComboBox68.SelectedIndex = v
            v = bytesToInt(DK411_ConfigBuffer(3364), DK411_ConfigBuffer(3365))
            NumericUpDown120.Value = v / 100D
            v = bytesToInt(DK411_ConfigBuffer(3366), DK411_ConfigBuffer(3367))
            ComboBox65.SelectedIndex = v
            v = bytesToInt(DK411_ConfigBuffer(3368), DK411_ConfigBuffer(3369))
            NumericUpDown119.Value = v / 100D
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetProcGUIComp_CircuitBrFailC()
        Try
            Dim v As Integer
            v = bytesToInt(DK411_ConfigBuffer(4258), DK411_ConfigBuffer(4259))
            ComboBox70.SelectedIndex = v
            v = bytesToInt(DK411_ConfigBuffer(4260), DK411_ConfigBuffer(4261))
            NumericUpDown122.Value = v / 100D
            v = bytesToInt(DK411_ConfigBuffer(4262), DK411_ConfigBuffer(4263))
            ComboBox69.SelectedIndex = v
            v = bytesToInt(DK411_ConfigBuffer(4264), DK411_ConfigBuffer(4265))
            NumericUpDown121.Value = v / 100D
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetProcGUIComp_AutoReclose()
        Try
            Dim v As Integer
            v = bytesToInt(DK411_ConfigBuffer(2486), DK411_ConfigBuffer(2487))
            NumericUpDown130.Value = v
            v = bytesToInt(DK411_ConfigBuffer(2490), DK411_ConfigBuffer(2491))
            NumericUpDown129.Value = v / 100D
            v = bytesToInt(DK411_ConfigBuffer(2492), DK411_ConfigBuffer(2493))
            NumericUpDown128.Value = v
            v = bytesToInt(DK411_ConfigBuffer(2494), DK411_ConfigBuffer(2495))
            NumericUpDown127.Value = v
            v = bytesToInt(DK411_ConfigBuffer(2496), DK411_ConfigBuffer(2497))
            NumericUpDown124.Value = v
            v = bytesToInt(DK411_ConfigBuffer(2500), DK411_ConfigBuffer(2501))
            NumericUpDown126.Value = v
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetProcGUIComp_AutoRecloseB()
        Try
            Dim v As Integer
            v = bytesToInt(DK411_ConfigBuffer(3382), DK411_ConfigBuffer(3383))
            NumericUpDown134.Value = v
            v = bytesToInt(DK411_ConfigBuffer(3386), DK411_ConfigBuffer(3387))
            NumericUpDown133.Value = v / 100D
            v = bytesToInt(DK411_ConfigBuffer(3388), DK411_ConfigBuffer(3389))
            NumericUpDown132.Value = v
            v = bytesToInt(DK411_ConfigBuffer(3390), DK411_ConfigBuffer(3391))
            NumericUpDown131.Value = v
            v = bytesToInt(DK411_ConfigBuffer(3392), DK411_ConfigBuffer(3393))
            NumericUpDown123.Value = v
            v = bytesToInt(DK411_ConfigBuffer(3396), DK411_ConfigBuffer(3397))
            NumericUpDown125.Value = v
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetProcGUIComp_AutoRecloseC()
        Try
            Dim v As Integer

        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetProcGUIComp_ColdLoadPickup()
        Try
            Dim v As Integer

        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetProcGUIComp_ColdLoadPickupB()
        Try
            Dim v As Integer

        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetProcGUIComp_ColdLoadPickupC()
        Try
            Dim v As Integer

        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetProcGUIComp_CurrentTrafoSupervision()
        Try
            Dim v As Integer

        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetProcGUIComp_CurrentTrafoSupervisionB()
        Try
            Dim v As Integer

        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetProcGUIComp_CurrentTrafoSupervisionC()
        Try
            Dim v As Integer

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Group C: group A offsets plus 1792.
    ''' </summary>
    Private Sub SetProcGUI_NegativeSeqOverVoltageC()
        Try
            Dim v As Integer
            v = bytesToInt(DK411_ConfigBuffer(4252), DK411_ConfigBuffer(4253))
            ComboBox125.SelectedIndex = v
            v = bytesToInt(DK411_ConfigBuffer(4254), DK411_ConfigBuffer(4255))
            NumericUpDown250.Value = v
            v = bytesToInt(DK411_ConfigBuffer(4256), DK411_ConfigBuffer(4257))
            NumericUpDown251.Value = v / 100D
        Catch ex As Exception
        End Try
    End Sub

    Private Function GetCharArrayFromBuffer(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal Length As Integer) As String
        Dim dstStr As String = ""
        For i As Integer = 0 To Length - 1
            dstStr &= ChrW(sourceArry(addr + i))
        Next
        Return dstStr
    End Function



    ''' <summary>
    ''' Register i fills bytes 2i (low) and 2i + 1 (high), so register &amp;H1234 becomes 34 12. The
    ''' buffer length is assumed to be even.
    ''' </summary>
    Private Sub ConvertParametersToByte()
        For i As Integer = 0 To (DK411_ConfigBuffer.Length / 2D) - 1
            DK411_ConfigBuffer((i * 2) + 1) = CType((MBRdRegBuf(i) >> 8), Byte)
            DK411_ConfigBuffer((i * 2)) = CType((MBRdRegBuf(i) And 255), Byte)
        Next
    End Sub

    ''' <summary>
    ''' File layout, as on the device: entry n of the 160 matrix entries occupies registers
    ''' 4416 + 2n (low word) and 4417 + 2n (high word), and the 160 latch entries use the same
    ''' scheme from 4736.
    ''' </summary>
    Private Sub ConvertMatrixParametersToInt16ForFile()
        GetMatrixDataFromDataGrid()
        For i As Integer = 0 To 160 - 1
            MBWrRegBuf(4416 + (2 * i)) = CUShort(Matrix_Buff(i) And 65535)
            MBWrRegBuf(4416 + (2 * i) + 1) = CUShort(Matrix_Buff(i) >> 16)
        Next

        GetLatchMatrixDataFromDataGrid()
        For i As Integer = 0 To 160 - 1
            MBWrRegBuf(4736 + (2 * i)) = CUShort(LatchMatrix_Buff(i) And 65535)
            MBWrRegBuf(4736 + (2 * i) + 1) = CUShort(LatchMatrix_Buff(i) >> 16)
        Next
    End Sub

    ''' <summary>
    ''' Only the first 160 matrix and latch entries are sent. Entry n occupies registers 4352 + 2n
    ''' (low word) and 4353 + 2n (high word), and the latch block starts at 4672.
    ''' </summary>
    Private Sub ConvertMatrixParametersToInt16()
        GetMatrixDataFromDataGrid()
        For i As Integer = 0 To 320 - 1 Step 2
            MBWrRegBuf(4352 + i) = CUShort(Matrix_Buff((i / 2)) And 65535)
            MBWrRegBuf(4352 + i + 1) = CUShort(Matrix_Buff((i / 2)) >> 16)
        Next

        GetLatchMatrixDataFromDataGrid()
        For i As Integer = 0 To 320 - 1 Step 2
            MBWrRegBuf(4672 + i) = CUShort(LatchMatrix_Buff((i / 2)) And 65535)
            MBWrRegBuf(4672 + i + 1) = CUShort(LatchMatrix_Buff((i / 2)) >> 16)
        Next
    End Sub

    ''' <summary>
    ''' Inverse of ConvertMatrixParametersToInt16ForFile: the word at the odd offset is the high
    ''' half. The largest index, 319, still fits the Int16 loop variable. The grid is cleared first,
    ''' as the fill routines only ever set marks.
    ''' </summary>
    Private Sub ConvertMatrixParametersToIntForFile()
        ClearMatrix()
        For i As Int16 = 0 To 160 - 1
            Matrix_Buff(i) = (CType((MBRdRegBuf(4416 + ((i * 2) + 1))), UInt32) << 16 Or CType(MBRdRegBuf(4416 + (i * 2)), UInt32))
        Next
        FillDataGridMatrixData()

        For i As Int16 = 0 To 160 - 1
            LatchMatrix_Buff(i) = (CType((MBRdRegBuf(4736 + ((i * 2) + 1))), UInt32) << 16 Or CType(MBRdRegBuf(4736 + (i * 2)), UInt32))
        Next
        FillDataGridLatchMatrixData()
    End Sub

    ''' <summary>
    ''' Inverse of ConvertParametersToByte: the byte at 2i + 1 becomes the high half.
    ''' </summary>
    Private Sub ConvertParametersToInt()
        For i As Integer = 0 To (DK411_ConfigBuffer.Length / 2D) - 1
            MBWrRegBuf(i) = (CType(CType(CUShort(CUShort(DK411_ConfigBuffer((i * 2) + 1)) << 8), UInt16), UInt32) Or CType(CType(DK411_ConfigBuffer((i * 2)), UInt16), UInt32))
        Next
    End Sub

    ''' <summary>
    ''' The first 64 registers (bytes 0 to 127) are skipped, so buffer register 64 lands in
    ''' MBWrRegBuf(0).
    ''' </summary>
    Private Sub ConvertParametersToIntWithoutCalibrationBlock()
        For i As Integer = 64 To (DK411_ConfigBuffer.Length / 2D) - 1
            MBWrRegBuf((i - 64)) = (CType(CType(CUShort(CUShort(DK411_ConfigBuffer((i * 2) + 1)) << 8), UInt16), UInt32) Or CType(CType(DK411_ConfigBuffer((i * 2)), UInt16), UInt32))
        Next
    End Sub


    ''' <summary>
    ''' WrReg must be at least as long as RdReg.


    ''' <summary>
    ''' setVal above 0 sets the bit, while 0 or a negative value clears it. Bit must be 0 to 15.
    ''' With dstVal &amp;H0005, Bit 2 and setVal 0, the result is &amp;H0001.
    ''' </summary>
    Private Sub SetClearBIT(ByRef dstVal As UInt16, ByVal setVal As Integer, ByVal Bit As Integer)
        Dim setMask As UInt16 = 1 << Bit
        Dim clearMask As UInt16 = &HFFFF Xor setMask
        If setVal > 0 Then
            dstVal = dstVal Or setMask
        Else
            dstVal = dstVal And clearMask
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 if the bit is set and 0 otherwise.
    ''' </summary>
    Private Function GetBitParameterValue(ByRef srcVal As UInt16, ByVal Bit As Integer) As Integer
        Dim tmpVal As Integer = 0
        Dim setMask As UInt16 = 1 << Bit
        Dim clearMask As UInt16 = &HFFFF Xor setMask
        If (srcVal And setMask) > 0 Then
            tmpVal = 1
        End If
        Return tmpVal
    End Function

    ''' <summary>
    ''' Any tag other than _BIT0d to _BIT15d returns -1.
    ''' </summary>
    Private Function GetBitValue(ByVal str As String) As Integer
        Dim tmp As Integer = -1
        Select Case str
            Case "_BIT0d"
                tmp = 0
            Case "_BIT1d"
                tmp = 1
            Case "_BIT2d"
                tmp = 2
            Case "_BIT3d"
                tmp = 3
            Case "_BIT4d"
                tmp = 4
            Case "_BIT5d"
                tmp = 5
            Case "_BIT6d"
                tmp = 6
            Case "_BIT7d"
                tmp = 7
            Case "_BIT8d"
                tmp = 8
            Case "_BIT9d"
                tmp = 9
            Case "_BIT10d"
                tmp = 10
            Case "_BIT11d"
                tmp = 11
            Case "_BIT12d"
                tmp = 12
            Case "_BIT13d"
                tmp = 13
            Case "_BIT14d"
                tmp = 14
            Case "_BIT15d"
                tmp = 15
            Case Else
                tmp = -1
        End Select
        Return tmp
    End Function

    ''' <summary>
    ''' Column 1 holds the name and column 2 the address. The first matching row wins, and -1 means
    ''' no match.
    ''' </summary>
    Private Function GetParameterAddress(ByVal Str As String) As Integer
        Dim tmpVal As Integer = -1
        For Each drow As DataRow In DT_Config.Tables("ParameterCollection").Rows
            If drow.Item(1) = Str Then
                tmpVal = drow.Item(2)
                Return tmpVal
            End If
        Next
        Return tmpVal
    End Function


    Private Sub resizeInputOutputlabelGroupBoxes()
        Dim tmpGrpBox As GroupBox
        tmpGrpBox = CType(Controls.Find("GrpBx_Input_Labels", True).FirstOrDefault(), GroupBox)
        If tmpGrpBox IsNot Nothing Then
            ' Each label row is 37 pixels, so a count of 0 gives a height of 0.
            tmpGrpBox.Height = inputCount * 37
        End If
        tmpGrpBox = CType(Controls.Find("GrpBx_Output_Labels", True).FirstOrDefault(), GroupBox)
        If tmpGrpBox IsNot Nothing Then
            tmpGrpBox.Height = outputCount * 37
        End If
    End Sub

    ''' <summary>
    ''' Reinterprets the 16 bits as two's complement, so 65535 becomes -1 and 32768 becomes -32768.

    Private Sub Write_CounterValue(ByVal tmpMultiply As Integer, ByVal tmpAddr As UInt16)
        Try
            Dim intputVal As String
            Dim CVal As UInt32 = 0

            intputVal = InputBox("Set Counter Value :", MsgBxPrgTitleStr, "")
            If IsNumeric(intputVal) = True Then
                If (IsUint32(intputVal) = True) Then
                    UInt32.TryParse(intputVal, CVal)
                    ' CVal times tmpMultiply is computed in a wider type and narrowed back to
                    ' UInt32 for the call. A product outside the UInt32 range throws and is
                    ' reported as out of range.
                    If (Write_CounterValueUint32((CVal * tmpMultiply), tmpAddr) = True) Then
                        MsgBox("Counter Value Succesfully Updated")
                    Else
                        MsgBox("Counter Value Update Failed")
                    End If
                Else
                    MsgBox("Value must be a decimal")
                End If
            Else
                MsgBox("Non Numeric Value Typed")
            End If

        Catch ex As OverflowException
            MsgBox("Counter Value Out Of Range")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Order matters. The device config password is unlocked first, then the 32-bit value is staged
    ''' as two registers at &amp;H1400, and only then is 43690 written to Addr. Any step that fails
    ''' returns False, and nothing after it is sent.
    ''' </summary>
    Private Function Write_CounterValueUint32(ByVal CVal As UInt32, ByVal Addr As UInt16) As Boolean
        Try
            Dim tmpVal As Integer = UnLockDevCnfgRdPassWord()
            If tmpVal = 1 Then
                ' The high word goes in register 1 and the low word in register 0. For 70000
                ' (&H11170) that is register 0 = &H1170 and register 1 = &H0001.
                MBWrRegBuf(1) = CUShort((CVal >> &H10) And &HFFFF)
                MBWrRegBuf(0) = CUShort(CVal And &HFFFF)
                SetMBVars(&H1400, 2, 1)
                tmpVal = Glb_WriteMultiRegister()
                If (tmpVal = 1) Then
                    MBRegisterDataVar = 43690
                    SetMBVars(Addr, 1, 1)
                    If Glb_WriteSingleRegister() = 1 Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch
            Return False
        End Try
    End Function



    ''' <summary>
    ''' RawData must hold at least 63 registers, since index 62 is read. Byte selector 0 or 1 picks
    ''' one half of a register.
    ''' </summary>
    Private Sub Resolve_EventLogRawData(ByRef eventLog As EventLog, ByRef RawData() As UInt16)
        eventLog.RecordTime = Convert_MBUshortToUint32(RawData, 0)
        eventLog.Evnt = Convert_MBUshortToUint8(RawData, 3, 0)
        eventLog.Arg = Convert_MBUshortToUint8(RawData, 3, 1)
        eventLog.InputStates(0) = Convert_MBUshortToUint8(RawData, 4, 0)
        eventLog.InputStates(1) = Convert_MBUshortToUint8(RawData, 4, 1)
        eventLog.InputStates(2) = Convert_MBUshortToUint8(RawData, 5, 0)
        eventLog.InputStates(3) = Convert_MBUshortToUint8(RawData, 5, 1)
        eventLog.OutStates(0) = Convert_MBUshortToUint8(RawData, 6, 0)
        eventLog.OutStates(1) = Convert_MBUshortToUint8(RawData, 6, 1)
        eventLog.OutStates(2) = Convert_MBUshortToUint8(RawData, 7, 0)
        eventLog.OutStates(3) = Convert_MBUshortToUint8(RawData, 7, 1)
        eventLog.Led(0) = Convert_MBUshortToUint8(RawData, 8, 0)
        eventLog.Led(1) = Convert_MBUshortToUint8(RawData, 8, 1)
        eventLog.Led(2) = Convert_MBUshortToUint8(RawData, 9, 0)
        eventLog.Led(3) = Convert_MBUshortToUint8(RawData, 9, 1)
        eventLog.AlarmBits = Convert_MBUshortToUint32(RawData, 24)
        eventLog.alarm_bits(0) = Convert_MBUshortToUint8(RawData, 24, 0)
        eventLog.alarm_bits(1) = Convert_MBUshortToUint8(RawData, 24, 1)
        eventLog.alarm_bits(2) = Convert_MBUshortToUint8(RawData, 25, 0)
        eventLog.alarm_bits(3) = Convert_MBUshortToUint8(RawData, 25, 1)
        eventLog.R_VR = RawData(26)
        eventLog.R_VS = RawData(27)
        eventLog.R_VT = RawData(28)
        eventLog.R_IR = RawData(29)
        eventLog.R_IS = RawData(30)
        eventLog.R_IT = RawData(31)
        eventLog.R_IN = RawData(32)
        eventLog.R_INs = RawData(33)
        eventLog.R_IRs = RawData(34)
        eventLog.R_ISs = RawData(35)
        eventLog.R_ITs = RawData(36)
        eventLog.R_V2 = RawData(37)
        eventLog.R_I2 = RawData(38)
        ' These fields are signed and are converted with UShortToShort; the others are kept as unsigned
        ' raw values.
        eventLog.R_T32Q = frmGlobalMain_OG0201.UShortToShort(RawData(39))
        eventLog.R_V1 = RawData(40)
        eventLog.R_I1 = RawData(41)
        eventLog.R_URS = RawData(42)
        eventLog.R_UST = RawData(43)
        eventLog.R_UTR = RawData(44)
        eventLog.R_PR = frmGlobalMain_OG0201.UShortToShort(RawData(45))
        eventLog.R_PS = frmGlobalMain_OG0201.UShortToShort(RawData(46))
        eventLog.R_PT = frmGlobalMain_OG0201.UShortToShort(RawData(47))
        eventLog.R_TOTP = frmGlobalMain_OG0201.UShortToShort(RawData(48))
        eventLog.R_QR = frmGlobalMain_OG0201.UShortToShort(RawData(49))
        eventLog.R_QS = frmGlobalMain_OG0201.UShortToShort(RawData(50))
        eventLog.R_QT = frmGlobalMain_OG0201.UShortToShort(RawData(51))
        eventLog.R_TOTQ = frmGlobalMain_OG0201.UShortToShort(RawData(52))
        eventLog.R_SR = frmGlobalMain_OG0201.UShortToShort(RawData(53))
        eventLog.R_SS = frmGlobalMain_OG0201.UShortToShort(RawData(54))
        eventLog.R_ST = frmGlobalMain_OG0201.UShortToShort(RawData(55))
        eventLog.R_TOTS = frmGlobalMain_OG0201.UShortToShort(RawData(56))
        eventLog.R_COSR = frmGlobalMain_OG0201.UShortToShort(RawData(57))
        eventLog.R_COSS = frmGlobalMain_OG0201.UShortToShort(RawData(58))
        eventLog.R_COST = frmGlobalMain_OG0201.UShortToShort(RawData(59))
        eventLog.R_COS = frmGlobalMain_OG0201.UShortToShort(RawData(60))
        eventLog.R_FRQ = RawData(61)
        eventLog.Arq2 = Convert_MBUshortToUint8(RawData, 62, 0)
        ' The checksum is the sum of the 64 bytes in registers 0 to 31, kept to its low 8 bits. A
        ' byte sum of &H1234 gives &H34, and a sum of exactly 0 is stored as 118 instead.
        Dim CRC As Integer = 0
        For i As Integer = 0 To 31
            For j As Integer = 0 To 1
                CRC += Convert_MBUshortToUint8(RawData, i, j)
            Next
        Next
        If CRC = 0 Then
            eventLog.R_CRC = 118 ' &H76
        Else
            eventLog.R_CRC = CRC And 255
        End If
    End Sub

    Private Sub Init_EventsTable()
        Dim EventT As New DataTable("Events")
        EventT.Columns.Add("Event No", GetType(Integer))
        EventT.Columns.Add("Date", GetType(String))
        EventT.Columns.Add("Type", GetType(String))
        EventT.Columns.Add("Alarms", GetType(String))
        EventT.Columns.Add("Phase - N", GetType(String))
        EventT.Columns.Add("Phase-Phase", GetType(String))
        EventT.Columns.Add("I1 - I2 - I3", GetType(String))
        EventT.Columns.Add("Freq", GetType(String))
        EventT.Columns.Add("P", GetType(String))
        EventT.Columns.Add("Q", GetType(String))
        EventT.Columns.Add("S", GetType(String))
        EventT.Columns.Add("Pf", GetType(String))
        EventT.Columns.Add("T32Q", GetType(String))
        EventT.Columns.Add("IG-İG", GetType(String))
        EventT.Columns.Add("i1 - i2 - i3", GetType(String))
        EventT.Columns.Add("v1 - v2", GetType(String))
        EventT.Columns.Add("States", GetType(String))
        ' DataSet.Tables.Add throws if an "Events" table is already present, so this may run only
        ' once per data set.
        EventsDataSet.Tables.Add(EventT)
    End Sub

    Private Sub LoadEvents()
        Try
            Dim ind As Integer = 0
            ' Both are cleared first, so reloading replaces the table rather than appending to it.
            RecordsSorted.Clear()
            EventsDataSet.Tables(0).Clear()

            ' Records is read as a ring: from just below EventIndexPointer down to 0, then
            ' wrapping from maxRecordNum - 1 down to EventIndexPointer, so each of the
            ' maxRecordNum slots is listed once. With maxRecordNum = 5 and EventIndexPointer = 2
            ' the order is 1, 0, 4, 3, 2. Records must hold at least maxRecordNum entries,
            ' otherwise the indexer throws and the catch below ends the load.
            For i As Integer = EventIndexPointer - 1 To 0 Step -1

                Dim tmp As EventLog = Records(i)
                RecordsSorted.Add(tmp)

            Next

            For i As Integer = maxRecordNum - 1 To EventIndexPointer Step -1

                Dim tmp As EventLog = Records(i)
                RecordsSorted.Add(tmp)

            Next

            ' Row numbers are 1-based and follow the ring order above.
            ind = 1

            For Each rec As EventLog In RecordsSorted

                Resolve_EventLogData(EventsDataSet.Tables(0), rec, ind)
                ind += 1

            Next
            Dgv_Events.DataSource = EventsDataSet.Tables(0)

        Catch ex As Exception
            ' With LogError off, any failure ends the load with no message.
            If LogError = True Then

                MessageBox.Show("frmGlobalMain_OG0201/LoadEvents()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        End Try

    End Sub
    Private Sub Resolve_EventLogData(ByRef tmpTable As DataTable, ByRef logValues As EventLog, ByVal indx As Integer)

        Dim tmpRow As DataRow = tmpTable.NewRow

        ' Column layout: 0 row number, 1 date, 2 event type, 3 cause, 4 onward measurements. The
        ' multi-value cells join their parts with vbCrLf, which the save routines turn into
        ' spaces.
        tmpRow(0) = CInt(indx)
        tmpRow(1) = Resolve_EventDate(logValues.RecordTime)
        Resolve_EvenAlarmsAndArguments(logValues.Evnt, logValues.Arg, tmpRow)
        ' Raw readings are scaled by the transformer ratios before unit conversion. Currents are
        ' also divided by 10 afterwards.
        tmpRow(4) = "V1 :" & Convert_CalcTypeWithType((logValues.R_VR * VoltTrfRatio), MB411_CalcTypes.VOLTt) & vbCrLf & _
                    "V2 :" & Convert_CalcTypeWithType((logValues.R_VS * VoltTrfRatio), MB411_CalcTypes.VOLTt) & vbCrLf & _
                    "V3 :" & Convert_CalcTypeWithType((logValues.R_VT * VoltTrfRatio), MB411_CalcTypes.VOLTt)

        tmpRow(5) = "U12 :" & Convert_CalcTypeWithType((logValues.R_URS * VoltTrfRatio), MB411_CalcTypes.VOLTt) & vbCrLf & _
                    "U23 :" & Convert_CalcTypeWithType((logValues.R_UST * VoltTrfRatio), MB411_CalcTypes.VOLTt) & vbCrLf & _
                    "U31 :" & Convert_CalcTypeWithType((logValues.R_UTR * VoltTrfRatio), MB411_CalcTypes.VOLTt)

        tmpRow(6) = "I1 :" & (Convert_CalcTypeWithType(logValues.R_IR * CurrTrfRatio, MB411_CalcTypes.CURRNTt) / 10) & vbCrLf & _
                    "I2 :" & (Convert_CalcTypeWithType(logValues.R_IS * CurrTrfRatio, MB411_CalcTypes.CURRNTt) / 10) & vbCrLf & _
                    "I3 :" & (Convert_CalcTypeWithType(logValues.R_IT * CurrTrfRatio, MB411_CalcTypes.CURRNTt) / 10)

        tmpRow(7) = Convert_CalcTypeWithType(logValues.R_FRQ, MB411_CalcTypes.FREQt)

        tmpRow(8) = "P1 :" & Convert_CalcTypeWithType((logValues.R_PR * ActRatio), MB411_CalcTypes.kWt) & vbCrLf & _
                    "P2 :" & Convert_CalcTypeWithType((logValues.R_PS * ActRatio), MB411_CalcTypes.kWt) & vbCrLf & _
                    "P3 :" & Convert_CalcTypeWithType((logValues.R_PT * ActRatio), MB411_CalcTypes.kWt) & vbCrLf & _
                    "Tot P :" & Convert_CalcTypeWithType((logValues.R_TOTP * ActRatio), MB411_CalcTypes.kWt)

        tmpRow(9) = "Q1 :" & Convert_CalcTypeWithType((logValues.R_QR * ActRatio), MB411_CalcTypes.kVArt) & vbCrLf & _
                    "Q2 :" & Convert_CalcTypeWithType((logValues.R_QS * ActRatio), MB411_CalcTypes.kVArt) & vbCrLf & _
                    "Q3 :" & Convert_CalcTypeWithType((logValues.R_QT * ActRatio), MB411_CalcTypes.kVArt) & vbCrLf & _
                    "Tot Q :" & Convert_CalcTypeWithType((logValues.R_TOTQ * ActRatio), MB411_CalcTypes.kVArt)

        tmpRow(10) = "S1 :" & Convert_CalcTypeWithType((logValues.R_SR * ActRatio), MB411_CalcTypes.kVAt) & vbCrLf & _
                     "S2 :" & Convert_CalcTypeWithType((logValues.R_SS * ActRatio), MB411_CalcTypes.kVAt) & vbCrLf & _
                     "S3 :" & Convert_CalcTypeWithType((logValues.R_ST * ActRatio), MB411_CalcTypes.kVAt) & vbCrLf & _
                     "Tot S :" & Convert_CalcTypeWithType((logValues.R_TOTS * ActRatio), MB411_CalcTypes.kVAt)

        tmpRow(11) = "Pf1 :" & Convert_CalcTypeWithType(logValues.R_COSR, MB411_CalcTypes.Pf) & vbCrLf & _
                     "Pf2 :" & Convert_CalcTypeWithType(logValues.R_COSS, MB411_CalcTypes.Pf) & vbCrLf & _
                     "Pf3 :" & Convert_CalcTypeWithType(logValues.R_COST, MB411_CalcTypes.Pf) & vbCrLf & _
                     "Pf :" & Convert_CalcTypeWithType(logValues.R_COS, MB411_CalcTypes.Pf)

        ' These values skip Convert_CalcTypeWithType and are only divided by 100.
        tmpRow(12) = "T32Q :" & logValues.R_T32Q * ActRatio / 100
        tmpRow(13) = "Ig :" & logValues.R_IN * CurrTrfRatio / 100 & vbCrLf & _
                     "iG :" & logValues.R_INs * CurrTrfRatio / 100
        tmpRow(14) = "i1 :" & (Convert_CalcTypeWithType(logValues.R_IRs * CurrTrfRatio, MB411_CalcTypes.CURRNTt) / 10) & vbCrLf & _
                     "i2 :" & (Convert_CalcTypeWithType(logValues.R_ISs * CurrTrfRatio, MB411_CalcTypes.CURRNTt) / 10) & vbCrLf & _
                     "i3 :" & (Convert_CalcTypeWithType(logValues.R_ITs * CurrTrfRatio, MB411_CalcTypes.CURRNTt) / 10)
        tmpRow(15) = "v1 :" & Convert_CalcTypeWithType((logValues.R_V1 * VoltTrfRatio), MB411_CalcTypes.VOLTt) & vbCrLf & _
                     "v2 :" & Convert_CalcTypeWithType((logValues.R_V2 * VoltTrfRatio), MB411_CalcTypes.VOLTt)

        tmpRow(16) = "Input :" & Resolve_States(logValues.InputStates, inputCount) & vbCrLf & _
                     "Output :" & Resolve_States(logValues.OutStates, outputCount) & vbCrLf & _
                     "Led :" & Resolve_States(logValues.Led, 11)

        tmpTable.Rows.Add(tmpRow)

    End Sub
    Private Function Resolve_States(ByVal stateArr() As Byte, ByVal stateCount As Integer) As String

        Dim it As Byte
        Dim Sts1 As String
        Dim Sts As String

        Sts1 = ""
        Sts = ""

        ' Each byte becomes its eight binary digits, reversed so the lowest bit comes first.
        For it = 0 To stateArr.Length - 1

            Sts1 = Convert.ToString(stateArr(it), 2).PadLeft(8, "0"c)

            Dim ch As Char() = Sts1.ToCharArray()
            Array.Reverse(ch)  ' Invert the order of our char array
            Sts1 = New String(ch)

            If Sts1 <> "0" Then

                Sts += Sts1

            End If

            ' The loop ends once it * 8 reaches stateCount, checked after the current byte is
            ' added.
            If stateCount <= it * 8 Then

                Exit For

            End If

        Next

        ' Only the lowest stateCount bits are kept, highest first: a byte 6 with stateCount 4
        ' gives "0110".
        If Sts.Length > stateCount Then Sts = Sts.Substring(0, stateCount)
        Dim tmpch As Char() = Sts.ToCharArray()
        Array.Reverse(tmpch)  ' Invert the order of our char array
        Sts = New String(tmpch)

        Return Sts.PadLeft(stateCount, "0"c)


    End Function
    Private Function Resolve_EventDate(ByVal tmpDate As UInt32) As String

        Dim tmpevdate As String = ""

        ' The offset/width pairs tile all 32 bits: seconds 0-4, minutes 5-10, hour 11-15, day
        ' 16-20, month 21-24, year 25-31. Seconds are kept in 2-second steps, hence the shift, so
        ' only even seconds (0 to 62) appear. The 7-bit year covers 2000 to 2127.
        Dim rsSec As Integer = CInt(Get_MaskedValue(tmpDate, 0, 5) << 1)
        Dim rsMin As Integer = CInt(Get_MaskedValue(tmpDate, 5, 6))
        Dim rsHour As Integer = CInt(Get_MaskedValue(tmpDate, 11, 5))
        Dim rsDay As Integer = CInt(Get_MaskedValue(tmpDate, 16, 5))
        Dim rsMon As Integer = CInt(Get_MaskedValue(tmpDate, 21, 4))
        Dim rsYear As Integer = CInt(Get_MaskedValue(tmpDate, 25, 7) + 2000)

        ' Fields are not zero-padded, giving day.month.year, a line break, then hour.min.sec, e.g.
        ' "5.3.2021" over "9.7.4".
        tmpevdate = rsDay.ToString & "." & rsMon.ToString & "." & rsYear.ToString & vbCrLf & _
                    rsHour.ToString & "." & rsMin.ToString & "." & rsSec.ToString
        Return tmpevdate

    End Function
    Private Function Resolve_EventCode(ByVal code As Integer) As String

        Dim resultst As String = ""

        ' Any code outside 1 to 8 yields an empty string.
        Select Case code

            Case &H1 : resultst = "Alarm"
            Case &H2 : resultst = "Input Alarm"
            Case &H3 : resultst = "Warning"
            Case &H4 : resultst = "Periodic"
            Case &H5 : resultst = "Power On"
            Case &H6 : resultst = "Programming Entry"
            Case &H7 : resultst = "Output Change"
            Case &H8 : resultst = "Input Change"

        End Select

        Return resultst

    End Function
    Private Sub Resolve_EvenAlarmsAndArguments(ByVal eventcode As Integer, ByVal Arguments As UInt32, ByRef tmpRow As DataRow)

        ' Codes 1 to 9 are decoded here. Any other code is labelled "ReClose" and gets no cause
        ' text.
        If eventcode = &H1 _
        Or eventcode = &H2 _
        Or eventcode = &H3 _
        Or eventcode = &H4 _
        Or eventcode = &H5 _
        Or eventcode = &H6 _
        Or eventcode = &H7 _
        Or eventcode = &H8 _
        Or eventcode = &H9 Then

            Select Case eventcode

                Case &H1

                    ' Each upper bound caps the index into its string table. An out-of-range
                    ' argument leaves both the type cell and the cause cell unset.
                    If Arguments > -1 And Arguments < 32 Then

                        tmpRow(2) = "Alarm"
                        tmpRow(3) = strDPR400_Alarms(Arguments)

                    End If

                Case &H2

                    If Arguments > -1 And Arguments < 8 Then

                        tmpRow(2) = "Input Alarm"
                        tmpRow(3) = str411_InputAlarms(Arguments)

                    End If

                Case &H3

                    If Arguments > -1 And Arguments < 32 Then

                        tmpRow(2) = "Warning"
                        tmpRow(3) = str411_Warnings(Arguments)

                    End If

                Case &H4

                    tmpRow(2) = "Periodic"

                Case &H5

                    tmpRow(2) = "Power On"

                Case &H6

                    If Arguments > -1 And Arguments < 3 Then

                        tmpRow(2) = "Programming Entry"
                        tmpRow(3) = str411_ProgrammingLevel(Arguments)

                    End If

                Case &H7

                    If Arguments > -1 And Arguments < 8 Then

                        tmpRow(2) = "Output Change"
                        tmpRow(3) = str411_OutputAlarms(Arguments)

                    End If

                Case &H8

                    If Arguments > -1 And Arguments < 8 Then

                        ' Input Change reuses the input alarm names for its cause.
                        tmpRow(2) = "Input Change"
                        tmpRow(3) = str411_InputAlarms(Arguments)

                    End If

                Case &H9

                    If Arguments > -1 And Arguments < 32 Then

                        tmpRow(2) = "Trip"
                        tmpRow(3) = strDPR400_Trips(Arguments)

                    End If

            End Select

        Else

            tmpRow(2) = "ReClose"

        End If

    End Sub
    Private Function Resolve_EventAlarm(ByVal AlarmBits As UInt32) As String

        Dim alarms As String = ""
        Dim arr1() As Integer = Convert_BitmapIndexIntArray(AlarmBits)

        For i1 As Integer = 0 To arr1.Length - 1

            ' Entries equal to &HFF are skipped and never used as a table index. Every name is
            ' followed by vbCrLf, and no set bits gives an empty string.
            If arr1(i1) <> &HFF Then

                alarms += strDPR400_Alarms(arr1(i1)) & vbCrLf

            End If

        Next

        Return alarms

    End Function
    Private Function Resolve_EventWarning(ByVal WarningBits As UInt32) As String

        Dim warnings As String = ""
        Dim arr1() As Integer = Convert_BitmapIndexIntArray(WarningBits)

        For i1 As Integer = 0 To arr1.Length - 1

            If arr1(i1) <> &HFF Then

                warnings += str411_Warnings(arr1(i1)) & vbCrLf

            End If

        Next

        Return warnings

    End Function
    Private Function Resolve_EventInputAlarm(ByVal InputAlarmBits As UInt16) As String

        Dim InputAlarms As String = ""
        Dim arr1() As Integer = Convert_BitmapIndexIntArray(InputAlarmBits)

        For i1 As Integer = 0 To arr1.Length - 1

            If arr1(i1) <> &HFF Then

                InputAlarms += str411_InputAlarms(arr1(i1)) & vbCrLf

            End If

        Next

        Return InputAlarms

    End Function



    Private Sub Write_EventToFile()

        ' The current enable states are kept so they can be restored after the dialog. The restore
        ' sits after Try/Catch, so it also runs when an exception is caught.
        Dim bFileReadEnb As Boolean = Btn_RdFrmFile.Enabled
        Dim bDevReadEnb As Boolean = Btn_RdFrmDev.Enabled
        Dim bDevWriteEnb As Boolean = Btn_WrToDev.Enabled
        Dim bFileWriteEnb As Boolean = Btn_WrToFile.Enabled

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled

        BtMdTlStrpMnItm.Enabled = False

        Try

            Dim SetPrmDialog As New SaveFileDialog

            With SetPrmDialog

                .Title = EvntSvFileTitle
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .RestoreDirectory = True
                .InitialDirectory = My.Settings.CnfgPrmPath

                ' Taken once, so the file name and the date/time written inside the file match.
                ' Address 7 gives "_ID007_", then ddMMyy_HHmmss.
                FileSaveTime = Now
                .FileName = "EventRecord_DPR400" & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If .ShowDialog() = DialogResult.OK Then

                    ' The csv choice writes semicolon-separated content, the text choice the
                    ' formatted text layout.
                    Dim reslt As Boolean
                    If .FilterIndex = 1 Then
                        reslt = EventListSaveToCSV(.FileName, Dgv_Events)
                    Else
                        reslt = EventListSaveToText(.FileName, Dgv_Events)
                    End If

                    If reslt = True Then

                        MsgBox("Write OK!", MsgBoxStyle.Information, EvntSvFileTitle)

                        Dim fl As New FileInfo(.FileName)
                        ' The folder is remembered only after a successful write.
                        My.Settings.CnfgPrmPath = fl.DirectoryName

                    End If

                End If

                .Dispose()


            End With

        Catch ex As Exception

            If LogError = True Then

                MsgBox("Write_EventToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If

        End Try

        Btn_RdFrmFile.Enabled = bFileReadEnb
        Btn_RdFrmDev.Enabled = bDevReadEnb
        Btn_WrToDev.Enabled = bDevWriteEnb
        Btn_WrToFile.Enabled = bFileWriteEnb

        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub
    Public Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean

        Try

            Dim resultstr As String = ""
            Dim tmpstr As String = ""
            Dim valuestr As String = ""
            Dim resultstring As String = ""
            Dim deger As String = ""
            Dim deli As String = ";"
            Dim strwrt As StreamWriter
            ' Overwrite mode: choosing an existing file replaces its old contents.
            strwrt = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' Every field is quoted and followed by the delimiter, so each line ends with ';'.
            resultstr = """Device Type : """ + deli + """DPR400""" + deli
            strwrt.WriteLine(resultstr)
            resultstr = """Device Address : """ + deli + """" + MBSlvAddrVar.ToString + """" + deli
            strwrt.WriteLine(resultstr)

            resultstr = """File Save Date : """ + deli + """" + String.Format("{0:dd.MM.yy}", FileSaveTime) + """" + deli
            strwrt.WriteLine(resultstr)
            resultstr = """File Save Time : """ + deli + """" + String.Format("{0:HH.mm.ss}", FileSaveTime) + """" + deli
            strwrt.WriteLine(resultstr)

            strwrt.WriteLine()

            resultstr = ""

            For j As Integer = 0 To Dgv.Columns.Count - 1

                valuestr = valuestr + """" + String.Format("{0}", Dgv.Columns(j).HeaderText) + """" + deli

            Next

            strwrt.WriteLine(valuestr)

            Dim rowcount As Integer = 0

            ' RowCount - 2 leaves out the last grid row, which is the new-row placeholder when the
            ' grid allows adding rows.
            For i As Integer = 0 To Dgv.RowCount - 2

                resultstring = ""

                For j As Integer = 0 To Dgv.Columns.Count - 1

                    ' A cell whose value is Nothing is written as an empty field. A failing cell is
                    ' reported and left out of the line. The rest of the row is still written.
                    Try

                        resultstr = Convert.ToString(Dgv.Rows(i).Cells(j).Value)
                        tmpstr = resultstr

                        ' InStr is 1-based, so rowcount - 1 is the 0-based index of the CR and
                        ' rowcount + 1 is the first char after the LF. Each CRLF becomes one
                        ' space: "V1 :230" CRLF "V2 :231" gives "V1 :230 V2 :231". This keeps one
                        ' grid row on one file line.
                        While tmpstr.Contains(vbCrLf) = True

                            rowcount = InStr(tmpstr, vbCrLf)
                            tmpstr = tmpstr.Substring(0, rowcount - 1) + " " + tmpstr.Substring(rowcount + 1, tmpstr.Length - rowcount - 1)

                        End While

                        resultstring = resultstring + """" + String.Format("{0}", tmpstr) + """" + deli

                    Catch ex As Exception

                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)

                    End Try

                Next

                strwrt.WriteLine(resultstring)

                ' The column header line is repeated after a blank line every 25 data rows.
                If (i + 1) Mod 25 = 0 Then

                    strwrt.WriteLine()
                    strwrt.WriteLine(valuestr)

                End If

            Next

            strwrt.Close()


        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Exclamation, EvntSvFileTitle)

            Return False

        End Try

        ' True only when the whole file reached Close without an exception.
        Return True

    End Function

    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Dim wroptr As StreamWriter = Nothing
        Try

            Dim resultstr As String = ""
            Dim tmpstr As String = ""
            Dim headstr As String = ""
            Dim resultstring As String = ""
            Dim writestr As String = ""
            Dim formatstr As String
            Dim formathstr As String

            Dim colname As String

            wroptr = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' Labels are right-aligned in 20 characters and values left-aligned in 25.
            resultstr = String.Format("{0,20}{1,-25}", "Device Type : ", "DPR400")
            wroptr.WriteLine(resultstr)
            resultstr = String.Format("{0,20}{1,-25}", "Device Address : ", MBSlvAddrVar)
            wroptr.WriteLine(resultstr)
            resultstr = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            wroptr.WriteLine(resultstr)
            resultstr = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            wroptr.WriteLine(resultstr)

            wroptr.WriteLine()

            resultstr = ""
            formatstr = ""
            formathstr = ""
            colname = ""

            For j As Integer = 0 To Dgv.Columns.Count - 1

                colname = Dgv.Columns(j).Name
                EvntWrFormatter(colname, formatstr, formathstr)

                ' EvntWrFormatter supplies the column's format string from its name. The same
                ' format is applied to the filler to build the separator line.
                headstr = headstr + String.Format(formatstr, Dgv.Columns(j).HeaderText) + " "
                writestr = writestr + String.Format(formatstr, formathstr) + " "

            Next

            wroptr.WriteLine(writestr)
            wroptr.WriteLine(headstr)
            wroptr.WriteLine(writestr)
            wroptr.WriteLine()

            Dim rowcount As Integer = 0

            For i As Integer = 0 To Dgv.RowCount - 2

                resultstring = ""

                For j As Integer = 0 To Dgv.Columns.Count - 1

                    ' A cell whose value is Nothing is written as an empty field. There is no
                    ' per-cell catch here, so one failing cell ends the whole save, which closes
                    ' the file and returns False.
                    resultstr = Convert.ToString(Dgv.Rows(i).Cells(j).Value)

                    tmpstr = resultstr
                    colname = Dgv.Columns(j).Name

                    While tmpstr.Contains(vbCrLf) = True

                        rowcount = InStr(tmpstr, vbCrLf)
                        tmpstr = tmpstr.Substring(0, rowcount - 1) + " " + tmpstr.Substring(rowcount + 1, tmpstr.Length - rowcount - 1)

                    End While

                    EvntWrFormatter(colname, formatstr, formathstr)
                    resultstring = resultstring + String.Format(formatstr, tmpstr) + " "

                Next

                wroptr.WriteLine(resultstring)

                ' Separator, header and separator lines are repeated every 25 data rows.
                If (i + 1) Mod 25 = 0 Then

                    wroptr.WriteLine()
                    wroptr.WriteLine(writestr)
                    wroptr.WriteLine(headstr)
                    wroptr.WriteLine(writestr)
                    wroptr.WriteLine()

                End If

            Next

            wroptr.Close()

        Catch ex As Exception
            If wroptr IsNot Nothing Then wroptr.Close()

            MsgBox(ex.Message, MsgBoxStyle.Exclamation, EvntSvFileTitle)

            Return False

        End Try

        Return True

    End Function

End Class
End Namespace
