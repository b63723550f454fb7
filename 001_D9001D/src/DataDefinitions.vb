Namespace D9001D
Public Class FieldDef
    Public Property Key As String
    Public Property Header As String
    Public Property Type As FieldType
    Public Property Scale As Double = 1.0
End Class

Public Class RecordLayout
    Public Property Title As String
    Public Property Fields As List(Of FieldDef)

    ''' <summary>
    ''' This sums each field's byte width, and any type not listed adds nothing. An empty list gives
    ''' 0. For example, U16 + Int32 + ASCII8 = 2 + 4 + 8 = 14 bytes.
    ''' </summary>
    Public ReadOnly Property RecordSizeBytes As Integer
        Get
            Dim s As Integer = 0
            For Each f In Fields
                Select Case f.Type
                    Case FieldType.U16 : s += 2
                    Case FieldType.U32, FieldType.Int32, FieldType.ASCII4 : s += 4
                    Case FieldType.ASCII8 : s += 8
                End Select
            Next
            Return s
        End Get
    End Property
End Class

End Namespace
