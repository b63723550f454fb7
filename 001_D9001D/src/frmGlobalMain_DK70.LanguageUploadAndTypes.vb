' Loads a binary language file into a 16384-word buffer and writes that buffer to a connected
' device in eight sectors. ReadLngFromFile asks the user for a file and passes it to
' LanguagesLoadToLang, which checks the file's length and checksum before filling LngWriteBufTmp
' and PrmTypInfo. WriteLngToDevice later reads LngWriteBufTmp, sends it 2048 words at a time
' through the shared MBWrRegBuf, then polls a status register through CheckIAP_Status until each
' sector is confirmed. Both paths save the enabled state of the read/write buttons, disable them
' during the work and restore them at the end. Data types used elsewhere in the form are declared
' at the end.
Imports System.IO.Ports
Imports System.IO
Imports System.Math
Imports System.Threading

Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class frmGlobalMain_DK70
    Inherits Form

#Region "Load Languages Configuration File"

    ''' <summary>
    ''' Returns rdFromFileOK unchanged unless a file is chosen and passes LanguagesLoadToLang, in
    ''' which case it returns True.
    ''' </summary>
    Private Function ReadLngFromFile(ByVal rdFromFileOK As Boolean) As Boolean
        '**************************************************************
        ' Purpose: This function opens a Language File and
        '        :  then reads it into LngWriteBufTmp.
        ' Inputs: rdFromFileOK -> Initial result value.
        ' Output: True if the file was read successfully.

        '**************************************************************

        Dim OpenFileDialogLang As OpenFileDialog
        Dim SelectedFile As FileInfo
        ' The buttons and menu item are disabled so no other transfer can start while the dialog
        ' is open. Their earlier states are saved and restored at the end of the function.
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim Btn_RdFrmDevSts As Boolean
        Dim Btn_WrToDevSts As Boolean
        Dim Btn_WrToFileSts As Boolean

        Btn_RdFrmDevSts = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDevSts = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Btn_WrToFileSts = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        Try
            OpenFileDialogLang = New OpenFileDialog
            With OpenFileDialogLang
                .Title = languageDict.Item("ParametersLoadFromFile")
                .Filter = "Language File (*.lang)|*.lang"
                .AddExtension = True
                .FilterIndex = 1
                .RestoreDirectory = True
                ' Starts in the folder of the last file chosen, which the code below updates.
                .InitialDirectory = LangFilePathStr
                FileSaveTime = Now()
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim tmpBool As Boolean
                    ' On a False result LngWriteBufTmp keeps its earlier contents, because
                    ' LanguagesLoadToLang copies into it only after the checksum matches.
                    tmpBool = LanguagesLoadToLang(.FileName, LngWriteBufTmp)
                    If tmpBool = True Then
                        TlStrp_ReadState.Text = languageDict.Item("LngReadFromFileOK")
                        rdFromFileOK = True
                    End If
                    ' Runs whether the load succeeded or not, so the folder is remembered even for
                    ' a rejected file. It is also saved to My.Settings for the next session.
                    SelectedFile = New System.IO.FileInfo(.FileName)
                    LangFilePathStr = SelectedFile.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If
            End With
        Catch ex As Exception
            ' Dummy is False (0 converts to False), so no message is shown and the exception ends
            ' the Try quietly. The restore code below still runs.
            Dim Dummy As Boolean
            Dummy = 0
            If Dummy = True Then
                MessageBox.Show("ReadLngFromFile() --> " & vbCrLf & ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        ' Btn_RdFrmFile is set to True directly rather than to a saved state. The other buttons go
        ' back to what they were before the call.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = Btn_RdFrmDevSts
        Btn_WrToDev.Enabled = Btn_WrToDevSts
        Btn_WrToFile.Enabled = Btn_WrToFileSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
        Return rdFromFileOK
    End Function

    ''' <summary>
    ''' The file must be exactly 3 header words, then 16384 data words, then a 32-bit checksum.
    ''' DataBuf must hold at least 16384 elements for the Array.Copy below. Returns True only when
    ''' the length and checksum both match.
    ''' </summary>
    Public Function LanguagesLoadToLang(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        '************************************************************************************
        ' Purpose: This sub open  the Language File and save it to LngWriteBuf
        ' Inputs: FileName[,] and DataBuf[,]
        ' Outputs: None.
        '************************************************************************************
        Dim CnfgPrmLoadFromPath As Boolean = False
        Try
            Using tmpFS As New FileStream(filename, FileMode.Open, FileAccess.Read)
            Using tmpBR As New BinaryReader(tmpFS)
            Dim tmpI, TmpUs, tmpCS As Integer
            Dim tmpBuf As UInt16
            Dim tmpData(16383) As UInt16
            tmpI = 0
            tmpBuf = 0
            tmpCS = 0
            ' 32778 bytes = 3 header words (6 bytes) + 16384 data words (32768 bytes) + 4 checksum
            ' bytes. Any other size is rejected before reading.
            If tmpFS.Length = 32778 Then
                'type of Cnfg
                tmpI = 0
                ' The three header words go straight into PrmTypInfo before the checksum is
                ' verified. They are counted in the checksum, and every failure path clears
                ' PrmTypInfo again.
                Do While tmpI <= 2
                    tmpBuf = tmpBR.ReadUInt16
                    tmpCS = tmpCS + tmpBuf
                    PrmTypInfo(tmpI) = tmpBuf
                    tmpI += 1
                Loop
                TmpUs = 0
                Do While TmpUs <= 16383
                    tmpBuf = tmpBR.ReadUInt16
                    tmpCS = tmpCS + tmpBuf
                    ' The words are kept in tmpData and copied to DataBuf only when the checksum
                    ' matches, so on a mismatch DataBuf keeps its previous contents.
                    tmpData(TmpUs) = tmpBuf
                    TmpUs += 1
                Loop
                ' tmpCS cannot overflow an Integer: at most 16387 × 65535 = 1,073,922,045, which
                ' is below 2^31. "And -1" therefore leaves it unchanged before it is compared with
                ' the trailing UInt32, which BinaryReader reads little-endian.
                If tmpBR.ReadUInt32 = CType((tmpCS And -1), UInt32) Then
                    Array.Copy(tmpData, DataBuf, 16384)
                    CnfgPrmLoadFromPath = True
                Else
                    CnfgPrmLoadFromPath = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict.Item("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                CnfgPrmLoadFromPath = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict.Item("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If
            tmpBR.Close()
            tmpFS.Close()
            End Using
            End Using
        Catch ex As Exception
            ' Any open or read error, such as a missing or locked file, shows the exception text,
            ' clears PrmTypInfo and returns False without touching DataBuf.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            Return False
        End Try

        Return CnfgPrmLoadFromPath
    End Function

#End Region


#Region "Write to Device Procedure"

    ''' <summary>
    ''' Sends LngWriteBufTmp to the device sector by sector. Each sector needs a multi-register
    ''' write, a single-register command and a status poll that confirms it. Failures that can be
    ''' retried are counted in j, and some result codes end the transfer at once.
    ''' </summary>
    Private Sub WriteLngToDevice()
        '******************************************************
        ' Purpose: This sub writes the language buffer to device.
        ' Inputs: None.
        ' Output: None.
        '
        '******************************************************
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Dim Btn_WrToDevSts As Boolean
        Dim Btn_RdFrmDevSts As Boolean
        Dim Btn_WrToFileSts As Boolean
        Dim Btn_RdFrmFileSts As Boolean
        '................................................................
        Btn_WrToDevSts = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Btn_RdFrmDevSts = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Btn_WrToFileSts = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFileSts = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False
        ' These menus are disabled during the transfer and set back to True at the end, whatever
        ' state they had before.
        FileToolStripMenuItem.Enabled = False
        ToolsToolStripMenuItem.Enabled = False
        HelpToolStripMenuItem.Enabled = False
        Dim i As Integer
        Dim j As Integer
        Dim k As Short
        Dim tempByte As Byte
        Dim tmpErrCode As String
        i = 0
        Try
            ' When not connected, nothing is sent; only the status label changes, and the buttons
            ' are still restored below.
            If ConnectStatus = True Then

                Dim Sector As Integer                  ' Number of Sector : 0 to 7

                j = 0
                Sector = 0
                Call SetPrgrssBrVal(True, 64, 32, 17, 1)
                ' Sector only moves forward when CheckIAP_Status confirms the current sector.
                ' Every other outcome either repeats the same sector on the next pass or jumps to
                ' GoSkp.
                Do While Sector < 8
                    'Transfer Lng Write Buffer to MBWrRegBuf'---------------------------------------------------'    
                    For i = 0 To 2047
                        ' Sector s covers buffer words 2048*s to 2048*s+2047. For example, sector
                        ' 3 copies words 6144–8191. The largest index, 16383, fits in a Short.
                        k = CShort(i + (2048 * Sector))
                        MBWrRegBuf(i) = LngWriteBufTmp(k)
                    Next
                    ' Lets the form repaint between sectors, since the whole transfer runs on the
                    ' UI thread.
                    Application.DoEvents()

                    Call SetMBVars(&HC00US, 64, 32)
                    TlStrp_ReadState.Text = languageDict.Item("Processing") & "..."

                    'Write Lng File To Flash '--------------------------------------------------------------'    
                    tempByte = Glb_WriteMultiRegister()
                    If (tempByte > 0) Then
                        Select Case tempByte
                            Case 0
                                MessageBox.Show(languageDict.Item("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK)
                            Case 1
                                'Start Write Operator
                                MBRegisterDataVar = 4 + Sector
                                Call SetMBVars(&H2006, 1, 1)
                                If (Glb_WriteSingleRegister() = 1) Then
                                    TlStrp_ReadState.Text = languageDict.Item("LngEditorMsg3") & " : " & Sector.ToString()
                                    ' Waits about 400 ms, keeping the UI responsive, before the
                                    ' device status is read.
                                    GUI_Wait(400)
                                    If (CheckIAP_Status(Sector + 4)) Then
                                        TlStrp_ReadState.Text = languageDict.Item("LngEditorMsg4") & " :  " & Sector.ToString
                                        Sector = Sector + 1
                                        ' The completion text appears only after sector 7 is
                                        ' confirmed, which is also when the loop ends.
                                        If Sector = 8 Then
                                            TlStrp_ReadState.Text = languageDict.Item("LngWrToDevOK")
                                        End If
                                    Else
                                        ' j is not reset when a sector succeeds, so it counts
                                        ' failed attempts over the whole transfer; the sixth
                                        ' failure ends it.
                                        j = j + 1
                                        If (j > 5) Then
                                            TlStrp_ReadState.Text = languageDict.Item("LngEditorMsg5") & " " & j.ToString & " " & languageDict.Item("LngEditorMsg6")
                                            GoTo GoSkp
                                        End If
                                    End If
                                Else
                                    ' A failed single-register write counts against the same j as
                                    ' a failed status check.
                                    j = j + 1
                                    If (j > 5) Then
                                        TlStrp_ReadState.Text = languageDict.Item("LngEditorMsg5") & " " & j.ToString & " " & languageDict.Item("LngEditorMsg6")
                                        GoTo GoSkp
                                    End If
                                End If
                            ' Codes 2, 3 and 255 end the transfer at once with a message and no
                            ' retry. Code 2 adds the error text from MBErrCode for the last
                            ' function error code.
                            Case 2
                                TlStrp_ReadState.Text = languageDict.Item("LngEditorMsg7")
                                tmpErrCode = languageDict.Item("LngEditorMsg7") & " : " & MBErrCode(MBHandFunction.MBFuncErrCode)
                                MessageBox.Show(tmpErrCode, "Rainbow Plus", MessageBoxButtons.OK)
                                GoTo GoSkp
                            Case 3
                                TlStrp_ReadState.Text = languageDict.Item("LngEditorMsg8")
                                MessageBox.Show(languageDict.Item("LngEditorMsg8"), "Rainbow Plus", MessageBoxButtons.OK)
                                GoTo GoSkp
                            Case 255
                                TlStrp_ReadState.Text = languageDict.Item("LngEditorMsg9")
                                MessageBox.Show(languageDict.Item("LngEditorMsg9"), "Rainbow Plus", MessageBoxButtons.OK)
                                GoTo GoSkp
                            Case Else
                                ' Any other nonzero code is treated as a retryable failure for the
                                ' current sector.
                                j = j + 1
                                If (j > 5) Then
                                    TlStrp_ReadState.Text = languageDict.Item("LngEditorMsg5") & " " & j.ToString & " " & languageDict.Item("LngEditorMsg6")
                                    GoTo GoSkp
                                End If
                        End Select
                    Else
                        j = j + 1
                        If (j > 5) Then
                            TlStrp_ReadState.Text = languageDict.Item("LngEditorMsg5") & " " & j.ToString & " " & languageDict.Item("LngEditorMsg6")
                            GoTo GoSkp
                        End If
                    End If
                Loop
' Reached after all eight sectors or after an abort. Either way the progress bar is reset.
GoSkp:
                Call SetPrgrssBrVal(False, 64, 32, 1, 0)
            Else  'end if connect= true  
                TlStrpLbl1_DataSts.Text = languageDict.Item("Pleasechecktheconnection!")
            End If
        Catch ex As Exception
            ' dummy is True, so the exception message is always shown here, unlike in
            ' ReadLngFromFile.
            Dim dummy As Boolean
            dummy = True
            If dummy = True Then
                MsgBox("WriteLngToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Call SetPrgrssBrVal(False, 64, 32, 1, 0)
        End Try
        FileToolStripMenuItem.Enabled = True
        ToolsToolStripMenuItem.Enabled = True
        HelpToolStripMenuItem.Enabled = True
        Btn_WrToDev.Enabled = Btn_WrToDevSts
        Btn_RdFrmDev.Enabled = Btn_RdFrmDevSts
        Btn_WrToFile.Enabled = Btn_WrToFileSts
        Btn_RdFrmFile.Enabled = Btn_RdFrmFileSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub
#End Region

#Region "Wait From Device for Change Sector Procedure"


    ''' <summary>
    ''' Sleeps 1 ms ms times and pumps messages between sleeps. The real delay is at least ms
    ''' milliseconds and usually longer, because each Sleep(1) lasts at least one system timer tick.
    ''' </summary>
    Private Sub GUI_Wait(ByVal ms As Integer)
        Dim i As Integer

        i = 0
        Do While (i < ms)
            System.Threading.Thread.Sleep(1)
            Application.DoEvents()
            i = i + 1
        Loop
    End Sub
    ''' <summary>
    ''' Reads one holding register at &amp;H4155 and tests the bit numbered (Sector And 15). Returns
    ''' True only if the read succeeds and that bit is clear. A failed read returns False, which
    ''' WriteLngToDevice counts as a retry.
    ''' </summary>
    Private Function CheckIAP_Status(ByVal Sector As Integer) As Boolean
        Dim tmpSts As Boolean
        tmpSts = False
        Dim tempU16 As UInt16
        Dim tmpU16 As UInt16
        tempU16 = 1
        Call SetMBVars(&H4155US, 1, 1)
        If (Glb_ReadHoldingRegister() = 1) Then
            tmpU16 = MBRdRegBuf(0)
            ' For example, Sector 5 (data sector 1) gives mask 1 << 5 = 32. A register value of 32
            ' gives False, and 0 gives True.
            If ((tempU16 << (Sector And 15)) And tmpU16) > 0 Then
                tmpSts = False
            Else
                tmpSts = True
            End If
        Else
            tmpSts = False
        End If

        Return tmpSts
    End Function
#End Region

#Region "Types"

    ''' <summary>
    ''' Holds one event record, with the time, event code, input/output states, alarm bits, sensor
    ''' readings, counters and electrical values. The constructor ignores InitState, so every field
    ''' keeps its zero default.
    ''' </summary>
    Private Structure EventLog
        Public RecordTime As UInteger
        Public Evnt As UShort
        Public Arg As Byte
        Public InputStates As Byte
        Public OutStates As Byte
        Public AlarmBits As UInteger
        Public PressSensor1 As Byte
        Public PressSensor2 As Byte
        Public PressSensor3 As Byte
        Public AnalogSensor1Temp As Byte
        Public AnalogSensor2Temp As Byte
        Public AnalogSensor3Temp As Byte
        Public PT100Temp As Byte
        Public RunHourCnt As UInteger
        Public LoadRunHourCnt As UInteger
        Public R_V1 As UShort
        Public R_V2 As UShort
        Public R_V3 As UShort
        Public R_I1 As UShort
        Public R_I2 As UShort
        Public R_I3 As UShort
        Public R_Freq As UShort
        Public TotalActivePower As UShort
        Public TotalPowerFactor As Byte
        Public MtrStrtCnt As UInteger
        Public FanStrtCnt As UInteger
        Public MtrState As Byte

        Public Sub New(ByVal InitState As Integer)
        End Sub
    End Structure

    ''' <summary>
    ''' Describes a queued job by ID, with a run count and flags for repeating and for removal.
    ''' </summary>
    Private Class JobToDo
        Public ID As Integer
        Public RunCount As Integer
        Public RunAlways As Boolean
        Public RemoveFlag As Boolean

        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' All counters are UInteger and start at zero when a new instance is created.
    ''' </summary>
    Private Class Counters
        Public ServiceA As UInteger
        Public ServiceB As UInteger
        Public ServiceC As UInteger
        Public ServiceD As UInteger
        Public ServiceE As UInteger
        Public RunHour As UInteger
        Public LoadHour As UInteger
        Public MotorStrtHour As UInteger
        Public FanStrtHour As UInteger
    End Class

    ''' <summary>
    ''' The P, Q and Cos fields are signed, so they can hold negative values. The rms, S, frequency
    ''' and imbalance fields are unsigned.
    ''' </summary>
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
        Public VoltImb As UShort
        Public AnOutTripPerc As UShort
        Public SensT As Short
        Public SensP As UShort
        Public CurrImb As UShort
    End Structure

    ''' <summary>
    ''' The values are not contiguous: 5 is not assigned, so this enum should not be used as a dense
    ''' array index.
    ''' </summary>
    Private Enum Jobs As Integer
        ReadScadaValues = 1
        ReadScopeAndTHD = 2
        ReadEvents = 3
        ReadIONamesUpdate = 4
        WriteEvent = 6
        SetRTC = 7
    End Enum

    'Positions in Module_DKM_411.Calc_DisplayTypes that Convert_CalcType reads the display type from
    Private Enum ConvUintType As Integer
        Volt = 0
        Volt_L2N = 1
        Volt_L3N = 2
        Volt_L1L2 = 3
        Volt_L2L3 = 4
        Volt_L3L1 = 5
        Current = 6
        Current_L2 = 7
        Current_L3 = 8
        kAmpere = 9
        kWatt = 10
        kWatt_L2 = 11
        kWatt_L3 = 12
        kWatt_Tot = 13
        kVAr = 14
        kVAr_L2 = 15
        kVAr_L3 = 16
        kVAr_Tot = 17
        kVA = 18
        kVA_L2 = 19
        kVA_L3 = 20
        kVA_Tot = 21
        Cos = 22
        Cos_L2 = 23
        Cos_L3 = 24
        Cos_Tot = 25
        Hertz = 26
        Temperatur = 27
        Value_dig1 = 28
        Bar = 96
    End Enum

    ''' <summary>
    ''' Names the combinations of read/write button availability, from 0 (ReadAvaible) to 5
    ''' (AllDisable).
    ''' </summary>
    Private Enum ReadWriteButtonsState As Integer
        ReadAvaible = 0
        WriteAvaible = 1
        JustRead = 2
        JustWrite = 3
        AllAvaible = 4
        AllDisable = 5
    End Enum

#End Region

End Class
End Namespace
