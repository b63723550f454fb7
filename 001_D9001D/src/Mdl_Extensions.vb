' Extension methods on String that report whether the text parses as an Integer, UShort or UInt32.
' Nothing and empty strings return False before TryParse runs, and the parsed value is thrown
' away.
Namespace D9001D
Module Mdl_Extensions

    <System.Runtime.CompilerServices.Extension()>
    Public Function IsInteger(value As String) As Boolean
        If String.IsNullOrEmpty(value) Then
            Return False
        End If
        Dim i As Integer = 0
        Return Integer.TryParse(value, i)
    End Function

    <System.Runtime.CompilerServices.Extension()>
    Public Function IsUShort(value As String) As Boolean
        If String.IsNullOrEmpty(value) Then
            Return False
        End If
        Dim i As UShort = 0
        ' Values below 0 or above 65535 make UShort.TryParse return False.
        Return UShort.TryParse(value, i)
    End Function

    <System.Runtime.CompilerServices.Extension()>
    Public Function IsUint32(value As String) As Boolean
        If String.IsNullOrEmpty(value) Then
            Return False
        End If
        Dim i As UInt32 = 0
        Return UInt32.TryParse(value, i)
    End Function

End Module
End Namespace
