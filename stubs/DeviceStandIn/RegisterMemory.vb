' Stand-in for the controller (the generator/mains device the program talks Modbus to), which can't be
' had here. This file holds the device's register memory.
Imports System.IO

Namespace DeviceStandIn

    ''' <summary>
    ''' 65536 holding registers of 16 bits, addressed 0 to 65535 as the program sends them. Reads
    ''' return what is stored, writes store, so what a window writes it reads back. The TCP and the
    ''' serial line share the one memory, so every access is locked.
    ''' </summary>
    Public Class RegisterMemory

        ''' <summary>
        ''' Holding register the connection window reads to learn the device type
        ''' (frmMainConnection.FindDeviceType).
        ''' </summary>
        Public Const DeviceTypeRegister As Integer = 10609

        Private ReadOnly Words(65535) As UInt16
        Private ReadOnly MemLock As New Object

        Public Function Read(ByVal Addr As Integer) As UInt16
            SyncLock MemLock
                Return Words(Addr)
            End SyncLock
        End Function

        Public Sub Write(ByVal Addr As Integer, ByVal Value As UInt16)
            SyncLock MemLock
                Words(Addr) = Value
            End SyncLock
        End Sub

        ''' <summary>
        ''' Copies Count words from Addr on, high byte first, into Buf from Offset on.
        ''' </summary>
        Public Sub ReadBlock(ByVal Addr As Integer, ByVal Count As Integer, ByVal Buf() As Byte, ByVal Offset As Integer)
            SyncLock MemLock
                For i As Integer = 0 To Count - 1
                    Buf(Offset + 2 * i) = CByte(Words(Addr + i) >> 8)
                    Buf(Offset + 2 * i + 1) = CByte(Words(Addr + i) And &HFF)
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' Stores Count words from Buf (high byte first, from Offset on) at Addr on.
        ''' </summary>
        Public Sub WriteBlock(ByVal Addr As Integer, ByVal Count As Integer, ByVal Buf() As Byte, ByVal Offset As Integer)
            SyncLock MemLock
                For i As Integer = 0 To Count - 1
                    Words(Addr + i) = CUShort(Buf(Offset + 2 * i)) << 8 Or Buf(Offset + 2 * i + 1)
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' Applies a text of starting values, one "address=value" a line, both decimal. Blank lines
        ''' and lines starting with # are skipped; any other line that does not parse stops the start.
        ''' </summary>
        Public Sub LoadValues(ByVal FileName As String)
            Dim LineNo As Integer = 0
            For Each Line As String In File.ReadAllLines(FileName)
                LineNo += 1
                Dim Txt As String = Line.Trim()
                If Txt = "" OrElse Txt.StartsWith("#") Then Continue For
                Dim Parts() As String = Txt.Split("="c)
                Dim Addr As Integer
                Dim Value As Integer
                If Parts.Length <> 2 OrElse
                   Not Integer.TryParse(Parts(0).Trim(), Addr) OrElse Addr < 0 OrElse Addr > 65535 OrElse
                   Not Integer.TryParse(Parts(1).Trim(), Value) OrElse Value < 0 OrElse Value > 65535 Then
                    Throw New FormatException(FileName & " line " & LineNo & ": expected address=value (decimal, 0 to 65535), got """ & Line & """")
                End If
                Write(Addr, CUShort(Value))
            Next
        End Sub

    End Class

End Namespace
