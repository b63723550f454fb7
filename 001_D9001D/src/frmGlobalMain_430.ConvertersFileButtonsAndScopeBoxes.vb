Imports System.IO
Imports System.IO.Ports

Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

#Region "Functions"

    'This procedure will convert a 32-bit unsigned integer to an array of 32 8-bit unsigned integers indicating the index of each setted bit.
    'ByVal val: Value to convert to a array
    'Returns: Function will return the value of the item
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInt32) As Integer()
        ' Lists the positions of the set bits, lowest first, packed from index 0; the remaining
        ' slots hold &HFF. Example: &H0000000A gives {1, 3, &HFF, ...}, and 0 gives all &HFF.
        ' Callers should stop at the first &HFF, since a real position is at most 31.
        Dim Res(31) As Integer
        Dim resIndx As Int32
        Dim Bitmap As UInt32
        For cntr As Integer = 0 To 31
            ' &HFF marks an unused slot; it can never be a real bit position.
            Res(cntr) = &HFF
        Next

        resIndx = 0
        Bitmap = &H1UI
        For BitCntr = 0 To 31
            Bitmap = &H1UI << BitCntr
            If (val And Bitmap) > 0 Then
                Res(resIndx) = BitCntr
                resIndx += 1
            End If
        Next

        Return Res
    End Function

    'This procedure will convert a 16-bit unsigned integer to an array of 16 8-bit unsigned integers indicating the index of each setted bit.
    'ByVal val: Value to convert to a array
    'Returns: Function will return the value of the item
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInt16) As Integer()
        ' Same as the 32-bit overload over 16 bits, with positions 0 to 15. Example: &H8001 gives
        ' {0, 15, &HFF, ...}.
        Dim Res(15) As Integer
        Dim resIndx As Int32
        Dim Bitmap As UInt16

        For cntr As Integer = 0 To 15
            Res(cntr) = &HFF
        Next

        resIndx = 0
        Bitmap = &H1
        For BitCntr = 0 To 15
            Bitmap = &H1 << BitCntr
            If (val And Bitmap) > 0 Then
                Res(resIndx) = BitCntr
                resIndx += 1
            End If
        Next

        Return Res
    End Function

    'This procedure will return the bit of a 32-bit unsigned integer value that is setted.
    'ByVal val: Value to convert to a array
    'Returns: Function will return the value of the index of the setted bit
    Private Function Convert_BitmapIndex(ByVal val As UInt32) As Integer
        ' Returns the position of the lowest set bit only; higher set bits are ignored. Example:
        ' &H18 gives 3.
        Dim Bitmap As UInt32

        Bitmap = &H1UI
        For BitCntr = 0 To 31
            Bitmap = &H1UI << BitCntr
            If (val And Bitmap) > 0 Then
                Return BitCntr
            End If
        Next
        ' Reached only when val is 0.
        Convert_BitmapIndex = -1

    End Function

    'This procedure will convert a 16-bit unsigned integer to a signed 16-bit integer.
    'ByVal val: Value to convert to 16-bit signed integer value
    'Returns: Function will return the 16-bit signed integer value
    Private Function Convert_Uint16ToInt16(ByVal val As UInt16) As Int16
        ' Reinterprets the bits as two's complement: &H7FFF stays 32767, &H8000 gives -32768 and
        ' &HFFFF gives -1.
        Dim tmpVal As Int32

        If val > &H7FFF Then
            tmpVal = val - &H10000&
        Else
            tmpVal = val
        End If

        Return tmpVal
    End Function

    'This procedure will convert a 32-bit unsigned integer to a signed 32-bit integer.
    'ByVal val: Value to convert to 32-bit signed integer value
    'Returns: Function will return the 32-bit signed integer value
    Private Function Convert_Uint32ToInt32(ByVal val As UInt32) As Int32
        Dim tmpVal As Int32

        If val > &H7FFFFFFF Then
            ' The subtraction is done in Long because the result is negative and cannot be formed
            ' in UInt32. Example: &HFFFFFFFE gives -2.
            tmpVal = CInt(CLng(val) - &H100000000L)
        Else
            tmpVal = val
        End If

        Return tmpVal
    End Function

    ''' <summary>
    ''' val1 is the low byte and val2 the high byte: (&amp;H34, &amp;H12) gives &amp;H1234.
    ''' </summary>
    Private Function BytesToUshort(ByVal val1 As Byte, ByVal val2 As Byte) As UInt16
        Dim res As UInt16
        res = CUShort(CUShort(CUShort(val2) << 8) Or val1)
        Return res
    End Function

    ''' <summary>
    ''' Same byte order as BytesToUshort; the result is always 0 to 65535, never negative.
    ''' </summary>
    Private Function bytesToInt(ByVal val1 As Byte, ByVal val2 As Byte) As Int32
        Dim res As Int32
        res = (CInt(val2) << 8) Or val1
        Return res
    End Function


    ''' <summary>
    ''' Inverse of bytesToInt, low byte first: 4660 (&amp;H1234) gives {&amp;H34, &amp;H12}. Only
    ''' the lower 16 bits are kept, so 70000 (&amp;H11170) gives {&amp;H70, &amp;H11}.
    ''' </summary>
    Private Function IntToByte(ByVal val As Int32) As Byte()
        Dim res(1) As Byte
        res(0) = Convert.ToByte(val And &HFF)
        res(1) = Convert.ToByte((val >> 8) And &HFF)
        Return res
    End Function

    'This procedure is used to convert a Byte value from the upper or lower byte of an Unsigned 16-bit value.
    'ByRef rdReg(): The array containing the register(s) part of the value
    'ByVal indx: The index of the array
    'ByVal HL: The high of low part indicator 
    'Returns: Function will return the value of the out-of range byte
    Private Function Convert_MBUshortToUint8(ByRef rdReg() As UInt16, ByVal indx As Int32, ByVal HL As Int32) As Byte
        ' HL greater than 0 selects the high byte, anything else the low byte: for &HABCD, HL = 1
        ' gives &HAB and HL = 0 gives &HCD.
        Dim tmpVal As UInt16
        'Convert to a UInt8 if needed            
        If HL > 0 Then
            tmpVal = (rdReg(indx) >> 8) And &HFF
        Else
            tmpVal = rdReg(indx) And &HFF
        End If
        Return tmpVal
    End Function

    'This procedure is used to convert an Unsigned 16-bit value from modbus to and Unsigned 32-bit value type.
    'ByRef rdReg(): The array containing the register(s) part of the value
    'ByVal indx: The index of the array
    'Returns: Function will return the 32-bit unsigned integer
    Private Function Convert_MBUshortToUint32(ByRef rdReg() As UInt16, ByVal indx As Int32) As UInt32
        ' The register at indx is the low word and indx + 1 the high word, so indx + 1 must be
        ' within rdReg. Example: rdReg(indx) = &H5678 and rdReg(indx + 1) = &H1234 give
        ' &H12345678.
        Dim MSB As UInt32
        Dim LSB As UInt32
        Dim Res As UInt32

        MSB = Convert.ToUInt32(rdReg(indx + 1)) << 16
        LSB = Convert.ToUInt32(rdReg(indx))
        Res = MSB Or LSB

        Return Res
    End Function

    'This procedure is used to convert an Unsigned 16-bit value from modbus to and Signed 32-bit value type.
    'ByRef rdReg(): The array containing the register(s) part of the value
    'ByVal indx: The index of the array
    'Returns: Function will return the 32-bit signed integer
    Private Function Convert_MBUshortToInt32(ByRef rdReg() As UInt16, ByVal indx As Int32) As Int32
        ' Same word order as Convert_MBUshortToUint32, then read as two's complement: &HFFFF in
        ' both registers gives -1.
        Dim MSB As UInt32
        Dim LSB As UInt32
        Dim Res As UInt32
        Dim resInt As Int32

        MSB = Convert.ToUInt32(rdReg(indx + 1)) << 16
        LSB = Convert.ToUInt32(rdReg(indx))
        Res = MSB Or LSB

        If Res > &H7FFFFFFF Then
            resInt = CInt(CLng(Res) - &H100000000L)
        Else
            resInt = Res
        End If
        Return resInt
    End Function

    'This procedure is used to convert an Unsigned 16-bit value from modbus to and Signed 16-bit value type.
    'ByRef rdReg(): The array containing the register(s) part of the value
    'ByVal indx: The index of the array
    'Returns: Function will return the 16-bit signed integer
    Private Function Convert_MBUshortToInt16(ByRef rdReg() As UInt16, ByVal indx As Int32) As Int32
        ' Returns Int32, but the value is always within the Int16 range: &HFF9C gives -100.
        Dim UShortVal As UInt16
        Dim tmpInt As Int32
        UShortVal = rdReg(indx)
        If UShortVal > &H7FFF Then
            tmpInt = UShortVal - &H10000&
        Else
            tmpInt = UShortVal
        End If
        Return tmpInt
    End Function

    'This procedure returns the value of a bitmasked Unsigned 16-bit integer.
    'ByVal val: Value to mask
    'ByVal start: Start of bitmasking
    'ByVal lenght: length of masking
    'Returns: Function will return the value of the masked value
    Private Function Get_MaskedValue(ByVal Val As UInt32, ByVal start As Integer, ByVal lenght As Integer) As Object
        ' Extracts lenght bits starting at bit start and shifts them down to bit 0: Val = &HABCD,
        ' start = 4, lenght = 8 gives &HBC. A lenght of 0 gives 0. The result comes back as a
        ' boxed UInt32.
        Dim Res As UInt32
        Dim Mask As UInt32

        Res = &H0
        Mask = &H1
        ' Keep start + lenght at 32 or less; UInt32 shift counts are taken modulo 32, so a higher
        ' bit position would wrap around to a low bit.
        For i As Integer = start To start + lenght - 1
            Res = Res Or (Mask << i)
        Next
        Get_MaskedValue = (Val And Res) >> start
    End Function

#End Region

#Region "Programmer Button functionalities"

    'This procedure will save the parameters currently displayed in the GUI in a .prm file on the hard drive (PC or laptop).
    'ByVal sender: The object that fired this event
    'ByVal e (EventArgs): The EventArgs that contains the event data
    'Returns: Nothing
    Private Sub Btn_WrToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToFile.Click
        ' These run before the dialog, so the parameters are taken from the GUI even when the user
        ' then cancels.
        UpdateParametersGUIObjects(ParameterReadWriteOperation.Write)
        ConvertParametersToInt()

        Dim prmSaveFDlg As New SaveFileDialog
        Dim ltNow As Date

        With prmSaveFDlg
            .Title = "Parameters Save To File"
            .AddExtension = True
            .Filter = "Parameters File (*.prm)|*.prm"
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            ltNow = Now
            ' Example: with DevTypInfo(0) = &HD430 and MBSlvAddrVar = 7 the name starts
            ' "Parameters_D430_ID007_", followed by the date and time. ltNow is read once, so both
            ' parts come from the same moment, and AddExtension appends ".prm".
            .FileName = "Parameters_" & DevTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", ltNow, ltNow)
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                If PrmtrsSaveToPrm(prmSaveFDlg.FileName, MBWrRegBuf) = True Then
                    MsgBox("Write OK!", MsgBoxStyle.Information, "Parameters Save To File")
                End If
                ' The remembered folder is updated whenever the dialog is confirmed, even if the
                ' write failed.
                Dim fi As New FileInfo(prmSaveFDlg.FileName)
                My.Settings.CnfgPrmPath = fi.DirectoryName
            End If
        End With


    End Sub

    'This procedure will save the DK124_ConfigBuffer array to the .prm file on the hard drive (PC or laptop).
    'ByVal filename: The filename of the .prm file to write to
    'ByVal DataBuf(): The DK124_ConfigBuffer parameter configuration array
    'Returns: Function will return boolean true when the file write was successfully completed
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        ' Writes a fixed layout with BinaryWriter, which is little-endian: the three DevTypInfo
        ' entries, then DK124_ConfigBuffer(0) to (4095), then a UInt32 checksum. PrmtrsLoadToPrm
        ' reads the header entries as UInt16 and the buffer entries as single bytes, so both sides
        ' must keep these sizes, giving a 4106-byte file.
        Dim Chksum As UInt32
        Dim ChksumCalc As Int32
        Dim fs As FileStream = Nothing
        Try
            fs = New FileStream(filename, FileMode.Create, FileAccess.Write)
            Dim bw As New BinaryWriter(fs)
            ChksumCalc = 0

            For i = 0 To 2
                ChksumCalc += DevTypInfo(i)
                bw.Write(DevTypInfo(i))
            Next

            For i = 0 To 4095
                ChksumCalc += DK124_ConfigBuffer(i)
                bw.Write(DK124_ConfigBuffer(i))
            Next

            ' The checksum is the plain sum of every value written before it, header included,
            ' added in the same order the loader adds them.
            Chksum = Convert.ToUInt32(ChksumCalc And &HFFFFFFFF)
            bw.Write(Chksum)

            bw.Close()
            fs.Close()


        Catch ex As Exception
            If fs IsNot Nothing Then
                Try
                    fs.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try
        Return True
    End Function

    Private Sub Btn_RdFrmFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click
        Dim prmLoadFDlg As New OpenFileDialog
        Dim ltNow As Date
        Dim ReadBtnState As Boolean
        Dim WriteBtnState As Boolean
        Dim SaveBtnState As Boolean
        Dim btRdDataLogFunctState As Boolean
        Dim btWrDataLogFunctState As Boolean

        Btn_RdFrmFile.Enabled = False 'disable 'read from file' button
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False 'disable mode button to prevent going to maint/progm mode

        ' These states must be read before Set_ReadWriteButtons disables the buttons, otherwise
        ' the restore below would leave them all off.
        ReadBtnState = Btn_RdFrmDev.Enabled
        WriteBtnState = Btn_WrToDev.Enabled
        SaveBtnState = Btn_WrToFile.Enabled
        'store the status of the read and write data log functions
        btRdDataLogFunctState = Btn_ReadDataLogFromDevice.Enabled
        Btn_ReadDataLogFromDevice.Enabled = False
        btWrDataLogFunctState = Btn_WriteDataLogToFile.Enabled
        Btn_WriteDataLogToFile.Enabled = False
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable) 'disable read/write buttons

        'Open a File Dialog to get the location, filename and file name extension of the .prm file.
        With prmLoadFDlg
            .Title = "Parameter Load File"
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            ltNow = Now

            'Make the reference to the function that will display the extracted information from the file
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The GUI is refreshed, and the device marked writeable, only after a load that
                ' passed both the checksum and the device type check.
                If PrmtrsLoadToPrm(prmLoadFDlg.FileName, DK124_ConfigBuffer) Then
                    UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
                    MsgBox("Read OK!", MsgBoxStyle.Information, "Parameter Load File")
                    DeviceIsWriteable = True
                    ' After a successful load the save button is enabled whatever its earlier
                    ' state; after a failed or cancelled load it gets its previous state back.
                    SaveBtnState = True 'after read file, the save button has to be enabled
                End If
                Dim fi As New FileInfo(prmLoadFDlg.FileName)
                My.Settings.CnfgPrmPath = fi.DirectoryName
            End If
        End With

        ' Restoration runs on every path, cancel and failed load included, because PrmtrsLoadToPrm
        ' catches its own exceptions.
        Btn_RdFrmFile.Enabled = True 'enable 'read from file' button
        'enable read/write buttons
        Btn_RdFrmDev.Enabled = ReadBtnState
        Btn_WrToDev.Enabled = WriteBtnState
        Btn_WrToFile.Enabled = SaveBtnState
        'restore the status of the read and write data log functions
        Btn_ReadDataLogFromDevice.Enabled = btRdDataLogFunctState
        Btn_WriteDataLogToFile.Enabled = btWrDataLogFunctState
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts 'enable mode button
    End Sub

    'This procedure will read the parameters from the file on the hard drive (PC or laptop) into the DK124_ConfigBuffer array.
    'ByVal filename: The filename of the .prm file to read
    'ByVal DataBuf(): The DK124_ConfigBuffer parameter configuration array
    'Returns: Function will return boolean true when the file was read and its checksum and device type are valid
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As Byte) As Boolean
        Dim bChksumOk As Boolean
        Dim Chksum As UInt32
        Dim sumCalc As Int32
        Dim ChksumCalc As UInt32
        Dim RdData As UInt16

        bChksumOk = False
        Dim fs As FileStream = Nothing
        Try
            fs = New FileStream(filename, FileMode.Open, FileAccess.Read)
            Dim br As New BinaryReader(fs)
            sumCalc = 0 : RdData = 0 : ChksumCalc = 0

            ' Shorter files are rejected before anything is read or changed. A file that passes
            ' this test but ends before the checksum makes a read throw, and the Catch below turns
            ' that into False.
            If fs.Length >= 4100 Then
                For i = 0 To 2
                    RdData = br.ReadUInt16()
                    sumCalc += RdData
                    ' DevTypInfo is overwritten as soon as the header is read, before the file is
                    ' validated; every rejection path clears it, so after a failed load it holds
                    ' zeros, not its earlier values.
                    DevTypInfo(i) = RdData
                Next

                For i = 0 To 4095
                    RdData = br.ReadByte()
                    sumCalc += RdData
                    ' DataBuf is filled before the checksum is compared, and no rejection path
                    ' clears it, so a rejected file still leaves its bytes in the buffer; callers
                    ' must check the return value before using the buffer.
                    DataBuf(i) = RdData
                Next

                Chksum = br.ReadUInt32()
                ' sumCalc only adds UInt16 and Byte values, so it is at most 3 × 65535 + 4096 ×
                ' 255 = 1,241,085; it cannot overflow or go negative, and the mask and UInt32
                ' conversion leave the value unchanged.
                ChksumCalc = Convert.ToUInt32(sumCalc And &HFFFFFFFF)
                ' A file is accepted only when the stored checksum matches and the first header
                ' word is &HD430; a file saved while DevTypInfo(0) held any other value is
                ' rejected here even with a correct checksum.
                If (Chksum = ChksumCalc) And (DevTypInfo(0) = &HD430) Then
                    bChksumOk = True
                    TlStrpLbl1_DeviceID.Text = "Device ID: " & DevTypInfo(0).ToString("X4")
                Else
                    bChksumOk = False
                    Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
                    MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                bChksumOk = False
                Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
                MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If
            br.Close()
            fs.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            ' Any I/O failure, including a file that ends early, lands here and also clears
            ' DevTypInfo.
            Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
            If fs IsNot Nothing Then fs.Close()
            Return False
        End Try
        Return bChksumOk
    End Function

#End Region

   
#Region "DK422 and DK 411 number of parameters"
    ''' <summary>
    ''' Unchecks and disables every harmonics channel and its colour button except L1 and
    ''' Btn_SelectColor. Buttons pair with channels in order: L2 with Btn_SelectColor1, L3 with 2,
    ''' U12 with 3, through I30 with 35. Nothing is enabled here, so the kept channel stays in
    ''' whatever state it had.
    ''' </summary>
    Private Sub RemoveScopeCheckBox1()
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
        Chk_Harmonics_I4.Checked = False
        Chk_Harmonics_I4.Enabled = False
        Btn_SelectColor9.Enabled = False
        Chk_Harmonics_I5.Checked = False
        Chk_Harmonics_I5.Enabled = False
        Btn_SelectColor10.Enabled = False
        Chk_Harmonics_I6.Checked = False
        Chk_Harmonics_I6.Enabled = False
        Btn_SelectColor11.Enabled = False
        Chk_Harmonics_I7.Checked = False
        Chk_Harmonics_I7.Enabled = False
        Btn_SelectColor12.Enabled = False
        Chk_Harmonics_I8.Checked = False
        Chk_Harmonics_I8.Enabled = False
        Btn_SelectColor13.Enabled = False
        Chk_Harmonics_I9.Checked = False
        Chk_Harmonics_I9.Enabled = False
        Btn_SelectColor14.Enabled = False
        Chk_Harmonics_I10.Checked = False
        Chk_Harmonics_I10.Enabled = False
        Btn_SelectColor15.Enabled = False
        Chk_Harmonics_I11.Checked = False
        Chk_Harmonics_I11.Enabled = False
        Btn_SelectColor16.Enabled = False
        Chk_Harmonics_I12.Checked = False
        Chk_Harmonics_I12.Enabled = False
        Btn_SelectColor17.Enabled = False
        Chk_Harmonics_I13.Checked = False
        Chk_Harmonics_I13.Enabled = False
        Btn_SelectColor18.Enabled = False
        Chk_Harmonics_I14.Checked = False
        Chk_Harmonics_I14.Enabled = False
        Btn_SelectColor19.Enabled = False
        Chk_Harmonics_I15.Checked = False
        Chk_Harmonics_I15.Enabled = False
        Btn_SelectColor20.Enabled = False
        Chk_Harmonics_I16.Checked = False
        Chk_Harmonics_I16.Enabled = False
        Btn_SelectColor21.Enabled = False
        Chk_Harmonics_I17.Checked = False
        Chk_Harmonics_I17.Enabled = False
        Btn_SelectColor22.Enabled = False
        Chk_Harmonics_I18.Checked = False
        Chk_Harmonics_I18.Enabled = False
        Btn_SelectColor23.Enabled = False
        Chk_Harmonics_I19.Checked = False
        Chk_Harmonics_I19.Enabled = False
        Btn_SelectColor24.Enabled = False
        Chk_Harmonics_I20.Checked = False
        Chk_Harmonics_I20.Enabled = False
        Btn_SelectColor25.Enabled = False
        Chk_Harmonics_I21.Checked = False
        Chk_Harmonics_I21.Enabled = False
        Btn_SelectColor26.Enabled = False
        Chk_Harmonics_I22.Checked = False
        Chk_Harmonics_I22.Enabled = False
        Btn_SelectColor27.Enabled = False
        Chk_Harmonics_I23.Checked = False
        Chk_Harmonics_I23.Enabled = False
        Btn_SelectColor28.Enabled = False
        Chk_Harmonics_I24.Checked = False
        Chk_Harmonics_I24.Enabled = False
        Btn_SelectColor29.Enabled = False
        Chk_Harmonics_I25.Checked = False
        Chk_Harmonics_I25.Enabled = False
        Btn_SelectColor30.Enabled = False
        Chk_Harmonics_I26.Checked = False
        Chk_Harmonics_I26.Enabled = False
        Btn_SelectColor31.Enabled = False
        Chk_Harmonics_I27.Checked = False
        Chk_Harmonics_I27.Enabled = False
        Btn_SelectColor32.Enabled = False
        Chk_Harmonics_I28.Checked = False
        Chk_Harmonics_I28.Enabled = False
        Btn_SelectColor33.Enabled = False
        Chk_Harmonics_I29.Checked = False
        Chk_Harmonics_I29.Enabled = False
        Btn_SelectColor34.Enabled = False
        Chk_Harmonics_I30.Checked = False
        Chk_Harmonics_I30.Enabled = False
        Btn_SelectColor35.Enabled = False
    End Sub
    ''' <summary>
    ''' Same as RemoveScopeCheckBox1, but the channel left alone is L2 with Btn_SelectColor1.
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
        Chk_Harmonics_I4.Checked = False
        Chk_Harmonics_I4.Enabled = False
        Btn_SelectColor9.Enabled = False
        Chk_Harmonics_I5.Checked = False
        Chk_Harmonics_I5.Enabled = False
        Btn_SelectColor10.Enabled = False
        Chk_Harmonics_I6.Checked = False
        Chk_Harmonics_I6.Enabled = False
        Btn_SelectColor11.Enabled = False
        Chk_Harmonics_I7.Checked = False
        Chk_Harmonics_I7.Enabled = False
        Btn_SelectColor12.Enabled = False
        Chk_Harmonics_I8.Checked = False
        Chk_Harmonics_I8.Enabled = False
        Btn_SelectColor13.Enabled = False
        Chk_Harmonics_I9.Checked = False
        Chk_Harmonics_I9.Enabled = False
        Btn_SelectColor14.Enabled = False
        Chk_Harmonics_I10.Checked = False
        Chk_Harmonics_I10.Enabled = False
        Btn_SelectColor15.Enabled = False
        Chk_Harmonics_I11.Checked = False
        Chk_Harmonics_I11.Enabled = False
        Btn_SelectColor16.Enabled = False
        Chk_Harmonics_I12.Checked = False
        Chk_Harmonics_I12.Enabled = False
        Btn_SelectColor17.Enabled = False
        Chk_Harmonics_I13.Checked = False
        Chk_Harmonics_I13.Enabled = False
        Btn_SelectColor18.Enabled = False
        Chk_Harmonics_I14.Checked = False
        Chk_Harmonics_I14.Enabled = False
        Btn_SelectColor19.Enabled = False
        Chk_Harmonics_I15.Checked = False
        Chk_Harmonics_I15.Enabled = False
        Btn_SelectColor20.Enabled = False
        Chk_Harmonics_I16.Checked = False
        Chk_Harmonics_I16.Enabled = False
        Btn_SelectColor21.Enabled = False
        Chk_Harmonics_I17.Checked = False
        Chk_Harmonics_I17.Enabled = False
        Btn_SelectColor22.Enabled = False
        Chk_Harmonics_I18.Checked = False
        Chk_Harmonics_I18.Enabled = False
        Btn_SelectColor23.Enabled = False
        Chk_Harmonics_I19.Checked = False
        Chk_Harmonics_I19.Enabled = False
        Btn_SelectColor24.Enabled = False
        Chk_Harmonics_I20.Checked = False
        Chk_Harmonics_I20.Enabled = False
        Btn_SelectColor25.Enabled = False
        Chk_Harmonics_I21.Checked = False
        Chk_Harmonics_I21.Enabled = False
        Btn_SelectColor26.Enabled = False
        Chk_Harmonics_I22.Checked = False
        Chk_Harmonics_I22.Enabled = False
        Btn_SelectColor27.Enabled = False
        Chk_Harmonics_I23.Checked = False
        Chk_Harmonics_I23.Enabled = False
        Btn_SelectColor28.Enabled = False
        Chk_Harmonics_I24.Checked = False
        Chk_Harmonics_I24.Enabled = False
        Btn_SelectColor29.Enabled = False
        Chk_Harmonics_I25.Checked = False
        Chk_Harmonics_I25.Enabled = False
        Btn_SelectColor30.Enabled = False
        Chk_Harmonics_I26.Checked = False
        Chk_Harmonics_I26.Enabled = False
        Btn_SelectColor31.Enabled = False
        Chk_Harmonics_I27.Checked = False
        Chk_Harmonics_I27.Enabled = False
        Btn_SelectColor32.Enabled = False
        Chk_Harmonics_I28.Checked = False
        Chk_Harmonics_I28.Enabled = False
        Btn_SelectColor33.Enabled = False
        Chk_Harmonics_I29.Checked = False
        Chk_Harmonics_I29.Enabled = False
        Btn_SelectColor34.Enabled = False
        Chk_Harmonics_I30.Checked = False
        Chk_Harmonics_I30.Enabled = False
        Btn_SelectColor35.Enabled = False
    End Sub
    ''' <summary>
    ''' Same again, leaving L3 with Btn_SelectColor2 alone.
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
        Chk_Harmonics_I4.Checked = False
        Chk_Harmonics_I4.Enabled = False
        Btn_SelectColor9.Enabled = False
        Chk_Harmonics_I5.Checked = False
        Chk_Harmonics_I5.Enabled = False
        Btn_SelectColor10.Enabled = False
        Chk_Harmonics_I6.Checked = False
        Chk_Harmonics_I6.Enabled = False
        Btn_SelectColor11.Enabled = False
        Chk_Harmonics_I7.Checked = False
        Chk_Harmonics_I7.Enabled = False
        Btn_SelectColor12.Enabled = False
        Chk_Harmonics_I8.Checked = False
        Chk_Harmonics_I8.Enabled = False
        Btn_SelectColor13.Enabled = False
        Chk_Harmonics_I9.Checked = False
        Chk_Harmonics_I9.Enabled = False
        Btn_SelectColor14.Enabled = False
        Chk_Harmonics_I10.Checked = False
        Chk_Harmonics_I10.Enabled = False
        Btn_SelectColor15.Enabled = False
        Chk_Harmonics_I11.Checked = False
        Chk_Harmonics_I11.Enabled = False
        Btn_SelectColor16.Enabled = False
        Chk_Harmonics_I12.Checked = False
        Chk_Harmonics_I12.Enabled = False
        Btn_SelectColor17.Enabled = False
        Chk_Harmonics_I13.Checked = False
        Chk_Harmonics_I13.Enabled = False
        Btn_SelectColor18.Enabled = False
        Chk_Harmonics_I14.Checked = False
        Chk_Harmonics_I14.Enabled = False
        Btn_SelectColor19.Enabled = False
        Chk_Harmonics_I15.Checked = False
        Chk_Harmonics_I15.Enabled = False
        Btn_SelectColor20.Enabled = False
        Chk_Harmonics_I16.Checked = False
        Chk_Harmonics_I16.Enabled = False
        Btn_SelectColor21.Enabled = False
        Chk_Harmonics_I17.Checked = False
        Chk_Harmonics_I17.Enabled = False
        Btn_SelectColor22.Enabled = False
        Chk_Harmonics_I18.Checked = False
        Chk_Harmonics_I18.Enabled = False
        Btn_SelectColor23.Enabled = False
        Chk_Harmonics_I19.Checked = False
        Chk_Harmonics_I19.Enabled = False
        Btn_SelectColor24.Enabled = False
        Chk_Harmonics_I20.Checked = False
        Chk_Harmonics_I20.Enabled = False
        Btn_SelectColor25.Enabled = False
        Chk_Harmonics_I21.Checked = False
        Chk_Harmonics_I21.Enabled = False
        Btn_SelectColor26.Enabled = False
        Chk_Harmonics_I22.Checked = False
        Chk_Harmonics_I22.Enabled = False
        Btn_SelectColor27.Enabled = False
        Chk_Harmonics_I23.Checked = False
        Chk_Harmonics_I23.Enabled = False
        Btn_SelectColor28.Enabled = False
        Chk_Harmonics_I24.Checked = False
        Chk_Harmonics_I24.Enabled = False
        Btn_SelectColor29.Enabled = False
        Chk_Harmonics_I25.Checked = False
        Chk_Harmonics_I25.Enabled = False
        Btn_SelectColor30.Enabled = False
        Chk_Harmonics_I26.Checked = False
        Chk_Harmonics_I26.Enabled = False
        Btn_SelectColor31.Enabled = False
        Chk_Harmonics_I27.Checked = False
        Chk_Harmonics_I27.Enabled = False
        Btn_SelectColor32.Enabled = False
        Chk_Harmonics_I28.Checked = False
        Chk_Harmonics_I28.Enabled = False
        Btn_SelectColor33.Enabled = False
        Chk_Harmonics_I29.Checked = False
        Chk_Harmonics_I29.Enabled = False
        Btn_SelectColor34.Enabled = False
        Chk_Harmonics_I30.Checked = False
        Chk_Harmonics_I30.Enabled = False
        Btn_SelectColor35.Enabled = False
    End Sub
#End Region
    

End Class
End Namespace
