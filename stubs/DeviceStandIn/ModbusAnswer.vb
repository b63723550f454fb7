' Stand-in for the controller (the generator/mains device the program talks Modbus to), which can't be
' had here. This file answers one request on the register memory, the same for TCP and the serial line.

Namespace DeviceStandIn

    ''' <summary>
    ''' Builds the reply to one request. A request and its reply are held here as slave (unit) id,
    ''' function code and data, with no TCP header and no CRC; TcpServer and SerialServer add those.
    ''' The function codes are the ones the program sends (MBVariable.Glb_SendRequet, ModBusHandle):
    ''' 3 read holding registers, 6 write single register, 16 write multiple registers, and 35 its
    ''' own read, answered with function 67 and the start address after the data.
    ''' </summary>
    Public Class ModbusAnswer

        Public Const FncReadHoldingReg As Byte = 3
        Public Const FncWriteSingleReg As Byte = 6
        Public Const FncWriteMultipleReg As Byte = 16
        ''' <summary>
        ''' The program's own read (ModBusHandle.MBReadHoldingRegisterDtkm, sent when the device's
        ''' software version is 6.2 or later, MBVariable.GetReadType).
        ''' </summary>
        Public Const FncReadWithAddress As Byte = 35
        ''' <summary>
        ''' Reply to function 35: byte count, the data words, then the start address. The program's
        ''' parsers (ModBusReceiveDataHandleSerDtkm, TCPPackage_Recieved) put the last two counted
        ''' bytes in MBRxBuf(2) and (3), and Inıt_Data takes the block only when they equal the
        ''' address it asked for.
        ''' </summary>
        Public Const FncReadWithAddressReply As Byte = 67

        Public Const ExcIllegalFunction As Byte = 1
        Public Const ExcIllegalAddress As Byte = 2
        Public Const ExcIllegalValue As Byte = 3

        ''' <summary>
        ''' Largest read: 125 words (250 data bytes) fit a byte count, and the program reads at most
        ''' 123 words a block.
        ''' </summary>
        Private Const MaxReadWords As Integer = 125
        Private Const MaxWriteWords As Integer = 123

        Private ReadOnly Memory As RegisterMemory

        Public Sub New(ByVal Mem As RegisterMemory)
            Memory = Mem
        End Sub

        ''' <summary>
        ''' Length of the request that starts at Frame(Start) (slave id, function code, data, no
        ''' CRC), as its function code tells: 6 for 3, 6 and 35, 7 + byte count for 16. Returns 0
        ''' while the Count bytes held from Start on are too few to tell, and -1 for a function code
        ''' that does not tell.
        ''' </summary>
        Public Shared Function RequestLength(ByVal Frame() As Byte, ByVal Start As Integer, ByVal Count As Integer) As Integer
            If Count < 2 Then Return 0
            Select Case Frame(Start + 1)
                Case FncReadHoldingReg, FncWriteSingleReg, FncReadWithAddress
                    Return 6
                Case FncWriteMultipleReg
                    If Count < 7 Then Return 0
                    Return 7 + Frame(Start + 6)
                Case Else
                    Return -1
            End Select
        End Function

        ''' <summary>
        ''' Answers the request held in Req(Start) to Req(Start + Length - 1): slave id, function
        ''' code, data. Bytes after the data the function code asks for (the program sends its CRC
        ''' over TCP too) are ignored. Returns the reply: the same slave id, function code, data.
        ''' </summary>
        Public Function Answer(ByVal Req() As Byte, ByVal Start As Integer, ByVal Length As Integer) As Byte()
            Dim SlvAddr As Byte = Req(Start)
            Dim FncCode As Byte = Req(Start + 1)
            Dim DataAddr As Integer
            Dim NumOfReg As Integer
            Dim Reply() As Byte

            Select Case FncCode
                Case FncReadHoldingReg, FncReadWithAddress
                    If Length < 6 Then Return ExceptionReply(SlvAddr, FncCode, ExcIllegalValue)
                    DataAddr = Word(Req, Start + 2)
                    NumOfReg = Word(Req, Start + 4)
                    If NumOfReg < 1 Or NumOfReg > MaxReadWords Then Return ExceptionReply(SlvAddr, FncCode, ExcIllegalValue)
                    If DataAddr + NumOfReg > 65536 Then Return ExceptionReply(SlvAddr, FncCode, ExcIllegalAddress)
                    If FncCode = FncReadHoldingReg Then
                        ReDim Reply(2 + NumOfReg * 2)
                        Reply(1) = FncReadHoldingReg
                        Reply(2) = CByte(NumOfReg * 2)
                    Else
                        ' Data, then the start address as two more counted bytes.
                        ReDim Reply(2 + NumOfReg * 2 + 2)
                        Reply(1) = FncReadWithAddressReply
                        Reply(2) = CByte(NumOfReg * 2 + 2)
                        Reply(3 + NumOfReg * 2) = CByte(DataAddr >> 8)
                        Reply(4 + NumOfReg * 2) = CByte(DataAddr And &HFF)
                    End If
                    Reply(0) = SlvAddr
                    Memory.ReadBlock(DataAddr, NumOfReg, Reply, 3)
                    Console.WriteLine("  read {0} word(s) from {1}", NumOfReg, DataAddr)
                    Return Reply

                Case FncWriteSingleReg
                    If Length < 6 Then Return ExceptionReply(SlvAddr, FncCode, ExcIllegalValue)
                    DataAddr = Word(Req, Start + 2)
                    Memory.Write(DataAddr, CUShort(Word(Req, Start + 4)))
                    Console.WriteLine("  write {0} = {1}", DataAddr, Word(Req, Start + 4))
                    ' The reply echoes address and value.
                    Reply = New Byte(5) {}
                    Array.Copy(Req, Start, Reply, 0, 6)
                    Return Reply

                Case FncWriteMultipleReg
                    If Length < 7 Then Return ExceptionReply(SlvAddr, FncCode, ExcIllegalValue)
                    DataAddr = Word(Req, Start + 2)
                    NumOfReg = Word(Req, Start + 4)
                    If NumOfReg < 1 Or NumOfReg > MaxWriteWords Or Req(Start + 6) <> NumOfReg * 2 Or Length < 7 + NumOfReg * 2 Then
                        Return ExceptionReply(SlvAddr, FncCode, ExcIllegalValue)
                    End If
                    If DataAddr + NumOfReg > 65536 Then Return ExceptionReply(SlvAddr, FncCode, ExcIllegalAddress)
                    Memory.WriteBlock(DataAddr, NumOfReg, Req, Start + 7)
                    Console.WriteLine("  write {0} word(s) at {1}", NumOfReg, DataAddr)
                    ' The reply echoes address and quantity.
                    Reply = New Byte(5) {}
                    Array.Copy(Req, Start, Reply, 0, 6)
                    Return Reply

                Case Else
                    Console.WriteLine("  function {0} not served", FncCode)
                    Return ExceptionReply(SlvAddr, FncCode, ExcIllegalFunction)
            End Select
        End Function

        ''' <summary>
        ''' Modbus exception reply: slave id, function code | &amp;H80, exception code.
        ''' </summary>
        Public Shared Function ExceptionReply(ByVal SlvAddr As Byte, ByVal FncCode As Byte, ByVal ExcCode As Byte) As Byte()
            Return New Byte() {SlvAddr, CByte(FncCode Or &H80), ExcCode}
        End Function

        ''' <summary>
        ''' CRC-16 of a serial frame, as the program's ModBusHandle.CheckCRC folds it byte by byte:
        ''' start &amp;HFFFF, reflected polynomial &amp;HA001. Sent low byte first.
        ''' </summary>
        Public Shared Function FrameCRC(ByVal Buf() As Byte, ByVal Start As Integer, ByVal Count As Integer) As Integer
            Dim DataCRC As Integer = &HFFFF
            For i As Integer = Start To Start + Count - 1
                DataCRC = DataCRC Xor Buf(i)
                For j As Integer = 0 To 7
                    If (DataCRC And 1) = 1 Then
                        DataCRC = (DataCRC >> 1) Xor &HA001
                    Else
                        DataCRC >>= 1
                    End If
                Next
            Next
            Return DataCRC
        End Function

        Private Shared Function Word(ByVal Buf() As Byte, ByVal Ix As Integer) As Integer
            Return CInt(Buf(Ix)) << 8 Or Buf(Ix + 1)
        End Function

    End Class

End Namespace
