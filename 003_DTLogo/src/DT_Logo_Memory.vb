''' <summary>
''' Serializable container for one logo. It holds a 129x65 grey-level pixel array, an 8x128 page
''' buffer with eight vertical pixels per byte, a flattened copy of that buffer, and the hysteresis
''' threshold used when plotting.
''' </summary>
<Serializable()> _
Public Class DT_Logo_Memory
    'public vars
    Public MemBuff(7, 127) As Byte
    ''' <summary>
    ''' Declared with 1025 elements, but flattening only fills indices 0 to 1023.
    ''' </summary>
    Public MemRawBuff(1024) As Byte
    Public RGB_Hysteresis_Value As Integer
    Public RGB_Memory(128, 64) As Byte '128x64pixels
    Public Sub ClearAllMemory()
        ClearMemoryBuff()
        ClearPixelMemory()
    End Sub
    Public Sub ClearMemoryBuff()
        Dim col As Byte, row As Byte
        For row = 0 To 7
            For col = 0 To 127
                MemBuff(row, col) = 0
            Next col
        Next row
    End Sub
    Public Sub ClearPixelMemory()
        Dim x As Byte, y As Byte
        For x = 0 To 128
            For y = 0 To 64
                RGB_Memory(x, y) = 0
            Next y
        Next x
    End Sub
    Public Function GetMemoryBufferAsSingleArray() As Byte()
        Dim px As Int16, py As Int16
        For py = 0 To 7
            For px = 0 To 127
                ' Row-major order, so page 2, column 5 lands at 2*128+5 = 261.
                MemRawBuff(py * 128 + px) = MemBuff(py, px)
            Next px
        Next py
        ' Returns the field itself, so a later flatten overwrites data the caller still holds.
        Return MemRawBuff
    End Function
    Public Sub TurnMemoryBuffToSingleArray()
        Dim px As Int16, py As Int16
        For py = 0 To 7
            For px = 0 To 127
                MemRawBuff(py * 128 + px) = MemBuff(py, px)
            Next px
        Next py
    End Sub
End Class
