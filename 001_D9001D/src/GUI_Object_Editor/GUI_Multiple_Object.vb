' One parameter row: its control entries, target container and shared value range.
Namespace D9001D.GUI_Object_Editor
Public Class GUI_Multiple_Object
    Public ObjectGroup As IList(Of GUI_Single_Object) = New List(Of GUI_Single_Object)
    Public MainContainer As Control
    Public ParameterRange As New GUI_Parameter_Value_Range
End Class
End Namespace
