' Converts Modbus register words and raw bytes into signed and unsigned integers, saves and loads
' parameter files, and switches the harmonics channel check boxes and their color buttons on or
' off. A parameter file holds three device-type words from MBVariable.DevTypInfo, the 4096 bytes
' of DK124_ConfigBuffer and a UInt32 sum of all those values. PrmtrsSaveToPrm writes that layout,
' and PrmtrsLoadToPrm reads it back into the same two shared buffers. The load button handler
' calls PrmtrsLoadToPrm before UpdateParametersGUIObjects, because the form is refreshed from the
' buffer that was just filled. Both file buttons start their dialogs in My.Settings.CnfgPrmPath
' and store the chosen folder back there.
Option Strict On
Option Explicit On
Option Infer Off
Imports System.IO
Namespace D9001D
Partial Class frmGlobalMain_408
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rounds val to a whole number with Convert.ToInt64, where midpoints go to the even neighbor
    ''' so 2.5 gives 2. It then returns the low 32 bits, least significant byte first. For 1000
    ''' (&amp;H3E8) the result is E8 03 00 00. For -1 the arithmetic shift keeps the sign bits,
    ''' which gives FF FF FF FF. A value outside the Int64 range throws on the first conversion, and
    ''' all four bytes stay zero.
    ''' </summary>
    Private Function DecimalToByte(ByVal val As Decimal) As Byte()
        Dim dataBuffer(3) As Byte
        Try
            ' Masking with &HFF before Convert.ToByte keeps every byte within 0 to 255, so only
            ' the Int64 conversion can throw.
            dataBuffer(0) = Convert.ToByte(Convert.ToInt64(val) And &HFF)
            dataBuffer(1) = Convert.ToByte((Convert.ToInt64(val) >> 8) And &HFF)
            dataBuffer(2) = Convert.ToByte((Convert.ToInt64(val) >> 16) And &HFF)
            dataBuffer(3) = Convert.ToByte((Convert.ToInt64(val) >> 24) And &HFF)
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_410/DecimalToByte() --->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' The byte order matches BytesToSignedInt32, so -2 gives FE FF FF FF here and that
        ' function turns those bytes back into -2.
        Return dataBuffer
    End Function
    ''' <summary>
    ''' Picks one byte out of the register word at indx. Any HL above zero takes the high byte, and
    ''' zero or a negative HL takes the low byte. For a word of &amp;H1234, HL = 1 gives &amp;H12
    ''' and HL = 0 gives &amp;H34. The masks keep both results within 0 to 255, so CByte cannot
    ''' overflow.
    ''' </summary>
    Private Function Convert_MBUshortToUint8(ByRef rdReg() As UShort, ByVal indx As Integer, ByVal HL As Integer) As Byte
        Dim temp As Byte
        If (HL > 0) Then
            temp = CByte((rdReg(indx) >> 8) And &HFF)
        Else
            temp = CByte(rdReg(indx) And &HFF)
        End If
        Return temp
    End Function
    ''' <summary>
    ''' Joins two consecutive registers into one 32-bit value, with the word at indx + 1 as the high
    ''' half and the word at indx as the low half. For rdReg(indx) = &amp;H5678 and rdReg(indx + 1)
    ''' = &amp;H1234 the result is &amp;H12345678. indx + 1 must be a valid index of rdReg.
    ''' </summary>
    Private Function Convert_MBUshortToUint32(ByRef rdReg() As UShort, ByVal indx As Integer) As UInt32
        Dim temp As UInt32
        Dim msb, lsb As UInt32
        msb = Convert.ToUInt32(rdReg(indx + 1)) << 16
        lsb = Convert.ToUInt32(rdReg(indx))
        temp = msb Or lsb
        Return temp
    End Function
    ''' <summary>
    ''' Joins two registers in the same way as Convert_MBUshortToUint32, then reads the result as
    ''' two's complement. Values above Int32.MaxValue have 2^32 subtracted in Long arithmetic, so
    ''' CInt does not overflow. Words &amp;HFFFF and &amp;HFFFF give 4294967295, which becomes -1. A
    ''' low word of &amp;H0000 with a high word of &amp;H8000 gives -2147483648.
    ''' </summary>
    Private Function Convert_MBUshortToInt32(ByRef rdReg() As UShort, ByVal indx As Integer) As Int32
        Dim temp_ As UInt32
        Dim temp As Int32
        Dim msb, lsb As UInt32
        msb = Convert.ToUInt32(rdReg(indx + 1)) << 16
        lsb = Convert.ToUInt32(rdReg(indx))
        temp_ = msb Or lsb
        If (temp_ > Int32.MaxValue) Then
            temp = CInt(CLng(temp_) - 4294967296L)
        Else
            temp = CInt(temp_)
        End If
        Return temp
    End Function
    ''' <summary>
    ''' Reads one register as a signed 16-bit value and returns it widened to Int32. Words above
    ''' 32767 have 65536 subtracted, so &amp;HFFFE (65534) gives -2 and &amp;H8000 gives -32768.
    ''' Smaller words pass through unchanged.
    ''' </summary>
    Private Function Convert_MBUshortToInt16(ByRef rdReg() As UShort, ByVal indx As Integer) As Int32
        Dim value As UInt16
        Dim temp As Int32
        value = rdReg(indx)
        If (value > 32767) Then
            temp = value - 65536
        Else
            temp = value
        End If
        Return temp
    End Function
    ''' <summary>
    ''' Extracts a bit field that is lenght bits wide and starts at bit start, then returns it
    ''' shifted down to bit 0 and boxed as a UInteger. For Val = &amp;HABCD, start = 4 and lenght =
    ''' 8, the mask is &amp;HFF0, the masked value is &amp;HBC0 and the result is &amp;HBC. A lenght
    ''' of zero or less leaves the mask empty and returns 0.
    ''' </summary>
    Private Function Get_MaskedValue(ByVal Val As UInt32, ByVal start As Integer, ByVal lenght As Integer) As Object
        Dim mask As UInt32 = 0
        Dim maskValue As UInt32 = 1
        Dim i As Integer
        ' Sets one mask bit for each position from start to start + lenght - 1. Visual Basic takes
        ' a UInteger shift count modulo 32, so the positions must stay within 0 to 31 for the mask
        ' to cover the intended bits.
        For i = start To start + lenght - 1
            mask = mask Or (maskValue << i)
        Next i
        Return CUInt((Val And mask) >> start)
    End Function
    ''' <summary>
    ''' Assembles four bytes, with val1 as the least significant, into a 32-bit pattern and
    ''' reinterprets it as a signed Int32. For bytes FE FF FF FF the unsigned sum is &amp;HFFFFFFFE,
    ''' and parsing its hex text gives -2. For 01 02 03 04 the result is &amp;H04030201. If anything
    ''' throws, Tmp keeps its default and 0 is returned.
    ''' </summary>
    Private Function BytesToSignedInt32(ByVal val1 As Byte, ByVal val2 As Byte, ByVal val3 As Byte, ByVal val4 As Byte) As Int32
        Dim Tmp As Int32
        Try
            Dim Tmp_xx As String
            Dim Tmp_uint32 As UInt32
            Tmp_uint32 = val1
            ' Each Byte is multiplied by a UInt32 place value, so the products and the running sum
            ' stay unsigned. The largest possible total, &HFFFFFFFF, still fits.
            Tmp_uint32 = Tmp_uint32 + (val2 * Convert.ToUInt32(&H100))
            Tmp_uint32 = Tmp_uint32 + (val3 * Convert.ToUInt32(&H10000))
            Tmp_uint32 = Tmp_uint32 + (val4 * Convert.ToUInt32(&H1000000))
            Tmp_xx = Hex(Tmp_uint32)
            ' Convert.ToInt32 with base 16 treats an eight-digit string whose top digit is 8 or
            ' higher as a negative two's-complement value. That is how the unsigned pattern
            ' becomes a signed result without an overflow.
            Tmp = Convert.ToInt32(Tmp_xx, 16)
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_410/BytesToSignedInt32() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return Tmp
    End Function
    ''' <summary>
    ''' Lets the user pick a .prm target, writes the parameters through PrmtrsSaveToPrm and reports
    ''' success. The chosen folder is saved in My.Settings.CnfgPrmPath whenever the dialog returns
    ''' OK, even when the write fails, so the next open or save dialog starts there.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToFile.Click
        Dim SaveWithSuccees As Boolean
        Try
            Dim sfd As SaveFileDialog = New SaveFileDialog()
            Dim timevar As Date
            With sfd
                .Title = "Parameters Save To File"
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = My.Settings.CnfgPrmPath
                timevar = Now
                ' For DevTypInfo(0) = &HD408 and slave address 7 this gives
                ' Parameters_D408_ID007_, followed by the time as ddMMyy_HHmmss. The address is
                ' padded to three digits. Only files whose type word is &HD408 or &HD350 load back.
                .FileName = "Parameters_" & MBVariable.DevTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBVariable.MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", timevar, timevar)
                ' Cancelling the dialog writes nothing and leaves the stored folder unchanged.
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' PrmtrsSaveToPrm shows its own message on a write error and returns False, so
                    ' only the success case needs a message here.
                    SaveWithSuccees = PrmtrsSaveToPrm(.FileName, MBVariable.MBWrRegBuf)
                    If SaveWithSuccees Then
                        MessageBox.Show("Write OK!", MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End If
                    Dim fInfo As FileInfo = New FileInfo(.FileName)
                    My.Settings.CnfgPrmPath = fInfo.DirectoryName
                End If
            End With
        Catch ex As Exception
            SaveWithSuccees = False
            If SaveWithSuccees Then MessageBox.Show("frmGlobalMain_410/Btn_WrToFile_Click() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the file in the order PrmtrsLoadToPrm reads it: the three DevTypInfo entries, then
    ''' DK124_ConfigBuffer elements 0 to 4095, then the UInt32 sum of all of them. Each value goes
    ''' through the BinaryWriter.Write overload for its own type. The loader reads three UInt16
    ''' values and 4096 bytes, so the two sides match only while the elements have those types.
    ''' Returns True once the streams are closed, or False after showing the exception text.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        Dim pFile As System.IO.FileStream = Nothing
        Try
            ' FileMode.Create truncates an existing file before writing starts, so an error
            ' partway through leaves only the part written so far.
            pFile = New System.IO.FileStream(filename, IO.FileMode.Create, IO.FileAccess.Write)
            Dim pd As New BinaryWriter(pFile)
            ' DataSum is a plain sum of the values. With DevTypInfo = &HD408, 0, 0 and all 4096
            ' bytes zero, it ends at 54280. With 16-bit type words the largest possible total is 3
            ' * 65535 + 4096 * 255 = 1241085, which stays well inside Integer.
            Dim DataSum As Integer = 0
            For i As Integer = 0 To 2
                DataSum += MBVariable.DevTypInfo(i)
                pd.Write(MBVariable.DevTypInfo(i))
            Next
            For i As Integer = 0 To 4096 - 1
                DataSum += DK124_ConfigBuffer(i)
                pd.Write(DK124_ConfigBuffer(i))
            Next
            ' In Visual Basic &HFFFFFFFF is the Integer -1, so the And leaves DataSum unchanged.
            ' Convert.ToUInt32 would throw on a negative sum, but with unsigned 16-bit type words
            ' and byte data the sum cannot go below zero.
            Dim CheckSum As UInt32 = Convert.ToUInt32(DataSum And &HFFFFFFFF)
            pd.Write(CheckSum)
            ' Closing the BinaryWriter flushes it and also closes pFile, so the second Close has
            ' no further effect.
            pd.Close()
            pFile.Close()
        Catch ex As Exception
            ' Closing pFile releases the file handle. Any error from that Close is swallowed, so
            ' the message shown is the one from the original exception.
            If pFile IsNot Nothing Then
                Try
                    pFile.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Disables the file and device buttons while the open dialog runs, loads the chosen file into
    ''' DK124_ConfigBuffer, and then restores each button to the state recorded beforehand. There
    ''' are two exceptions. Btn_RdFrmFile is always re-enabled at the end. Btn_WrToFile is forced on
    ''' after a successful load, so the loaded parameters can be saved again.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click
        Me.Btn_RdFrmFile.Enabled = False
        ' The tool strip item's earlier state is parked in MBVariable.BtMdTlStrpMnItmSts, and the
        ' item is restored from it at the end.
        MBVariable.BtMdTlStrpMnItmSts = Me.BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        ' Btn_RdFrmDev, Btn_WrToDev and Btn_WrToFile are not disabled directly here. Their states
        ' are captured first so that whatever Set_ReadWriteButtons does to them can be undone at
        ' the end.
        Dim BtnRdFrmFileState_Flag As Boolean = Me.Btn_RdFrmDev.Enabled
        Dim BtnWrFrmFileState_Flag As Boolean = Me.Btn_WrToDev.Enabled
        Dim BtnWrToFileState_Flag As Boolean = Me.Btn_WrToFile.Enabled

        Dim EvntFileBtnRdState_Flag As Boolean = Me.Btn_ReadEventLogFromDevice.Enabled
        Me.Btn_ReadEventLogFromDevice.Enabled = False
        Dim EvntFileBtnWrFileState_Flag As Boolean = Me.Btn_WriteEventsToFile.Enabled
        Me.Btn_WriteEventsToFile.Enabled = False

        Dim DataFileBtnRdState_Flag As Boolean = Me.Btn_ReadDataLogFromDevice.Enabled
        Me.Btn_ReadDataLogFromDevice.Enabled = False
        Dim DataFileBtnWrFileState_Flag As Boolean = Me.Btn_WriteDataLogToFile.Enabled
        Me.Btn_WriteDataLogToFile.Enabled = False

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        Dim openFileDialog As OpenFileDialog = New OpenFileDialog()
        With openFileDialog
            .Title = "Parameter Load File"
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            Dim timevar As System.DateTime
            timevar = Now
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The controls are refreshed from DK124_ConfigBuffer only when the load returns
                ' True, so a file that failed the checksum or type check never reaches the form.
                ' DeviceIsWriteable and the Btn_WrToFile flag are set in the same branch, so
                ' writing becomes possible only after a file that passed both checks.
                If PrmtrsLoadToPrm(.FileName, DK124_ConfigBuffer) Then
                    UpdateParametersGUIObjects(Module_DKM_411.ParameterReadWriteOperation.Read)
                    MsgBox("Read OK!", MsgBoxStyle.Information, "Parameter Load File")
                    DeviceIsWriteable = True
                    BtnWrToFileState_Flag = True
                End If
                ' As with saving, the folder is stored for any file picked with OK, whether or not
                ' it loaded.
                Dim fInfo As FileInfo = New FileInfo(.FileName)
                My.Settings.CnfgPrmPath = fInfo.DirectoryName
            End If
        End With

        ' This runs whether the dialog was cancelled, the load was rejected or the load succeeded.
        Me.Btn_RdFrmFile.Enabled = True
        Me.Btn_RdFrmDev.Enabled = BtnRdFrmFileState_Flag
        Me.Btn_WrToDev.Enabled = BtnWrFrmFileState_Flag
        Me.Btn_WrToFile.Enabled = BtnWrToFileState_Flag

        Me.Btn_ReadEventLogFromDevice.Enabled = EvntFileBtnRdState_Flag
        Me.Btn_WriteEventsToFile.Enabled = EvntFileBtnWrFileState_Flag

        Me.Btn_ReadDataLogFromDevice.Enabled = DataFileBtnRdState_Flag
        Me.Btn_WriteDataLogToFile.Enabled = DataFileBtnWrFileState_Flag

        Me.BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

    End Sub

    ''' <summary>
    ''' Loads a file written by PrmtrsSaveToPrm into DataBuf, which must hold at least 4096 bytes,
    ''' and into MBVariable.DevTypInfo. Returns True only when the stored checksum matches and
    ''' DevTypInfo(0) is &amp;HD408 or &amp;HD350. Every failure shows a message box, and an exception also clears
    ''' DevTypInfo.
    ''' </summary>
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As Byte) As Boolean
        Dim ret As Boolean = False
        Dim pFile As System.IO.FileStream = Nothing
        Try
            pFile = New System.IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
            Dim pd As New BinaryReader(pFile)
            Dim checkSum As Integer = 0
            Dim FlChkSum As UInt32
            Dim ReadUInt16 As UInt16 = 0
            Dim readed As Integer = 0
            ' A file shorter than 4100 bytes is rejected before any read. A complete file from
            ' PrmtrsSaveToPrm with 16-bit type words is 6 + 4096 + 4 = 4106 bytes. A file that
            ' passes this check but ends earlier than that makes a read throw, which lands in the
            ' Catch.
            If pFile.Length >= 4100 Then
                For i As Integer = 0 To 2
                    ' The three type words go straight into the shared MBVariable.DevTypInfo, so
                    ' other code sees the file's values until a failure clears them.
                    ReadUInt16 = pd.ReadUInt16
                    checkSum += ReadUInt16
                    MBVariable.DevTypInfo(i) = ReadUInt16
                Next
                For i As Integer = 0 To 4096 - 1
                    ' Each byte is read into the UInt16 variable only so it can be added to
                    ' checkSum. DataBuf is filled during reading, before the checksum is compared,
                    ' so a rejected file still leaves its bytes in DataBuf.
                    ReadUInt16 = pd.ReadByte()
                    checkSum += ReadUInt16
                    DataBuf(i) = CByte(ReadUInt16)
                Next
                ' Any bytes after the stored checksum are ignored.
                FlChkSum = pd.ReadUInt32()
                Dim CalChkSum As UInt32 = Convert.ToUInt32(checkSum And &HFFFFFFFF)
                ' Comparison binds tighter than And, so this groups as (FlChkSum = CalChkSum) And
                ' (type test). Both parts are evaluated, and both must be true.
                If (FlChkSum = CalChkSum And (MBVariable.DevTypInfo(0) = &HD408 Or MBVariable.DevTypInfo(0) = &HD350)) Then
                    ret = True
                Else
                    ret = False
                    Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
                    MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If

            Else
                ret = False
                Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
                MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            End If
            pd.Close()
            pFile.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
            If pFile IsNot Nothing Then pFile.Close()
            Return False
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Leaves only the L1 channel selectable: the other eight harmonics check boxes are unchecked
    ''' and disabled, along with their color buttons. L1's own box and Btn_SelectColor are not
    ''' touched, so they keep whatever state they had. Unchecking a box that was checked raises its
    ''' CheckedChanged event. Every RemoveScopeCheckBox routine uses the same pairing: L1, L2, L3,
    ''' U12, U23, U31, I1, I2, I3 and IN go with Btn_SelectColor and then Btn_SelectColor1 to
    ''' Btn_SelectColor9, in that order.
    ''' </summary>
    Private Sub RemoveScopeCheckBox1()
        Me.Chk_Harmonics_L2.Checked = False
        Me.Chk_Harmonics_L2.Enabled = False
        Me.Btn_SelectColor1.Enabled = False

        Me.Chk_Harmonics_L3.Checked = False
        Me.Chk_Harmonics_L3.Enabled = False
        Me.Btn_SelectColor2.Enabled = False

        Me.Chk_Harmonics_U12.Checked = False
        Me.Chk_Harmonics_U12.Enabled = False
        Me.Btn_SelectColor3.Enabled = False

        Me.Chk_Harmonics_U23.Checked = False
        Me.Chk_Harmonics_U23.Enabled = False
        Me.Btn_SelectColor4.Enabled = False

        Me.Chk_Harmonics_U31.Checked = False
        Me.Chk_Harmonics_U31.Enabled = False
        Me.Btn_SelectColor5.Enabled = False

        Me.Chk_Harmonics_I1.Checked = False
        Me.Chk_Harmonics_I1.Enabled = False
        Me.Btn_SelectColor6.Enabled = False

        Me.Chk_Harmonics_I2.Checked = False
        Me.Chk_Harmonics_I2.Enabled = False
        Me.Btn_SelectColor7.Enabled = False

        Me.Chk_Harmonics_I3.Checked = False
        Me.Chk_Harmonics_I3.Enabled = False
        Me.Btn_SelectColor8.Enabled = False

        Me.Chk_Harmonics_IN.Checked = False
        Me.Chk_Harmonics_IN.Enabled = False
        Me.Btn_SelectColor9.Enabled = False

    End Sub

    ''' <summary>
    ''' Same pattern as RemoveScopeCheckBox1, but L2 and Btn_SelectColor1 are the pair left
    ''' untouched.
    ''' </summary>
    Private Sub RemoveScopeCheckBox2()
        Me.Chk_Harmonics_L1.Checked = False
        Me.Chk_Harmonics_L1.Enabled = False
        Me.Btn_SelectColor.Enabled = False

        Me.Chk_Harmonics_L3.Checked = False
        Me.Chk_Harmonics_L3.Enabled = False
        Me.Btn_SelectColor2.Enabled = False

        Me.Chk_Harmonics_U12.Checked = False
        Me.Chk_Harmonics_U12.Enabled = False
        Me.Btn_SelectColor3.Enabled = False

        Me.Chk_Harmonics_U23.Checked = False
        Me.Chk_Harmonics_U23.Enabled = False
        Me.Btn_SelectColor4.Enabled = False

        Me.Chk_Harmonics_U31.Checked = False
        Me.Chk_Harmonics_U31.Enabled = False
        Me.Btn_SelectColor5.Enabled = False

        Me.Chk_Harmonics_I1.Checked = False
        Me.Chk_Harmonics_I1.Enabled = False
        Me.Btn_SelectColor6.Enabled = False

        Me.Chk_Harmonics_I2.Checked = False
        Me.Chk_Harmonics_I2.Enabled = False
        Me.Btn_SelectColor7.Enabled = False

        Me.Chk_Harmonics_I3.Checked = False
        Me.Chk_Harmonics_I3.Enabled = False
        Me.Btn_SelectColor8.Enabled = False

        Me.Chk_Harmonics_IN.Checked = False
        Me.Chk_Harmonics_IN.Enabled = False
        Me.Btn_SelectColor9.Enabled = False
    End Sub

    ''' <summary>
    ''' Same pattern, but L3 and Btn_SelectColor2 are the pair left untouched.
    ''' </summary>
    Private Sub RemoveScopeCheckBox3()
        Me.Chk_Harmonics_L1.Checked = False
        Me.Chk_Harmonics_L1.Enabled = False
        Me.Btn_SelectColor.Enabled = False

        Me.Chk_Harmonics_L2.Checked = False
        Me.Chk_Harmonics_L2.Enabled = False
        Me.Btn_SelectColor1.Enabled = False

        Me.Chk_Harmonics_U12.Checked = False
        Me.Chk_Harmonics_U12.Enabled = False
        Me.Btn_SelectColor3.Enabled = False

        Me.Chk_Harmonics_U23.Checked = False
        Me.Chk_Harmonics_U23.Enabled = False
        Me.Btn_SelectColor4.Enabled = False

        Me.Chk_Harmonics_U31.Checked = False
        Me.Chk_Harmonics_U31.Enabled = False
        Me.Btn_SelectColor5.Enabled = False

        Me.Chk_Harmonics_I1.Checked = False
        Me.Chk_Harmonics_I1.Enabled = False
        Me.Btn_SelectColor6.Enabled = False

        Me.Chk_Harmonics_I2.Checked = False
        Me.Chk_Harmonics_I2.Enabled = False
        Me.Btn_SelectColor7.Enabled = False

        Me.Chk_Harmonics_I3.Checked = False
        Me.Chk_Harmonics_I3.Enabled = False
        Me.Btn_SelectColor8.Enabled = False

        Me.Chk_Harmonics_IN.Checked = False
        Me.Chk_Harmonics_IN.Enabled = False
        Me.Btn_SelectColor9.Enabled = False
    End Sub
    ''' <summary>
    ''' Same pattern, but U12 and Btn_SelectColor3 are the pair left untouched.
    ''' </summary>
    Private Sub RemoveScopeCheckBox4()
        Me.Chk_Harmonics_L1.Checked = False
        Me.Chk_Harmonics_L1.Enabled = False
        Me.Btn_SelectColor.Enabled = False

        Me.Chk_Harmonics_L2.Checked = False
        Me.Chk_Harmonics_L2.Enabled = False
        Me.Btn_SelectColor1.Enabled = False

        Me.Chk_Harmonics_L3.Checked = False
        Me.Chk_Harmonics_L3.Enabled = False
        Me.Btn_SelectColor2.Enabled = False

        Me.Chk_Harmonics_U23.Checked = False
        Me.Chk_Harmonics_U23.Enabled = False
        Me.Btn_SelectColor4.Enabled = False

        Me.Chk_Harmonics_U31.Checked = False
        Me.Chk_Harmonics_U31.Enabled = False
        Me.Btn_SelectColor5.Enabled = False

        Me.Chk_Harmonics_I1.Checked = False
        Me.Chk_Harmonics_I1.Enabled = False
        Me.Btn_SelectColor6.Enabled = False

        Me.Chk_Harmonics_I2.Checked = False
        Me.Chk_Harmonics_I2.Enabled = False
        Me.Btn_SelectColor7.Enabled = False

        Me.Chk_Harmonics_I3.Checked = False
        Me.Chk_Harmonics_I3.Enabled = False
        Me.Btn_SelectColor8.Enabled = False

        Me.Chk_Harmonics_IN.Checked = False
        Me.Chk_Harmonics_IN.Enabled = False
        Me.Btn_SelectColor9.Enabled = False

    End Sub
    ''' <summary>
    ''' Same pattern, but U23 and Btn_SelectColor4 are the pair left untouched.
    ''' </summary>
    Private Sub RemoveScopeCheckBox5()
        Me.Chk_Harmonics_L1.Checked = False
        Me.Chk_Harmonics_L1.Enabled = False
        Me.Btn_SelectColor.Enabled = False

        Me.Chk_Harmonics_L2.Checked = False
        Me.Chk_Harmonics_L2.Enabled = False
        Me.Btn_SelectColor1.Enabled = False

        Me.Chk_Harmonics_L3.Checked = False
        Me.Chk_Harmonics_L3.Enabled = False
        Me.Btn_SelectColor2.Enabled = False

        Me.Chk_Harmonics_U12.Checked = False
        Me.Chk_Harmonics_U12.Enabled = False
        Me.Btn_SelectColor3.Enabled = False

        Me.Chk_Harmonics_U31.Checked = False
        Me.Chk_Harmonics_U31.Enabled = False
        Me.Btn_SelectColor5.Enabled = False

        Me.Chk_Harmonics_I1.Checked = False
        Me.Chk_Harmonics_I1.Enabled = False
        Me.Btn_SelectColor6.Enabled = False

        Me.Chk_Harmonics_I2.Checked = False
        Me.Chk_Harmonics_I2.Enabled = False
        Me.Btn_SelectColor7.Enabled = False

        Me.Chk_Harmonics_I3.Checked = False
        Me.Chk_Harmonics_I3.Enabled = False
        Me.Btn_SelectColor8.Enabled = False

        Me.Chk_Harmonics_IN.Checked = False
        Me.Chk_Harmonics_IN.Enabled = False
        Me.Btn_SelectColor9.Enabled = False
    End Sub

    ''' <summary>
    ''' Same pattern, but U31 and Btn_SelectColor5 are the pair left untouched.
    ''' </summary>
    Private Sub RemoveScopeCheckBox6()
        Me.Chk_Harmonics_L1.Checked = False
        Me.Chk_Harmonics_L1.Enabled = False
        Me.Btn_SelectColor.Enabled = False

        Me.Chk_Harmonics_L2.Checked = False
        Me.Chk_Harmonics_L2.Enabled = False
        Me.Btn_SelectColor1.Enabled = False

        Me.Chk_Harmonics_L3.Checked = False
        Me.Chk_Harmonics_L3.Enabled = False
        Me.Btn_SelectColor2.Enabled = False

        Me.Chk_Harmonics_U12.Checked = False
        Me.Chk_Harmonics_U12.Enabled = False
        Me.Btn_SelectColor3.Enabled = False

        Me.Chk_Harmonics_U23.Checked = False
        Me.Chk_Harmonics_U23.Enabled = False
        Me.Btn_SelectColor4.Enabled = False

        Me.Chk_Harmonics_I1.Checked = False
        Me.Chk_Harmonics_I1.Enabled = False
        Me.Btn_SelectColor6.Enabled = False

        Me.Chk_Harmonics_I2.Checked = False
        Me.Chk_Harmonics_I2.Enabled = False
        Me.Btn_SelectColor7.Enabled = False

        Me.Chk_Harmonics_I3.Checked = False
        Me.Chk_Harmonics_I3.Enabled = False
        Me.Btn_SelectColor8.Enabled = False

        Me.Chk_Harmonics_IN.Checked = False
        Me.Chk_Harmonics_IN.Enabled = False
        Me.Btn_SelectColor9.Enabled = False
    End Sub

    ''' <summary>
    ''' Same pattern, but I1 and Btn_SelectColor6 are the pair left untouched.
    ''' </summary>
    Private Sub RemoveScopeCheckBox7()
        Me.Chk_Harmonics_L1.Checked = False
        Me.Chk_Harmonics_L1.Enabled = False
        Me.Btn_SelectColor.Enabled = False

        Me.Chk_Harmonics_L2.Checked = False
        Me.Chk_Harmonics_L2.Enabled = False
        Me.Btn_SelectColor1.Enabled = False

        Me.Chk_Harmonics_L3.Checked = False
        Me.Chk_Harmonics_L3.Enabled = False
        Me.Btn_SelectColor2.Enabled = False

        Me.Chk_Harmonics_U12.Checked = False
        Me.Chk_Harmonics_U12.Enabled = False
        Me.Btn_SelectColor3.Enabled = False

        Me.Chk_Harmonics_U23.Checked = False
        Me.Chk_Harmonics_U23.Enabled = False
        Me.Btn_SelectColor4.Enabled = False

        Me.Chk_Harmonics_U31.Checked = False
        Me.Chk_Harmonics_U31.Enabled = False
        Me.Btn_SelectColor5.Enabled = False

        Me.Chk_Harmonics_I2.Checked = False
        Me.Chk_Harmonics_I2.Enabled = False
        Me.Btn_SelectColor7.Enabled = False

        Me.Chk_Harmonics_I3.Checked = False
        Me.Chk_Harmonics_I3.Enabled = False
        Me.Btn_SelectColor8.Enabled = False

        Me.Chk_Harmonics_IN.Checked = False
        Me.Chk_Harmonics_IN.Enabled = False
        Me.Btn_SelectColor9.Enabled = False
    End Sub
    ''' <summary>
    ''' Same pattern, but I2 and Btn_SelectColor7 are the pair left untouched.
    ''' </summary>
    Private Sub RemoveScopeCheckBox8()
        Me.Chk_Harmonics_L1.Checked = False
        Me.Chk_Harmonics_L1.Enabled = False
        Me.Btn_SelectColor.Enabled = False

        Me.Chk_Harmonics_L2.Checked = False
        Me.Chk_Harmonics_L2.Enabled = False
        Me.Btn_SelectColor1.Enabled = False

        Me.Chk_Harmonics_L3.Checked = False
        Me.Chk_Harmonics_L3.Enabled = False
        Me.Btn_SelectColor2.Enabled = False

        Me.Chk_Harmonics_U12.Checked = False
        Me.Chk_Harmonics_U12.Enabled = False
        Me.Btn_SelectColor3.Enabled = False

        Me.Chk_Harmonics_U23.Checked = False
        Me.Chk_Harmonics_U23.Enabled = False
        Me.Btn_SelectColor4.Enabled = False

        Me.Chk_Harmonics_U31.Checked = False
        Me.Chk_Harmonics_U31.Enabled = False
        Me.Btn_SelectColor5.Enabled = False

        Me.Chk_Harmonics_I1.Checked = False
        Me.Chk_Harmonics_I1.Enabled = False
        Me.Btn_SelectColor6.Enabled = False

        Me.Chk_Harmonics_I3.Checked = False
        Me.Chk_Harmonics_I3.Enabled = False
        Me.Btn_SelectColor8.Enabled = False

        Me.Chk_Harmonics_IN.Checked = False
        Me.Chk_Harmonics_IN.Enabled = False
        Me.Btn_SelectColor9.Enabled = False
    End Sub
    ''' <summary>
    ''' Same pattern, but I3 and Btn_SelectColor8 are the pair left untouched.
    ''' </summary>
    Private Sub RemoveScopeCheckBox9()
        Me.Chk_Harmonics_L1.Checked = False
        Me.Chk_Harmonics_L1.Enabled = False
        Me.Btn_SelectColor.Enabled = False

        Me.Chk_Harmonics_L2.Checked = False
        Me.Chk_Harmonics_L2.Enabled = False
        Me.Btn_SelectColor1.Enabled = False

        Me.Chk_Harmonics_L3.Checked = False
        Me.Chk_Harmonics_L3.Enabled = False
        Me.Btn_SelectColor2.Enabled = False

        Me.Chk_Harmonics_U12.Checked = False
        Me.Chk_Harmonics_U12.Enabled = False
        Me.Btn_SelectColor3.Enabled = False

        Me.Chk_Harmonics_U23.Checked = False
        Me.Chk_Harmonics_U23.Enabled = False
        Me.Btn_SelectColor4.Enabled = False

        Me.Chk_Harmonics_U31.Checked = False
        Me.Chk_Harmonics_U31.Enabled = False
        Me.Btn_SelectColor5.Enabled = False

        Me.Chk_Harmonics_I1.Checked = False
        Me.Chk_Harmonics_I1.Enabled = False
        Me.Btn_SelectColor6.Enabled = False

        Me.Chk_Harmonics_I2.Checked = False
        Me.Chk_Harmonics_I2.Enabled = False
        Me.Btn_SelectColor7.Enabled = False

        Me.Chk_Harmonics_IN.Checked = False
        Me.Chk_Harmonics_IN.Enabled = False
        Me.Btn_SelectColor9.Enabled = False

    End Sub
    ''' <summary>
    ''' Same pattern, but IN and Btn_SelectColor9 are the pair left untouched.
    ''' </summary>
    Private Sub RemoveScopeCheckBox10()
        Me.Chk_Harmonics_L1.Checked = False
        Me.Chk_Harmonics_L1.Enabled = False
        Me.Btn_SelectColor.Enabled = False

        Me.Chk_Harmonics_L2.Checked = False
        Me.Chk_Harmonics_L2.Enabled = False
        Me.Btn_SelectColor1.Enabled = False

        Me.Chk_Harmonics_L3.Checked = False
        Me.Chk_Harmonics_L3.Enabled = False
        Me.Btn_SelectColor2.Enabled = False

        Me.Chk_Harmonics_U12.Checked = False
        Me.Chk_Harmonics_U12.Enabled = False
        Me.Btn_SelectColor3.Enabled = False

        Me.Chk_Harmonics_U23.Checked = False
        Me.Chk_Harmonics_U23.Enabled = False
        Me.Btn_SelectColor4.Enabled = False

        Me.Chk_Harmonics_U31.Checked = False
        Me.Chk_Harmonics_U31.Enabled = False
        Me.Btn_SelectColor5.Enabled = False

        Me.Chk_Harmonics_I1.Checked = False
        Me.Chk_Harmonics_I1.Enabled = False
        Me.Btn_SelectColor6.Enabled = False

        Me.Chk_Harmonics_I2.Checked = False
        Me.Chk_Harmonics_I2.Enabled = False
        Me.Btn_SelectColor7.Enabled = False

        Me.Chk_Harmonics_I3.Checked = False
        Me.Chk_Harmonics_I3.Enabled = False
        Me.Btn_SelectColor8.Enabled = False

    End Sub
    ''' <summary>
    ''' Enables every CheckBox and Button that is a direct child of Grp_Harmonics_Channel_Selected.
    ''' Controls nested inside another container within the group are not reached. Checked states
    ''' are not changed, so boxes unchecked by a RemoveScopeCheckBox routine stay unchecked after
    ''' they are re-enabled.
    ''' </summary>
    Private Sub AllScopeCheckBox_ColorButtonEnable()
        For Each ctrl As Control In Me.Grp_Harmonics_Channel_Selected.Controls
            ' Or evaluates both TypeOf tests. Any other control type in the group, such as a
            ' label, is skipped.
            If TypeOf ctrl Is CheckBox Or TypeOf ctrl Is Button Then
                If ctrl.Enabled = False Then
                    ctrl.Enabled = True
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Disables the same direct-child check boxes and buttons but leaves their Checked state alone,
    ''' unlike the RemoveScopeCheckBox routines. A later call to AllScopeCheckBox_ColorButtonEnable
    ''' therefore brings back the earlier selection.
    ''' </summary>
    Private Sub AllScopeCheckBox_ColorButtonDisable()
        For Each ctrl As Control In Me.Grp_Harmonics_Channel_Selected.Controls
            If TypeOf ctrl Is CheckBox Or TypeOf ctrl Is Button Then
                If ctrl.Enabled = True Then
                    ctrl.Enabled = False
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Does no reading itself; the whole request is handed to AddJob with these three arguments.
    ''' </summary>
    Private Sub Btn_ReadDataLogFromDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ReadDataLogFromDevice.Click
        AddJob(5, 1, False)
    End Sub

End Class
End Namespace
