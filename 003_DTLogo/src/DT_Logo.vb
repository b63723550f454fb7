' Holds one logo image, lets callers plot grey-level pixels into it, and saves it to a file or
' loads it back. Set_Pixel stores a pixel's level in RGB_Memory and sets its bit in the page
' buffer MemBuff, but only for levels below the hysteresis value. Loading replaces GLCD_MEMORY
' with a newly deserialized object, so references to the previous one go stale.
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Public Class DT_Logo
    Public GLCD_MEMORY As DT_Logo_Memory = New DT_Logo_Memory
    ''' <summary>
    ''' Levels equal to or above the threshold are skipped, so a lighter value never clears an
    ''' already plotted pixel.
    ''' </summary>
    Public Sub Set_Pixel(ByVal X As Byte, ByVal Y As Byte, ByVal Value As Byte)
        If (Value < GLCD_MEMORY.RGB_Hysteresis_Value) Then
            Set_PixelValue(X, Y, Value)
            SetPixelInBuffer(X, Y)
        End If
    End Sub
    Public Sub Set_PixelValue(ByVal X As Byte, ByVal Y As Byte, ByVal Value As Byte)
        ' Clamps to 128 and 64, which are the upper bounds of RGB_Memory.
        If (X > 128) Then X = 128 Else If (X < 0) Then X = 0
        If (Y > 64) Then Y = 64 Else If (Y < 0) Then Y = 0
        GLCD_MEMORY.RGB_Memory(X, Y) = Value
    End Sub
    Public Function Get_PixelValue(ByVal X As Byte, ByVal Y As Byte) As Byte
        Return GLCD_MEMORY.RGB_Memory(X, Y)
    End Function
    Private Sub SetPixelInBuffer(ByVal X As Int16, ByVal Y As Int16)
        Dim V As Byte, xb As Byte
        ' For Y=10, 10 Mod 8 = 2 gives the mask 128>>2 = 32, and Int(10/8) = 1 selects page row 6,
        ' so Y=0 maps to the top bit of row 7.
        V = 128 >> ((Y) Mod 8)
        xb = GLCD_MEMORY.MemBuff(7D - Int(Y / 8D), X)
        ' ORs the bit in so that earlier pixels in the same byte stay set, and nothing here clears
        ' them.
        GLCD_MEMORY.MemBuff(7D - Int(Y / 8D), X) = V Or xb
    End Sub
    Public Sub SaveLogo(ByVal FileName As String)
        SaveObjBinarySerialized(GLCD_MEMORY, FileName)
    End Sub
    Private Sub SaveObjBinarySerialized(ByVal tmpObj As Object, ByVal FName As String)
        Dim myFormatter As New BinaryFormatter()
        Dim myFile As FileStream
        myFile = New FileStream(FName, FileMode.Create)
        ' Persist class to the stream.
        myFormatter.Serialize(myFile, tmpObj)
        myFile.Close()
    End Sub
    Public Sub LoadLogo(ByVal FileName As String)
        ' The assignment only happens after a successful read, so a failed load leaves the current
        ' memory in place.
        GLCD_MEMORY = LoadObjBinaryDeserialized(GLCD_MEMORY, FileName)
    End Sub
    Private Function LoadObjBinaryDeserialized(ByVal tmpObj As Object, ByVal FName As String) As Object
        Dim myFormatter As New BinaryFormatter()
        Dim myFile As FileStream = Nothing
        myFormatter.Binder = New LogoMemoryBinder()
        ' Open the file containing the data that you want to deserialize.
        Try
            myFile = New FileStream(FName, FileMode.Open, FileAccess.Read)
            tmpObj = CType(myFormatter.Deserialize(myFile), DT_Logo_Memory)
            Return tmpObj
        Catch e As System.Exception
            Throw
        Finally
            ' Closes the stream whether or not deserialization threw.
            If myFile IsNot Nothing Then myFile.Close()
        End Try
    End Function

    ' Only the types that make up a saved logo may be read back.
    Private NotInheritable Class LogoMemoryBinder
        Inherits SerializationBinder
        ''' <summary>
        ''' Matches on the type name alone and ignores assemblyName, and any name not listed makes
        ''' Deserialize throw.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            If typeName = GetType(DT_Logo_Memory).FullName Then Return GetType(DT_Logo_Memory)
            Select Case typeName
                Case GetType(Byte(,)).FullName
                    Return GetType(Byte(,))
                Case GetType(Byte()).FullName
                    Return GetType(Byte())
                Case GetType(Byte).FullName
                    Return GetType(Byte)
                Case GetType(Integer).FullName
                    Return GetType(Integer)
            End Select
            Throw New SerializationException("Unexpected type in logo file: " & typeName)
        End Function
    End Class
End Class
