' Declares the LED bit layouts of two device families, plus module-wide switches and counters used
' by the communication code. Each LED enum member is a bit index. D500LedBit runs from 0 to 15
' without gaps; D700LedBit counts up to 16 and then resumes at 20.
Namespace D9001D
Partial Module MBVariable

#Region "Device Based Variables"

#Region "Enums"
    ''' <summary>
    ''' sequence of d500 LED parameters loop
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum D500LedBit
        GCBOnLed = 0
        MCBOnLed
        PGMLed0
        ServiceLed
        WarnLed
        AlarmLed
        AutoReadyLed
        EngRunLed
        TestLed
        RunLed
        AutoLed
        StopLed
        MainsOkLed
        DummyLed1
        MainsFLed
        ManLed
    End Enum
    ''' <summary>
    ''' sequence of D700 LEDs Name parameters loop
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum D700LedBit
        PGMLed2 = 0
        PGMLed1
        PGMLed0
        ServiceLed
        WarnLed
        AlarmLed
        AutoReadyLed
        DummyLed1
        TestLed
        AutoLed
        ManLed
        StopLed
        RunLed
        EngRunLed
        GCBOnLed
        DummyLed2
        PGMLed3
        ''' <summary>
        ''' The explicit value skips 17 to 19. MainsOkLed follows as 21, and 22 is unused before
        ''' MCBOnLed at 23.
        ''' </summary>
        MainsFLed = 20
        MainsOkLed
        MCBOnLed = 23

    End Enum

#End Region

    Public workOfflineD500 As Boolean = False
    Public workOfflineDKM411 As Boolean = False

    ''' <summary>
    ''' Every Modbus wait loop and the serial receive loop check this on each pass, so setting it
    ''' False ends them.
    ''' </summary>
    Public AllLoopEnable As Boolean = True

#Region "Project Kit types"
    Public MsgBxPrgTitleStr As String = "Rainbow Plus"
    Public GlblMsgBoxEnbl As Boolean
    Public PrgrsBarCnt As Integer = 0

    Public DevTypInfo(3) As UInt16
    Public PrmTypInfo(3) As UInt16
    Public inputCount As UInt16 = 0
    Public outputCount As UInt16 = 0
    Public ledCount As UInt16 = 0


    Public Uint32ArrMatrixEnableDisableTable(3) As UInt32
    Public IEC104ProtectionRowsEnableDisableTable As String = ""

#End Region

#End Region

End Module
End Namespace
