' Declares the private data types of the main form: an event log record, a set of read/write
' button states, a job record with its job identifiers, a block of counters and a set of computed
' electrical values. Only declarations appear here, with no logic beyond constructors that
' allocate arrays. An EventLog must be built with its Integer constructor, because a default
' structure instance leaves its arrays Nothing. Counters allocates its own array whenever it is
' created with New.
Imports System.IO.Ports

Imports DK_MultiControls


Namespace D9001D
Partial Public Class frmGlobalMain_440
    Inherits Form

    'RWC Main
#Region "Class Main"


#Region "Deklracje"

#End Region


#End Region




    'RWC Definicje prywatne
#Region "Class Prvate"
    Private Structure EventLog

        Public RecordTime As UInteger
        Public Evnt, Arg As Byte
        Public InputStates() As Byte
        Public OutStates() As Byte
        Public AlarmBits As UInteger
        Public R_V1, R_V2, R_V3, R_U12, R_U23, R_U31, R_I1, R_I2, R_I3, R_Freq, R_TotP, R_TotQ, R_TotS, R_Cos As UInt16
        Public R_THD() As Byte
        Public R_State, R_Status As Byte
        Public R_Reserved() As Byte
        Public R_CRC As Byte

        ''' <summary>
        ''' Sizes each array from its Visual Basic upper bound, so InputStates and OutStates get 3
        ''' bytes each, R_THD gets 9 and R_Reserved gets 8.
        ''' </summary>
        Public Sub New(ByVal InitState As Integer)
            InputStates = New Byte(2) {}
            OutStates = New Byte(2) {}
            R_THD = New Byte(8) {}
            R_Reserved = New Byte(7) {}
        End Sub
    End Structure

    Private Enum ReadWriteButtonsState
        ReadAvaible = 0
        WriteAvaible = 1
        JustRead = 2
        JustWrite = 3
        AllAvaible = 4
        AllDisable = 5
    End Enum

    'Job
    Private Class JobToDo
        Public ID As Integer
        Public RunCount As Integer ' ile razy powinno sie wykonac to zadanie, albo 0, jesli ciagle
        Public RunAlways As Boolean
        Public RemoveFlag As Boolean

        Public Sub New()

        End Sub


    End Class

    Private Enum Jobs
        ReadScadaValues = 1
        ReadScopeAndTHD = 2
        ReadEvents = 3
        ReadIONamesUpdate = 4
        WriteEvent = 6
    End Enum

    'Dimension
    Private Class Counters
        ' NB! Kolejnoc wmienna jest wazna bo jest sekwencyjnie odczytywana z bufera

        Public kWh1_Import, kWh1_Export, kVArh1_Inductive, kVArh1_Capacitive, Hours_Mains As UInteger
        Public kWh2_Import, kWh2_Export, kVArh2_Inductiv, kVArh2_Capacitive, Hours_Genset As UInteger
        Public Hours_Fan As UInteger
        Public T1_kWh, T2_kWh, T3_kWh, T4_kWh, T5_kWh, T6_kWh, T7_kWh, T8_kWh As UInteger
        Public Daily_kWh, Daily_kVArhI, Daily_kVArhC As UInteger
        Public InputCounters() As UInteger
        Public Demand_I, Demand_I2, Demand_I3, Demand_Io As UInteger
        Public Demand_kW, Demand_kVAr As UInteger
        Public Min_V1, Min_V2, Min_V3, Min_U12, Min_U23, Min_U32 As UInteger
        Public Min_I1, Min_I2, Min_I3, Min_Io As UInteger
        Public Min_Frq As UInteger
        Public Min_kW_Im, Min_kW_Ex As UInteger
        Public Min_kVAr_Ind, Min_kVAr_Cap As UInteger
        Public Max_V1, Max_V2, Max_V3, Max_U12, Max_U23, Max_U32 As UInteger
        Public Max_I1, Max_I2, Max_I3, Max_Io As UInteger
        Public Max_Frq As UInteger
        Public Max_kW_Im, Max_kW_Ex As UInteger
        Public Max_kVAr_Ind, Max_kVAr_Cap As UInteger

        Public Sub New()
            ' An upper bound of 1 gives two elements, so 0 and 1 are the only valid InputCounters
            ' indices.
            InputCounters = New UInteger(1) {}
        End Sub

    End Class

    Private Structure Calculations
        Public V_R_rms, V_S_rms, V_T_rms As UInteger
        Public V_RS_rms, V_ST_rms, V_TR_rms As UInteger
        Public I_R_rms, I_S_rms, I_T_rms, I_NM_rms As UInteger
        ''' <summary>
        ''' Per-phase active power is signed, unlike the reactive and apparent power fields, so a
        ''' single phase can hold a negative value.
        ''' </summary>
        Public P_R, P_S, P_T As Integer
        Public MainTotalP As UInteger 'UInt  nie moze byc ujemne
        Public Q_R, Q_S, Q_T As UInteger
        Public MainTotalQ As UInteger
        Public S_R, S_S, S_T As UInteger
        Public MainTotalS As UInteger
        ''' <summary>
        ''' The power factors are signed shorts, so they can be negative, unlike the unsigned totals
        ''' above.
        ''' </summary>
        Public CosR, CosS, CosT, MainTotalCos As Short
        Public MainFreq As UInt16

    End Structure


#End Region

End Class
End Namespace
