' Holds the shared helpers for a device configuration form: bit and register-word conversions, a
' parameter file format with an additive checksum, and handlers that write device registers. A
' parameter file is built from DevTypInfo and DK124_ConfigBuffer in PrmtrsSaveToPrm and read back
' by PrmtrsLoadToPrm, and the open-file handler then refreshes the screen with
' UpdateParametersGUIObjects. Register writes go through module-level variables
' (MBRegisterDataVar, MBWrRegBuf, MBDtAddrVar and the block counts), so each action fills them
' just before it calls Glb_WriteSingleRegister or Glb_WriteMultiRegister. Each write here runs
' only after UnLockDevCnfgRdPassWord returns 1.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Color
Imports System.IO.Ports
Imports D9001D.MBVariable

Imports DK124UserMenus
Imports DK124UserEventLog
Imports DK.DK124.Functions.ChartFunctions
Imports DK.DK124.Functions.StringFunctions
Imports DK.DK124.Functions.DK124ConfigFunctions
Imports DK.DK124.Calculations.IEEE_Calculation
Imports DK.DK411.Serial_Calculations.ChartFunctions.AnalyzerChartFunctions
Imports DK.GateWay.Interface.TypeLibrary.RX
Imports DK.GateWay.Interface.TypeLibrary.TX
Imports DK.GateWay.Interface.Interface_CMD
Imports DK.REG_TypeLibrary
Imports DK.GateWay.Interface.TypeLibrary

Namespace D9001D
Partial Public Class frmGlobalMain_124
    Inherits System.Windows.Forms.Form

    Private JobList As IList(Of JobToDo)
    Private DK411_Counters As Counters
    Private DK411_Measurments As Calculations

    ''' <summary>
    ''' One event log record from the device, holding a time stamp, an event code and argument, I/O
    ''' states, alarm bits and a snapshot of the raw 16-bit measurement values.
    ''' </summary>
    Private Structure EventLog
        Public RecordTime As UInteger
        Public Evnt As Byte
        Public Arg As Byte
        Public InputStates() As Byte
        Public OutStates() As Byte
        Public AlarmBits As UInt32
        Public R_V1 As UInt16
        Public R_V2 As UInt16
        Public R_V3 As UInt16

        Public R_U12 As UInt16
        Public R_U23 As UInt16
        Public R_U31 As UInt16
        Public R_I1 As UInt16
        Public R_I2 As UInt16
        Public R_I3 As UInt16
        Public R_Freq As UInt16
        Public R_TotP As UInt16
        Public R_TotQ As UInt16
        Public R_TotS As UInt16
        Public R_Cos As UInt16
        Public R_THD() As Byte
        Public R_State As Byte
        Public R_Status As Byte
        Public R_Reserved() As Byte
        Public R_CRC As Byte
        ''' <summary>
        ''' A VB structure cannot declare its own parameterless constructor, so the arrays are sized
        ''' only when this constructor is called (3 input bytes, 3 output bytes, 9 THD bytes, 8
        ''' reserved bytes); a default EventLog leaves them Nothing.
        ''' </summary>
        Public Sub New(ByVal InitState As Integer)
            ReDim InputStates(2)
            ReDim OutStates(2)
            ReDim R_THD(8)
            ReDim R_Reserved(7)
        End Sub
    End Structure
    Private Class JobToDo
        Public ID As Integer
        Public RunCount As Integer
        Public RunAlways As Boolean
        Public RemoveFlag As Boolean

    End Class
    ''' <summary>
    ''' Job codes for the job list; the numbering skips 5, so the values are not contiguous.
    ''' </summary>
    Private Enum Jobs As Integer
        ReadScadaValues = 1
        ReadScopeAndTHD = 2
        ReadEvents = 3
        ReadIONamesUpdate = 4
        WriteEvent = 6
    End Enum
    ''' <summary>
    ''' Button-enable modes that Set_ReadWriteButtons takes; the open-file handler uses AllDisable
    ''' while its dialog is open.
    ''' </summary>
    Private Enum ReadWriteButtonsState As Integer
        ReadAvaible = 0
        WriteAvaible = 1
        JustRead = 2
        JustWrite = 3
        AllAvaible = 4
        AllDisable = 5
    End Enum
    Private Class Counters
        Public kWh1_Import As UInteger
        Public kWh1_Export As UInteger
        Public kVArh1_Inductive As UInteger
        Public kVArh1_Capacitive As UInteger
        Public Hours_Mains As UInteger

        Public kWh2_Import As UInteger
        Public kWh2_Export As UInteger
        Public kVArh2_Inductiv As UInteger
        Public kVArh2_Capacitive As UInteger
        Public Hours_Genset As UInteger
        Public Hours_Fan As UInteger

        Public T1_kWh As UInteger
        Public T2_kWh As UInteger
        Public T3_kWh As UInteger
        Public T4_kWh As UInteger
        Public T5_kWh As UInteger
        Public T6_kWh As UInteger
        Public T7_kWh As UInteger
        Public T8_kWh As UInteger

        Public Daily_kWh As UInteger
        Public Daily_kVArhI As UInteger
        Public Daily_kVArhC As UInteger

        Public InputCounters() As UInteger

        Public Demand_I As UInteger
        Public Demand_I2 As UInteger
        Public Demand_I3 As UInteger
        Public Demand_Io As UInteger
        Public Demand_kW As UInteger
        Public Demand_kVAr As UInteger

        Public Min_V1 As UInteger
        Public Min_V2 As UInteger
        Public Min_V3 As UInteger
        Public Min_U12 As UInteger
        Public Min_U23 As UInteger
        Public Min_U32 As UInteger
        Public Min_I1 As UInteger
        Public Min_I2 As UInteger
        Public Min_I3 As UInteger
        Public Min_Io As UInteger
        Public Min_Frq As UInteger
        Public Min_kW_Im As UInteger
        Public Min_kW_Ex As UInteger
        Public Min_kVAr_Ind As UInteger
        Public Min_kVAr_Cap As UInteger

        Public Max_V1 As UInteger
        Public Max_V2 As UInteger
        Public Max_V3 As UInteger
        Public Max_U12 As UInteger
        Public Max_U23 As UInteger
        Public Max_U32 As UInteger
        Public Max_I1 As UInteger
        Public Max_I2 As UInteger
        Public Max_I3 As UInteger
        Public Max_Io As UInteger
        Public Max_Frq As UInteger
        Public Max_kW_Im As UInteger
        Public Max_kW_Ex As UInteger
        Public Max_kVAr_Ind As UInteger
        Public Max_kVAr_Cap As UInteger

        Public Sub New()
            ' ReDim with upper bound 1 gives two input counter slots, indices 0 and 1.
            ReDim InputCounters(1)
        End Sub

    End Class
    ''' <summary>
    ''' Measurement snapshot: per-phase and line RMS values, with active and reactive power signed
    ''' and apparent power unsigned, so P and Q can carry a direction while S cannot.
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

        Public MainFreq As UInt16

        Public Temp As UInt16
    End Structure

    ''' <summary>
    ''' Lists the positions of the set bits, lowest first, packed at the front of a 32-entry array,
    ''' with 255 filling the unused slots; for val = &amp;H5 the result begins 0, 2, 255, 255.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInt32) As Integer()
        Dim arr(31) As Integer
        Dim mask As UInt32
        Dim cnt As Integer
        Dim indx As Integer

        For indx = 0 To 31
            arr(indx) = 255
        Next

        cnt = 0
        mask = 1
        For indx = 0 To 31
            mask = CUInt(1) << indx
            If (val And mask) > 0 Then
                arr(cnt) = indx
                cnt += 1
            End If
        Next
        Return arr
    End Function
    ''' <summary>
    ''' 16-bit form of the same packing: the indices of set bits come first and the other 16 - n
    ''' slots stay 255; val = 0 gives all 255.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInt16) As Integer()
        Dim arr(15) As Integer
        Dim mask As UInt16
        Dim cnt As Integer
        Dim indx As Integer

        For indx = 0 To 15
            arr(indx) = 255
        Next

        cnt = 0
        mask = 1
        For indx = 0 To 15
            mask = 1 << indx
            If (val And mask) > 0 Then
                arr(cnt) = indx
                cnt += 1
            End If
        Next
        Return arr
    End Function
    ''' <summary>
    ''' Gives the index of the lowest set bit, or -1 when val is zero; val = &amp;H8 returns 3 and
    ''' val = &amp;H6 returns 1.
    ''' </summary>
    Private Function Convert_BitmapIndex(ByVal val As UInt32) As Integer
        Dim mask As UInt32 = 1
        Dim indx As Integer

        For indx = 0 To 31
            mask = CUInt(1) << indx
            If (val And mask) > 0 Then
                Return indx
            End If
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Reads the 16 bits as two's complement: values above 32767 wrap below zero, so 65535 becomes
    ''' -1 and 32768 becomes -32768.
    ''' </summary>
    Private Function Convert_Uint16ToInt16(ByVal val As UInt16) As Int16
        Dim t_i32 As Int32
        If val > 32767 Then
            t_i32 = val - 65536
        Else
            t_i32 = val
        End If
        Return t_i32
    End Function
    ''' <summary>
    ''' Same reinterpretation for 32 bits: 4294967295 becomes -1 and values up to 2147483647 pass
    ''' through unchanged.
    ''' </summary>
    Private Function Convert_Uint32ToInt32(ByVal val As UInt32) As Integer
        Dim t_i32 As Int32
        If val > 2147483647 Then
            t_i32 = val - 4294967296
        Else
            t_i32 = val
        End If
        Return t_i32
    End Function
    ''' <summary>
    ''' Joins two bytes little-endian, val1 low and val2 high, so (&amp;H34, &amp;H12) gives
    ''' &amp;H1234.
    ''' </summary>
    Private Function BytesToUshort(ByVal val1 As Byte, ByVal val2 As Byte) As UInt16
        Dim t_ret As UInt16
        t_ret = CUShort(val2) << 8 Or val1
        Return t_ret
    End Function
    ''' <summary>
    ''' Same little-endian join into an Int32; the result is always 0 to 65535 with no sign
    ''' extension.
    ''' </summary>
    Private Function bytesToInt(ByVal val1 As Byte, ByVal val2 As Byte) As Int32
        Dim t_ret As Int32
        t_ret = CInt(val2) << 8 Or val1
        Return t_ret
    End Function
    ''' <summary>
    ''' Splits the low 16 bits into two bytes, low byte first, and drops the higher bits: &amp;H1234
    ''' gives {&amp;H34, &amp;H12} and -1 gives {255, 255}.
    ''' </summary>
    Private Function IntToByte(ByVal val As Int32) As Byte()
        Dim t_ret(1) As Byte

        t_ret(0) = Convert.ToByte(val And &HFF)
        t_ret(1) = Convert.ToByte((val >> 8) And &HFF)

        Return t_ret
    End Function
    ''' <summary>
    ''' Picks one byte of a register: HL above zero takes the high byte, otherwise the low byte, so
    ''' &amp;HABCD gives &amp;HAB or &amp;HCD.
    ''' </summary>
    Private Function Convert_MBUshortToUint8(ByRef rdReg() As UInt16, ByVal indx As Integer, ByVal HL As Integer) As Byte
        Dim t_res As Byte
        If HL > 0 Then
            t_res = (rdReg(indx) >> 8) And &HFF
        Else
            t_res = (rdReg(indx) And &HFF)
        End If
        Return t_res
    End Function
    ''' <summary>
    ''' Joins two registers with the word at indx as the low half and indx + 1 as the high half, so
    ''' indx + 1 must lie within rdReg; words &amp;H0001, &amp;H0002 give &amp;H00020001 = 131073.
    ''' </summary>
    Private Function Convert_MBUshortToUint32(ByRef rdReg() As UInt16, ByVal indx As Integer) As UInt32
        Dim res As UInt32
        Dim t_ui32H As UInt32
        Dim t_ui32L As UInt32

        t_ui32H = Convert.ToUInt32(rdReg(indx + 1)) << 16
        t_ui32L = Convert.ToUInt32(rdReg(indx))
        res = t_ui32H Or t_ui32L

        Return res
    End Function
    ''' <summary>
    ''' Same low-word-first join, then read as two's complement, so words &amp;HFFFF, &amp;HFFFF
    ''' give -1.
    ''' </summary>
    Private Function Convert_MBUshortToInt32(ByRef rdReg() As UInt16, ByVal indx As Integer) As Int32
        Dim res As Int32
        Dim t_ui32H As UInt32
        Dim t_ui32L As UInt32
        Dim t_res As UInt32

        t_ui32H = System.Convert.ToUInt32(rdReg(indx + 1)) << 16
        t_ui32L = System.Convert.ToUInt32(rdReg(indx))
        t_res = t_ui32H Or t_ui32L

        If t_res > 2147483647 Then
            res = t_res - 4294967296
        Else
            res = t_res
        End If
        Return res
    End Function
    ''' <summary>
    ''' Sign-extends one register into an Int32: &amp;H8000 gives -32768 and &amp;H7FFF stays 32767.
    ''' </summary>
    Private Function Convert_MBUshortToInt16(ByRef rdReg() As UInt16, ByVal indx As Integer) As Int32
        Dim res As UInt16
        Dim res32 As Int32
        res = rdReg(indx)

        If res > 32767 Then
            res32 = res - 65536
        Else
            res32 = res
        End If
        Return res32
    End Function
    ''' <summary>
    ''' Builds a mask over bits start to start + lenght - 1 and shifts the field down to bit 0; Val
    ''' = &amp;HF0, start 4, lenght 4 gives 15, and a lenght of 0 gives 0. The result comes back
    ''' boxed as Object.
    ''' </summary>
    Private Function Get_MaskedValue(ByVal Val As UInt32, ByVal start As Integer, ByVal lenght As Integer) As Object
        Dim mask As UInt32
        Dim i As Integer

        For i = start To (start + lenght - 1)
            mask = mask Or (CType(1, UInt32) << i)
        Next

        Return ((Val And mask) >> start)
    End Function

    Private Sub Btn_WrToFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_WrToFile.Click
        Dim sfd As New SaveFileDialog
        Dim D As Date
        Dim Dir As FileInfo

        ' The suggested name joins the first device-type word as four hex digits, the slave
        ' address padded to three digits and the current time, e.g. Parameters_1A2B_ID005_
        ' followed by the ddMMyy and HHmmss stamps.
        With sfd
            .Title = "Parameters Save To File"
            .AddExtension = True
            .Filter = "Parameters File (*.prm)|*.prm"
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            D = Now
            .FileName = "Parameters_" & DevTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", D, D)
            If .ShowDialog = DialogResult.OK Then
                If (PrmtrsSaveToPrm(.FileName, MBWrRegBuf)) Then
                    MsgBox("Write OK!", MsgBoxStyle.Information, "Parameters Save To File")
                End If
                ' The chosen folder is stored for the next dialog whenever the user confirms a
                ' name, even if the save failed.
                Dir = New FileInfo(.FileName)
                My.Settings.CnfgPrmPath = Dir.DirectoryName
            End If
        End With
    End Sub
    ''' <summary>
    ''' Writes the layout PrmtrsLoadToPrm expects: three device-type words, 4096 configuration bytes
    ''' from DK124_ConfigBuffer, then a 32-bit sum of all those values. Returns False after showing
    ''' the exception message if any step throws.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim bw As BinaryWriter
        Dim FileCkSum32 As UInt32
        Dim CkSumSum As Integer
        Dim fsOut As FileStream = Nothing
        Dim i As Integer

        Try

            fsOut = New FileStream(filename, FileMode.Create, FileAccess.Write)
            bw = New BinaryWriter(fsOut)

            ' The checksum is a plain sum of values, not of raw bytes; at most 3 * 65535 + 4096 *
            ' 255 = 1241085, so the Integer cannot overflow.
            CkSumSum = 0
            For i = 0 To 2
                CkSumSum += DevTypInfo(i)
                bw.Write(DevTypInfo(i))
            Next

            For i = 0 To 4095
                CkSumSum += DK124_ConfigBuffer(i)
                bw.Write(DK124_ConfigBuffer(i))
            Next

            FileCkSum32 = Convert.ToUInt32(CkSumSum And &HFFFFFFFF)
            bw.Write(FileCkSum32)

            bw.Close()
            fsOut.Close()

        Catch ex As Exception
            ' The stream is closed on the error path too, with any error from that close ignored
            ' so the original message is the one shown.
            If fsOut IsNot Nothing Then
                Try
                    fsOut.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try

        Return True

    End Function
    Private Sub Btn_RdFrmFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click
        Dim ofd As New OpenFileDialog
        Dim D As Date
        Dim Dir As FileInfo

        ' Every file and device button is disabled while the dialog is open, and the states saved
        ' here are put back at the end, so a second action cannot start during the load.
        Btn_RdFrmFile.Enabled = False

        ' Saved in a form-level field, not a local, so other code can see the menu item's state
        ' from before the load.
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled

        BtMdTlStrpMnItm.Enabled = False

        Dim Btn_RdFrmDevSts As Boolean = Btn_RdFrmDev.Enabled
        Dim Btn_WrToDevSts As Boolean = Btn_WrToDev.Enabled
        Dim Btn_WrToFileSts As Boolean = Btn_WrToFile.Enabled
        Dim Btn_ReadEventLogFromDeviceSts As Boolean = Btn_ReadEventLogFromDevice.Enabled
        Dim Btn_WriteEventsToFileSts As Boolean = Btn_WriteEventsToFile.Enabled

        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_WriteEventsToFile.Enabled = False

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        With ofd

            .Title = "Parameter Load File"
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            D = Now

            If .ShowDialog = DialogResult.OK Then
                ' A file that fails its checks returns False, so the screen, the writeable flag
                ' and the write-to-file button are left as they were.
                If PrmtrsLoadToPrm(.FileName, DK124_ConfigBuffer) Then
                    UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
                    MsgBox("Read OK!", MsgBoxStyle.Information, "Parameter Load File")
                    DeviceIsWriteable = True
                    ' Overrides the saved state so the write-to-file button comes back enabled now
                    ' that a buffer is loaded.
                    Btn_WrToFileSts = True
                End If
                Dir = New FileInfo(.FileName)
                My.Settings.CnfgPrmPath = Dir.DirectoryName
            End If
        End With

        ' The read-from-file button is always re-enabled, whatever its state before.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = Btn_RdFrmDevSts
        Btn_WrToDev.Enabled = Btn_WrToDevSts
        Btn_WrToFile.Enabled = Btn_WrToFileSts

        Btn_ReadEventLogFromDevice.Enabled = Btn_ReadEventLogFromDeviceSts
        Btn_WriteEventsToFile.Enabled = Btn_WriteEventsToFileSts

        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub
    ''' <summary>
    ''' Reads a parameter file written by PrmtrsSaveToPrm into DevTypInfo and DataBuf, which must
    ''' hold at least 4096 bytes. It returns True only when the stored sum matches and the first
    ''' device-type word equals 53540; otherwise DevTypInfo is cleared and a message is shown.
    ''' </summary>
    Public Shared Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As Byte) As Boolean
        Dim br As BinaryReader
        Dim FileCkSum32 As UInt32
        Dim fIsCorrect As Boolean = False
        Dim TmpCkSum As UInt32
        Dim CkSumSum As Integer
        Dim CkSumTmp As UInt16
        Dim fsIn As FileStream
        Dim i As Integer

        Try

            fsIn = New FileStream(filename, FileMode.Open, FileAccess.Read)
            br = New BinaryReader(fsIn)

            CkSumSum = 0
            CkSumTmp = 0

            ' Files shorter than 4100 bytes are turned away before any read.
            If fsIn.Length >= (4096 + 4) Then
                For i = 0 To 2
                    CkSumTmp = br.ReadUInt16()
                    CkSumSum = CkSumSum + CkSumTmp
                    DevTypInfo(i) = CkSumTmp
                Next

                ' DataBuf is filled before the checksum is compared, so a rejected file still
                ' leaves its bytes in the buffer; only DevTypInfo is cleared.
                For i = 0 To 4095
                    CkSumTmp = br.ReadByte()
                    CkSumSum = CkSumSum + CkSumTmp
                    DataBuf(i) = CkSumTmp
                Next

                FileCkSum32 = br.ReadUInt32()
                ' Recomputed the same way as in PrmtrsSaveToPrm, so a file saved there with
                ' unchanged contents matches.
                TmpCkSum = Convert.ToUInt32(CkSumSum And &HFFFFFFFF)

                If FileCkSum32 = TmpCkSum And DevTypInfo(0) = 53540 Then
                    fIsCorrect = True
                Else
                    fIsCorrect = False
                    Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
                    MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                fIsCorrect = False
                Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
                MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If

            br.Close()
            fsIn.Close()

        Catch ex As Exception
            ' On any read error the device-type words are cleared as on a failed check, so no
            ' half-read type is left behind.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
            If fsIn IsNot Nothing Then fsIn.Close()
            Return False
        End Try

        Return fIsCorrect

    End Function

    ''' <summary>
    ''' Opens the shared sender chart editor on page 1 with the current SndTable; any exception from
    ''' the dialog is caught and dropped.
    ''' </summary>
    Private Sub sndGraphEdit()
        Dim pageView As Integer

        Try
            pageView = 1

            objSenderChart_Glb.getSenderPgIdx = pageView
            ' Page 1 holds the temperature sender, so the editor shows Celsius and Fahrenheit.
            objSenderChart_Glb.SndTypIx(pageView) = 1
            objSenderChart_Glb.getSetSenderTable = SndTable

            objSenderChart_Glb.ShowDialog()

        Catch ex As Exception
        End Try

    End Sub


    ' ********************************************************************************************************************
    ' LANGUAGE
    Private Sub LanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LanguageToolStripMenuItem.Click

        ' Shown modally, so the form waits until the language dialog closes.
        Dim setLang As New LanguageForm
        setLang.ShowDialog()

    End Sub

    ' ********************************************************************************************************************
    '                                                           ABOUT MENU                                                
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' The shared loop flag is cleared before the form is disposed and the application exits.
        MBVariable.AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub

    ' Buttons made from the device file (Create_Button): each runs the routine its name tells of.
    Private Sub Btn_Cntrl_ReadEvents_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Queues a ReadEvents job for the job list with arguments 1 and False instead of reading
        ' events inside the click handler.
        AddJob(Jobs.ReadEvents, 1, False)
    End Sub
    Private Sub Btn_Cntrl_TempSenderParametersEnableTempSensor_Click(ByVal sender As Object, ByVal e As EventArgs)
        sndGraphEdit()
    End Sub
    Private Sub Btn_Cntrl_TestScreenAllOpen_Click(ByVal sender As Object, ByVal e As EventArgs)
        testSVCAllOpen()
    End Sub
    Private Sub Btn_Cntrl_TestScreenAllClose_Click(ByVal sender As Object, ByVal e As EventArgs)
        testSVCAllClose()
    End Sub
    Private Sub Btn_Cntrl_TestScreenSendComm_Click(ByVal sender As Object, ByVal e As EventArgs)
        sendCommandData()
    End Sub

    ''' <summary>
    ''' Writes &amp;HAAAA to register &amp;H4053 after unlocking; returns True only when both the
    ''' unlock and the single-register write return 1.
    ''' </summary>
    Private Function testSVCAllOpen() As Boolean

        If (UnLockDevCnfgRdPassWord() = 1) Then
            MBRegisterDataVar = &HAAAA

            SetMBVars(&H4053, 1, 1)
            If (Glb_WriteSingleRegister() <> 1) Then
                Return False
            Else
                Return True
            End If

        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Identical to testSVCAllOpen except that the value goes to register &amp;H4054.
    ''' </summary>
    Private Function testSVCAllClose() As Boolean

        If (UnLockDevCnfgRdPassWord() = 1) Then
            MBRegisterDataVar = &HAAAA

            SetMBVars(&H4054, 1, 1)
            If (Glb_WriteSingleRegister() <> 1) Then
                Return False
            Else
                Return True
            End If

        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Takes a register address and value from two numeric controls on the test screen and writes
    ''' the value to that address after unlocking; returns True only when the write returns 1.
    ''' </summary>
    Private Function sendCommandData() As Boolean
        Dim ctrl As Control
        Dim ctrl1 As Control
        Dim ctrl2 As Control
        Dim ctrl3 As Control
        Dim ctrl4 As Control
        Dim ctrl5 As Control
        Dim ctrl6 As Control
        Dim ctrl7 As Control
        Dim numctrlAddr As New DK_MultiControls.DK_NumericUpDown
        Dim numctrlData As New DK_MultiControls.DK_NumericUpDown

        Dim addr As Integer
        Dim data As Integer
        ' The nested loops reach only controls exactly eight levels below the form, so the two
        ' inputs are found only at that depth; if one is not found, its address or value stays 0.
        For Each ctrl In Controls
            For Each ctrl1 In ctrl.Controls
                For Each ctrl2 In ctrl1.Controls
                    For Each ctrl3 In ctrl2.Controls
                        For Each ctrl4 In ctrl3.Controls
                            For Each ctrl5 In ctrl4.Controls
                                For Each ctrl6 In ctrl5.Controls
                                    For Each ctrl7 In ctrl6.Controls
                                        If (ctrl7.Name = "NM_Cntrl_TestScreenCommandAddr") Then
                                            ' If several controls share a name, the last one
                                            ' visited sets the value.
                                            numctrlAddr = ctrl7
                                            addr = numctrlAddr.ReadValue
                                        ElseIf (ctrl7.Name = "NM_Cntrl_TestScreenCommandData") Then
                                            numctrlData = ctrl7
                                            data = numctrlData.ReadValue
                                        End If
                                    Next
                                Next
                            Next
                        Next
                    Next
                Next
            Next
        Next
        If (UnLockDevCnfgRdPassWord() = 1) Then
            MBRegisterDataVar = data

            SetMBVars(addr, 1, 1)
            If (Glb_WriteSingleRegister() <> 1) Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Copies the PC clock into seven words (year, month, day, day of week, hour, minute, second)
    ''' and writes them as one block at &amp;H2000; DayOfWeek counts Sunday as 0 through Saturday as
    ''' 6.
    ''' </summary>
    Private Sub DK_AdjustRTC_Btn_Cnfg_Mdl_TimeAdjClick_PC_Time(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim rtcData(6) As UInt16
        Dim lockPW As Byte = 0
        Try
            Dim TmNow As DateTime = Now
            rtcData(0) = TmNow.Year
            rtcData(1) = TmNow.Month
            rtcData(2) = TmNow.Day
            rtcData(3) = TmNow.DayOfWeek
            rtcData(4) = TmNow.Hour
            rtcData(5) = TmNow.Minute
            rtcData(6) = TmNow.Second

            ' lockPW first holds the unlock result and is then reused for the write result, so the
            ' message appears only when both return 1.
            lockPW = UnLockDevCnfgRdPassWord()
            If (lockPW = 1) Then
                For indx As Integer = 0 To 6
                    MBWrRegBuf(indx) = rtcData(indx)
                Next

                MBDtAddrVar = &H2000
                MBWordOfBlckVar = 7
                MBNumOfBlckVar = 1
                lockPW = Glb_WriteMultiRegister()
                If (lockPW = 1) Then
                    MessageBox.Show("Time is adjusted.", "RainbowPlus")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same seven-word block write at &amp;H2000, but the date parts come from the date picker and
    ''' the time parts from the separate hour picker, e.g. 14:05:09 gives hour 14, minute 5, second
    ''' 9.
    ''' </summary>
    Private Sub DK_AdjustRTC_Btn_Cnfg_Mdl_TimeAdjClick_User_Time(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim rtcData(6) As UInt16
        Dim lockPW As Byte = 0
        Try
            rtcData(0) = dtPickerDeviceTimeDate.Value.Year
            rtcData(1) = dtPickerDeviceTimeDate.Value.Month
            rtcData(2) = dtPickerDeviceTimeDate.Value.Day
            rtcData(3) = dtPickerDeviceTimeDate.Value.DayOfWeek
            rtcData(4) = dtPickerDeviceTimeHour.Value.Hour
            rtcData(5) = dtPickerDeviceTimeHour.Value.Minute
            rtcData(6) = dtPickerDeviceTimeHour.Value.Second

            lockPW = UnLockDevCnfgRdPassWord()
            If (lockPW = 1) Then
                ' MBWrRegBuf(0) to (6) are overwritten, and MBWordOfBlckVar = 7 below must match
                ' this count.
                For indx As Integer = 0 To 6
                    MBWrRegBuf(indx) = rtcData(indx)
                Next

                MBDtAddrVar = &H2000
                MBWordOfBlckVar = 7
                MBNumOfBlckVar = 1
                lockPW = Glb_WriteMultiRegister()
                If (lockPW = 1) Then
                    MessageBox.Show("Time is adjusted.", "RainbowPlus")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
