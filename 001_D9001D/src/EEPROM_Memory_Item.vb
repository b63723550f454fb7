' One memory cell: a 16-bit value, its address and a name.
Namespace D9001D
Public Class EEPROM_Memory_Item
    Public Value As UShort
    Public Addr As Integer
    Public NameStr As String
End Class
End Namespace
