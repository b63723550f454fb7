''' <summary>
''' Serializable containers for device language data: string items with an index and its two bytes
''' plus a fixed byte buffer, language packs grouping items with per-size string counts, and an
''' EEPROM image pack holding a 64-byte ID block, 64-byte block items and a 32768-byte raw array. A
''' global buffer gathers language packs beside a hash string.
''' </summary>
<Serializable()> Public Class DT_Device_Lang_Data_Item
    Public index As Int16
    Public index_L As Byte
    Public index_H As Byte
    Public SCount As Byte
    ''' <summary>
    ''' Bounds 0 To 255 give 256 bytes.
    ''' </summary>
    Public StringArray(0 To 255) As Byte
End Class

<Serializable()> Public Class DT_Device_Lang_Block_Data_Item
    Public index As Int16
    Public index_L As Byte
    Public index_H As Byte
    ''' <summary>
    ''' Bounds 0 To 63 give 64 bytes per block.
    ''' </summary>
    Public StringArray(0 To 63) As Byte
End Class

<Serializable()> Public Class DT_Device_Lang_Pack

    Public Const LSTRING_LENGTH As Int16 = 22
    Public Const MSTRING_LENGTH As Int16 = 14
    Public Const SSTRING_LENGTH As Int16 = 8
    Public Const FSTRING_LENGTH As Int16 = 8

    Public str_LangName As String
    Public Lang_Column As Byte

    Public LStringCount As Int16
    Public MStringCount As Int16
    Public SStringCount As Int16
    Public FlexStringCount As Int16

    Public DataPack As IList(Of DT_Device_Lang_Data_Item) = New List(Of DT_Device_Lang_Data_Item)



    Public Sub ClearAll()
        str_LangName = ""
        Lang_Column = 0
        ' Only the name, column and item list are reset here; the four string count fields keep
        ' their values.
        If DataPack.Count > 0 Then
            DataPack.Clear()
        End If
    End Sub

End Class

<Serializable()> Public Class DT_Device_Lang_ID_Block
    Public Const DEVICE_LANG_MAX_DATA As Int32 = 63
    ''' <summary>
    ''' 32704 plus the 64 ID bytes ends at 32768, the size of RawData.
    ''' </summary>
    Public Const DEVICE_LANG_ID_ADRESS As Int16 = 32704
    Public Const DEVICE_LANG_PAGE_ADRESS As Int16 = 511

    Public ID(0 To 63) As Byte
    Public ID_Initialized As Boolean
End Class

<Serializable()> Public Class DT_Device_Lang_Block_Data_Pack
    Public Const EEPROM_MAX_MEMORY As Int32 = (32768 - 1)

    Public str_FileName As String

    Public ID_Block As New DT_Device_Lang_ID_Block

    Public DataPack As IList(Of DT_Device_Lang_Block_Data_Item) = New List(Of DT_Device_Lang_Block_Data_Item)

    Public RawData(0 To 32767) As Byte

    ''' <summary>
    ''' Walks every index of obj1.ID against ID_Block.ID, returning -1 at the first differing byte
    ''' and 1 when all match.
    ''' </summary>
    Public Function CompareID(ByVal obj1 As DT_Device_Lang_ID_Block) As Object
        For i As Int16 = 0 To CShort(obj1.ID.Length - 1)
            If obj1.ID(i) <> ID_Block.ID(i) Then
                Return -1
            End If
        Next

        Return 1

    End Function

End Class

<Serializable()> Public Class DT_Device_Lang_Global_Buffer
    Public GlobalBuff As IList(Of DT_Device_Lang_Pack) = New List(Of DT_Device_Lang_Pack)

    Public BytesOfHash As String

End Class

<Serializable()> Public Class DT_Test
    Public a As Int16 = 0
End Class
