' Drives the device screen of this form: a timer tick runs the queued jobs, each mapped by ID to
' read routines in the form, and jobs are added, flagged and pruned through a small add/remove
' API. A set of helpers packs and unpacks register words, bytes, signed values and bit fields,
' always with the low part first. Parameters move between the shared config buffer and a .prm file
' holding three header words, 4096 config entries and a running sum, and the load path checks that
' sum and the first header word. The file button handlers disable related controls while a dialog
' is open and restore them afterwards.
Imports D9001D.Module_DKM_411
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.CallType
Imports System.IO.Ports
Imports System.IO
Imports AquaGauge

Namespace D9001D
Partial Public Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region
    ''' <summary>
    ''' Refreshes the input and output status labels from one holding-register read, where word 0
    ''' carries the input bits and word 2 the output bits.
    ''' </summary>
    Private Sub Read_IOStates()
        Dim MBRdRegBuf() As UInt16 = New UInt16(2) {}
        Dim MBRdRegBufHi As UInt16
        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)

        MBVariable.SetMBVars(&H28FB, 4, 1)

        ' Only a return of 1 updates the labels; any other result leaves them as they were.
        If MBVariable.Glb_ReadHoldingRegister() = 1 Then


            MBRdRegBuf(0) = MBVariable.MBRdRegBuf(0)

            ' Eight placeholder controls are appended so that the named labels found below can be
            ' written into the list by index.
            For i As Integer = 0 To 7
                Dim lblControl As Control = New Control
                ScadaInputControlState.Add(lblControl)
            Next

            For Each lblControl As Control In Panel_Input_1.Controls
                If lblControl.Name.Contains("Lbl_Input_stt_") Then
                    ' The digits after the 14-character prefix give a 1-based number, so
                    ' Lbl_Input_stt_3 lands in slot 2.
                    Dim Index As Int16 = CType(lblControl.Name.Substring(14, lblControl.Name.Length - 14), Integer) - 1
                    ScadaInputControlState(Index) = lblControl
                End If
            Next

            ' Bit i of word 0 drives slot i: with word 0 = &H05, slots 0 and 2 get status 1 and
            ' the rest get 0, and the status selects both the text and the color.
            For i As Integer = 0 To ScadaInputControlState.Count - 1
                Dim DIn_Sts As Byte = (MBRdRegBuf(0) >> i) And 1
                ScadaInputControlState(i).Text = DigInStsStrDKM470(DIn_Sts)
                ScadaInputControlState(i).BackColor = DigInStsColorDKM470(DIn_Sts)
            Next


            ' Output bits come from word 2 of the read buffer, not word 1.
            MBRdRegBufHi = MBVariable.MBRdRegBuf(2)

            For i As Integer = 0 To 7
                Dim lblControl As Control = New Control
                ScadaOutputControlState.Add(lblControl)
            Next

            For Each lblControl As Control In Panel_Output_1.Controls
                If lblControl.Name.Contains("Lbl_Output_stt_") Then
                    ' Same scheme with the 15-character output prefix, so Lbl_Output_stt_8 lands
                    ' in slot 7.
                    Dim Index As Int16 = CType(lblControl.Name.Substring(15, lblControl.Name.Length - 15), Integer) - 1
                    ScadaOutputControlState(Index) = lblControl
                End If
            Next

            For i As Integer = 0 To ScadaOutputControlState.Count - 1
                Dim DOut_Sts As Byte = (MBRdRegBufHi >> i) And 1
                ScadaOutputControlState(i).Text = DigOUTStsStr(DOut_Sts)
                ScadaOutputControlState(i).BackColor = DigOUTStsColor(DOut_Sts)
            Next

        End If

    End Sub


    ''' <summary>
    ''' Turns the timer off while the job list runs, then restores the state it had on entry, so no
    ''' tick is raised mid-pass and a timer that was enabled keeps running.
    ''' </summary>
    Private Sub Tmr_Scada_Tick(sender As System.Object, e As System.EventArgs) Handles Tmr_Scada.Tick
        Dim oldState As Boolean = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False

        ApplicationJobList()


        Tmr_Scada.Enabled = oldState
    End Sub


    ' #################### Job Tasking Algorithm Declaration ##################
    Private Sub ApplicationJobList()
        ' Indices of finished or flagged jobs are collected here and removed only after both
        ' passes, so the list is not changed while it is being indexed.
        Dim removeIndexTemp As IList(Of Integer) = New List(Of Integer)
        If JobList.Count > 0 Then

            For i As Integer = 0 To JobList.Count - 1

                ' Jobs flagged by RemoveJob are skipped at once and dropped in the cleanup pass
                ' below.
                If JobList(i).RemoveFlag = False Then
                    Select Case JobList(i).ID
                        Case Jobs.ReadScadaValues
                            ' One ReadScadaValues pass runs these five read routines in this fixed
                            ' order.
                            Read_LcdPic()
                            Read_MeasurmentsAndCounters()
                            Read_IOStates()
                            Read_Alarms()
                            Read_RTC()
                        Case Jobs.ReadEvents
                            Read_EventsFromDevice()
                        Case Jobs.ReadEvents

                        Case Jobs.SetRTC


                    End Select
                End If

            Next



            ' Walking backwards records indices highest first, so the RemoveAt calls below never
            ' shift an index that is still waiting to be removed.
            For i As Integer = JobList.Count - 1 To 0 Step -1
                ' A job that is not RunAlways is dropped when this pass used its last run:
                ' RunCount 3 runs on three ticks, going 3 to 2 to 1 and then being removed.
                ' RunAlways jobs fall through and keep counting down without being removed.
                If JobList(i).RunAlways = False And (JobList(i).RunCount - 1) = 0 Then
                    'Remove Job After its done because job runcount is reached zero
                    removeIndexTemp.Add(i)
                Else
                    If JobList(i).RemoveFlag = True Then
                        removeIndexTemp.Add(i)
                    Else
                        JobList(i).RunCount -= 1
                    End If
                End If
            Next

            For Each rmvindex In removeIndexTemp
                JobList.RemoveAt(rmvindex)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only flags the first job with this ID; it stays in the list until the next
    ''' ApplicationJobList pass skips it and removes it.
    ''' </summary>
    Private Sub RemoveJob(ByVal Job As Integer)
        For Each singleJob In JobList
            If singleJob.ID = Job Then
                singleJob.RemoveFlag = True
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds a job once per ID. If the ID is already queued, only its removal flag is cleared, so a
    ''' pending removal is cancelled while the old RunCount and RunAlways stay and the new arguments
    ''' are ignored.
    ''' </summary>
    Private Sub AddJob(ByVal Job As Integer, ByVal runCount As Integer, ByVal runAlways As Boolean)
        Dim existingJob As JobToDo = Check_IsJobAddedBefore(Job)
        If existingJob Is Nothing Then
            Dim jb As JobToDo = New JobToDo
            jb.ID = Job
            jb.RunCount = runCount
            jb.RunAlways = runAlways
            JobList.Add(jb)
        Else
            existingJob.RemoveFlag = False
        End If
    End Sub
    ''' <summary>
    ''' Linear search by ID that returns the first match, or Nothing when the list is empty or has
    ''' no such ID.
    ''' </summary>
    Private Function Check_IsJobAddedBefore(ByVal jobID As Integer) As JobToDo
        If JobList.Count > 0 Then
            For Each singleJob In JobList
                If singleJob.ID = jobID Then
                    Return singleJob
                End If
            Next
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Formats a raw register value: Dont_Wr clears its lowest 1 to 4 bits, Dot_Pos divides by 10
    ''' to the power 0 to 4, and the unit is appended. For example, 1237 with Dont_Wr 2 and Dot_Pos
    ''' 2 gives 1237 And -4 = 1236, shown as 12.36 plus the unit.
    ''' </summary>
    Private Function Convert_CalcTypeWithArgs(ByVal Value As Int32, ByVal unit As String, ByVal Dot_Pos As Integer, ByVal Dont_Wr As Integer, ByVal afterPointNumbers As Integer) As String

        Dim FinalValue As Double

        Dim ValueC As Integer
        ' Static, so its value persists across calls on this form; it selects the number format
        ' below.
        Static Ops As Integer

        Select Case Dont_Wr

            Case 1
                ' The masks -2, -4, -8 and -16 keep every bit except the low ones, so negative
                ' values round down as well: -5 And -4 gives -8.
                ValueC = Value And -2
            Case 2
                ValueC = Value And -4
            Case 3
                ValueC = Value And -8
            Case 4
                ValueC = Value And -16
            Case Else
                ValueC = Value

        End Select

        ' A Dot_Pos outside 0 to 4 leaves FinalValue at 0.
        Select Case Dot_Pos

            Case 0
                FinalValue = ValueC

            Case 1
                FinalValue = ValueC / 10

            Case 2
                FinalValue = ValueC / 100

            Case 3
                FinalValue = ValueC / 1000

            Case 4
                FinalValue = ValueC / 10000

        End Select

        Dim tmp As String = ""
        ' Formats 1 to 3 use the currency format with that many decimals, and only the ₺ sign is
        ' stripped from the result.
        Select Case Ops

            Case 0
                tmp = FinalValue.ToString + unit
            Case 1
                tmp = String.Format("{0:C1}", FinalValue) + unit
            Case 2
                tmp = String.Format("{0:C2}", FinalValue) + unit
            Case 3
                tmp = String.Format("{0:C3}", FinalValue) + unit
            Case Else
                tmp = FinalValue.ToString + unit

        End Select

        Convert_CalcTypeWithArgs = tmp.Replace("₺", "")

    End Function
    ''' <summary>
    ''' Lists the positions of the set bits in ascending order from slot 0 onward and pads the
    ''' unused slots with 255. For example, &amp;H8000000000000005 gives 0, 2 and 63, then 255 in
    ''' the remaining 61 slots.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As ULong) As Integer()
        Dim Result(63) As Integer

        For i As Integer = 0 To 63
            Result(i) = 255
        Next

        ' The value is split into low and high 32-bit halves, and positions found in the high half
        ' are offset by 32.
        Dim Value As UInteger = CType(val And &HFFFFFFFFUL, UInteger)
        Dim Value2 As UInteger = CType(val >> 32, UInteger)
        Dim CNTR As Integer = 0

        Dim Mask As UInteger = CType(1, UInteger)

        For i As Integer = 0 To 31
            Mask = 1UI << i
            If (Value And Mask) > 0 Then
                Result(CNTR) = i
                CNTR += 1
            End If

        Next

        For i As Integer = 0 To 31
            Mask = 1UI << i
            If (Value2 And Mask) > 0 Then
                Result(CNTR) = i + 32
                CNTR += 1
            End If

        Next

        Return Result
    End Function
    ''' <summary>
    ''' 32-bit form of the same listing: bit positions in ascending order and the rest 255, so 0
    ''' gives 32 entries of 255.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInteger) As Integer()
        Dim Result(31) As Integer
        For i As Integer = 0 To 31
            Result(i) = 255
        Next
        Dim CNTR As Integer = 0

        Dim Mask As UInteger = CType(1, UInteger)

        For i As Integer = 0 To 31
            Mask = 1UI << i
            If (val And Mask) > 0 Then
                Result(CNTR) = i
                CNTR += 1
            End If

        Next
        Return Result
    End Function
    ''' <summary>
    ''' 16-bit form of the same listing: &amp;H8001 yields 0, 15 and fourteen 255s.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInt16) As Integer()
        Dim Result(15) As Integer
        For i As Integer = 0 To 15
            Result(i) = 255
        Next
        Dim CNTR As Integer = 0

        Dim Mask As UInt16 = CType(1, UInt16)

        For i As Integer = 0 To 15
            Mask = CType(1 << i, UInt16)
            If (val And Mask) > 0 Then
                Result(CNTR) = i
                CNTR += 1
            End If

        Next
        Return Result
    End Function

    ''' <summary>
    ''' Returns the position of the lowest set bit, or -1 when no bit is set; &amp;H18 gives 3.
    ''' </summary>
    Private Function Convert_BitmapIndex(ByVal val As UInteger) As Integer

        Dim Mask As UInteger = CType(1, UInteger)

        For i As Integer = 0 To 31
            Mask = 1UI << i
            If (val And Mask) > 0 Then
                Return i
            End If
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Reads the 16 bits as two's complement. The arithmetic is done in Integer, so &amp;HFFFE
    ''' becomes 65534 - 65536 = -2 without overflow.
    ''' </summary>
    Private Function Convert_Uint16ToInt16(ByVal val As UInt16) As Int16
        Dim result As Integer

        If val > &H7FFF Then
            result = val - &H10000

        Else
            result = val
        End If

        Return result
    End Function

    ''' <summary>
    ''' Same reinterpretation for 32 bits; the subtraction uses a Long constant, so &amp;HFFFFFFFF
    ''' becomes -1.
    ''' </summary>
    Private Function Convert_Uint32ToInt32(ByVal val As UInteger) As Int32
        Dim result As Int32
        If val > &H7FFFFFFF Then
            result = val - &H100000000L


        Else
            result = val

        End If

        Return result
    End Function

    ''' <summary>
    ''' val1 is the low byte and val2 the high byte: (&amp;H34, &amp;H12) gives &amp;H1234.
    ''' </summary>
    Private Function BytesToUshort(ByVal val1 As Byte, ByVal val2 As Byte) As UInt16
        Dim result As UInt16
        result = (CType(val2, UInt16) << 8) Or val1
        Return result
    End Function
    ''' <summary>
    ''' Signed form; the shift is done in Int16, so (&amp;HFE, &amp;HFF) gives -2.
    ''' </summary>
    Private Function BytesToShort(ByVal val1 As Byte, ByVal val2 As Byte) As Int16
        Dim result As Int16
        result = (CType(val2, Int16) << 8) Or val1
        Return result
    End Function

    ''' <summary>
    ''' val1 is the low word and val2 the high word, so a high word of &amp;H8000 or more gives a
    ''' negative result.
    ''' </summary>
    Private Function UshortToInt32(ByVal val1 As UInt16, ByVal val2 As UInt16) As Int32
        Dim result As Int32
        result = (CType(val2, Int32) << 16) Or val1
        Return result
    End Function


    ''' <summary>
    ''' Low byte first; the result always lies in 0 to 65535.
    ''' </summary>
    Private Function bytesToInt(ByVal val1 As Byte, ByVal val2 As Byte) As Int32
        Dim result As Int32
        result = (CType(val2, Int32) << 8) Or val1
        Return result
    End Function
    ''' <summary>
    ''' Keeps only the low 16 bits, low byte first: 300 gives {44, 1}, and any higher bits are
    ''' dropped.
    ''' </summary>
    Private Function IntToByte(ByVal val As Int32) As Byte()
        Dim result(1) As Byte
        result(0) = Convert.ToByte(val And &HFF)
        result(1) = Convert.ToByte((val >> 8) And &HFF)
        Return result
    End Function

    ''' <summary>
    ''' Writes all four bytes, least significant first: &amp;H01020304 gives {4, 3, 2, 1}.
    ''' </summary>
    Private Function IntToByte1(ByVal val As Int32) As Byte()
        Dim result(3) As Byte
        result(0) = Convert.ToByte(val And &HFF)
        result(1) = Convert.ToByte((val >> 8) And &HFF)
        result(2) = Convert.ToByte((val >> 16) And &HFF)
        result(3) = Convert.ToByte((val >> 24) And &HFF)
        Return result
    End Function

    ''' <summary>
    ''' HL above 0 selects the high byte: for a register of &amp;HABCD, HL 1 gives &amp;HAB and HL 0
    ''' gives &amp;HCD.
    ''' </summary>
    Private Function Convert_MBUshortToUint8(ByRef rdReg() As UInt16, ByVal indx As Integer, ByVal HL As Integer) As Byte

        If HL > 0 Then ' High byte read
            Convert_MBUshortToUint8 = (CType(rdReg(indx) >> 8, UInt16)) And &HFF
        Else 'low byte read
            Convert_MBUshortToUint8 = (rdReg(indx)) And &HFF
        End If

    End Function

    ''' <summary>
    ''' Word order is low first: rdReg(indx) supplies bits 0-15 and rdReg(indx + 3) bits 48-63, so
    ''' four registers from indx must exist.
    ''' </summary>
    Private Function Convert_MBUshortToUint64(ByRef rdReg() As UInt16, ByVal indx As Integer) As UInt64
        Dim val1 As UInt64 = Convert.ToUInt64(rdReg(indx + 3)) << 48
        Dim val2 As UInt64 = Convert.ToUInt64(rdReg(indx + 2)) << 32
        Dim val3 As UInt64 = Convert.ToUInt64(rdReg(indx + 1)) << 16
        Dim val4 As UInt64 = Convert.ToUInt64(rdReg(indx + 0))
        Convert_MBUshortToUint64 = val1 Or val2 Or val3 Or val4
    End Function
    ''' <summary>
    ''' rdReg(indx) is the low word and rdReg(indx + 1) the high word.
    ''' </summary>
    Private Function Convert_MBUshortToUint32(ByRef rdReg() As UInt16, ByVal indx As Integer) As UInt32
        Dim val1 As UInt32 = Convert.ToUInt32(rdReg(indx + 1)) << 16
        Dim val2 As UInt32 = Convert.ToUInt32(rdReg(indx))
        Convert_MBUshortToUint32 = val1 Or val2
    End Function
    ''' <summary>
    ''' The same register pair read as signed: registers &amp;HFFFF, &amp;HFFFF give -1.
    ''' </summary>
    Private Function Convert_MBUshortToInt32(ByRef rdReg() As UInt16, ByVal indx As Integer) As Int32
        Dim result As Int32
        Dim val1 As UInt32 = Convert.ToUInt32(rdReg(indx + 1)) << 16
        Dim val2 As UInt32 = Convert.ToUInt32(rdReg(indx))
        Dim val3 As UInt32 = val1 Or val2
        If val3 > &H7FFFFFFF Then
            result = val3 - &H100000000L

        Else
            result = val3

        End If
        Return result

    End Function

    ''' <summary>
    ''' val0 supplies the low word and val1 the high word, and the combined value is then converted
    ''' to Int32.
    ''' </summary>
    Private Function Convert_UshortToInt32(ByRef val0 As UInt16, ByVal val1 As UInt16) As Int32
        Dim val11 As UInt32 = Convert.ToUInt32(val1) << 16
        Dim val2 As UInt32 = Convert.ToUInt32(val0)
        Dim val3 As UInt32 = val11 Or val2

        Convert_UshortToInt32 = val3

    End Function


    ''' <summary>
    ''' Reads one register as signed 16-bit and returns it widened to Int32: &amp;H8000 gives
    ''' -32768.
    ''' </summary>
    Private Function Convert_MBUshortToInt16(ByRef rdReg() As UInt16, ByVal indx As Integer) As Int32
        Dim result As Int32
        Dim val1 As UInt16 = rdReg(indx)

        If val1 > &H7FFF Then
            result = val1 - &H10000

        Else
            result = val1
        End If

        Return result
    End Function
    ''' <summary>
    ''' Same as above but returns an Int16.
    ''' </summary>
    Private Function Convert_MBUShortShort(ByRef rdReg() As UInt16, ByVal indx As Integer) As Int16
        Dim result As Int16
        Dim val1 As UInt16 = rdReg(indx)
        If val1 > &H7FFF Then
            result = val1 - &H10000

        Else
            result = val1

        End If
        Return result
    End Function

    ''' <summary>
    ''' Extracts a bit field: it builds a mask of lenght bits starting at start and shifts the
    ''' result down. &amp;HABCD with start 4 and lenght 8 gives &amp;HBC, and a lenght of 0 gives 0.
    ''' </summary>
    Private Function Get_MaskedValue(ByVal Val As UInteger, ByVal start As Integer, ByVal lenght As Integer)
        Dim Mask As UInteger = 0
        Dim bit As UInteger = 1

        For i As Integer = start To start + lenght - 1
            Mask = Mask Or (bit << i)
        Next

        Return (Val And Mask) >> start
    End Function

    ''' <summary>
    ''' Both preparation calls run before the dialog opens, even if the dialog is then cancelled.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(sender As System.Object, e As System.EventArgs) Handles Btn_WrToFile.Click
        UpdateParametersGUIObjects(ParameterReadWriteOperation.Write)
        ConvertParametersToInt()
        Dim WriteFileDialog1 = New SaveFileDialog
        With WriteFileDialog1
            .Title = "Parameters Save To File"
            .AddExtension = True
            .Filter = "Parameters File (*.prm)|*.prm"
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            Dim dt As DateTime = Now
            ' The default name carries the slave address padded to three digits, so address 5
            ' gives Parameters_DK70_ID005_ followed by the date and time digits.
            .FileName = "Parameters_DK70_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", dt, dt)
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                If PrmtrsSaveToPrm(.FileName, MBWrRegBuf) Then
                    MsgBox("Write OK!", MsgBoxStyle.Information, "Parameters Save To File")
                End If


                ' The chosen folder is remembered whether or not the write succeeded; a failed
                ' write has already shown its own message.
                Dim TMP As System.IO.FileInfo = New System.IO.FileInfo(.FileName)
                My.Settings.CnfgPrmPath = TMP.DirectoryName

            End If
        End With
    End Sub

    ''' <summary>
    ''' Writes the three DevTypInfo words, then the 4096 DK411_ConfigBuffer entries, then a UInt32
    ''' sum of every value written, which PrmtrsLoadToPrm recomputes.
    ''' </summary>
    Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf As UInt16()) As Boolean
        Dim binwriter As BinaryWriter
        Dim fstrm As FileStream = Nothing
        Dim i As Integer
        Dim devTyp As UInt16
        Dim CheckSum As UInt32
        Try

            fstrm = New FileStream(filename, FileMode.Create, FileAccess.Write)
            binwriter = New BinaryWriter(fstrm)
            i = 0
            For devTyp = 0 To 2
                ' i accumulates every written value, header words included, to form that sum.
                i += DevTypInfo(devTyp)
                binwriter.Write(DevTypInfo(devTyp))
            Next

            For j As UInt16 = 0 To 4095
                i += DK411_ConfigBuffer(j)
                binwriter.Write(DK411_ConfigBuffer(j))
            Next

            CheckSum = Convert.ToUInt32(i And &HFFFFFFFF)
            binwriter.Write(CheckSum)

            binwriter.Close()
            fstrm.Close()

        Catch e As Exception
            ' On failure the stream is closed with any errors ignored, the message is shown, and
            ' False tells the caller not to report success.
            If fstrm IsNot Nothing Then
                Try
                    fstrm.Close()
                Catch
                End Try
            End If

            MsgBox(e.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try

        Return True
    End Function


    ''' <summary>
    ''' Disables the file and device buttons while the open dialog is up, remembering each state,
    ''' and restores them afterwards. A good load turns on write-to-file, read-from-device and
    ''' write-to-device and sets DeviceIsWriteable.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(sender As System.Object, e As System.EventArgs) Handles Btn_RdFrmFile.Click

        Btn_RdFrmFile.Enabled = False


        ' The menu item's state is kept in MBVariable rather than in a local, and it is restored
        ' from there at the end.
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Dim Btn_RdFrmDevStatus As Boolean = Btn_RdFrmDev.Enabled
        Dim Btn_WrToDevStatus As Boolean = Btn_WrToDev.Enabled
        Dim Btn_WrToFileStatus As Boolean = Btn_WrToFile.Enabled
        Dim Btn_ReadEventLogFromDeviceStatus As Boolean = Btn_ReadEventLogFromDevice.Enabled
        Btn_ReadEventLogFromDevice.Enabled = False
        Dim Btn_WriteEventsToFileStatus As Boolean = Btn_WriteEventsToFile.Enabled
        Btn_WriteEventsToFile.Enabled = False
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)


        Dim ReadFileDialog1 As OpenFileDialog = New OpenFileDialog
        With ReadFileDialog1
            .Title = "Parameter Load File"
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            Dim dt As DateTime = Now

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The buffer is loaded first, and the GUI is refreshed from it only when the load
                ' succeeds.
                If PrmtrsLoadToPrm(.FileName, DK411_ConfigBuffer) Then
                    UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
                    MsgBox("Read OK!", MsgBoxStyle.Information, "Parameter Load File")
                    DeviceIsWriteable = True
                    Btn_WrToFileStatus = True
                    Btn_RdFrmDevStatus = True
                    Btn_WrToDevStatus = True

                    Btn_WrToFileStatus = True

                End If

                Dim TMP As System.IO.FileInfo = New System.IO.FileInfo(.FileName)
                My.Settings.CnfgPrmPath = TMP.DirectoryName

            End If
        End With


        ' The load button itself always comes back enabled; the other buttons get their saved or
        ' newly set states.
        Btn_RdFrmFile.Enabled = True

        Btn_RdFrmDev.Enabled = Btn_RdFrmDevStatus
        Btn_WrToDev.Enabled = Btn_WrToDevStatus
        Btn_WrToFile.Enabled = Btn_WrToFileStatus
        Btn_ReadEventLogFromDevice.Enabled = Btn_ReadEventLogFromDeviceStatus
        Btn_WriteEventsToFile.Enabled = Btn_WriteEventsToFileStatus

        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Reads a .prm file into DataBuf and DevTypInfo and returns True only when the stored sum
    ''' matches and the first header word is &amp;HDC70. On any failure DevTypInfo is cleared and a
    ''' message is shown; DataBuf is filled before the checks run.
    ''' </summary>
    Public Shared Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf As Byte()) As Boolean
        PrmtrsLoadToPrm = False
        Dim binreader As BinaryReader
        Dim fstrm As FileStream
        Dim i As Integer
        Dim devTyp As UInt16
        Dim RawDataBuf As UInt16
        Dim CheckSum As UInt32
        Dim FileCheckSum As UInt32
        Try

            fstrm = New FileStream(filename, FileMode.Open, FileAccess.Read)
            binreader = New BinaryReader(fstrm)
            i = 0
            RawDataBuf = 0
            devTyp = 0

            ' Files shorter than 4100 bytes are rejected before anything is read.
            If fstrm.Length >= 4100 Then
                For devTyp = 0 To 2
                    RawDataBuf = binreader.ReadUInt16
                    i += RawDataBuf
                    DevTypInfo(devTyp) = RawDataBuf
                Next

                ' Config entries are read one byte each, after the three 16-bit header words.
                For j As Integer = 0 To 4095
                    RawDataBuf = binreader.ReadByte
                    i += RawDataBuf
                    DataBuf(j) = CType(RawDataBuf, Byte)
                Next

                FileCheckSum = binreader.ReadUInt32
                CheckSum = Convert.ToUInt32(i And &HFFFFFFFF)
                ' The sum covers the header words and all 4096 bytes, in the same order they were
                ' written.
                If FileCheckSum = CheckSum And DevTypInfo(0) = &HDC70 Then
                    PrmtrsLoadToPrm = True
                Else
                    PrmtrsLoadToPrm = False
                    Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
                    MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                PrmtrsLoadToPrm = False
                Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
                MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If
            binreader.Close()
            fstrm.Close()
        Catch e As Exception


            MsgBox(e.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
            If fstrm IsNot Nothing Then fstrm.Close()
            Return False
        End Try
        Return PrmtrsLoadToPrm
    End Function

    ''' <summary>
    ''' Only a Yes answer sends the reset, and the result of ResetCounters picks the success or
    ''' failure message.
    ''' </summary>
    Private Sub Btn_ResetDemanValues_Click(sender As System.Object, e As System.EventArgs)
        If MessageBox.Show("This Action will reset Demand values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            If ResetCounters(&H4003, 15, 86) = True Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' AllLoopEnable is cleared before the form is disposed and the application exits.
        MBVariable.AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub



    '#########################################################
    Private Function SetRTCtoDevice() As Byte()
        ' Packs the PC clock into 14 bytes: year, month, day, day of week (Sunday is 0), hour,
        ' minute and second, each as two bytes with the low byte first, so an hour of 13 becomes
        ' 13, 0.
        Dim result(13) As Byte

        Try
            Dim RegValues(6) As Int32
            Dim TmNow As DateTime = Now
            RegValues(0) = TmNow.Year
            RegValues(1) = TmNow.Month
            RegValues(2) = TmNow.Day
            RegValues(3) = TmNow.DayOfWeek
            RegValues(4) = TmNow.Hour
            RegValues(5) = TmNow.Minute
            RegValues(6) = TmNow.Second

            For i As Integer = 0 To RegValues.Length - 1
                Dim temp() As Byte
                temp = IntToByte(RegValues(i))
                result(i * 2) = temp(0)
                result(i * 2 + 1) = temp(1)
            Next


        Catch ex As Exception


            ' On error the array is returned as filled so far, with the remaining bytes left at 0.
            If EXCEPTION_MSG_PERMISSION = True Then MessageBox.Show("frmGlobalMain_411/SetRTCtoDevice() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        Return result


    End Function


    ''' <summary>
    ''' Packs byte pairs into the shared MBWrRegBuf with the low byte first, so {&amp;H34, &amp;H12}
    ''' sets MBWrRegBuf(0) to &amp;H1234. An even-length array is expected.
    ''' </summary>
    Private Sub ConvBytesToInt(ByVal refByteArray As Byte())


        Try

            For i As Integer = 0 To refByteArray.Length / 2 - 1


                '[.. dim sonu .] refByteArray -> UInt16 Format (Reverse Bytes) -> MBWrRegBuf array
                MBWrRegBuf(i) = Convert.ToUInt16(Convert.ToUInt16(refByteArray(i * 2 + 1)) << 8) Or Convert.ToUInt16(refByteArray(i * 2))


            Next

        Catch ex As Exception

            If EXCEPTION_MSG_PERMISSION = True Then MessageBox.Show("frmGlobalMain_411/ConvBytesToInt() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Walks from Pnl_Main to the TabControl named strTabCntrlName, then its TabPage whose TabIndex
    ''' equals strTabPageIndex, the GroupBox named strGrpBxName and the Button named
    ''' strComponentName, and sets that button's Enabled. Only direct children are searched at each
    ''' level, and when nothing matches, nothing changes.
    ''' </summary>
    Private Sub FindCompSetEnable(ByVal strComponentName As String, ByVal boolComponentEnable As Boolean, ByVal strTabCntrlName As String, ByVal strTabPageIndex As Integer, ByVal strGrpBxName As String)
        Try
            For Each TabCntrl As Control In Pnl_Main.Controls
                If TypeOf (TabCntrl) Is TabControl = True Then
                    If TabCntrl.Name = strTabCntrlName Then

                        For Each TabPag As Control In TabCntrl.Controls
                            If TypeOf (TabPag) Is TabPage = True Then
                                ' This matches the page's TabIndex property, not its position in
                                ' the tab strip.
                                If TabPag.TabIndex = strTabPageIndex Then

                                    For Each Grp_Prms_01 As Control In TabPag.Controls
                                        If TypeOf (Grp_Prms_01) Is GroupBox = True Then
                                            If Grp_Prms_01.Name = strGrpBxName Then
                                                For Each Btn_PrmWr As Control In Grp_Prms_01.Controls
                                                    If TypeOf (Btn_PrmWr) Is Button = True Then
                                                        If Btn_PrmWr.Name = strComponentName Then Btn_PrmWr.Enabled = boolComponentEnable
                                                    End If
                                                Next
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                        Next
                    End If
                End If
            Next
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION = True Then MessageBox.Show("frmGlobalMain_411/FindCompSetEnable() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub



End Class
End Namespace
