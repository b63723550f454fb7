' Stand-in for the controller (the generator/mains device the program talks Modbus to), which can't be
' had here: a console program that holds a register memory and answers the program's Modbus requests
' over TCP/IP on 127.0.0.1 and, if asked, over a serial line.
'
'   mono DeviceStandIn.exe --port 5020 --type 54528 [--values FILE] [--serial /dev/ttyX]
'
' --type sets the device type code in holding register 10609 (the codes are the ones
' frmMainConnection.FindDeviceType knows). --values FILE applies "address=value" lines (decimal) first.

Namespace DeviceStandIn

    Public Module Program

        Private Const Usage As String = "usage: DeviceStandIn.exe --port PORT --type TYPECODE [--values FILE] [--serial DEVICE]"

        Public Function Main(ByVal Args() As String) As Integer
            Dim Port As Integer = -1
            Dim TypeCode As Integer = -1
            Dim ValuesFile As String = Nothing
            Dim SerialName As String = Nothing

            Dim i As Integer = 0
            While i < Args.Length
                If i + 1 >= Args.Length Then Return Fail("missing value after " & Args(i))
                Select Case Args(i)
                    Case "--port"
                        If Not Integer.TryParse(Args(i + 1), Port) OrElse Port < 1 OrElse Port > 65535 Then Return Fail("bad port " & Args(i + 1))
                    Case "--type"
                        If Not Integer.TryParse(Args(i + 1), TypeCode) OrElse TypeCode < 0 OrElse TypeCode > 65535 Then Return Fail("bad type code " & Args(i + 1))
                    Case "--values"
                        ValuesFile = Args(i + 1)
                    Case "--serial"
                        SerialName = Args(i + 1)
                    Case Else
                        Return Fail("unknown option " & Args(i))
                End Select
                i += 2
            End While
            If Port = -1 Or TypeCode = -1 Then Return Fail("--port and --type are needed")

            Dim Memory As New RegisterMemory
            Try
                If ValuesFile IsNot Nothing Then Memory.LoadValues(ValuesFile)
            Catch ex As Exception
                Return Fail(ex.Message)
            End Try
            Memory.Write(RegisterMemory.DeviceTypeRegister, CUShort(TypeCode))

            Dim Answerer As New ModbusAnswer(Memory)
            Try
                Call New TcpServer(Port, Answerer).Start()
                Console.WriteLine("device stand-in: type {0} in register {1}, TCP on 127.0.0.1:{2}", TypeCode, RegisterMemory.DeviceTypeRegister, Port)
                If SerialName IsNot Nothing Then
                    Call New SerialServer(SerialName, Answerer).Start()
                    Console.WriteLine("device stand-in: serial on {0}", SerialName)
                End If
            Catch ex As Exception
                Return Fail(ex.Message)
            End Try

            ' The servers run on background threads until the process is stopped.
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
            Return 0
        End Function

        Private Function Fail(ByVal Message As String) As Integer
            Console.Error.WriteLine("DeviceStandIn: " & Message)
            Console.Error.WriteLine(Usage)
            Return 2
        End Function

    End Module

End Namespace
