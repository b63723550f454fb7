' Converts between bytes, 16-bit registers and wider integers, saves and loads parameter files,
' switches the harmonics-scope channel selectors, and handles the data-log read button. The
' conversion helpers split and join little-endian values: the low byte or low register comes
' first, and signed forms are recovered by two's complement. A parameter file holds three
' device-type values (read back as UInt16 words into MBVariable.DevTypInfo), the 4096-byte
' DK124_ConfigBuffer and a UInt32 sum of both. PrmtrsSaveToPrm writes that layout and
' PrmtrsLoadToPrm reads it back in the same order, so any change must be made to both. The two
' file buttons wrap these functions in file dialogs, remember the last folder in
' My.Settings.CnfgPrmPath, and save and restore control enabled states around the operation.
Option Strict Off
Option Explicit On
Imports System.IO

Namespace D9001D
Partial Public Class frmGlobalMain_410
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Joins two bytes little-endian, with val1 as the low byte and val2 as the high byte; e.g.
    ''' val1 = &amp;H34 and val2 = &amp;H12 give &amp;H1234 = 4660.
    ''' </summary>
    Private Function BytesToUshort(ByVal val1 As Byte, ByVal val2 As Byte) As UInt16
        Return ((CUShort(val2) << 8) Or val1)                                              'Return 16 bits value
    End Function

    ''' <summary>
    ''' Same join as BytesToUshort but returned as Integer, so the result is always 0 to 65535 and
    ''' never negative.
    ''' </summary>
    Private Function bytesToInt(ByVal val1 As Byte, ByVal val2 As Byte) As Integer
        Return ((CInt(val2) << 8) Or val1)                                              'Return 16 bits value
    End Function
    ''' <summary>
    ''' Splits the low 16 bits of val into {low byte, high byte} and drops higher bits; masking with
    ''' &amp;HFF keeps each part in 0..255 so Convert.ToByte cannot overflow. For example, -2 gives
    ''' {&amp;HFE, &amp;HFF} and 70000 (&amp;H11170) gives {&amp;H70, &amp;H11}.
    ''' </summary>
    Private Function IntToByte(ByVal val As Integer) As Byte()
        Dim Bytearray(1) As Byte
        Bytearray(0) = Convert.ToByte(val And &HFF)
        Bytearray(1) = Convert.ToByte((val >> 8) And &HFF)
        Return Bytearray
    End Function

    ''' <summary>
    ''' Little-endian split of a UInt16 and the inverse of BytesToUshort: 4660 (&amp;H1234) gives
    ''' {&amp;H34, &amp;H12}.
    ''' </summary>
    Private Function UShortToByte(ByVal val As UInt16) As Byte()
        Dim Bytearray(1) As Byte
        Try
            Bytearray(0) = Convert.ToByte(val And &HFF)
            Bytearray(1) = Convert.ToByte((val >> 8) And &HFF)
        Catch ex As Exception
            ' The error box appears only when MBVariable.EXCEPTION_MSG_PERMISSION is set; either
            ' way the array is returned.
            If MBVariable.EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_410/UShortToByte() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        Return Bytearray
    End Function

    ''' <summary>
    ''' Rounds val to a whole number with Convert.ToInt64, where halfway values go to the even
    ''' neighbour, and returns its lowest four bytes, least significant first; higher bits are
    ''' dropped. Example: 70000 = &amp;H11170 gives {&amp;H70, &amp;H11, &amp;H01, &amp;H00}.
    ''' </summary>
    Private Function DecimalToByte(ByVal val As Decimal) As Byte()
        Dim Bytearray(3) As Byte
        Try
            Bytearray(0) = Convert.ToByte(Convert.ToInt64(val) And &HFF)
            Bytearray(1) = Convert.ToByte((Convert.ToInt64(val) >> 8) And &HFF)
            Bytearray(2) = Convert.ToByte((Convert.ToInt64(val) >> 16) And &HFF)
            Bytearray(3) = Convert.ToByte((Convert.ToInt64(val) >> 24) And &HFF)
        Catch ex As Exception
            ' If val lies outside the Int64 range, the first conversion throws before any byte is
            ' set, so the caller gets four zero bytes.
            If MBVariable.EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_410/DecimalToByte() --->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        Return Bytearray
    End Function

    'Get single byte from uint16 variable(read data)
    Private Function Convert_MBUshortToUint8(ByRef rdReg() As UInt16, ByVal indx As Integer, ByVal HL As Integer) As Byte
        ' An HL greater than 0 selects the high byte of register rdReg(indx), and any other HL
        ' selects the low byte; e.g. &HABCD gives &HAB for HL = 1 and &HCD for HL = 0.
        Dim valTmp As Byte
        If HL > 0 Then
            valTmp = (rdReg(indx) >> 8) And &HFF
        Else
            valTmp = rdReg(indx) And &HFF
        End If
        Return valTmp
    End Function

    'Get UINT32 from uint16 variable(read data)
    Private Function Convert_MBUshortToUint32(ByRef rdReg() As UInt16, ByVal indx As Integer) As UInt32
        ' The register at indx+1 supplies the high 16 bits and the one at indx the low 16 bits, so
        ' both indices must exist; e.g. rdReg(indx) = &H0001 and rdReg(indx+1) = &H0002 give
        ' &H00020001 = 131073.
        Dim valTmp As UInt32
        Dim val32_1, val32_2 As UInt32
        val32_1 = Convert.ToUInt32(rdReg(indx + 1)) << 16
        val32_2 = Convert.ToUInt32(rdReg(indx))
        valTmp = val32_1 Or val32_2
        Return valTmp
    End Function

    'Get INT32 from uint16 variable(read data)
    Private Function Convert_MBUshortToInt32(ByRef rdReg() As UInt16, ByVal indx As Integer) As System.Int32
        ' Joins the two registers the same way as Convert_MBUshortToUint32, with the word at
        ' indx+1 as the high half.
        Dim valTmp1, valTmp2 As UInt32
        Dim valTmp3 As UInt32
        valTmp1 = Convert.ToUInt32(rdReg(indx + 1)) << 16               ' Val1
        valTmp2 = Convert.ToUInt32(rdReg(indx))                         ' Val2 
        valTmp3 = valTmp1 Or valTmp2                                    ' Val3
        ' Values above Int32.MaxValue have bit 31 set, so subtracting 2^32 yields the
        ' two's-complement negative; e.g. &HFFFFFFFF = 4294967295 becomes -1 and &H80000000
        ' becomes -2147483648.
        If valTmp3 > Int32.MaxValue Then
            Return CInt(valTmp3 - 4294967296L)                      'Got NEGATIVE Value
        Else
            Return CInt(valTmp3)                                    'Got POSITIVE Value
        End If
    End Function

    'Get INT16 from uint16 variable(read data)
    Private Function Convert_MBUshortToInt16(ByRef rdReg() As UInt16, ByVal indx As Integer) As Integer
        Dim valTmp As UInt16
        valTmp = rdReg(indx)
        ' Above 32767 the top bit is set, so subtracting 65536 gives the negative value; e.g.
        ' &HFFFE = 65534 returns -2. The result is widened to Integer.
        If valTmp > Int16.MaxValue Then
            Return valTmp - 65536                                   'Got NEGATIVE Value
        Else
            Return CInt(valTmp)                                     'Got POSITIVE Value
        End If

    End Function

    'This Function Masked uint32 with given start indx, num of bit 
    Private Function Get_MaskedValue(ByVal Val As UInt32, ByVal start As Integer, ByVal lenght As Integer)
        ' No return type is declared, so under Option Strict Off the UInt32 result reaches callers
        ' as Object. A mask of lenght set bits starting at bit start selects the field, which is
        ' then shifted down to bit 0; e.g. Val = &HB4, start = 2 and lenght = 3 give mask &H1C and
        ' result 5. A lenght of 0 leaves the mask empty and returns 0.
        Dim mask As UInt32 = 0
        Dim tmp As UInt32 = 1
        For i As Integer = start To start + lenght - 1
            mask = mask Or (tmp << i)
        Next
        Return (Val And mask) >> start
    End Function

    ''' <summary>
    ''' Builds an unsigned 32-bit value with val1 as the least significant byte and val4 as the most
    ''' significant, then reinterprets its bit pattern as signed.
    ''' </summary>
    Private Function BytesToSignedInt32(ByVal val1 As Byte, ByVal val2 As Byte, ByVal val3 As Byte, ByVal val4 As Byte) As Int32    'Return 32 bits value
        Dim retval32 As Int32
        Try
            Dim strtmp As String
            Dim IntTmp As UInt32 = val1
            ' Each Byte multiplied by a UInt32 is computed in UInt32, and the largest possible
            ' total, 255 + 255*256 + 255*65536 + 255*16777216 = 4294967295, still fits.
            IntTmp += val2 * Convert.ToUInt32(256)
            IntTmp += val3 * Convert.ToUInt32(65536)
            ' The hex round trip below does the reinterpretation: Convert.ToInt32 with base 16
            ' reads an eight-digit string with the top bit set as negative, so bytes FF FF FF FF
            ' give "FFFFFFFF" and -1, while 01 00 00 00 give "1" and 1.
            IntTmp += val4 * Convert.ToUInt32(16777216)
            'Get HEX string of the int32 value
            strtmp = Hex(IntTmp)
            'Conver from string(HEX) value to INT32 value
            retval32 = Convert.ToInt32(strtmp, 16)
        Catch ex As Exception
            ' On any exception retval32 keeps its default of 0, and that is what the caller
            ' receives.
            If MBVariable.EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_410/BytesToSignedInt32() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        Return retval32                                                    'SIGNED-INT32 FORMAT
    End Function


    ''' <summary>
    ''' Opens a save dialog at the last parameter folder, proposes a name built from the device-type
    ''' word, the slave address and the current time, and writes the parameter file to the chosen
    ''' path.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToFile.Click
        Try
            Dim save_spara = New SaveFileDialog
            With save_spara
                .Title = "Parameters Save To File"
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = My.Settings.CnfgPrmPath
                Dim BuildDT As DateTime = Now
                ' X4 pads the device word to at least four hex digits and {0:000} pads the address
                ' to three digits, so an address of 7 gives _ID007; day-month-year and
                ' hour-minute-second stamps follow.
                .FileName = "Parameters_" & MBVariable.DevTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBVariable.MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", BuildDT, BuildDT)
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim ret As Boolean
                    ret = PrmtrsSaveToPrm(save_spara.FileName, MBVariable.MBWrRegBuf)
                    ' "Write OK!" is shown only on success; on failure PrmtrsSaveToPrm has already
                    ' shown its own message.
                    If ret Then MessageBox.Show("Write OK!", MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Dim tmpFullFilePath As FileInfo = New FileInfo(save_spara.FileName)                         'Build Current File Path
                    ' The chosen folder is remembered whether or not the write succeeded, so the
                    ' next file dialog opens there.
                    My.Settings.CnfgPrmPath = tmpFullFilePath.DirectoryName                                     'My.Settings : Save Current File Path
                End If
            End With
        Catch ex As Exception
            ' The condition is the constant False, so an exception here is swallowed without a
            ' message and the handler just returns.
            If False Then
                MessageBox.Show("frmGlobalMain_410/Btn_WrToFile_Click() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes in the order PrmtrsLoadToPrm reads: three DevTypInfo values, then DK124_ConfigBuffer
    ''' entries 0 to 4095, then a UInt32 checksum equal to the sum of everything written before it.
    ''' Returns True on success, or False after showing the exception message.
    ''' </summary>
    Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim fs As FileStream = Nothing
        Try
            ' Create truncates, so no bytes of an older, longer file remain past the new end.
            fs = New FileStream(filename, FileMode.Create, FileAccess.Write)
            Dim wrData As New BinaryWriter(fs)
            Dim i, j As Integer
            Dim sum32 As Int32 = 0
            Dim checksum As UInt32

            For i = 0 To 2
                sum32 += MBVariable.DevTypInfo(i)
                wrData.Write(MBVariable.DevTypInfo(i))
            Next
            For j = 0 To 4095
                sum32 += DK124_ConfigBuffer(j)
                wrData.Write(DK124_ConfigBuffer(j))
            Next
            checksum = Convert.ToUInt32(sum32 And &HFFFFFFFF)
            wrData.Write(checksum)
            ' Closing the BinaryWriter flushes its buffered bytes into fs before the stream itself
            ' is closed.
            wrData.Close()
            fs.Close()
        Catch ex As Exception
            ' On failure the stream is closed quietly to release the file handle; the partly
            ' written file stays on disk.
            If fs IsNot Nothing Then
                Try
                    fs.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Disables the other file, log and device controls while the open dialog runs, loads the
    ''' chosen file into DK124_ConfigBuffer, refreshes the parameter controls, and then restores
    ''' each control's earlier enabled state.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click
        Btn_RdFrmFile.Enabled = False
        ' The menu item's state is kept in the shared MBVariable.BtMdTlStrpMnItmSts field rather
        ' than in a local, and is read back at the end.
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        ' These states are captured before Set_ReadWriteButtons disables the read/write buttons,
        ' so the restore below brings back the states from before the click rather than the
        ' disabled ones.
        Dim Btn_RdFrmDevSts As Boolean = Btn_RdFrmDev.Enabled
        Dim Btn_WrToDevSts As Boolean = Btn_WrToDev.Enabled
        Dim Btn_WrToFileSts As Boolean = Btn_WrToFile.Enabled
        Dim Btn_ReadEventLogFromDeviceSts As Boolean = Btn_ReadEventLogFromDevice.Enabled
        Btn_ReadEventLogFromDevice.Enabled = False
        Dim Btn_WriteEventsToFileSts As Boolean = Btn_WriteEventsToFile.Enabled
        Btn_WriteEventsToFile.Enabled = False
        Dim Btn_ReadDataLogFromDeviceSts As Boolean = Btn_ReadDataLogFromDevice.Enabled
        Btn_ReadDataLogFromDevice.Enabled = False
        Dim Btn_WriteDataLogToFileSts As Boolean = Btn_WriteDataLogToFile.Enabled
        Btn_WriteDataLogToFile.Enabled = False
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        Dim load_params = New OpenFileDialog
        With load_params
            .Title = "Parameter Load File"
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            Dim BuildDT As DateTime = Now
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Only a file that passes the size, checksum and device-type checks in
                ' PrmtrsLoadToPrm reaches the GUI update; on failure DK124_ConfigBuffer is left
                ' unchanged.
                If PrmtrsLoadToPrm(load_params.FileName, DK124_ConfigBuffer) Then
                    UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
                    MsgBox("Read OK!", MsgBoxStyle.Information, "Parameter Load File")
                    ' After a good load the parameters may be sent to the device, and Btn_WrToFile
                    ' is forced on at restore time even if it was disabled before.
                    DeviceIsWriteable = True
                    Btn_WrToFileSts = True
                End If
                Dim tmpFullFilePath As FileInfo = New FileInfo(load_params.FileName)                         'Build Current File Path
                ' The folder is remembered even when the load failed.
                My.Settings.CnfgPrmPath = tmpFullFilePath.DirectoryName
            End If
        End With
        ' Btn_RdFrmFile is always re-enabled, while the other controls get back the values saved
        ' above.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = Btn_RdFrmDevSts
        Btn_WrToDev.Enabled = Btn_WrToDevSts
        Btn_WrToFile.Enabled = Btn_WrToFileSts
        Btn_ReadEventLogFromDevice.Enabled = Btn_ReadEventLogFromDeviceSts
        Btn_WriteEventsToFile.Enabled = Btn_WriteEventsToFileSts
        Btn_ReadDataLogFromDevice.Enabled = Btn_ReadDataLogFromDeviceSts
        Btn_WriteDataLogToFile.Enabled = Btn_WriteDataLogToFileSts
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Reads the layout written by PrmtrsSaveToPrm: three UInt16 device-type words, 4096 bytes and
    ''' a UInt32 checksum, 4106 bytes in all. The bytes are staged in tmpBuf and reach DataBuf only
    ''' when the stored checksum equals the recomputed sum and the first device word equals 54288.
    ''' Otherwise it shows a message, zeroes DevTypInfo and returns False.
    ''' </summary>
    Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As Byte) As Boolean
        Dim retval As Boolean = False
        Dim fs As FileStream = Nothing
        Dim tmpBuf(4095) As Byte
        Try
            fs = New FileStream(filename, FileMode.Open, FileAccess.Read)
            Dim rdData As New BinaryReader(fs)
            Dim i, j As Integer
            ' Three UInt16 words plus 4096 bytes sum to at most 3 x 65535 + 4096 x 255 = 1241085,
            ' so the sum cannot overflow Int32 or turn negative before the UInt32 conversion.
            Dim sum32 As Int32 = 0
            Dim tmp As UInt16 = 0
            Dim checksum1 As UInt32
            Dim checksum2 As UInt32
            ' Files under 4100 bytes are rejected without reading; if the stream ends before all
            ' 4106 bytes are read, the Read call throws and the Catch below reports it.
            If (fs.Length >= 4100) Then
                For i = 0 To 2
                    tmp = rdData.ReadUInt16
                    sum32 += tmp
                    ' DevTypInfo is overwritten before validation, and every failing path below
                    ' clears it back to zeros. DataBuf is only written once the file is accepted.
                    MBVariable.DevTypInfo(i) = tmp
                Next
                For j = 0 To 4095
                    ' Each byte is widened into tmp, added to the sum and stored back into tmpBuf,
                    ' so tmpBuf receives the file's bytes unchanged.
                    tmp = rdData.ReadByte
                    sum32 += tmp
                    tmpBuf(j) = tmp
                Next
                checksum1 = rdData.ReadUInt32
                checksum2 = Convert.ToUInt32(sum32 And &HFFFFFFFF)              'Convert to UINT32
                ' Both checks must pass, so a file with a correct checksum but a different first
                ' device word is still treated as wrong.
                If ((checksum1 = checksum2) And (MBVariable.DevTypInfo(0) = 54288)) Then
                    ' Copies 4096 bytes, so DataBuf must hold at least that many elements.
                    Array.Copy(tmpBuf, DataBuf, 4096)
                    retval = True
                Else
                    retval = False
                    Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
                    MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If
            Else
                retval = False
                Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
                MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            End If
            rdData.Close()
            fs.Close()
        Catch ex As Exception
            ' Any read error, including a missing or locked file, reports the message, zeroes
            ' DevTypInfo and returns False, and DataBuf is left unchanged.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
            If fs IsNot Nothing Then fs.Close()
            Return False
        End Try
        Return retval
    End Function


    ''' <summary>
    ''' Unchecks and disables every harmonics channel box and its colour button except
    ''' Chk_Harmonics_L1 and Btn_SelectColor, whose state is not touched. RemoveScopeCheckBox2 to
    ''' RemoveScopeCheckBox10 repeat this, each sparing one pair in the order L2, L3, U12, U23, U31,
    ''' I1, I2, I3 and IN, with Btn_SelectColor1 to Btn_SelectColor9.
    ''' </summary>
    Private Sub RemoveScopeCheckBox1()
        ' Setting Checked to False raises CheckedChanged for any box that was checked, so that
        ' handler runs before the next line disables the box.
        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False
        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False
        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False
        Btn_SelectColor3.Enabled = False
        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False
        Btn_SelectColor4.Enabled = False
        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False
        Btn_SelectColor5.Enabled = False
        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False
        Btn_SelectColor6.Enabled = False
        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False
        Btn_SelectColor7.Enabled = False
        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False
        Btn_SelectColor8.Enabled = False
        Chk_Harmonics_IN.Checked = False
        Chk_Harmonics_IN.Enabled = False
        Btn_SelectColor9.Enabled = False

    End Sub

    ''' <summary>
    ''' Spares Chk_Harmonics_L2 and Btn_SelectColor1.
    ''' </summary>
    Private Sub RemoveScopeCheckBox2()
        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False
        Btn_SelectColor.Enabled = False
        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False
        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False
        Btn_SelectColor3.Enabled = False
        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False
        Btn_SelectColor4.Enabled = False
        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False
        Btn_SelectColor5.Enabled = False
        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False
        Btn_SelectColor6.Enabled = False
        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False
        Btn_SelectColor7.Enabled = False
        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False
        Btn_SelectColor8.Enabled = False
        Chk_Harmonics_IN.Checked = False
        Chk_Harmonics_IN.Enabled = False
        Btn_SelectColor9.Enabled = False
    End Sub

    ''' <summary>
    ''' Spares Chk_Harmonics_L3 and Btn_SelectColor2.
    ''' </summary>
    Private Sub RemoveScopeCheckBox3()
        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False
        Btn_SelectColor.Enabled = False
        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False
        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False
        Btn_SelectColor3.Enabled = False
        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False
        Btn_SelectColor4.Enabled = False
        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False
        Btn_SelectColor5.Enabled = False
        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False
        Btn_SelectColor6.Enabled = False
        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False
        Btn_SelectColor7.Enabled = False
        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False
        Btn_SelectColor8.Enabled = False
        Chk_Harmonics_IN.Checked = False
        Chk_Harmonics_IN.Enabled = False
        Btn_SelectColor9.Enabled = False
    End Sub

    ''' <summary>
    ''' Spares Chk_Harmonics_U12 and Btn_SelectColor3.
    ''' </summary>
    Private Sub RemoveScopeCheckBox4()
        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False
        Btn_SelectColor.Enabled = False
        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False
        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False
        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False
        Btn_SelectColor4.Enabled = False
        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False
        Btn_SelectColor5.Enabled = False
        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False
        Btn_SelectColor6.Enabled = False
        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False
        Btn_SelectColor7.Enabled = False
        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False
        Btn_SelectColor8.Enabled = False
        Chk_Harmonics_IN.Checked = False
        Chk_Harmonics_IN.Enabled = False
        Btn_SelectColor9.Enabled = False
    End Sub

    ''' <summary>
    ''' Spares Chk_Harmonics_U23 and Btn_SelectColor4.
    ''' </summary>
    Private Sub RemoveScopeCheckBox5()
        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False
        Btn_SelectColor.Enabled = False
        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False
        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False
        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False
        Btn_SelectColor3.Enabled = False
        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False
        Btn_SelectColor5.Enabled = False
        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False
        Btn_SelectColor6.Enabled = False
        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False
        Btn_SelectColor7.Enabled = False
        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False
        Btn_SelectColor8.Enabled = False
        Chk_Harmonics_IN.Checked = False
        Chk_Harmonics_IN.Enabled = False
        Btn_SelectColor9.Enabled = False
    End Sub


    ''' <summary>
    ''' Spares Chk_Harmonics_U31 and Btn_SelectColor5.
    ''' </summary>
    Private Sub RemoveScopeCheckBox6()
        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False
        Btn_SelectColor.Enabled = False
        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False
        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False
        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False
        Btn_SelectColor3.Enabled = False
        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False
        Btn_SelectColor4.Enabled = False
        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False
        Btn_SelectColor6.Enabled = False
        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False
        Btn_SelectColor7.Enabled = False
        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False
        Btn_SelectColor8.Enabled = False
        Chk_Harmonics_IN.Checked = False
        Chk_Harmonics_IN.Enabled = False
        Btn_SelectColor9.Enabled = False
    End Sub

    ''' <summary>
    ''' Spares Chk_Harmonics_I1 and Btn_SelectColor6.
    ''' </summary>
    Private Sub RemoveScopeCheckBox7()
        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False
        Btn_SelectColor.Enabled = False
        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False
        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False
        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False
        Btn_SelectColor3.Enabled = False
        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False
        Btn_SelectColor4.Enabled = False
        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False
        Btn_SelectColor5.Enabled = False
        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False
        Btn_SelectColor7.Enabled = False
        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False
        Btn_SelectColor8.Enabled = False
        Chk_Harmonics_IN.Checked = False
        Chk_Harmonics_IN.Enabled = False
        Btn_SelectColor9.Enabled = False
    End Sub

    ''' <summary>
    ''' Spares Chk_Harmonics_I2 and Btn_SelectColor7.
    ''' </summary>
    Private Sub RemoveScopeCheckBox8()
        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False
        Btn_SelectColor.Enabled = False
        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False
        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False
        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False
        Btn_SelectColor3.Enabled = False
        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False
        Btn_SelectColor4.Enabled = False
        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False
        Btn_SelectColor5.Enabled = False
        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False
        Btn_SelectColor6.Enabled = False
        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False
        Btn_SelectColor8.Enabled = False
        Chk_Harmonics_IN.Checked = False
        Chk_Harmonics_IN.Enabled = False
        Btn_SelectColor9.Enabled = False
    End Sub


    ''' <summary>
    ''' Spares Chk_Harmonics_I3 and Btn_SelectColor8.
    ''' </summary>
    Private Sub RemoveScopeCheckBox9()
        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False
        Btn_SelectColor.Enabled = False
        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False
        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False
        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False
        Btn_SelectColor3.Enabled = False
        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False
        Btn_SelectColor4.Enabled = False
        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False
        Btn_SelectColor5.Enabled = False
        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False
        Btn_SelectColor6.Enabled = False
        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False
        Btn_SelectColor7.Enabled = False
        Chk_Harmonics_IN.Checked = False
        Chk_Harmonics_IN.Enabled = False
        Btn_SelectColor9.Enabled = False
    End Sub


    ''' <summary>
    ''' Spares Chk_Harmonics_IN and Btn_SelectColor9. A new channel pair must be added to every one
    ''' of these ten routines except the one meant to spare it.
    ''' </summary>
    Private Sub RemoveScopeCheckBox10()
        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False
        Btn_SelectColor.Enabled = False
        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False
        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False
        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False
        Btn_SelectColor3.Enabled = False
        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False
        Btn_SelectColor4.Enabled = False
        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False
        Btn_SelectColor5.Enabled = False
        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False
        Btn_SelectColor6.Enabled = False
        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False
        Btn_SelectColor7.Enabled = False
        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False
        Btn_SelectColor8.Enabled = False
    End Sub

    ''' <summary>
    ''' Enables each CheckBox and Button that is a direct child of Grp_Harmonics_Channel_Selected
    ''' and changes only those that are disabled; controls nested inside another container in the
    ''' group are not reached.
    ''' </summary>
    Private Sub AllScopeCheckBox_ColorButtonEnable()
        Dim ctl As Control
        For Each ctl In Grp_Harmonics_Channel_Selected.Controls
            If TypeOf (ctl) Is CheckBox Or TypeOf ctl Is Button Then
                If Not ctl.Enabled Then
                    ctl.Enabled = True
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mirrors AllScopeCheckBox_ColorButtonEnable, disabling the same direct-child CheckBoxes and
    ''' Buttons and leaving their Checked values as they are.
    ''' </summary>
    Private Sub AllScopeCheckBox_ColorButtonDisable()
        Dim ctl As Control
        For Each ctl In Grp_Harmonics_Channel_Selected.Controls
            If TypeOf (ctl) Is CheckBox Or TypeOf ctl Is Button Then
                If ctl.Enabled Then
                    ctl.Enabled = False
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stops Tmr_Scada and the parameter file and device buttons while Read_FlashDataLogFromDevice
    ''' runs, and the handler continues only after that call returns.
    ''' </summary>
    Private Sub Btn_ReadDataLogFromDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ReadDataLogFromDevice.Click
        Dim Tmr_ScadaSts As Boolean = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_RdFrmFile.Enabled = False
        Btn_WrToFile.Enabled = False
        Read_FlashDataLogFromDevice()
        ' The timer returns to its state from before the click, but the four buttons are set to
        ' enabled whatever their earlier state was.
        Tmr_Scada.Enabled = Tmr_ScadaSts
        Btn_RdFrmDev.Enabled = True
        Btn_WrToDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_WrToFile.Enabled = True
    End Sub

End Class
End Namespace
