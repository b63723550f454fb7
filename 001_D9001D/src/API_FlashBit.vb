Namespace D9001D
''' <summary>
''' One word of the device's flash status bits, one bit per sector (bit n set = sector n not
''' done). CheckIAP_Status reads it from the device and tests a sector with Shl and And.
''' </summary>
<Flags()> _
Public Enum API_FlashBit As UShort
    None = 0
End Enum
End Namespace
