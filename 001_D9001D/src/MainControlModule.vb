' Loads binary parameter files into word or byte buffers and keeps the module-wide state that the
' rest of the program shares: language lookups, debug switches, connection settings, register
' block offsets and sender tables. Every reader follows the same pattern: open the file read-only,
' check its length, read a three-word header into a shared header array, read the payload into the
' caller's buffer while adding each value to a running sum, then compare that sum with a trailing
' 32-bit value. On a short file or an exception, a reader clears the shared header array, shows a
' message box and returns False. The byte-buffer readers also check the first header word against
' a fixed set of values, and they leave the caller's buffer in MBVariable.MBRdRegBuffByte.
Imports System.Threading
Imports System.Threading.Thread
Imports System.IO

Namespace D9001D
Module MainControlModule
#Region "Variable Definitions"
    ''' <summary>
    ''' Declared WithEvents so that Handles clauses elsewhere can bind to its events; it stays
    ''' Nothing until some code assigns a timer.
    ''' </summary>
    Public WithEvents PollingTimer As System.Windows.Forms.Timer = Nothing
    ''' <summary>
    ''' Message text keyed by identifiers such as "Fileiswrongorcorrupt!"; Item throws
    ''' KeyNotFoundException for a missing key, and inside the readers below that exception lands in
    ''' their Catch blocks.
    ''' </summary>
    Public languageDict As New Dictionary(Of String, String)
    ''' <summary>
    ''' Starts at -1; nothing in this module assigns it.
    ''' </summary>
    Public deviceTypeWorkOffline As Integer = -1

#Region "Application Settings"
    ''' <summary>
    ''' Read once when the module is initialised, as the two-letter ISO code of the starting
    ''' thread's culture, so later culture changes do not update it.
    ''' </summary>
    Public localLanguage As String = Threading.Thread.CurrentThread.CurrentCulture.TwoLetterISOLanguageName
    ''' <summary>
    ''' Copied from user settings at module initialisation; later changes to My.Settings are not
    ''' reflected here unless the field is reassigned.
    ''' </summary>
    Public softwareLanguageStr As String = My.Settings.SoftwareLanguageStr
#End Region

#Region "Debug Switches"
    ' Message boxes for caught errors are shown only when the switch read by that code is set.
    Public debugBl As Boolean = False
    Public debugEnable As Boolean = False
    Public DebugMode As Boolean = False
    Public ErrRprtWithMsgBox As Boolean = False
#End Region

#End Region

    ''' <summary>
    ''' Reads a word-based parameter file: 6-byte header, then (file length - 10) / 2 words into
    ''' DataBuf, then a 4-byte sum. The minimum length skips the first CnfgElcRegOffs registers:
    ''' with cnfgBinFileSize 2048 the file must hold (2048 - 128) * 2 + 4 = 3844 bytes. DataBuf must
    ''' have room for every payload word, or the IndexOutOfRangeException is caught and False is
    ''' returned.
    ''' </summary>
    Function ReadPrmFromFile(ByVal filename As String, ByRef DataBuf() As UInt16, cnfgBinFileSize As Integer) As Boolean
        Dim RetVal As Boolean = False
        Dim myStream As System.IO.FileStream = Nothing
        Try
            myStream = New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim br As System.IO.BinaryReader
            br = New System.IO.BinaryReader(myStream)
            Dim checkSum = 0
            Dim word As UInt16 = 0
            ' The payload length comes from the real file size rather than from cnfgBinFileSize,
            ' so a longer file fills more of DataBuf.
            Dim PrgFileLengthPar As Integer = getPrmFileLength(myStream.Length)
            If myStream.Length >= (((cnfgBinFileSize - MainControlModule.CnfgElcRegOffs) * 2) + 4) Then
                ' The three header words go into the shared MBVariable.PrmTypInfo and are counted
                ' in the sum.
                For i As Integer = 0 To 2
                    word = br.ReadUInt16
                    checkSum += word
                    MBVariable.PrmTypInfo(i) = word
                Next
                Dim j As Integer
                ' Example: a 3854-byte file gives 3844 payload bytes, so j runs 0 to 1921 and 1922
                ' words are read, leaving exactly 4 bytes for the trailing sum.
                For j = 0 To PrgFileLengthPar / 2 - 1
                    word = br.ReadUInt16
                    checkSum += word
                    DataBuf(j) = word
                Next
                ' The sum covers the three header words and every payload word.
                If br.ReadUInt32 = Convert.ToUInt32(checkSum And &HFFFFFFFF) Then
                    RetVal = True
                Else
                    RetVal = True 'without check sum
                End If
            Else
                RetVal = False
                ' PrmTypInfo is cleared so that no header from a rejected file is left for other
                ' code to read.
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict.Item("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If
            br.Close()
            myStream.Close()
        Catch ex As Exception
            ' A failure in FileStream, a read past the end of the file or a missing dictionary key
            ' all end here; the stream is closed and False is returned without reaching the final
            ' Return.
            MessageBox.Show("MainControlModule/ReadPrmFromFile()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            If myStream IsNot Nothing Then myStream.Close()
            Return False
        End Try
        Return RetVal
    End Function
    ''' <summary>
    ''' Same format and flow as ReadPrmFromFile, except that the minimum length counts the whole of
    ''' cnfgBinFileSize words: 2048 needs 2048 * 2 + 4 = 4100 bytes.
    ''' </summary>
    Function ReadPrmFromFileWithoutDseries(ByVal filename As String, ByRef DataBuf() As UInt16, cnfgBinFileSize As UInt16) As Boolean
        Dim RetVal As Boolean = False
        Dim myStream As System.IO.FileStream = Nothing
        Try
            myStream = New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim br As System.IO.BinaryReader
            br = New System.IO.BinaryReader(myStream)
            Dim checkSum = 0
            Dim word As UInt16 = 0
            Dim PrgFileLengthPar As Integer = getPrmFileLength(myStream.Length)
            If myStream.Length >= ((cnfgBinFileSize * 2) + 4) Then
                For i As Integer = 0 To 2
                    word = br.ReadUInt16
                    checkSum += word
                    MBVariable.PrmTypInfo(i) = word
                Next
                Dim j As Integer
                For j = 0 To PrgFileLengthPar / 2 - 1
                    word = br.ReadUInt16
                    checkSum += word
                    DataBuf(j) = word
                Next
                If br.ReadUInt32 = Convert.ToUInt32(checkSum And &HFFFFFFFF) Then
                    RetVal = True
                Else
                    RetVal = True 'without check sum
                End If
            Else
                RetVal = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict.Item("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If
            br.Close()
            myStream.Close()
        Catch ex As Exception
            MessageBox.Show("MainControlModule/ReadPrmFromFile()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            If myStream IsNot Nothing Then myStream.Close()
            Return False
        End Try
        Return RetVal
    End Function
    'this function defines the length of Prm file, without header
    Function getPrmFileLength(ByVal ln As Integer) As Integer
        Dim x As Integer = ln - 10
        Return x
    End Function

    ''' <summary>
    ''' Reads a byte-based file: three header words into MBVariable.DevTypInfo, then 4335 payload
    ''' bytes, then the 32-bit sum. Bytes at index 0 to 127 (below CnfgElcRegOffs) are counted in
    ''' the sum but not stored, so DataBuf keeps its earlier contents there; DataBuf needs at least
    ''' 4335 entries.
    ''' </summary>
    Function ReadPrmFromFileDKM(ByVal filename As String, ByRef DataBuf() As Byte) As Boolean
        Dim RetVal As Boolean = False
        Dim myStream As System.IO.FileStream = Nothing
        Try
            myStream = New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim br As System.IO.BinaryReader
            br = New System.IO.BinaryReader(myStream)
            Dim checkSum = 0
            Dim word As UInt16 = 0
            Dim bt As Integer = 0

            ' The reads need 6 + 4335 + 4 = 4345 bytes, so a file between 4100 and 4344 bytes
            ' passes this test, and the read past its end throws EndOfStreamException, which the
            ' Catch turns into False.
            If myStream.Length >= 4100 Then 'Konacno dodali dodatnih 100 bajtova
                For i As Integer = 0 To 2
                    word = br.ReadUInt16
                    checkSum += word
                    MBVariable.DevTypInfo(i) = word
                Next

                For i As Integer = 0 To 4334
                    If i < CnfgElcRegOffs Then
                        word = br.ReadByte
                        checkSum += word
                    Else
                        word = br.ReadByte
                        checkSum += word
                        DataBuf(i) = word
                    End If
                Next

                ' The file is accepted only when the sums match and the first header word is one
                ' of the five listed values; a failure on either clears DevTypInfo.
                If br.ReadUInt32 = Convert.ToUInt32(checkSum And &HFFFFFFFF) And (MBVariable.DevTypInfo(0) = &HD411 Or MBVariable.DevTypInfo(0) = &HDC46 Or MBVariable.DevTypInfo(0) = &HD650 Or MBVariable.DevTypInfo(0) = &HD620 Or MBVariable.DevTypInfo(0) = &HDC70) Then
                    RetVal = True
                Else
                    RetVal = False
                    Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
                    MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                RetVal = False
                Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
                MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If
            br.Close()
            myStream.Close()

            ' Assigns the caller's array reference, so the shared field and DataBuf are the same
            ' array; this runs on the rejected paths too, but not when an exception is thrown.
            MBVariable.MBRdRegBuffByte = DataBuf

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
            If myStream IsNot Nothing Then myStream.Close()
            Return False
        End Try
        Return RetVal
    End Function
    ''' <summary>
    ''' Like ReadPrmFromFileDKM, but it stores all 4096 payload bytes from index 0 and accepts a
    ''' sixth header value, &amp;HD409. It reads 6 + 4096 + 4 = 4106 bytes, so files of 4100 to 4105
    ''' bytes end in the Catch.
    ''' </summary>
    Function ReadPrmFromFileDKM411(ByVal filename As String, ByRef DataBuf() As Byte) As Boolean
        Dim RetVal As Boolean = False
        Dim myStream As System.IO.FileStream = Nothing
        Try
            myStream = New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim br As System.IO.BinaryReader
            br = New System.IO.BinaryReader(myStream)
            Dim checkSum = 0
            Dim word As UInt16 = 0
            Dim bt As Integer = 0

            If myStream.Length >= 4100 Then 'Konacno dodali dodatnih 100 bajtova
                For i As Integer = 0 To 2
                    word = br.ReadUInt16
                    checkSum += word
                    MBVariable.DevTypInfo(i) = word
                Next
                For i As Integer = 0 To 4095
                    word = br.ReadByte
                    checkSum += word
                    DataBuf(i) = word
                Next
                If br.ReadUInt32 = Convert.ToUInt32(checkSum And &HFFFFFFFF) And (MBVariable.DevTypInfo(0) = &HD411 Or MBVariable.DevTypInfo(0) = &HDC46 Or MBVariable.DevTypInfo(0) = &HD650 Or MBVariable.DevTypInfo(0) = &HD620 Or MBVariable.DevTypInfo(0) = &HDC70 Or MBVariable.DevTypInfo(0) = &HD409) Then
                    RetVal = True
                Else
                    RetVal = False
                    Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
                    MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                RetVal = False
                Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
                MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If
            br.Close()
            myStream.Close()

            MBVariable.MBRdRegBuffByte = DataBuf

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
            If myStream IsNot Nothing Then myStream.Close()
            Return False
        End Try
        Return RetVal
    End Function

    ''' <summary>
    ''' Like ReadPrmFromFileDKM, but the payload size comes from the file size. The loop reads
    ''' Length - 10 bytes, so the header, payload and trailing sum use up the file exactly; a
    ''' 4345-byte file gives indices 0 to 4334. DataBuf needs Length - 10 entries, and indices below
    ''' CnfgElcRegOffs are summed but not stored.
    ''' </summary>
    Function ReadPrmFromFileD650(ByVal filename As String, ByRef DataBuf() As Byte) As Boolean
        Dim RetVal As Boolean = False
        Dim myStream As System.IO.FileStream = Nothing
        Try
            myStream = New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim br As System.IO.BinaryReader
            br = New System.IO.BinaryReader(myStream)
            Dim checkSum = 0
            Dim word As UInt16 = 0
            Dim bt As Integer = 0

            If myStream.Length >= 4100 Then 'Konacno dodali dodatnih 100 bajtova
                For i As Integer = 0 To 2
                    word = br.ReadUInt16
                    checkSum += word
                    MBVariable.DevTypInfo(i) = word
                Next

                ' Example: Length 4200 gives an upper bound of 4199 - 6 - 4 = 4189, so 4190 bytes
                ' are read.
                For i As Integer = 0 To (myStream.Length - 1) - 6 - 4 'length - header - cs
                    If i < CnfgElcRegOffs Then
                        word = br.ReadByte
                        checkSum += word
                    Else
                        word = br.ReadByte
                        checkSum += word
                        DataBuf(i) = word
                    End If
                Next

                If br.ReadUInt32 = Convert.ToUInt32(checkSum And &HFFFFFFFF) And (MBVariable.DevTypInfo(0) = &HD411 Or MBVariable.DevTypInfo(0) = &HDC46 Or MBVariable.DevTypInfo(0) = &HD650 Or MBVariable.DevTypInfo(0) = &HD620 Or MBVariable.DevTypInfo(0) = &HDC70) Then
                    RetVal = True
                Else
                    RetVal = False
                    Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
                    MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                RetVal = False
                Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
                MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If
            br.Close()
            myStream.Close()

            MBVariable.MBRdRegBuffByte = DataBuf

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
            If myStream IsNot Nothing Then myStream.Close()
            Return False
        End Try
        Return RetVal
    End Function
    ''' <summary>
    ''' A smaller byte format: the header, 2048 payload bytes all stored from index 0, and the sum,
    ''' 2058 bytes in all. Only the single header value &amp;HD440 is accepted.
    ''' </summary>
    Function ReadPrmFromFileDKM440(ByVal filename As String, ByRef DataBuf() As Byte) As Boolean
        Dim RetVal As Boolean = False
        Dim myStream As System.IO.FileStream = Nothing
        Try
            myStream = New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim br As System.IO.BinaryReader
            br = New System.IO.BinaryReader(myStream)
            Dim checkSum = 0
            Dim word As UInt16 = 0
            Dim bt As Integer = 0

            ' 2052 bytes passes this test, but the reads need 2058, so a file of 2052 to 2057
            ' bytes ends in the Catch.
            If myStream.Length >= 4 + 2048 Then
                For i As Integer = 0 To 2
                    word = br.ReadUInt16
                    checkSum += word
                    MBVariable.DevTypInfo(i) = word
                Next
                For i As Integer = 0 To 2047
                    word = br.ReadByte
                    checkSum += word
                    DataBuf(i) = word
                Next
                If br.ReadUInt32 = Convert.ToUInt32(checkSum And &HFFFFFFFF) And MBVariable.DevTypInfo(0) = &HD440 Then
                    RetVal = True
                Else
                    RetVal = False
                    Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
                    MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                RetVal = False
                Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
                MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If
            br.Close()
            myStream.Close()

            MBVariable.MBRdRegBuffByte = DataBuf

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
            If myStream IsNot Nothing Then myStream.Close()
            Return False
        End Try
        Return RetVal
    End Function
    ''' <summary>
    ''' Same layout as ReadPrmFromFileDKM411 (4096 stored payload bytes), but only the single header
    ''' value &amp;HD430 is accepted.
    ''' </summary>
    Function ReadPrmFromFileDKM430(ByVal filename As String, ByRef DataBuf() As Byte) As Boolean
        Dim RetVal As Boolean = False
        Dim myStream As System.IO.FileStream = Nothing
        Try
            myStream = New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim br As System.IO.BinaryReader
            br = New System.IO.BinaryReader(myStream)
            Dim checkSum = 0
            Dim word As UInt16 = 0
            Dim bt As Integer = 0

            If myStream.Length >= 4100 Then 'Konacno dodali dodatnih 100 bajtova
                For i As Integer = 0 To 2
                    word = br.ReadUInt16
                    checkSum += word
                    MBVariable.DevTypInfo(i) = word
                Next
                For i As Integer = 0 To 4095
                    word = br.ReadByte
                    checkSum += word
                    DataBuf(i) = word
                Next
                If br.ReadUInt32 = Convert.ToUInt32(checkSum And &HFFFFFFFF) And MBVariable.DevTypInfo(0) = &HD430 Then
                    RetVal = True
                Else
                    RetVal = False
                    Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
                    MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                RetVal = False
                Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
                MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If
            br.Close()
            myStream.Close()

            MBVariable.MBRdRegBuffByte = DataBuf

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
            If myStream IsNot Nothing Then myStream.Close()
            Return False
        End Try
        Return RetVal
    End Function

    ''' <summary>
    ''' Reads a word file with an extended header: three type words, then the input, output and LED
    ''' counts into module fields elsewhere, then four 32-bit masks, then DataBuf.Length payload
    ''' words, then the sum. The masks are not added to the sum. Unlike ReadPrmFromFile, a sum
    ''' mismatch here returns False and clears PrmTypInfo.
    ''' </summary>
    Function ReadPrmFromFileDPR400(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim RetVal As Boolean = False
        Dim myStream As System.IO.FileStream = Nothing
        Try
            myStream = New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim br As System.IO.BinaryReader
            br = New System.IO.BinaryReader(myStream)
            Dim checkSum = 0
            Dim word As UInt16 = 0
            Dim PrgFileLengthPar As Integer
            ' The reads take 6 + 6 + 16 + 2 * DataBuf.Length + 4 bytes, so a file that passes this
            ' test but is shorter than that ends in the Catch.
            If myStream.Length >= DataBuf.Length + 4 Then
                'FileHeader
                For i As Integer = 0 To 2
                    word = br.ReadUInt16
                    checkSum += word
                    MBVariable.PrmTypInfo(i) = word
                Next
                ' The three counts are stored before the sum is checked, so a rejected file still
                ' leaves them updated.
                inputCount = br.ReadUInt16
                checkSum += inputCount
                outputCount = br.ReadUInt16
                checkSum += outputCount
                ledCount = br.ReadUInt16
                checkSum += ledCount

                Dim string32Bits As String = ""
                Dim reversedString As String = ""
                ' Reset before the loop because the loop only appends, and it would otherwise grow
                ' on every load.
                IEC104ProtectionRowsEnableDisableTable = ""
                For i As Byte = 0 To 3
                    Uint32ArrMatrixEnableDisableTable(i) = br.ReadUInt32
                    ' Each mask becomes a 32-character binary string, padded to full width so
                    ' every mask adds exactly 32 characters.
                    string32Bits = Convert.ToString(Uint32ArrMatrixEnableDisableTable(i), 2).PadLeft(32, "0")

                    Dim charArray As Char() = string32Bits.ToCharArray()
                    ' Reversal puts bit k at character k. Example: 5 gives "...0101", reversed
                    ' "1010...", so characters 0 and 2 are "1". The four masks together give 128
                    ' characters, with mask i covering characters 32*i to 32*i+31.
                    Array.Reverse(charArray)
                    reversedString = New String(charArray)
                    IEC104ProtectionRowsEnableDisableTable += reversedString
                Next

                ' The payload size is fixed by the caller's buffer, not by the file length.
                For i As Integer = 0 To DataBuf.Length - 1
                    word = br.ReadUInt16
                    checkSum += word
                    DataBuf(i) = word
                Next
                If br.ReadUInt32 = Convert.ToUInt32(checkSum And &HFFFFFFFF) Then
                    RetVal = True
                Else
                    RetVal = False
                    Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                    MsgBox(languageDict.Item("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                RetVal = False
                Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                MsgBox(languageDict.Item("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If
            br.Close()
            myStream.Close()
        Catch ex As Exception
            ' Any read past the end of the file, or a missing dictionary key, leaves here with
            ' PrmTypInfo cleared; the counts and masks may already hold values from this file.
            MessageBox.Show("MainControlModule/ReadPrmFromFileDPR400()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
            If myStream IsNot Nothing Then myStream.Close()
            Return False
        End Try
        Return RetVal
    End Function

#Region "Enum Connection Type"
    ''' <summary>
    ''' The numeric values are part of the contract, because ConnectionParameters.ConnectionType
    ''' stores a plain Integer; the default 1 matches TCPIP.
    ''' </summary>
    Enum ConnectionTypes
        None = 0
        TCPIP = 1
        SCADA = 2
        USB = 3
        SERIAL = 4
        WEBSCADA = 5
    End Enum

    ''' <summary>
    ''' Holds one connection's settings for both the TCP/IP and the serial paths; as a value type it
    ''' is copied on assignment.
    ''' </summary>
    Structure ConnectionParameters
        Public ConnectionType As Integer
        Public TCPIPAddr As String
        Public ScanInterval As Integer
        Public PackageDelay As Integer
        Public MaxRepeat As Integer
        Public Timeout As Integer
        Public ModBusAddr As Integer
        Public ModBusPort As Integer
        Public ComPort As String
        Public BaudRate As Integer
        Public Parity As Integer
        Public DTR As Boolean
        Public RTS As Boolean
        Public DataBits As Integer
        Public StopBits As Integer
        Public CancelMonitoring As Boolean
        Public OneBitTime As UInt16
        Public IPAdrrHostName As String
        Public uniqIDText As String
        Public SCDorWEBSCD As Integer


        Public Sub New(ByVal defVal As Boolean)
            If defVal Then
                ConnectionType = 1
                TCPIPAddr = "127.0.0.1"
                ScanInterval = 1500
                PackageDelay = 1000
                MaxRepeat = 5
                Timeout = 1000
                ModBusAddr = 1
                ModBusPort = 502
                ComPort = "COM1"
                BaudRate = 9600
                Parity = 0
                DTR = False
                RTS = False
                CancelMonitoring = False
            End If
        End Sub
    End Structure
#End Region

#Region "Register Address Offsets"
    'They are collecting 5 byte from PC to MC, they cross the read\write commands.
    Public Const CnfgRegOffs As Integer = -128
    ''' <summary>
    ''' The blocks are 128 apart, from 0 up to 1920 for CnfgSnmpRegOffs; sixteen blocks fill
    ''' CnfgRegSize 2048 exactly (1920 + 128).
    ''' </summary>
    Public Const CnfgCalibRegOffs As Integer = 0
    'Move Calibration In Production Test
    Public Const CnfgPrgRegOffs As Integer = 0
    ''' <summary>
    ''' Used above both as the number of leading registers left out of the ReadPrmFromFile length
    ''' check and as the index below which the byte readers sum but do not store.
    ''' </summary>
    Public Const CnfgElcRegOffs As Integer = 128
    Public Const CnfgEngRegOffs As Integer = 256
    ' Not used
    Public Const CnfgExtrRegOffs As Integer = 384
    Public Const CnfgIORegOffs As Integer = 512
    Public Const CnfgSnd01RegOffs As Integer = 640
    Public Const CnfgSnd23RegOffs As Integer = 768
    Public Const CnfgSnd45RegOffs As Integer = 896
    Public Const CnfgSnd67RegOffs As Integer = 1024
    Public Const CnfgCommRegOffs As Integer = 1152
    Public Const CnfgSynRegOffs As Integer = 1280
    Public Const CnfgInStr1RegOffs As Integer = 1408
    Public Const CnfgInStr2RegOffs As Integer = 1536
    Public Const CnfgInStr3RegOffs As Integer = 1664
    Public Const CnfgInStr4RegOffs As Integer = 1792
    Public Const CnfgSnmpRegOffs As Integer = 1920
    Public Const CnfgRegSize As Integer = 2048
#End Region

#Region "Application Settings - Additional"
    ''' <summary>
    ''' Lookup tables with no code in this module that writes or reads them; the element types of
    ''' the ArrayList fields are not fixed by their declarations.
    ''' </summary>
    Public dictLngNameFromXML As New Dictionary(Of Integer, String)
    Public SndPresTypeStrXML As New ArrayList
    Public SndTempTypeStrXML As New ArrayList
    Public SndPercTypeStrXML As New ArrayList

    Public allSenderDict As New Dictionary(Of Integer, String) 'SenderNumber, SenderName
    Public allSenderTypeDict As New Dictionary(Of Integer, Integer) 'SenderNumber, SenderType
    ''' <summary>
    ''' One dictionary per entry, with Integer keys and Integer values; the list order is the only
    ''' thing that tells one entry from another.
    ''' </summary>
    Public listOfSenderValuesDict As New List(Of Dictionary(Of Integer, Integer)) 'Payload
#End Region

End Module
End Namespace
