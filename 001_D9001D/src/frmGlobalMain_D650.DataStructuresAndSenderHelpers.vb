' Packs the DK411 sensor-7 configuration into 64 sixteen-bit registers and copies them as byte
' pairs into DK411_ConfigBuffer. It also holds helpers that pack sensor-type fields into one word,
' fill a byte buffer with a single character and turn a string into bytes, plus the data types for
' measurements, counters, jobs and the event log. Each method catches its own exceptions and shows
' a message box only when EXCEPTION_MSG_PERMISSION is set.
Option Explicit On

Imports System.Globalization.CultureInfo
Imports DK_CmbLib
Imports DK_ServerCmds
Imports DK_Srvr
Imports System.Math
Imports DT_Logo
Imports System.IO.Ports
Imports DK_CommonFunctions
Imports System.Drawing.Printing
Imports DK_Arrays
Imports DK_MultiControls


Namespace D9001D
Partial Public Class frmGlobalMain_D650
    Inherits Form
    ' JobList
    Private JobList As IList(Of JobToDo) = New List(Of JobToDo)
    ' For DK411 Event log functionality
    Private D650_Counters As Counters
    'Measurement Values
    Private DK411_Measurments As Calculations

    'DK411 DEVICE STRUCTURE 

    Private Sub InitGetCnfgSnd7Prm()
        ' Table layout: index 0 is the type, 1-4 are the limits, 5-36 are the 32 table values,
        ' 37-44 hold the name, 45-53 the low alarm text and 54-62 the high alarm text. Index 63 is
        ' never assigned, so it goes out as zero.
        Try


            Dim TmpReg() As Byte
            Dim ConfigParTable(63) As UInt16
            Dim i As Integer

            'WRITETABLE REGS ADDRESSES
            Dim WriteTableAddr As UInt16


            ' Register i lands at bytes 1922+2i and 1923+2i, so the 64 registers take buffer bytes
            ' 1922 through 2049.
            WriteTableAddr = 1922 ' THIS IS THE STARTING ADDR OF SND7 ON DK411

            ' DECOMPOSE PARAMETERS IN THE ARRAY
            ConfigParTable(0) = CnfgSnd67Prm.Snd7TypParam
            ' The mask keeps only the low 16 bits, so a negative limit such as -1 becomes 65535
            ' and CUShort accepts it.
            ConfigParTable(1) = CUShort(CnfgSnd67Prm.Snd7LowAlrmLim And &HFFFF)  'Low Alarm Limit
            ConfigParTable(2) = CUShort(CnfgSnd67Prm.Snd7LowWarnLim And &HFFFF)  'Low Warning Limit
            ConfigParTable(3) = CUShort(CnfgSnd67Prm.Snd7HighAlrmLim And &HFFFF)    'Hi Alarm Limit
            ConfigParTable(4) = CUShort(CnfgSnd67Prm.Snd7HighWarnLim And &HFFFF)   ' Hi Warning Limit

            For i = 0 To 31
                ConfigParTable(5 + i) = CUShort(CnfgSnd67Prm.Snd7Table(i) And &HFFFF)
            Next i

            'Now load ASCII chars
            For i = 0 To 7
                ' Two characters share one register: the odd-indexed character goes in the high
                ' byte and the even-indexed one in the low byte. For example, codes 65 and 66 at
                ' indexes 0 and 1 give (66 << 8) + 65 = &H4241. 65280 is &HFF00.
                ConfigParTable(37 + i) = (CUShort(CInt(CnfgSnd67Prm.Snd7NameStr(2 * i + 1)) << 8)) And 65280 'D8-D15 of Snd7NAmeStr(1)
                ConfigParTable(37 + i) += CnfgSnd67Prm.Snd7NameStr(2 * i) 'And D0-D7 of Snd7NameStr(0)
            Next i

            'Now load ASCII chars
            For i = 0 To 8
                ' Nine registers read string indexes 0 through 17, two more characters than the
                ' name loop reads.
                ConfigParTable(45 + i) = (CUShort(CInt(CnfgSnd67Prm.Snd7LowAlrmStr(2 * i + 1)) << 8)) And 65280 'D8-D15 of Snd7LowAlrmStr(1)
                ConfigParTable(45 + i) += CnfgSnd67Prm.Snd7LowAlrmStr(2 * i) 'And D0-D7 of Snd7LowAlrmStr(0)
            Next i

            'Now load ASCII chars
            For i = 0 To 8
                ConfigParTable(54 + i) = (CUShort(CInt(CnfgSnd67Prm.Snd7HighAlrmStr(2 * i + 1)) << 8)) And 65280 'D8-D15 of Snd7HighAlrmStr(1)
                ConfigParTable(54 + i) += CnfgSnd67Prm.Snd7HighAlrmStr(2 * i) 'And D0-D7 of Snd7HighAlrmStr(0)
            Next i

            ' A short source array throws before this loop runs, so nothing is written to the
            ' buffer. The error is shown only when EXCEPTION_MSG_PERMISSION is set.
            For i = 0 To 63
                ' IntToByte's first byte goes to the lower buffer address.
                TmpReg = IntToByte(ConfigParTable(i))
                DK411_ConfigBuffer((WriteTableAddr) + 2 * i) = TmpReg(0)
                DK411_ConfigBuffer((WriteTableAddr) + 2 * i + 1) = TmpReg(1)
            Next i


        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("InitGetCnfgSnd7Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    Private Structure SndTypDataPars
        Dim SndTyp As Integer
        Dim UnUsed As Integer
        Dim AlarmLvl As Integer
        Dim AlarmHnd As Integer
        Dim AlarmOpn As Integer
        Dim LoAlrm As Integer
        Dim LoWarn As Integer
        Dim HiAlrm As Integer
        Dim HiWarn As Integer

    End Structure

    ''' <summary>
    ''' Packs the fields into one word: bits 0-3 SndTyp, 4-6 UnUsed, 7 AlarmLvl, 8-9 AlarmHnd, 10-11
    ''' AlarmOpn, 12 LoAlrm, 13 LoWarn, 14 HiAlrm, 15 HiWarn. Each mask drops bits that fall outside
    ''' a field's slot, and because the slots don't overlap, += works like Or. For example, SndTyp
    ''' 3, AlarmHnd 2 and HiWarn 1 give 3 + &amp;H200 + &amp;H8000 = &amp;H8203.
    ''' </summary>
    Private Function RevParseSndData(ByVal Strctr As SndTypDataPars) As UInt16
        Dim TmpUI16 As UInt16

        Try

            Dim SndTypStruct As SndTypDataPars

            TmpUI16 = 0

            'SEND TYPE IS ALL IN THE FIRST BYTE OF THIS MIX REGISTERS

            SndTypStruct = Strctr

            TmpUI16 = Strctr.SndTyp And &HF
            TmpUI16 += (Strctr.UnUsed << 4) And &H70
            TmpUI16 += (Strctr.AlarmLvl << 7) And &H80
            TmpUI16 += (Strctr.AlarmHnd << 8) And &H300
            TmpUI16 += (Strctr.AlarmOpn << 10) And &HC00
            TmpUI16 += (Strctr.LoAlrm << 12) And &H1000
            TmpUI16 += (Strctr.LoWarn << 13) And &H2000
            TmpUI16 += (Strctr.HiAlrm << 14) And &H4000
            TmpUI16 += (Strctr.HiWarn << 15) And &H8000

            Return TmpUI16


        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("RevParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' On any exception the caller gets 0, the same as a structure with all fields cleared.
            TmpUI16 = 0
        End Try

        Return TmpUI16
    End Function


    ''' <summary>
    ''' Writes the character code of FlsChr into every element of the caller's array, so a space
    ''' gives 32 in each byte. An empty array is left unchanged.
    ''' </summary>
    Private Sub FlushToChr(ByRef ChrBuf() As Byte, ByVal FlsChr As Char)
        Try


            Dim i As Integer

            For i = 0 To ChrBuf.Length - 1
                ChrBuf(i) = Asc(FlsChr)
            Next

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("FlushToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Gives one byte per character. The index is shifted by one because Mid counts from 1. An
    ''' empty string gives a zero-length array. A character whose Asc code is above 255 overflows
    ''' the Byte and ends up in the Catch.
    ''' </summary>
    Private Function StrToChr(ByVal LcdStr As String) As Byte()
        Try
            Dim iCnt As Integer
            Dim tmpChr As Byte
            Dim tmpChrAr() As Byte

            ReDim tmpChrAr(LcdStr.Length - 1)

            For iCnt = 1 To LcdStr.Length
                'Evaluate ascii code for pointed char
                tmpChr = Asc(Mid(LcdStr, iCnt, 1))

                tmpChrAr(iCnt - 1) = tmpChr
            Next iCnt

            Return tmpChrAr

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("StrToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' The fallback array has the string's length but every byte is zero.
            ReDim StrToChr(LcdStr.Length - 1)
        End Try
    End Function

    ''' <summary>
    ''' Power fields P_R, P_S and P_T and the Cos fields are signed, while the other electrical
    ''' values are unsigned.
    ''' </summary>
    Private Structure Calculations
        Dim V_R_rms As UInt32
        Dim V_S_rms As UInt32
        Dim V_T_rms As UInt32
        Dim V_RS_rms As UInt32
        Dim V_ST_rms As UInt32
        Dim V_TR_rms As UInt32
        Dim I_R_rms As UInt32
        Dim I_S_rms As UInt32
        Dim I_T_rms As UInt32
        Dim I_NM_rms As UInt32
        Dim P_R As Int32
        Dim P_S As Int32
        Dim P_T As Int32
        Dim MainTotalP As UInt32
        Dim Q_R As UInt32
        Dim Q_S As UInt32
        Dim Q_T As UInt32
        Dim MainTotalQ As UInt32
        Dim S_R As UInt32
        Dim S_S As UInt32
        Dim S_T As UInt32
        Dim MainTotalS As UInt32
        Dim CosR As Int16
        Dim CosS As Int16
        Dim CosT As Int16
        Dim MainTotalCos As Int16
        Dim MainFreq As UInt16
        Dim VoltImb As UInt16
        Dim AnOutTripPerc As UInt16


        Dim SensT As Int16
        Dim SensP As UInt16

    End Structure

#Region "REFACTORING EXTRACT"
    Private Class JobToDo
        ' This class keeps runtime data for each job.
        Public ID As Integer
        Public RunCount As Integer
        Public RunAlways As Boolean
        Public RemoveFlag As Boolean
    End Class

    Private Class Counters
        Public AHload As UInt32
        Public AHchg As UInt32
        Public AHdch As UInt32
        Public DcLoadKwhCounter As UInt32
        Public MnsOff As UInt32
        Public MnsOn As UInt32
    End Class


    Private Enum ReadWriteButtonsState
        ReadAvaible
        WriteAvaible
        JustRead
        JustWrite
        AllAvaible
        AllDisable
    End Enum

    ''' <summary>
    ''' The values are set explicitly, and 5 is not used.
    ''' </summary>
    Private Enum Jobs As Integer
        ReadScadaValues = 1
        ReadScopeAndTHD = 2
        ReadEvents = 3
        ReadIONamesUpdate = 4
        WriteEvent = 6
        SetRTC = 7
    End Enum


#End Region

#Region "EVENT LOG READ FUNCTIONS"


    'WHEN WE READ AN ENTIRE ADDRESS EACH EVENTS IS 16 U_INT16 long
    Private Structure EventLog
        Dim RecordTime As UInt32
        Dim Evnt As UInt16
        Dim Arg As Byte
        Dim InputStates As Byte
        Dim OutStates As Byte
        Dim AlarmBits As UInt32
        Dim WarningBits As UInt32
        Dim DigitalInpAlarmSttBits As UInt16
        Dim R_V1 As UInt16
        Dim R_V2 As UInt16
        Dim R_V3 As UInt16
        Dim R_U12 As UInt16
        Dim R_U23 As UInt16
        Dim R_U31 As UInt16
        Dim R_Freq As UInt16
        Dim R_AvgV As UInt16
        Dim Sens1_P As UInt16
        Dim Sens2_P As UInt16
        Dim Sens1_T As Int16
        Dim Sens2_T As Int16
        Dim RunHourCnt As UInt32
        Dim LoadRunHourCnt As UInt32
        Dim HourPerc As UInt32
        Dim MtrStrtCnt As UInt32
        Dim Last1HourMtrStrtCnt As UInt16
        Dim MtrState As Byte


        ''' <summary>
        ''' InitState is ignored, so New EventLog(x) leaves every field at zero, the same as a
        ''' default EventLog.
        ''' </summary>
        Public Sub New(ByVal InitState As Integer)

        End Sub
    End Structure

#End Region




End Class
End Namespace
