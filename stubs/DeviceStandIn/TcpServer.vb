' Stand-in for the controller (the generator/mains device the program talks Modbus to), which can't be
' had here. This file serves the program's TCP/IP connection.
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Namespace DeviceStandIn

    ''' <summary>
    ''' Listens on 127.0.0.1 and answers the frames of MBVariable.CreateMbTcpHeader: transaction id
    ''' (2 bytes), protocol id (2), length (2), then the serial frame itself (slave id, function
    ''' code, data, CRC). The reply carries the same transaction id, protocol id and slave id, then
    ''' the function code and data, with no CRC, as TCPPackage_Recieved reads it. Each client gets
    ''' its own thread, so a second connection is served too; a client that goes away ends only its
    ''' thread.
    ''' </summary>
    Public Class TcpServer

        Private ReadOnly Answerer As ModbusAnswer
        Private ReadOnly Listener As TcpListener

        Public Sub New(ByVal Port As Integer, ByVal Ans As ModbusAnswer)
            Answerer = Ans
            Listener = New TcpListener(IPAddress.Loopback, Port)
        End Sub

        Public Sub Start()
            Listener.Start()
            Dim AcceptThread As New Thread(AddressOf AcceptLoop)
            AcceptThread.IsBackground = True
            AcceptThread.Start()
        End Sub

        Private Sub AcceptLoop()
            While True
                Dim Client As TcpClient = Listener.AcceptTcpClient()
                Dim ClientThread As New Thread(AddressOf Serve)
                ClientThread.IsBackground = True
                ClientThread.Start(Client)
            End While
        End Sub

        Private Sub Serve(ByVal ClientObj As Object)
            Dim Client As TcpClient = CType(ClientObj, TcpClient)
            Dim Peer As String = Client.Client.RemoteEndPoint.ToString()
            Console.WriteLine("tcp: {0} connected", Peer)
            Try
                Client.NoDelay = True
                Dim Strm As NetworkStream = Client.GetStream()
                Dim Header(5) As Byte
                While ReadExactly(Strm, Header, 6)
                    Dim Length As Integer = CInt(Header(4)) << 8 Or Header(5)
                    Dim Frame(Math.Max(Length, 2) - 1) As Byte
                    If Not ReadExactly(Strm, Frame, Length) Then Exit While
                    If Length < 2 Then Continue While
                    Console.WriteLine("tcp: id {0} slave {1} function {2}", CInt(Header(0)) << 8 Or Header(1), Frame(0), Frame(1))
                    Dim Reply() As Byte = Answerer.Answer(Frame, 0, Length)
                    Dim Packet(5 + Reply.Length) As Byte
                    Array.Copy(Header, Packet, 4)
                    ' The length counts slave id, function code and data. For function 67 the
                    ' program checks it against a plain read of the same words (TCPPackage_Recieved:
                    ' RxBytCntr = length + 6 must be words * 2 + 9), so the two address bytes after
                    ' the data are left out of it there.
                    Dim ReplyLength As Integer = Reply.Length
                    If Reply(1) = ModbusAnswer.FncReadWithAddressReply Then ReplyLength -= 2
                    Packet(4) = CByte(ReplyLength >> 8)
                    Packet(5) = CByte(ReplyLength And &HFF)
                    Array.Copy(Reply, 0, Packet, 6, Reply.Length)
                    ' One write, so the program's single Receive gets the whole reply.
                    Strm.Write(Packet, 0, Packet.Length)
                End While
            Catch ex As Exception
                Console.WriteLine("tcp: {0}: {1}", Peer, ex.Message)
            Finally
                Client.Close()
            End Try
            Console.WriteLine("tcp: {0} disconnected", Peer)
        End Sub

        ''' <summary>
        ''' Reads Count bytes into Buf; False when the client closed the connection first.
        ''' </summary>
        Private Shared Function ReadExactly(ByVal Strm As NetworkStream, ByVal Buf() As Byte, ByVal Count As Integer) As Boolean
            Dim Got As Integer = 0
            While Got < Count
                Dim N As Integer = Strm.Read(Buf, Got, Count - Got)
                If N = 0 Then Return False
                Got += N
            End While
            Return True
        End Function

    End Class

End Namespace
