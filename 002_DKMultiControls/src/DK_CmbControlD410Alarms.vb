''' <summary>
''' Alarm limit row of the D410 pages. It is the slider and number row of DK_ComboControl; the caller
''' encodes and decodes the alarm register around ReadValue.
''' </summary>
Public Class DK_CmbControlD410Alarms
    Inherits DK_ComboControl

End Class
