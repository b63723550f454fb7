Namespace D9001D.GUI_Object_Editor
''' <summary>
''' Members take the values 0 to 4 in the order declared.
''' </summary>
Public Enum enParameterRangeType
     BX1
     BX01
     BX001
     BX0001
     BX00001
End Enum

End Namespace
