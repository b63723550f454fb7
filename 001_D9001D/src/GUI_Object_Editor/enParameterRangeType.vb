Namespace D9001D.GUI_Object_Editor
''' <summary>
''' Members take the values 0 to 3 in the order declared.
''' </summary>
Public Enum enParameterRangeType
     BX1
     BX01
     BX001
     BX0001
End Enum

End Namespace
