' Reads one sensor's settings from a sender control into the shared CnfgSnd23Prm structure, and
' serialises sensor configuration structures into the byte buffer DK411_ConfigBuffer; it also
' declares the record types used elsewhere in the form. GetPageSnd3Config and GetPageSnd4Config
' read combo boxes, check boxes, numeric fields and texts, pack the option flags into one 16-bit
' word through RevParseSndData, copy a row of SndTable, and copy space-padded ASCII texts produced
' by FlushToChr and StrToChr. The four InitGetCnfgSnd*Prm methods lay one sensor's fields out as
' 64 words and write them as byte pairs at a fixed offset. A page reader must run before the
' matching Init method for GUI edits to reach the buffer. Each method catches its own exceptions,
' so a failure leaves partly written data and returns quietly.
Option Explicit On
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

Imports D9001D
Imports ConfigStrctr



Namespace D9001D
Partial Public Class frmGlobalMain_D620
    Inherits System.Windows.Forms.Form


#Region "CLASS,STRUCTURE, ENUM AND VARIABLES DEFINITION'S"
    ''' <summary>
    ''' Job entries waiting to be processed; the list is created empty together with the form.
    ''' </summary>
    Private JobList As IList(Of JobToDo) = New List(Of JobToDo)
    'Structure used to relect the counters on the relect position
    Private D650_Counters As Counters
    'Constructors that will be  used on scada functions 
    Private DK411_Measurments As Calculations
    ''' <summary>
    ''' Layout of one event record: time stamp, event code and argument, input and output state
    ''' bytes, 32-bit alarm and warning masks, the voltage and frequency registers, level and
    ''' temperature of two sensors, and run-hour and motor start counters.
    ''' </summary>
    Private Structure EventLog
        Dim RecordTime As UInt32  'Time stamp of the event
        Dim Evnt As UInt16        'Event code
        Dim Arg As Byte         'Event argument
        Dim InputStates As Byte
        Dim OutStates As Byte

        Dim AlarmBits As UInt32
        Dim WarningBits As UInt32

        Dim DigitalInpAlarmSttBits As UInt16

        Dim R_V1 As UInt16        'RMS phase voltage register R
        Dim R_V2 As UInt16        'RMS phase voltage register S
        Dim R_V3 As UInt16        'RMS phase voltage register T
        Dim R_U12 As UInt16       'RMS line voltage register RS
        Dim R_U23 As UInt16       'RMS line voltage register ST
        Dim R_U31 As UInt16       'RMS line voltage register TR
        Dim R_Freq As UInt16      'Measured frequency register
        Dim R_AvgV As UInt16      'Voltage average for the configured measuring interval

        Dim Sens1_P As UInt16     'Current level (in percents of full scale) read from the analog signals for sensor 1
        Dim Sens2_P As UInt16     'Current level (in percents of full scale) read from the analog signals for sensor 2
        Dim Sens1_T As Int16     'Current temperature read from the analog signals for sensor 1
        Dim Sens2_T As Int16     'Current temperature read from the analog signals for sensor 2

        Dim RunHourCnt As UInt32
        Dim LoadRunHourCnt As UInt32
        Dim HourPerc As UInt32
        Dim MtrStrtCnt As UInt32            'Start counter
        Dim Last1HourMtrStrtCnt As UInt16
        Dim MtrState As Byte

        ''' <summary>
        ''' VB structures cannot declare a parameterless Sub New, so this one takes an argument it
        ''' never reads; every field keeps its default value of zero.
        ''' </summary>
        Sub New(ByVal InitState As Integer)
            'Init with all zero 
        End Sub
    End Structure

    ''' <summary>
    ''' Option fields of one sensor before packing. They are Integer so combo box SelectedIndex
    ''' values and 0/1 flags can be stored directly; RevParseSndData shifts and masks each one into
    ''' its bit range.
    ''' </summary>
    Private Structure SndTypDataPars
        Dim SndTyp As Integer        'Sensor type
        Dim UnUsed As Integer
        Dim AlarmLvl As Integer     'Level which need to trig alarm
        Dim AlarmHnd As Integer     'Alarm level handling
        Dim AlarmOpn As Integer     'State which event will occur
        Dim LoAlrm As Integer
        Dim LoWarn As Integer
        Dim HiAlrm As Integer
        Dim HiWarn As Integer
    End Structure

    ''' <summary>
    ''' Values stored in JobToDo.ID. No member has value 5, so an ID of 5 matches none of them.
    ''' </summary>
    Private Enum Jobs
        ReadScadaValues = 1
        ReadScopeAndTHD = 2
        ReadEvents = 3
        ReadIONamesUpdate = 4
        WriteEvent = 6
        SetRTC = 7
    End Enum

    ''' <summary>
    ''' Selectable states for the read/write buttons; values run 0 to 5 without gaps.
    ''' </summary>
    Private Enum ReadWriteButtonsState
        ReadAvaible = 0
        WriteAvaible = 1
        JustRead = 2
        JustWrite = 3
        AllAvaible = 4
        AllDisable = 5
    End Enum

    ''' <summary>
    ''' Entry type for JobList. Being a class, an entry fetched from the list and changed is changed
    ''' inside the list too, with no need to store it back.
    ''' </summary>
    Private Class JobToDo
        Public ID As Integer
        Public RunCount As Integer
        Public RunAlways As Boolean
        Public RemoveFlag As Boolean
    End Class
#End Region


#Region "READ_SND_CONFIG_FROM_GUI"


#Region "READ_SND_3_CONFIG_FROM_GUI"
    ''' <summary>
    ''' Copies the sender page into the Snd2 fields of CnfgSnd23Prm, the fields that
    ''' InitGetCnfgSnd2Prm later serialises. The control is read as it stands, so the page must
    ''' already show the sensor being saved.
    ''' </summary>
    Private Sub GetPageSnd3Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)
        '---------------------------------------------------------------------------------------------------------
        ' Read sensor device configuration 
        '---------------------------------------------------------------------------------------------------------
        Dim m As Integer
        Dim ParamWord As UInt16
        Dim Strctr As SndTypDataPars
        Dim CharBuff() As Byte
        Dim LenBuff1 As Integer
        Dim LenBuff2 As Integer
        Dim LenBuff3 As Integer
        Dim UseSensor As Boolean

        Try
            ' SelectedIndex is -1 when nothing is chosen. RevParseSndData masks the value, so -1
            ' turns into sensor type 15 rather than raising an error.
            Strctr.SndTyp = cntrl.CmbBx_SndTyp_Snd.SelectedIndex
            Strctr.UnUsed = 0
            Strctr.AlarmLvl = cntrl.CmbBx_AlrmTyp_Snd.SelectedIndex
            Strctr.AlarmHnd = cntrl.CmbBx_AlrmHndl_Snd.SelectedIndex
            Strctr.AlarmOpn = cntrl.CmbBx_OpnAlrm_Snd.SelectedIndex

            '-------------------------------------------------------------------------------------------
            ' Low Alarm
            '-------------------------------------------------------------------------------------------
            UseSensor = cntrl.ChckBx_LowAlrmEnb_Snd.Checked
            ' Each enable box sets a one-bit flag and stores either the scaled limit or 0.
            ' Multiplying by 10 keeps one decimal digit, e.g. 12.5 becomes 125. Convert.ToInt16
            ' rounds to the nearest integer and throws beyond -32768..32767, for example at
            ' 3276.8; that jumps to the catch and skips every later step, including the type word
            ' and the texts.
            If UseSensor = True Then
                Strctr.LoAlrm = 1
                CnfgSnd23Prm.Snd2LowAlrmLim = Convert.ToInt16(cntrl.NumUpDwn_LowAlrm_Snd.Value * 10)
            Else
                Strctr.LoAlrm = 0
                CnfgSnd23Prm.Snd2LowAlrmLim = 0
            End If

            '-------------------------------------------------------------------------------------------
            ' Low Warning
            '-------------------------------------------------------------------------------------------
            UseSensor = cntrl.ChckBx_LowWarnEnb_Snd.Checked
            If UseSensor = True Then
                Strctr.LoWarn = 1
                CnfgSnd23Prm.Snd2LowWarnLim = Convert.ToInt16(cntrl.NumUpDwn_LowWarn_Snd.Value * 10)
            Else
                Strctr.LoWarn = 0
                CnfgSnd23Prm.Snd2LowWarnLim = 0
            End If

            '-------------------------------------------------------------------------------------------
            ' High Alarm
            '-------------------------------------------------------------------------------------------
            UseSensor = cntrl.ChckBx_HighAlrmEnb_Snd.Checked
            ' A disabled limit is stored as 0, so the limit value alone cannot tell "off" from a
            ' real zero limit; the enable bit in the type word carries that.
            If UseSensor = True Then
                Strctr.HiAlrm = 1
                CnfgSnd23Prm.Snd2HighAlrmLim = Convert.ToInt16(cntrl.NumUpDwn_HighAlrm_Snd.Value * 10)
            Else
                Strctr.HiAlrm = 0
                CnfgSnd23Prm.Snd2HighAlrmLim = 0
            End If

            '-------------------------------------------------------------------------------------------
            ' High Warning
            '-------------------------------------------------------------------------------------------
            UseSensor = cntrl.ChckBx_HighWarnEnb_Snd.Checked
            If UseSensor = True Then
                Strctr.HiWarn = 1
                CnfgSnd23Prm.Snd2HighWarnLim = Convert.ToInt16(cntrl.NumUpDwn_HighWarn_Snd.Value * 10)
            Else
                Strctr.HiWarn = 0
                CnfgSnd23Prm.Snd2HighWarnLim = 0
            End If

            '-------------------------------------------------------------------------------------------
            ' Transform data pars into UINT16
            '-------------------------------------------------------------------------------------------
            ParamWord = RevParseSndData(Strctr)
            CnfgSnd23Prm.Snd2TypParam = ParamWord

            ' Flattens 16 pairs from row 2 of SndTable into 32 consecutive entries: pair m goes to
            ' 2m and 2m+1, e.g. m = 3 fills 6 and 7. InitGetCnfgSnd2Prm later sends these 32
            ' entries as words 5 to 36 of the page.
            For m = 0 To 16 - 1
                CnfgSnd23Prm.Snd2Table(2 * m) = SndTable(2, m, 0)
                CnfgSnd23Prm.Snd2Table(2 * m + 1) = SndTable(2, m, 1)
            Next

            '-------------------------------------------------------------------------------------------
            ' Transform and store data from sensor name and limit alarms
            '-------------------------------------------------------------------------------------------
            FlushToChr(CnfgSnd23Prm.Snd2NameStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd2LowAlrmStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd2HighAlrmStr, " "c)
            ' Bytes are copied from index 0 for the text length only. Text longer than the
            ' destination array throws IndexOutOfRangeException, the catch ends the method, and
            ' any texts not yet copied stay as spaces. Empty text gives a zero-length array, so
            ' the loop does nothing.
            CharBuff = StrToChr(cntrl.MskdTxtBx_SndName_Snd.Text)
            LenBuff1 = CharBuff.Length - 1
            For m = 0 To LenBuff1
                CnfgSnd23Prm.Snd2NameStr(m) = CharBuff(m)
            Next
            CharBuff = StrToChr(cntrl.MskdTxtBx_LowAlrm_Snd.Text)
            LenBuff2 = CharBuff.Length - 1
            For m = 0 To LenBuff2
                CnfgSnd23Prm.Snd2LowAlrmStr(m) = CharBuff(m)
            Next
            CharBuff = StrToChr(cntrl.MskdTxtBx_HighAlrm_Snd.Text)
            LenBuff3 = CharBuff.Length - 1
            For m = 0 To LenBuff3
                CnfgSnd23Prm.Snd2HighAlrmStr(m) = CharBuff(m)
            Next
            '-------------------------------------------------------------------------------------------
        Catch ex As System.Exception
            If (1 > 2) Then MsgBox("GetPageSnd3Config() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region


#Region "READ_SND_4_CONFIG_FROM_GUI"
    ''' <summary>
    ''' Same steps as GetPageSnd3Config, but the results go to the Snd3 fields of CnfgSnd23Prm and
    ''' the table comes from row 3 of SndTable. InitGetCnfgSnd3Prm serialises these fields.
    ''' </summary>
    Private Sub GetPageSnd4Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)
        '---------------------------------------------------------------------------------------------------------
        ' Read sensor device configuration 
        '---------------------------------------------------------------------------------------------------------
        Dim m As Integer
        Dim ParamWord As UInt16
        Dim Strctr As SndTypDataPars
        Dim CharBuff() As Byte
        Dim LenBuff1 As Integer
        Dim LenBuff2 As Integer
        Dim LenBuff3 As Integer
        Dim UseSensor As Boolean

        Try
            Strctr.SndTyp = cntrl.CmbBx_SndTyp_Snd.SelectedIndex
            Strctr.UnUsed = 0
            Strctr.AlarmLvl = cntrl.CmbBx_AlrmTyp_Snd.SelectedIndex
            Strctr.AlarmHnd = cntrl.CmbBx_AlrmHndl_Snd.SelectedIndex
            Strctr.AlarmOpn = cntrl.CmbBx_OpnAlrm_Snd.SelectedIndex

            '-------------------------------------------------------------------------------------------
            ' Low Alarm
            '-------------------------------------------------------------------------------------------
            UseSensor = cntrl.ChckBx_LowAlrmEnb_Snd.Checked
            If UseSensor = True Then
                Strctr.LoAlrm = 1
                ' Negative settings keep their sign through the scaling, e.g. -2.5 is stored as
                ' -25; the Init method later sends it as a 16-bit pattern.
                CnfgSnd23Prm.Snd3LowAlrmLim = Convert.ToInt16(cntrl.NumUpDwn_LowAlrm_Snd.Value * 10)
            Else
                Strctr.LoAlrm = 0
                CnfgSnd23Prm.Snd3LowAlrmLim = 0
            End If

            '-------------------------------------------------------------------------------------------
            ' Low Warning
            '-------------------------------------------------------------------------------------------
            UseSensor = cntrl.ChckBx_LowWarnEnb_Snd.Checked
            If UseSensor = True Then
                Strctr.LoWarn = 1
                CnfgSnd23Prm.Snd3LowWarnLim = Convert.ToInt16(cntrl.NumUpDwn_LowWarn_Snd.Value * 10)
            Else
                Strctr.LoWarn = 0
                CnfgSnd23Prm.Snd3LowWarnLim = 0
            End If

            '-------------------------------------------------------------------------------------------
            ' High Alarm
            '-------------------------------------------------------------------------------------------
            UseSensor = cntrl.ChckBx_HighAlrmEnb_Snd.Checked
            If UseSensor = True Then
                Strctr.HiAlrm = 1
                CnfgSnd23Prm.Snd3HighAlrmLim = Convert.ToInt16(cntrl.NumUpDwn_HighAlrm_Snd.Value * 10)
            Else
                Strctr.HiAlrm = 0
                CnfgSnd23Prm.Snd3HighAlrmLim = 0
            End If

            '-------------------------------------------------------------------------------------------
            ' High Warning
            '-------------------------------------------------------------------------------------------
            UseSensor = cntrl.ChckBx_HighWarnEnb_Snd.Checked
            ' The high warning flag is bit 15, the top bit of the packed type word.
            If UseSensor = True Then
                Strctr.HiWarn = 1
                CnfgSnd23Prm.Snd3HighWarnLim = Convert.ToInt16(cntrl.NumUpDwn_HighWarn_Snd.Value * 10)
            Else
                Strctr.HiWarn = 0
                CnfgSnd23Prm.Snd3HighWarnLim = 0
            End If

            '-------------------------------------------------------------------------------------------
            ' Transform data pars into UINT16
            '-------------------------------------------------------------------------------------------
            ParamWord = RevParseSndData(Strctr)
            CnfgSnd23Prm.Snd3TypParam = ParamWord

            ' Row 3 of SndTable fills Snd3Table, matching the destination fields used in this
            ' method.
            For m = 0 To 16 - 1
                CnfgSnd23Prm.Snd3Table(2 * m) = SndTable(3, m, 0)
                CnfgSnd23Prm.Snd3Table(2 * m + 1) = SndTable(3, m, 1)
            Next

            '-------------------------------------------------------------------------------------------
            ' Transform and store data from sensor name and limit alarms
            '-------------------------------------------------------------------------------------------
            FlushToChr(CnfgSnd23Prm.Snd3NameStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd3LowAlrmStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd3HighAlrmStr, " "c)
            ' A text longer than its destination stops the method through the catch, as in
            ' GetPageSnd3Config.
            CharBuff = StrToChr(cntrl.MskdTxtBx_SndName_Snd.Text)
            LenBuff1 = CharBuff.Length - 1
            For m = 0 To LenBuff1
                CnfgSnd23Prm.Snd3NameStr(m) = CharBuff(m)
            Next
            CharBuff = StrToChr(cntrl.MskdTxtBx_LowAlrm_Snd.Text)
            LenBuff2 = CharBuff.Length - 1
            For m = 0 To LenBuff2
                CnfgSnd23Prm.Snd3LowAlrmStr(m) = CharBuff(m)
            Next
            CharBuff = StrToChr(cntrl.MskdTxtBx_HighAlrm_Snd.Text)
            LenBuff3 = CharBuff.Length - 1
            For m = 0 To LenBuff3
                CnfgSnd23Prm.Snd3HighAlrmStr(m) = CharBuff(m)
            Next
            '-------------------------------------------------------------------------------------------
        Catch ex As System.Exception
            If (1 > 2) Then MsgBox("GetPageSnd4Config() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region

#End Region


#Region "PREPARE_SND_CONFIG_STRUCTURES"



#Region "PREPARE_SND_0_STRUCTURE_FOR_SEND"
    ''' <summary>
    ''' Serialises sensor 0's fields of CnfgSnd01Prm into a 64-word page and writes it into
    ''' DK411_ConfigBuffer as 128 bytes starting at offset 1540.
    ''' </summary>
    Private Sub InitGetCnfgSnd0Prm()
        '---------------------------------------------------------------------------------------------------------
        ' Sensor 0 configuration page
        '---------------------------------------------------------------------------------------------------------
        Dim m As Integer
        Dim StartBufferAdr As UInt16
        Dim TempArry As UInt16()
        Dim TempArry1() As Byte


        Try

            ' ReDim yields a zero-filled array, so any word not assigned below, here word 63, is
            ' sent as 0.
            ReDim TempArry(63)      ' 0 to 63 words
            StartBufferAdr = 1540     '----> $0604 = 1540
            '------------------------------------------------------------------------------------------------------
            TempArry(0) = CnfgSnd01Prm.Snd0TypParam
            ' And &HFFFF keeps the 16-bit two's-complement pattern, so a limit of -50 becomes
            ' 65486 (&HFFCE) and CUShort does not overflow.
            TempArry(1) = CUShort(CnfgSnd01Prm.Snd0LowAlrmLim And &HFFFF)
            TempArry(2) = CUShort(CnfgSnd01Prm.Snd0LowWarnLim And &HFFFF)
            TempArry(3) = CUShort(CnfgSnd01Prm.Snd0HighAlrmLim And &HFFFF)
            TempArry(4) = CUShort(CnfgSnd01Prm.Snd0HighWarnLim And &HFFFF)
            ' Words 5 to 36 carry the 32 table entries; the source array must have at least 32
            ' elements or the catch ends the method.
            For m = 0 To 31
                TempArry(5 + m) = CnfgSnd01Prm.Snd0Table(m)
            Next
            ' Two characters per word, with the even-index byte low and the odd-index byte high:
            ' bytes 65 and 66 give 66 * 256 + 65 = 16961 (&H4241). Words 37 to 44 take 16 name
            ' bytes; words 45 to 53 and 54 to 62 take 18 bytes each of the alarm texts.
            For m = 0 To 7
                TempArry(37 + m) = CUShort(CnfgSnd01Prm.Snd0NameStr(2 * m + 1)) << 8 And &HFF00
                TempArry(37 + m) += CnfgSnd01Prm.Snd0NameStr(2 * m)
            Next
            For m = 0 To 8
                TempArry(45 + m) = CUShort(CnfgSnd01Prm.Snd0LowAlrmStr(2 * m + 1)) << 8 And &HFF00
                TempArry(45 + m) += CnfgSnd01Prm.Snd0LowAlrmStr(2 * m)
            Next
            For m = 0 To 8
                TempArry(54 + m) = CUShort(CnfgSnd01Prm.Snd0HighAlrmStr(2 * m + 1)) << 8 And &HFF00
                TempArry(54 + m) += CnfgSnd01Prm.Snd0HighAlrmStr(2 * m)
            Next
            '-------------------------------------------------------------------------------------------------------
            For m = 0 To 63
                TempArry1 = IntToByte(TempArry(m))
                DK411_ConfigBuffer(StartBufferAdr + 2 * m) = TempArry1(0)       ' MSB firts
                DK411_ConfigBuffer(StartBufferAdr + 2 * m + 1) = TempArry1(1)
            Next
            '-------------------------------------------------------------------------------------------------------
        Catch ex As System.Exception
            If (1 > 2) Then MsgBox("InitGetCnfgSnd0Prm() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region


#Region "PREPARE_SND_1_STRUCTURE_FOR_SEND"
    ''' <summary>
    ''' Same layout as InitGetCnfgSnd0Prm, taken from sensor 1's fields of CnfgSnd01Prm and written
    ''' to bytes 1666 through 1793.
    ''' </summary>
    Private Sub InitGetCnfgSnd1Prm()
        '---------------------------------------------------------------------------------------------------------
        ' Sensor 1 configuration page
        '---------------------------------------------------------------------------------------------------------
        Dim m As Integer
        Dim StartBufferAdr As UInt16
        Dim TempArry As UInt16()
        Dim TempArry1() As Byte


        Try

            ReDim TempArry(63)      ' 0 to 63 words
            StartBufferAdr = 1666     '----> $0682 = 1666
            '------------------------------------------------------------------------------------------------------
            TempArry(0) = CnfgSnd01Prm.Snd1TypParam
            ' Limits pass through the same mask as for sensor 0, so negative values go out as
            ' their 16-bit pattern.
            TempArry(1) = CUShort(CnfgSnd01Prm.Snd1LowAlrmLim And &HFFFF)
            TempArry(2) = CUShort(CnfgSnd01Prm.Snd1LowWarnLim And &HFFFF)
            TempArry(3) = CUShort(CnfgSnd01Prm.Snd1HighAlrmLim And &HFFFF)
            TempArry(4) = CUShort(CnfgSnd01Prm.Snd1HighWarnLim And &HFFFF)
            For m = 0 To 31
                TempArry(5 + m) = CnfgSnd01Prm.Snd1Table(m)
            Next
            For m = 0 To 7
                TempArry(37 + m) = CUShort(CnfgSnd01Prm.Snd1NameStr(2 * m + 1)) << 8 And &HFF00
                TempArry(37 + m) += CnfgSnd01Prm.Snd1NameStr(2 * m)
            Next
            For m = 0 To 8
                TempArry(45 + m) = CUShort(CnfgSnd01Prm.Snd1LowAlrmStr(2 * m + 1)) << 8 And &HFF00
                TempArry(45 + m) += CnfgSnd01Prm.Snd1LowAlrmStr(2 * m)
            Next
            For m = 0 To 8
                TempArry(54 + m) = CUShort(CnfgSnd01Prm.Snd1HighAlrmStr(2 * m + 1)) << 8 And &HFF00
                TempArry(54 + m) += CnfgSnd01Prm.Snd1HighAlrmStr(2 * m)
            Next
            '-------------------------------------------------------------------------------------------------------
            For m = 0 To 63
                TempArry1 = IntToByte(TempArry(m))
                DK411_ConfigBuffer(StartBufferAdr + 2 * m) = TempArry1(0)       ' MSB firts
                DK411_ConfigBuffer(StartBufferAdr + 2 * m + 1) = TempArry1(1)
            Next
            '-------------------------------------------------------------------------------------------------------
        Catch ex As System.Exception
            If (1 > 2) Then MsgBox("InitGetCnfgSnd1Prm() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region


#Region "PREPARE_SND_2_STRUCTURE_FOR_SEND"
    ''' <summary>
    ''' Same layout, taken from the Snd2 fields that GetPageSnd3Config fills, so that reader must
    ''' run first for page edits to reach the buffer. Writes bytes 1796 through 1923.
    ''' </summary>
    Private Sub InitGetCnfgSnd2Prm()
        '---------------------------------------------------------------------------------------------------------
        ' Sensor 2 configuration page
        '---------------------------------------------------------------------------------------------------------
        Dim m As Integer
        Dim StartBufferAdr As UInt16
        Dim TempArry As UInt16()
        Dim TempArry1() As Byte


        Try

            ReDim TempArry(63)      ' 0 to 63 words
            StartBufferAdr = 1796     '----> $0704 = 1796
            '------------------------------------------------------------------------------------------------------
            TempArry(0) = CnfgSnd23Prm.Snd2TypParam
            ' These limits are Int16 values from Convert.ToInt16, so the mask turns -25 into 65511
            ' (&HFFE7).
            TempArry(1) = CUShort(CnfgSnd23Prm.Snd2LowAlrmLim And &HFFFF)
            TempArry(2) = CUShort(CnfgSnd23Prm.Snd2LowWarnLim And &HFFFF)
            TempArry(3) = CUShort(CnfgSnd23Prm.Snd2HighAlrmLim And &HFFFF)
            TempArry(4) = CUShort(CnfgSnd23Prm.Snd2HighWarnLim And &HFFFF)
            For m = 0 To 31
                TempArry(5 + m) = CnfgSnd23Prm.Snd2Table(m)
            Next
            For m = 0 To 7
                TempArry(37 + m) = CUShort(CnfgSnd23Prm.Snd2NameStr(2 * m + 1)) << 8 And &HFF00
                TempArry(37 + m) += CnfgSnd23Prm.Snd2NameStr(2 * m)
            Next
            For m = 0 To 8
                TempArry(45 + m) = CUShort(CnfgSnd23Prm.Snd2LowAlrmStr(2 * m + 1)) << 8 And &HFF00
                TempArry(45 + m) += CnfgSnd23Prm.Snd2LowAlrmStr(2 * m)
            Next
            For m = 0 To 8
                TempArry(54 + m) = CUShort(CnfgSnd23Prm.Snd2HighAlrmStr(2 * m + 1)) << 8 And &HFF00
                TempArry(54 + m) += CnfgSnd23Prm.Snd2HighAlrmStr(2 * m)
            Next
            '-------------------------------------------------------------------------------------------------------
            For m = 0 To 63
                TempArry1 = IntToByte(TempArry(m))
                DK411_ConfigBuffer(StartBufferAdr + 2 * m) = TempArry1(0)       ' MSB firts
                DK411_ConfigBuffer(StartBufferAdr + 2 * m + 1) = TempArry1(1)
            Next
            '-------------------------------------------------------------------------------------------------------
        Catch ex As System.Exception
            If (1 > 2) Then MsgBox("InitGetCnfgSnd2Prm() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region

#Region "PREPARE_SND_3_STRUCTURE_FOR_SEND"
    ''' <summary>
    ''' Same layout, taken from the Snd3 fields that GetPageSnd4Config fills, and written to bytes
    ''' 1922 through 2049. Its first word shares bytes 1922 and 1923 with the last word of the
    ''' sensor 2 page, so call order decides them.
    ''' </summary>
    Private Sub InitGetCnfgSnd3Prm()
        '---------------------------------------------------------------------------------------------------------
        ' Sensor 3 configuration page
        '---------------------------------------------------------------------------------------------------------
        Dim m As Integer
        Dim StartBufferAdr As UInt16
        Dim TempArry As UInt16()
        Dim TempArry1() As Byte


        Try

            ReDim TempArry(63)      ' 0 to 63 words
            StartBufferAdr = 1922     '----> $0782 = 1922
            '------------------------------------------------------------------------------------------------------
            TempArry(0) = CnfgSnd23Prm.Snd3TypParam
            TempArry(1) = CUShort(CnfgSnd23Prm.Snd3LowAlrmLim And &HFFFF)
            TempArry(2) = CUShort(CnfgSnd23Prm.Snd3LowWarnLim And &HFFFF)
            TempArry(3) = CUShort(CnfgSnd23Prm.Snd3HighAlrmLim And &HFFFF)
            TempArry(4) = CUShort(CnfgSnd23Prm.Snd3HighWarnLim And &HFFFF)
            For m = 0 To 31
                TempArry(5 + m) = CnfgSnd23Prm.Snd3Table(m)
            Next
            For m = 0 To 7
                TempArry(37 + m) = CUShort(CnfgSnd23Prm.Snd3NameStr(2 * m + 1)) << 8 And &HFF00
                TempArry(37 + m) += CnfgSnd23Prm.Snd3NameStr(2 * m)
            Next
            For m = 0 To 8
                TempArry(45 + m) = CUShort(CnfgSnd23Prm.Snd3LowAlrmStr(2 * m + 1)) << 8 And &HFF00
                TempArry(45 + m) += CnfgSnd23Prm.Snd3LowAlrmStr(2 * m)
            Next
            For m = 0 To 8
                TempArry(54 + m) = CUShort(CnfgSnd23Prm.Snd3HighAlrmStr(2 * m + 1)) << 8 And &HFF00
                TempArry(54 + m) += CnfgSnd23Prm.Snd3HighAlrmStr(2 * m)
            Next
            '-------------------------------------------------------------------------------------------------------
            For m = 0 To 63
                ' DK411_ConfigBuffer needs at least 2050 bytes for this loop; a shorter buffer
                ' throws partway, and the catch leaves the page partly written.
                TempArry1 = IntToByte(TempArry(m))
                DK411_ConfigBuffer(StartBufferAdr + 2 * m) = TempArry1(0)       ' MSB firts
                DK411_ConfigBuffer(StartBufferAdr + 2 * m + 1) = TempArry1(1)
            Next
            '-------------------------------------------------------------------------------------------------------
        Catch ex As System.Exception
            If (1 > 2) Then MsgBox("InitGetCnfgSnd3Prm() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region


#End Region

#Region "SND_COLLECTION_HELP_FUNCTION"
    ''' <summary>
    ''' Packs the sensor option fields into one 16-bit word. Each field is shifted to its position
    ''' and masked, so an out-of-range value cannot spill into neighbouring bits; for example a
    ''' sensor type of 17 keeps only 1.
    ''' </summary>
    Private Function RevParseSndData(ByVal Strctr As SndTypDataPars) As UInt16
        '---------------------------------------------------------------------------------------------------------
        ' Reverse parsing of sensor type data
        '---------------------------------------------------------------------------------------------------------
        ' Bit:  00...03 - sensor type 
        '       04...06 - not used
        '       07      - alarm level
        '       08...09 - alarm handling
        '       10...11 - alarm state
        '       12      - low alarm enable
        '       13      - low warning enable
        '       14      - high alarm enable
        '       15      - high warning enable
        '---------------------------------------------------------------------------------------------------------
        Dim m As UInt16
        Dim Strctr1 As SndTypDataPars

        Try
            m = 0
            Strctr1 = Strctr
            ' Example: SndTyp 3, AlarmLvl 1, AlarmHnd 2, LoAlrm 1, HiWarn 1 and the rest 0 give 3
            ' + &H80 + &H200 + &H1000 + &H8000 = &H9283 = 37507. A SelectedIndex of -1 gives 15
            ' here and sets bit 7 when used as AlarmLvl.
            m = Strctr.SndTyp And &HF
            ' Both page readers set UnUsed to 0, so bits 4 to 6 stay clear for words they build.
            m += (Strctr.UnUsed << 4) And &H70
            m += (Strctr.AlarmLvl << 7) And &H80
            m += (Strctr.AlarmHnd << 8) And &H300
            ' The shift amount comes from RqstEvntScd; whatever that value is, the &HC00 mask
            ' keeps only bits 10 and 11 of the result.
            m += (Strctr.AlarmOpn << RqstEvntScd) And &HC00
            ' The masks do not overlap, so each += acts like a bitwise OR and the sum never
            ' exceeds &HFFFF, which keeps the UInt16 result in range.
            m += (Strctr.LoAlrm << 12) And &H1000
            m += (Strctr.LoWarn << 13) And &H2000
            m += (Strctr.HiAlrm << 14) And &H4000
            m += (Strctr.HiWarn << 15) And &H8000
            RevParseSndData = m
        Catch ex As System.Exception
            If (1 > 2) Then MsgBox("RevParseSndData() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            ' On failure the result is 0, which reads as sensor type 0 with every option and
            ' enable flag off.
            RevParseSndData = 0
        End Try
    End Function

    ''' <summary>
    ''' Sets every element to the character's code, 32 for a space. Elements are changed in place,
    ''' so the caller's array sees the result. A Nothing array throws on Length, which the catch
    ''' absorbs, leaving nothing changed.
    ''' </summary>
    Private Sub FlushToChr(ByRef ChrBuf() As Byte, ByVal FlsChr As Char)
        '---------------------------------------------------------------------------------------------------------
        ' Flush buffer to the given char
        '---------------------------------------------------------------------------------------------------------
        Dim l As Integer

        Try
            For l = 0 To ChrBuf.Length - 1
                ChrBuf(l) = Asc(FlsChr)
            Next
        Catch ex As System.Exception
            If (1 > 2) Then MsgBox("FlushToChr() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a string into one byte per character using Asc, which gives the code in the system's
    ''' ANSI code page. An empty string gives a zero-length array, which the callers' copy loops
    ''' then skip.
    ''' </summary>
    Private Function StrToChr(ByVal LcdStr As String) As Byte()
        '---------------------------------------------------------------------------------------------------------
        ' Function parse to ascii string
        '---------------------------------------------------------------------------------------------------------
        Dim m As Integer
        Dim Strctr As Byte
        Dim rtnBuf() As Byte

        Try
            ReDim rtnBuf(LcdStr.Length - 1)
            For m = 1 To LcdStr.Length
                ' Mid is 1-based, so m starts at 1 and the byte goes to m - 1. A code outside
                ' 0..255 cannot be stored in a Byte; that throws, and the catch returns a
                ' zero-filled array of the same length instead.
                Strctr = Asc(Mid(LcdStr, m, 1))
                rtnBuf(m - 1) = Strctr
            Next
            StrToChr = rtnBuf
        Catch ex As System.Exception
            If (1 > 2) Then MsgBox("StrToChr() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            StrToChr = New Byte(LcdStr.Length - 1) {}
        End Try
    End Function

#End Region

#Region "COUNTER READ FUNCTIONS"

    ''' <summary>
    ''' Six unsigned 32-bit counters. The constructor is empty, so a new instance starts with every
    ''' counter at 0.
    ''' </summary>
    Private Class Counters            'uint - 32bits min, max  0, 4,294,967,295
        Public AHload As UInt32
        Public AHchg As UInt32
        Public AHdch As UInt32
        Public DcLoadKwhCounter As UInt32
        Public MnsOff As UInt32
        Public MnsOn As UInt32
        Public Sub New()
        End Sub
    End Class
#End Region

#Region "SCOPE_CHART "
    ''' <summary>
    ''' Snapshot of measured values with their units noted per field. Phase active powers and the
    ''' cos values are signed, so a negative reading per phase fits; totals and the other powers are
    ''' unsigned.
    ''' </summary>
    Private Structure Calculations
        ' --------------- voltages -------------------
        Dim V_R_rms As UInt32 ' phase voltages          [ V ]
        Dim V_S_rms As UInt32
        Dim V_T_rms As UInt32

        Dim V_RS_rms As UInt32 ' line voltages           [ V ]
        Dim V_ST_rms As UInt32
        Dim V_TR_rms As UInt32

        ' --------------- Currents- -----------------
        Dim I_R_rms As UInt32 ' currents, rms          [A]
        Dim I_S_rms As UInt32
        Dim I_T_rms As UInt32
        Dim I_NM_rms As UInt32

        ' ------------- active powers ---------------
        Dim P_R As Integer    ' active power of phases  [ kW]
        Dim P_S As Integer
        Dim P_T As Integer
        Dim MainTotalP As UInt32 ' total active power      [ kW ]

        ' ------------ reactive powers --------------
        Dim Q_R As UInt32    ' reactive power of phases  [ kvar]
        Dim Q_S As UInt32
        Dim Q_T As UInt32
        Dim MainTotalQ As UInt32 ' total reactive power      [ kvar ]

        ' --------------- apparent powers ---------------
        Dim S_R As UInt32    ' apparent power of phases  [ kV*A ]
        Dim S_S As UInt32
        Dim S_T As UInt32
        Dim MainTotalS As UInt32 ' total apparent power      [ kV*A ]

        ' ---------------- cos (i) ---------------
        Dim CosR As Int16  ' cos(fi) for phases
        Dim CosS As Int16
        Dim CosT As Int16
        Dim MainTotalCos As Int16 'cosinus medium value

        ' ------- frequency -----------------
        Dim MainFreq As UInt16 'frequency

        ' ------- voltage imbalance -----------------
        Dim VoltImb As UInt16

        'current level (% of max range) sent by the analog output channel set as trip indicator
        Dim AnOutTripPerc As UInt16
        ' ------------- sensors -------------------------
        Dim SensT As Int16
        Dim SensP As UInt16
    End Structure


#End Region

End Class
End Namespace
