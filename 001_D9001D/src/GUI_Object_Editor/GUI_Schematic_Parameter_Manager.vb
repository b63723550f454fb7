' Declares an empty class with no members or behaviour.
Namespace D9001D.GUI_Object_Editor
Public Class GUI_Schematic_Parameter_Manager

End Class
End Namespace
