' Holds two integers, AvaibleSpace and ObjectEndPixel, with no behaviour.
Namespace D9001D.GUI_Object_Editor
Public Class GUI_GroupBoxObjectPerLineParameters
    Public AvaibleSpace As Integer
    Public ObjectEndPixel As Integer
End Class
End Namespace
