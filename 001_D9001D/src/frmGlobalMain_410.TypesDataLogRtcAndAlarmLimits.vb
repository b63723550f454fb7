Namespace D9001D
Partial Public Class frmGlobalMain_410
    Inherits System.Windows.Forms.Form

#Region "private variables and classes"


    'Those variables are used to handle the reading of the flashLog

    'list to record flash log data 
    'this value is also used in writeData but is read here before

    'Class to handle counters
    Private Class Counters
        Public kWh1_Import As UInt32
        Public kWh1_Export As UInt32
        Public kVArh1_Inductive As UInt32
        Public kVArh1_Capacitive As UInt32
        Public Hours_Mains As UInt32
        Public kWh2_Import As UInt32
        Public kWh2_Export As UInt32
        Public kVArh2_Inductiv As UInt32
        Public kVArh2_Capacitive As UInt32
        Public Hours_Genset As UInt32
        Public Hours_Fan As UInt32
        Public T1_kWh As UInt32
        Public T2_kWh As UInt32
        Public T3_kWh As UInt32
        Public T4_kWh As UInt32
        Public T5_kWh As UInt32
        Public T6_kWh As UInt32
        Public T7_kWh As UInt32
        Public T8_kWh As UInt32
        Public Daily_kWh As UInt32
        Public Daily_kVArhI As UInt32
        Public Daily_kVArhC As UInt32
        Public InputCounters As UInt32()
        Public Demand_I As UInt32
        Public Demand_I2 As UInt32
        Public Demand_I3 As UInt32
        Public Demand_Io As UInt32
        Public Demand_kW As UInt32
        Public Demand_kVAr As UInt32
        Public Min_V1 As UInt32
        Public Min_V2 As UInt32
        Public Min_V3 As UInt32
        Public Min_U12 As UInt32
        Public Min_U23 As UInt32
        Public Min_U32 As UInt32
        Public Min_I1 As UInt32
        Public Min_I2 As UInt32
        Public Min_I3 As UInt32
        Public Min_Io As UInt32
        Public Min_Frq As UInt32
        Public Min_kW_Im As UInt32
        Public Min_kW_Ex As UInt32
        Public Min_kVAr_Ind As UInt32
        Public Min_kVAr_Cap As UInt32
        Public Max_V1 As UInt32
        Public Max_V2 As UInt32
        Public Max_V3 As UInt32
        Public Max_U12 As UInt32
        Public Max_U23 As UInt32
        Public Max_U32 As UInt32
        Public Max_I1 As UInt32
        Public Max_I2 As UInt32
        Public Max_I3 As UInt32
        Public Max_Io As UInt32
        Public Max_Frq As UInt32
        Public Max_kW_Im As UInt32
        Public Max_kW_Ex As UInt32
        Public Max_kVAr_Ind As UInt32
        Public Max_kVAr_Cap As UInt32


        Public Sub New()
            ' Upper bound 1 gives two input counters.
            InputCounters = New UInt32(1) {}
        End Sub
    End Class

    'Class/structure to handle Calculated variables
    Private Structure Calculations
        Public V_R_rms As UInt32
        Public V_S_rms As UInt32
        Public V_T_rms As UInt32
        Public V_RS_rms As UInt32
        Public V_ST_rms As UInt32
        Public V_TR_rms As UInt32
        Public I_R_rms As UInt32
        Public I_S_rms As UInt32
        Public I_T_rms As UInt32
        Public I_NM_rms As UInt32
        Public P_R As Int32
        Public P_S As Int32
        Public P_T As Int32
        Public MainTotalP As Int32
        Public Q_R As Int32
        Public Q_S As Int32
        Public Q_T As Int32
        Public MainTotalQ As Int32
        Public S_R As UInt32
        Public S_S As UInt32
        Public S_T As UInt32
        Public MainTotalS As UInt32
        Public CosR As Int16
        Public CosS As Int16
        Public CosT As Int16
        Public MainTotalCos As Int16
        Public MainFreq As UInt16
    End Structure

    'This structure is used to save record
    Private Structure EventLog


        Public RecordTime As UInt32     'recordTime (can be a date or just seconds)
        Public Evnt As Byte         'Event type (can be a Alarm)
        Public Arg As Byte          'something in relation with type, if alarm, alarm status
        Public InputStates As Byte()  'input state at the time of event or Alarm
        Public OutStates As Byte() 'output state at the time of event or Alarm
        Public AlarmBits As UInt32
        Public R_V1 As UInt16       'Voltage 1
        Public R_V2 As UInt16       'Voltage 2
        Public R_V3 As UInt16       'Voltage 3
        Public R_U12 As UInt16      'Voltage 12 
        Public R_U23 As UInt16      'Voltage 23
        Public R_U31 As UInt16      'Voltage 31
        Public R_I1 As UInt16       'current1
        Public R_I2 As UInt16       'current2
        Public R_I3 As UInt16       'current3
        Public R_Freq As UInt16     'Frequency
        Public R_TotP As Int16      'Total Active Power
        Public R_TotQ As Int16      'Total reactive power
        Public R_TotS As UInt16     'Total apparent power
        Public R_Cos As Int16      'cos phi X 100
        Public R_THD As Byte()    'THDs
        Public R_State As Byte
        Public R_Status As Byte
        Public R_Reserved As Byte()
        Public R_CRC As Byte        'only one byte of crc
        ''' <summary>
        ''' The InitState argument is not used; calling this constructor is what allocates the
        ''' arrays, which a plain New EventLog would leave as Nothing. The upper bounds give 3, 3, 9
        ''' and 8 bytes. With the scalar fields, a record adds up to 64 bytes, the 32 registers read
        ''' per record.
        ''' </summary>
        Public Sub New(ByVal InitState As Integer)
            InputStates = New Byte(2) {}
            OutStates = New Byte(2) {}
            R_THD = New Byte(8) {}
            R_Reserved = New Byte(7) {}
        End Sub
    End Structure

    'Class to handle to creat and save a list of jobs to do
    Private Class JobToDo
        Public ID As Integer
        Public RunCount As Integer
        Public RunAlways As Boolean
        Public RemoveFlag As Boolean
    End Class

#End Region


#Region "General Procedures"

    Private Sub Read_FlashDataLogFromDevice()
        ' After this call only the two data log buttons are enabled again on success, and only the
        ' read log button after a failure or an exception; the other read and write buttons stay disabled.
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        Try

            Dim NumberOfRecordToRead As Integer
            Dim RegError As Integer
            Dim EventLogStartAddress As UInt16 = 21158
            'For software release > 5 we use a new improved datalogger
            If getSwVersion() < 5 Then
                ' Software versions below 5 take this count; version 5 and above use the larger
                ' one.
                NumberOfRecordToRead = 16384 '256 Events per block * 64 blocks of flash memory = 16384
            Else
                NumberOfRecordToRead = 63488   '256 Events per block * 248 blocks of TE flash memory
            End If

            'clear the reading byte frame array
            Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
            'set address and nbr to read 
            MBVariable.SetMBVars(EventLogStartAddress, 1, 1)
            'read it
            RegError = MBVariable.Glb_ReadHoldingRegister()

            SetPrgrssBrVal(True, 32, NumberOfRecordToRead, 1, 0)
            TlStrpPrgrssBr.Size = New System.Drawing.Size(300, 20)

            ' Only a return of 1 counts as success. On any other result Records keeps its previous
            ' content and only the read log button is enabled again.
            If RegError = 1 Then

                ' The first register read from 21158 becomes EventIndexPointer, which writeData
                ' uses later.
                EventIndexPointer = MBVariable.MBRdRegBuf(0)
                'clear our list of record
                Records.Clear()

                ' The loop runs from 0 to NumberOfRecordToRead - 1, one pass per record. Each pass
                ' writes the record index to register 16402 before reading 32
                ' registers at &H1000, so the pointer write must stay first.
                For counter As Integer = 0 To NumberOfRecordToRead - 1

                    'Load Reading pointer
                    MBVariable.MBRegisterDataVar = counter
                    MBVariable.SetMBVars(16402, 1, 1)
                    ' The status label changes only every 100 records and on the last one.
                    If counter Mod 100 = 0 Or counter = NumberOfRecordToRead - 1 Then
                        TlStrp_ReadState.Text = "Log Read Started-blck:" & counter
                    End If

                    'Write Reading pointer
                    RegError = MBVariable.Glb_WriteSingleRegister()
                    ' A failed pointer write or record read skips that record without retry.
                    ' Records can then hold fewer entries than passes, and list positions no
                    ' longer match record indices.
                    If RegError = 1 Then

                        'clear the reading byte frame array
                        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
                        'set address and nbr of byte to read

                        MBVariable.SetMBVars(&H1000, 32, 1)

                        'read record
                        RegError = MBVariable.Glb_ReadHoldingRegister()
                        If RegError = 1 Then
                            'convert it to event
                            'create the event
                            Dim log_evt As New EventLog(1)

                            Resolve_EventLogRawData(log_evt, MBVariable.MBRdRegBuf)

                            ' Add stores a copy of the structure, so anything written into log_evt
                            ' has to happen before this line.
                            Records.Add(log_evt)

                        End If

                    End If


                Next

                ' The read takes many passes; if the form was closed meanwhile, its controls are
                ' not touched.
                If Not Me.IsDisposed Then

                    SetPrgrssBrVal(False, 64, EventLogStartAddress, 1, 0)

                    ' This passes the last requested record index, not Records.Count - 1.
                    LoadDataLog(NumberOfRecordToRead - 1)
                    Btn_ReadDataLogFromDevice.Enabled = True
                    Btn_WriteDataLogToFile.Enabled = True

                    TlStrp_ReadState.Text = "Log Read Finished"
                End If

            ElseIf Not Me.IsDisposed Then
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                Btn_ReadDataLogFromDevice.Enabled = True
                TlStrp_ReadState.Text = "Log Read Fail"
            End If

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_410/Read_FlashDataLogFromDevice() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            Btn_ReadDataLogFromDevice.Enabled = True
        End Try

    End Sub

    Private Sub WriteRTCtoDevice()
        Try
            ' The tab control and buttons are unlocked again after the Try block on every path,
            ' including errors.
            Main_TabLeft.Enabled = False
            Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
            Dim Regrd As Integer = UnLockDevCnfgRdPassWord()
            ' The clock frame is built even when the unlock fails; it is only sent when Regrd is
            ' 1.
            ConvBytesToInt(SetRTCtoDevice())
            If (Regrd = 1) Then

                ' Seven registers at &H2000 hold the 14 bytes built by SetRTCtoDevice, one
                ' register per date field.
                MBVariable.SetMBVars(&H2000, 7, 1)
                SetPrgrssBrVal(True, 7, 1, 1, 0)
                TlStrp_ReadState.Text = "RTC Write Started"
                ReadSequenceSuccesfullyDone = False
                Regrd = MBVariable.Glb_WriteMultiRegister()
                If Regrd = 1 Then

                    TlStrp_ReadState.Text = "RTC Write Successfull"
                    If Not Me.IsDisposed Then
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                    End If
                Else
                    TlStrp_ReadState.Text = "RTC Write Fail"
                    If Not Me.IsDisposed Then
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                    End If
                End If
            End If
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_410/WriteRTCtoDevice() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End If
        End Try
        Main_TabLeft.Enabled = True
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    End Sub


    Private Function SetRTCtoDevice() As Byte()
        ' 14 bytes hold seven fields of two bytes each.
        Dim bytTmp As Byte() = New Byte(13) {}  'global ByteFrame Containers

        Try
            Dim iDateTimeVal(6) As Integer

            Dim TmNow As DateTime = Now
            iDateTimeVal(0) = TmNow.Year
            iDateTimeVal(1) = TmNow.Month
            iDateTimeVal(2) = TmNow.Day
            ' DayOfWeek converts to 0 for Sunday through 6 for Saturday.
            iDateTimeVal(3) = TmNow.DayOfWeek
            iDateTimeVal(4) = TmNow.Hour
            iDateTimeVal(5) = TmNow.Minute
            iDateTimeVal(6) = TmNow.Second

            Dim bByte() As Byte
            ' Field i fills bytes 2i and 2i+1; for example Second, index 6, lands in bytes 12 and
            ' 13.
            For iCnt As Integer = 0 To iDateTimeVal.Length - 1
                bByte = IntToByte(iDateTimeVal(iCnt))
                bytTmp((iCnt * 2) + 0) = bByte(0)
                bytTmp((iCnt * 2) + 1) = bByte(1)
            Next

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_410/SetRTCtoDevice() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        ' After an exception the bytes not yet filled stay zero.
        Return bytTmp

    End Function

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Cleared before the form is disposed and the application exits.
        MBVariable.AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub

    Private Function GetAllButtonsCurrentsState() As Boolean()
        ' Upper bound 7 gives eight entries but only six are set; entries 6 and 7 are always
        ' False.
        Dim TmpArray(7) As Boolean
        Try
            TmpArray(0) = Btn_RdFrmDev.Enabled
            TmpArray(1) = Btn_RdFrmFile.Enabled
            TmpArray(2) = Btn_WrToDev.Enabled
            TmpArray(3) = Btn_WrToFile.Enabled
            TmpArray(4) = Btn_ReadDataLogFromDevice.Enabled
            TmpArray(5) = Btn_WriteDataLogToFile.Enabled
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_410/GetAllButtonsCurrentsState() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        Return TmpArray

    End Function


    'Function to parse and get the current limit and value to display after 
    Private Function GetVoltAlarmLimitsAndValue(ByVal voltTrfRatio As Integer, ByVal valComponent As Integer) As Integer()
        Dim arraytoReturn As Integer() = New Integer(1) {}
        Try

            ' A ratio above 999 counts as a transformer. Element 0 is the limit and element 1 the
            ' displayed value; ratio 2000 with value 230 gives 2000 * 230 / 100 = 4600.
            If voltTrfRatio > 999 Then
                'case there is a transformer
                arraytoReturn(0) = 500000
                ' The product is Integer arithmetic; if it overflows, the exception is caught
                ' without a message and the array returns 500000 and 0.
                arraytoReturn(1) = CInt(voltTrfRatio * valComponent / 100)
            Else
                arraytoReturn(0) = 65500
                arraytoReturn(1) = valComponent
            End If


        Catch ex As Exception
            If (False) Then
                MessageBox.Show("frmGlobalMain_410/GetVoltAlarmLimitsAndValue()-->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        Return arraytoReturn
    End Function

    'Function to parse and get the current limit and value to display after 
    Private Function GetkWAlarmLimitsAndValue(ByVal voltTrfRatio As Integer, ByVal valComponent As Integer, ByVal compRegMaxValue As Integer) As Integer()
        Dim arraytoReturn As Integer() = New Integer(1) {}
        Try
            ' Limit and value are scaled the same way; ratio 1500 with a register maximum of 65535
            ' gives 1500 * 65535 / 100 = 983025.
            If voltTrfRatio > 999 Then
                'case there is a transformer
                arraytoReturn(0) = CInt(voltTrfRatio * compRegMaxValue / 100)
                arraytoReturn(1) = CInt(voltTrfRatio * valComponent / 100)
            Else
                'case not transformer
                arraytoReturn(0) = compRegMaxValue
                arraytoReturn(1) = valComponent
            End If


        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_410/GetkWAlarmLimitsAndValue()-->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        Return arraytoReturn
    End Function

    'Function to convert the measured value to a loadable value in the devicec 
    Private Function GetAlarmsCompRegValue(ByVal voltTrfRatio As Integer, ByVal valComponent As Integer) As Integer
        Dim compValueTmp As Integer = 0
        Try
            ' This reverses the display scaling: ratio 2000 and 4600 give 4600 * 100 / 2000 = 230.
            ' CInt rounds halves to even, so 4610 gives 230.5 and becomes 230. A valComponent
            ' above 21474836 overflows the multiply, and the method then returns 0.
            If voltTrfRatio > 999 Then
                'case there is a transformer
                compValueTmp = valComponent * 100
                compValueTmp = CInt(compValueTmp / voltTrfRatio)

                Return compValueTmp
            Else
                Return valComponent
            End If

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_410/GetAlarmsCompRegValue() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        Return 0
    End Function

    'Function to convert the measured value to a loadable value in the device 
    Private Function GetkWAlarmsCompRegValue(ByVal voltTrfRatio As Integer, ByVal valComponent As Integer) As Integer
        Dim compValueTmp As Integer = 0
        Try
            ' The math matches GetAlarmsCompRegValue; ratio 1000 and 983 give 98300 / 1000 = 98.3,
            ' stored as 98. Ratios up to 999 pass the value through unchanged.
            If voltTrfRatio > 999 Then
                'case there is a transformer
                compValueTmp = valComponent * 100
                compValueTmp = CInt(compValueTmp / voltTrfRatio)

                Return compValueTmp
            Else
                Return valComponent
            End If

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_410/GetkWAlarmsCompRegValue() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        Return 0
    End Function

    'This function set alarm's values and valComponents depending on the voltage transformer ratio
    'this because when a transformer ratio is used, we have to set the maximum value accordingly
    Private Sub SetAlarmsLimitsAndValue()
        Try

            MessageBox.Show("Run SetAlarmsLimitsAndValue()")

        Catch ex As Exception
            If (False) Then
                MessageBox.Show("frmGlobalMain_410/SetAlarmsLimitsAndValue() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    'This function get Values of dynamic components like internal setting points combo control
    'the value return is form user selection and not from device.
    Private Function GetDynamicCompCCntrlValue(ByVal compName As String) As Integer
        Try
            Dim myCtrl As New DK_MultiControls.DK_ComboControl

            ' Only controls exactly eight levels below the form are compared; a control at any
            ' other depth is not found. If nothing matches, or the match is not a DK_ComboControl,
            ' the function returns 0.
            For Each ctrl1 As Control In Me.Controls
                For Each ctrl2 As Control In ctrl1.Controls
                    For Each ctrl3 As Control In ctrl2.Controls
                        For Each ctrl4 As Control In ctrl3.Controls
                            For Each ctrl5 As Control In ctrl4.Controls
                                For Each ctrl6 As Control In ctrl5.Controls
                                    For Each ctrl7 As Control In ctrl6.Controls
                                        For Each ctrl8 As Control In ctrl7.Controls
                                            If ctrl8.Name = compName Then
                                                myCtrl = CType(ctrl8, DK_MultiControls.DK_ComboControl)
                                                Return myCtrl.ReadValue
                                            End If
                                        Next
                                    Next
                                Next
                            Next
                        Next
                    Next
                Next
            Next


        Catch ex As Exception
            If (False) Then
                MessageBox.Show("frmGlobalMain_410/GetDynamicCompValue()-->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Function

#End Region

    Private Sub Btn_WriteDataLogToFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_WriteDataLogToFile.Click
        ' The timer state is saved and restored, but the four buttons are set to enabled
        ' afterwards whatever they were before.
        Dim ScadaState As Boolean = Tmr_Scada.Enabled

        'disableScada
        Tmr_Scada.Enabled = False
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_RdFrmFile.Enabled = False
        Btn_WrToFile.Enabled = False

        Write_FlashDataLogToFile()

        'enableScada
        Tmr_Scada.Enabled = ScadaState
        Btn_RdFrmDev.Enabled = True
        Btn_WrToDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_WrToFile.Enabled = True
    End Sub

    'This enumeration is to set the state of the different buttons to avoid action conflict
    Private Enum ReadWriteButtonsState
        ReadAvaible
        WriteAvaible
        JustRead
        JustWrite
        AllAvaible
        AllDisable
    End Enum

    Public Enum LogType
        EventLog
        DataLog
    End Enum

    ''' <summary>
    ''' Starting at 1 leaves 0, the Integer default, matching no job.
    ''' </summary>
    Private Enum Jobs 'This was added to the original code and start from a value of 1 to replace ScadaStep
        ReadScadaValues = 1
        ReadScopeAndTHD = 2
        ReadEvents = 3
        ReadIONamesUpdate = 4
        ReadFlashDataLog = 5
        WriteEvent = 6
        WriteFlashDataLog = 7
    End Enum

    Private Sub UploadLogoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLogoToolStripMenuItem.Click
    End Sub


End Class
End Namespace
