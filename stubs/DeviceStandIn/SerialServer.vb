' Stand-in for the controller (the generator/mains device the program talks Modbus to), which can't be
' had here. This file serves the program's serial connection.
Imports System.IO
Imports System.Threading

Namespace DeviceStandIn

    ''' <summary>
    ''' Answers RTU frames on a serial device, e.g. one end of a pseudo-terminal pair made by socat
    ''' (raw, no echo): slave id, function code, data, CRC low and high byte, as ModBusHandle builds
    ''' and parses them. The device is opened as a plain file: Mono's SerialPort cannot open a
    ''' pseudo-terminal on this machine (its Open asks the modem lines, TIOCMGET, which a
    ''' pseudo-terminal refuses with ENOTTY), and baud rate and parity mean nothing there anyway.
    ''' A frame ends where its function code says; for a code that does not say, where a CRC fits.
    ''' Bytes held from before a pause, and bytes in front of a whole frame, make no frame and are
    ''' dropped.
    ''' </summary>
    Public Class SerialServer

        ''' <summary>
        ''' A pause this long (ms) between bytes ends a frame, as the silence between RTU frames does.
        ''' </summary>
        Private Const FrameGap As Integer = 50

        ''' <summary>
        ''' Longest RTU frame: slave id, function code, 252 data bytes, CRC.
        ''' </summary>
        Private Const MaxFrame As Integer = 256

        Private ReadOnly Answerer As ModbusAnswer
        Private ReadOnly PortName As String
        ' Reading and writing go through two streams: one Mono FileStream that is written after a
        ' read hands the written bytes back to the next read (they share one buffer).
        Private PortIn As FileStream
        Private PortOut As FileStream

        Public Sub New(ByVal Name As String, ByVal Ans As ModbusAnswer)
            Answerer = Ans
            PortName = Name
        End Sub

        Public Sub Start()
            PortIn = New FileStream(PortName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
            PortOut = New FileStream(PortName, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
            Dim ReadThread As New Thread(AddressOf ReadLoop)
            ReadThread.IsBackground = True
            ReadThread.Start()
        End Sub

        Private Sub ReadLoop()
            Dim Buf(2 * MaxFrame - 1) As Byte
            Dim Chunk(MaxFrame - 1) As Byte
            Dim Count As Integer = 0
            Dim LastRead As DateTime = DateTime.MinValue
            Try
                While True
                    Dim N As Integer = PortIn.Read(Chunk, 0, Chunk.Length)
                    If N = 0 Then
                        ' The other end of the pseudo-terminal is not open (yet).
                        Thread.Sleep(100)
                        Continue While
                    End If
                    ' A pause ends a frame: what is held from before it makes no frame, so it goes.
                    If Count > 0 AndAlso (DateTime.Now - LastRead).TotalMilliseconds > FrameGap Then
                        Console.WriteLine("serial: dropped {0} byte(s) that make no frame", Count)
                        Count = 0
                    End If
                    LastRead = DateTime.Now
                    If Count + N > Buf.Length Then Count = 0
                    Array.Copy(Chunk, 0, Buf, Count, N)
                    Count += N
                    ' Take every whole frame held.
                    While Count >= 4
                        Dim Length As Integer = WholeFrame(Buf, 0, Count)
                        If Length > 0 Then
                            Reply(Buf, Length)
                            Count = Drop(Buf, Count, Length + 2)
                            Continue While
                        End If
                        ' None at the start (yet): a whole frame further on means the bytes in
                        ' front of it make none.
                        Dim Skip As Integer = 0
                        For k As Integer = 1 To Count - 4
                            If WholeFrame(Buf, k, Count - k) > 0 Then
                                Skip = k
                                Exit For
                            End If
                        Next
                        If Skip = 0 Then Exit While
                        Count = Drop(Buf, Count, Skip)
                    End While
                End While
            Catch ex As Exception
                Console.WriteLine("serial: {0}: {1}", PortName, ex.Message)
            End Try
        End Sub

        Private Sub Reply(ByVal Frame() As Byte, ByVal Length As Integer)
            Console.WriteLine("serial: slave {0} function {1}", Frame(0), Frame(1))
            Dim Answer() As Byte = Answerer.Answer(Frame, 0, Length)
            Dim Packet(Answer.Length + 1) As Byte
            Array.Copy(Answer, Packet, Answer.Length)
            Dim Crc As Integer = ModbusAnswer.FrameCRC(Answer, 0, Answer.Length)
            Packet(Answer.Length) = CByte(Crc And &HFF)
            Packet(Answer.Length + 1) = CByte(Crc >> 8)
            PortOut.Write(Packet, 0, Packet.Length)
            PortOut.Flush()
        End Sub

        ''' <summary>
        ''' Length (without CRC) of the whole frame whose CRC fits that starts at Buf(Start), of the
        ''' Count bytes held from there; 0 when there is none. A frame ends where its function code
        ''' says, or, for a code that does not say, at the first place a CRC fits.
        ''' </summary>
        Private Shared Function WholeFrame(ByVal Buf() As Byte, ByVal Start As Integer, ByVal Count As Integer) As Integer
            Dim Length As Integer = ModbusAnswer.RequestLength(Buf, Start, Count)
            If Length = -1 Then
                For L As Integer = 2 To Count - 2
                    If CrcFits(Buf, Start, L) Then Return L
                Next
                Return 0
            End If
            If Length = 0 OrElse Count < Length + 2 OrElse Not CrcFits(Buf, Start, Length) Then Return 0
            Return Length
        End Function

        ''' <summary>
        ''' True when the two bytes after Buf(Start) to Buf(Start + Length - 1) are their CRC, low
        ''' byte first.
        ''' </summary>
        Private Shared Function CrcFits(ByVal Buf() As Byte, ByVal Start As Integer, ByVal Length As Integer) As Boolean
            Dim Crc As Integer = ModbusAnswer.FrameCRC(Buf, Start, Length)
            Return Buf(Start + Length) = (Crc And &HFF) AndAlso Buf(Start + Length + 1) = (Crc >> 8)
        End Function

        ''' <summary>
        ''' Removes the first N bytes; returns how many are left.
        ''' </summary>
        Private Shared Function Drop(ByVal Buf() As Byte, ByVal Count As Integer, ByVal N As Integer) As Integer
            Array.Copy(Buf, N, Buf, 0, Count - N)
            Return Count - N
        End Function

    End Class

End Namespace
