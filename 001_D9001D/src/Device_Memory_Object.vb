' Declares fields for a flash memory image, held as addressed named items, a byte array and a
' 16-bit word array, with size constants and device identifiers.
Namespace D9001D
''' <summary>
''' Ayni D9000 den alinmis sembolik sayilardir.
''' </summary>
''' <remarks></remarks>
Public Class Device_Memory_Object
    Public Const FLASH_LENGHT_USHORT = 3072
    Public Const FLASH_LENGHT_BYTE = 6144
    Public Const FLASH_BASE_ADDR_MIN = &H0
    ''' <summary>
    ''' &amp;HBFF is 3071, the last of 3072 word addresses, and the byte length is twice that count.
    ''' </summary>
    Public Const FLASH_BASE_ADDR_MAX = &HBFF
    Public Const FLASH_BASE_ADDR_START = &H0
    Public Const FLASH_BASE_ADDR_END = &HBB8

    Public FLASH_Memory As IList(Of EEPROM_Memory_Item) = New List(Of EEPROM_Memory_Item)
    Public FLASH_Memory_Arry(FLASH_LENGHT_BYTE) As Byte
    Public FLASH_Memory_ArryUShort(FLASH_LENGHT_USHORT) As UShort

    'For Current Memories
    Public VersionCode As Integer = &H64
    Public DeviceID As Integer = 0
    Public HardwareID As Integer = 0
    Public SoftwareID As Integer = 0

End Class
End Namespace
