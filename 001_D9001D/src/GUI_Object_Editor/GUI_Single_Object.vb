' A control to create: a type sample, name, text, size and position.
Namespace D9001D.GUI_Object_Editor
Public Class GUI_Single_Object
    Public ObjectType As Control
    Public Name As String
    Public Text As String
    Public Width As Integer
    Public Height As Integer
    Public Left As Integer
    Public Right As Integer
End Class
End Namespace
