' Defines the nested data types of the main form and several of its handlers. The types are a
' record layout for logged events, job and button-state enumerations, and counter and calculation
' holders; the helpers clear and disable the harmonics channel checkboxes and their colour
' buttons. The data log path starts at a button click that queues a job through AddJob.
' Read_FlashDataLogFromDevice reads a slot pointer over Modbus, then steps through up to 250 log
' slots by writing a slot number and reading the record back, parsing each into Records before
' calling LoadEvents. Write_FlashDataLogToFile saves Dgv_DataLog to CSV or text. Both transfer
' methods save button states, disable the buttons while they run and set them back afterwards.
Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    '****************************************************************************************** 
    '****************************************************************************************** 
    'Class Variables Declaration Part
    '****************************************************************************************** 
    '****************************************************************************************** 

    Private Structure EventLog
        ''' <summary>
        ''' One record of the device data log as handed to Resolve_EventLogRawData with the raw
        ''' registers; the read loops add one per slot to Records.
        ''' </summary>
        Dim RecordTime As UInt32

        Dim Evnt As Byte
        Dim Arg As Byte

        '-----------------------------------------------------------------------------------------------------------

        Dim InputStates() As Byte
        Dim OutStates() As Byte
        Dim AlarmBits As UInt32

        '-----------------------------------------------------------------------------------------------------------

        Dim R_V1 As UInt16
        Dim R_V2 As UInt16
        Dim R_V3 As UInt16

        Dim R_U12 As UInt16
        Dim R_U23 As UInt16
        Dim R_U31 As UInt16

        Dim R_I1 As UInt16
        Dim R_I2 As UInt16
        Dim R_I3 As UInt16

        Dim R_Freq As UInt16

        Dim R_TotP As UInt16
        Dim R_TotQ As UInt16
        Dim R_TotS As UInt16
        Dim R_Cos As UInt16

        Dim R_THD() As Byte

        Dim R_State As Byte
        Dim R_Status As Byte
        Dim R_Reserved() As Byte
        Dim R_CRC As Byte

        ''' <summary>
        ''' A default Structure value leaves InputStates, OutStates, R_THD and R_Reserved as
        ''' Nothing, so this constructor sizes them before the record is parsed. ReDim takes an
        ''' upper bound, so ReDim InputStates(2) gives 3 elements, and the four arrays end up with
        ''' 3, 3, 9 and 8 bytes.
        ''' </summary>
        Public Sub New(ByVal InitState As Integer)
            ReDim InputStates(2)
            ReDim OutStates(2)
            ReDim R_THD(8)
            ReDim R_Reserved(7)
        End Sub
    End Structure


    ''' <summary>
    ''' Job IDs passed to AddJob. Only ReadScadaValues is set explicitly, so the rest count on from
    ''' 1: ReadFlashDataLog is 5, WriteEvent 6 and WriteFlashDataLog 7, and no member is 0.
    ''' </summary>
    Private Enum Jobs As Integer
        ReadScadaValues = 1
        ReadScopeAndTHD
        ReadEvents
        ReadIONamesUpdate

        ReadFlashDataLog
        WriteEvent
        WriteFlashDataLog
    End Enum
    ''' <summary>
    ''' Positions in Calc_DisplayTypes_430 that Convert_CalcType takes for the channel values.
    ''' </summary>
    Private Enum VARRANGE As Integer
        ''' <summary>
        ''' Each member carries its own explicit value, so adding members between them does not
        ''' renumber these four.
        ''' </summary>
        PRESSURE = 28
        RAWDATA = 84
        W_FSK4_CGPC = 96
        W_FSK4_QC = 97
    End Enum

    ''' <summary>
    ''' Modes for Set_ReadWriteButtons, numbered 0 to 5 from ReadAvaible; both data log transfers
    ''' pass AllDisable, which is 5, while they run.
    ''' </summary>
    Private Enum ReadWriteButtonsState As Integer
        ReadAvaible = 0
        WriteAvaible
        JustRead
        JustWrite
        AllAvaible
        AllDisable
    End Enum


    ''' <summary>
    ''' Plain holder with public fields and no constructor; a new instance starts with ID and
    ''' RunCount at 0 and both flags False.
    ''' </summary>
    Private Class JobToDo
        Public ID As Integer
        Public RunCount As Integer
        Public RunAlways As Boolean
        Public RemoveFlag As Boolean
    End Class

    'Tüm sayıcılar için sınıf
    Private Class Counters
        ''' <summary>
        ''' Every scalar field is UInt32 and starts at 0 when the class is created; nothing here
        ''' checks for wrap-around.
        ''' </summary>
        Public kWh1_Import As UInt32
        Public kWh1_Export As UInt32
        Public kVArh1_Inductive As UInt32
        Public kVArh1_Capacitive As UInt32
        Public Hours_Mains As UInt32
        Public kWh2_Import As UInt32
        Public kWh2_Export As UInt32
        Public kVArh2_Inductiv As UInt32
        Public kVArh2_Capacitive As UInt32
        Public Hours_Genset As UInt32
        Public Hours_Fan As UInt32
        Public T1_kWh As UInt32
        Public T2_kWh As UInt32
        Public T3_kWh As UInt32
        Public T4_kWh As UInt32
        Public T5_kWh As UInt32
        Public T6_kWh As UInt32
        Public T7_kWh As UInt32
        Public T8_kWh As UInt32

        Public Daily_kWh As UInt32
        Public Daily_kVArhI As UInt32
        Public Daily_kVArhC As UInt32

        Public InputCounters() As UInt32

        Public Demand_I As UInt32
        Public Demand_I2 As UInt32
        Public Demand_I3 As UInt32
        Public Demand_Io As UInt32
        Public Demand_kW As UInt32
        Public Demand_kVAr As UInt32

        Public Min_V1 As UInt32
        Public Min_V2 As UInt32
        Public Min_V3 As UInt32

        Public Min_U12 As UInt32
        Public Min_U23 As UInt32
        Public Min_U32 As UInt32

        Public Min_I1 As UInt32
        Public Min_I2 As UInt32
        Public Min_I3 As UInt32
        Public Min_Io As UInt32

        Public Min_Frq As UInt32

        Public Min_kW_Im As UInt32
        Public Min_kW_Ex As UInt32
        Public Min_kVAr_Ind As UInt32
        Public Min_kVAr_Cap As UInt32

        Public Max_V1 As UInt32
        Public Max_V2 As UInt32
        Public Max_V3 As UInt32

        Public Max_U12 As UInt32
        Public Max_U23 As UInt32
        Public Max_U32 As UInt32

        Public Max_I1 As UInt32
        Public Max_I2 As UInt32
        Public Max_I3 As UInt32
        Public Max_Io As UInt32

        Public Max_Frq As UInt32

        Public Max_kW_Im As UInt32
        Public Max_kW_Ex As UInt32
        Public Max_kVAr_Ind As UInt32
        Public Max_kVAr_Cap As UInt32

        Public Sub New()

            ' ReDim with upper bound 1 gives InputCounters two elements; without this constructor
            ' the array would be Nothing.
            ReDim InputCounters(1)

        End Sub
    End Class

    'Hesaplamalar için kullanılan sınıf
    Private Structure Calculations
        ''' <summary>
        ''' The power and Cos fields are signed (Int32 and Int16) and can hold negative values,
        ''' while the rms fields and the S fields are unsigned.
        ''' </summary>
        Public V_R_rms As UInt32
        Public V_S_rms As UInt32
        Public V_T_rms As UInt32

        Public V_RS_rms As UInt32
        Public V_ST_rms As UInt32
        Public V_TR_rms As UInt32

        Public I_R_rms As UInt32
        Public I_S_rms As UInt32
        Public I_T_rms As UInt32
        Public I_NM_rms As UInt32

        Public P_R As Int32
        Public P_S As Int32 'Negatif güç için kullanılacak
        Public P_T As Int32
        Public MainTotalP As Int32

        Public Q_R As Int32
        Public Q_S As Int32
        Public Q_T As Int32
        Public MainTotalQ As Int32

        Public S_R As UInt32
        Public S_S As UInt32
        Public S_T As UInt32
        Public MainTotalS As UInt32

        Public CosR As Int16
        Public CosS As Int16
        Public CosT As Int16
        Public MainTotalCos As Int16

        Public MainFreq As UInt16
    End Structure


    '*********************************************************************************
    'Class methods
    '*********************************************************************************
    Private Sub RemoveScopeCheckBox34()
        ' Clears and disables each harmonics channel checkbox in this list and disables its paired
        ' colour button. Chk_Harmonics_I28 and Btn_SelectColor33 are the pair left out, so
        ' whatever state they have stays as it is. The 35 and 36 variants differ only in which
        ' pair they skip.
        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False

        Btn_SelectColor.Enabled = False

        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False

        Btn_SelectColor1.Enabled = False

        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False

        Btn_SelectColor2.Enabled = False

        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False

        Btn_SelectColor3.Enabled = False

        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False

        Btn_SelectColor4.Enabled = False

        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False

        Btn_SelectColor5.Enabled = False

        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False

        Btn_SelectColor6.Enabled = False

        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False

        Btn_SelectColor7.Enabled = False

        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False

        Btn_SelectColor8.Enabled = False

        Chk_Harmonics_I4.Checked = False
        Chk_Harmonics_I4.Enabled = False

        Btn_SelectColor9.Enabled = False

        Chk_Harmonics_I5.Checked = False
        Chk_Harmonics_I5.Enabled = False

        Btn_SelectColor10.Enabled = False

        Chk_Harmonics_I6.Checked = False
        Chk_Harmonics_I6.Enabled = False

        Btn_SelectColor11.Enabled = False

        Chk_Harmonics_I7.Checked = False
        Chk_Harmonics_I7.Enabled = False

        Btn_SelectColor12.Enabled = False

        Chk_Harmonics_I8.Checked = False
        Chk_Harmonics_I8.Enabled = False

        Btn_SelectColor13.Enabled = False

        Chk_Harmonics_I9.Checked = False
        Chk_Harmonics_I9.Enabled = False

        Btn_SelectColor14.Enabled = False

        Chk_Harmonics_I10.Checked = False
        Chk_Harmonics_I10.Enabled = False

        Btn_SelectColor15.Enabled = False

        Chk_Harmonics_I11.Checked = False
        Chk_Harmonics_I11.Enabled = False

        Btn_SelectColor16.Enabled = False

        Chk_Harmonics_I12.Checked = False
        Chk_Harmonics_I12.Enabled = False

        Btn_SelectColor17.Enabled = False

        Chk_Harmonics_I13.Checked = False
        Chk_Harmonics_I13.Enabled = False

        Btn_SelectColor18.Enabled = False

        Chk_Harmonics_I14.Checked = False
        Chk_Harmonics_I14.Enabled = False

        Btn_SelectColor19.Enabled = False

        Chk_Harmonics_I15.Checked = False
        Chk_Harmonics_I15.Enabled = False

        Btn_SelectColor20.Enabled = False

        Chk_Harmonics_I16.Checked = False
        Chk_Harmonics_I16.Enabled = False

        Btn_SelectColor21.Enabled = False

        Chk_Harmonics_I17.Checked = False
        Chk_Harmonics_I17.Enabled = False

        Btn_SelectColor22.Enabled = False

        Chk_Harmonics_I18.Checked = False
        Chk_Harmonics_I18.Enabled = False

        Btn_SelectColor23.Enabled = False

        Chk_Harmonics_I19.Checked = False
        Chk_Harmonics_I19.Enabled = False

        Btn_SelectColor24.Enabled = False

        Chk_Harmonics_I20.Checked = False
        Chk_Harmonics_I20.Enabled = False

        Btn_SelectColor25.Enabled = False

        Chk_Harmonics_I21.Checked = False
        Chk_Harmonics_I21.Enabled = False

        Btn_SelectColor26.Enabled = False

        Chk_Harmonics_I22.Checked = False
        Chk_Harmonics_I22.Enabled = False

        Btn_SelectColor27.Enabled = False

        Chk_Harmonics_I23.Checked = False
        Chk_Harmonics_I23.Enabled = False

        Btn_SelectColor28.Enabled = False

        Chk_Harmonics_I24.Checked = False
        Chk_Harmonics_I24.Enabled = False

        Btn_SelectColor29.Enabled = False

        Chk_Harmonics_I25.Checked = False
        Chk_Harmonics_I25.Enabled = False

        Btn_SelectColor30.Enabled = False

        Chk_Harmonics_I26.Checked = False
        Chk_Harmonics_I26.Enabled = False

        Btn_SelectColor31.Enabled = False

        Chk_Harmonics_I27.Checked = False
        Chk_Harmonics_I27.Enabled = False

        Btn_SelectColor32.Enabled = False

        Chk_Harmonics_I29.Checked = False
        Chk_Harmonics_I29.Enabled = False

        Btn_SelectColor34.Enabled = False

        Chk_Harmonics_I30.Checked = False
        Chk_Harmonics_I30.Enabled = False

        Btn_SelectColor35.Enabled = False
    End Sub

    ''' <summary>
    ''' Same as RemoveScopeCheckBox34, but the pair left untouched is Chk_Harmonics_I29 with
    ''' Btn_SelectColor34.
    ''' </summary>
    Private Sub RemoveScopeCheckBox35()
        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False

        Btn_SelectColor.Enabled = False

        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False

        Btn_SelectColor1.Enabled = False

        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False

        Btn_SelectColor2.Enabled = False

        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False

        Btn_SelectColor3.Enabled = False

        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False

        Btn_SelectColor4.Enabled = False

        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False

        Btn_SelectColor5.Enabled = False

        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False

        Btn_SelectColor6.Enabled = False

        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False

        Btn_SelectColor7.Enabled = False

        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False

        Btn_SelectColor8.Enabled = False

        Chk_Harmonics_I4.Checked = False
        Chk_Harmonics_I4.Enabled = False

        Btn_SelectColor9.Enabled = False

        Chk_Harmonics_I5.Checked = False
        Chk_Harmonics_I5.Enabled = False

        Btn_SelectColor10.Enabled = False

        Chk_Harmonics_I6.Checked = False
        Chk_Harmonics_I6.Enabled = False

        Btn_SelectColor11.Enabled = False

        Chk_Harmonics_I7.Checked = False
        Chk_Harmonics_I7.Enabled = False

        Btn_SelectColor12.Enabled = False

        Chk_Harmonics_I8.Checked = False
        Chk_Harmonics_I8.Enabled = False

        Btn_SelectColor13.Enabled = False

        Chk_Harmonics_I9.Checked = False
        Chk_Harmonics_I9.Enabled = False

        Btn_SelectColor14.Enabled = False

        Chk_Harmonics_I10.Checked = False
        Chk_Harmonics_I10.Enabled = False

        Btn_SelectColor15.Enabled = False

        Chk_Harmonics_I11.Checked = False
        Chk_Harmonics_I11.Enabled = False

        Btn_SelectColor16.Enabled = False

        Chk_Harmonics_I12.Checked = False
        Chk_Harmonics_I12.Enabled = False

        Btn_SelectColor17.Enabled = False

        Chk_Harmonics_I13.Checked = False
        Chk_Harmonics_I13.Enabled = False

        Btn_SelectColor18.Enabled = False

        Chk_Harmonics_I14.Checked = False
        Chk_Harmonics_I14.Enabled = False

        Btn_SelectColor19.Enabled = False

        Chk_Harmonics_I15.Checked = False
        Chk_Harmonics_I15.Enabled = False

        Btn_SelectColor20.Enabled = False

        Chk_Harmonics_I16.Checked = False
        Chk_Harmonics_I16.Enabled = False

        Btn_SelectColor21.Enabled = False

        Chk_Harmonics_I17.Checked = False
        Chk_Harmonics_I17.Enabled = False

        Btn_SelectColor22.Enabled = False

        Chk_Harmonics_I18.Checked = False
        Chk_Harmonics_I18.Enabled = False

        Btn_SelectColor23.Enabled = False

        Chk_Harmonics_I19.Checked = False
        Chk_Harmonics_I19.Enabled = False

        Btn_SelectColor24.Enabled = False

        Chk_Harmonics_I20.Checked = False
        Chk_Harmonics_I20.Enabled = False

        Btn_SelectColor25.Enabled = False

        Chk_Harmonics_I21.Checked = False
        Chk_Harmonics_I21.Enabled = False

        Btn_SelectColor26.Enabled = False

        Chk_Harmonics_I22.Checked = False
        Chk_Harmonics_I22.Enabled = False

        Btn_SelectColor27.Enabled = False

        Chk_Harmonics_I23.Checked = False
        Chk_Harmonics_I23.Enabled = False

        Btn_SelectColor28.Enabled = False

        Chk_Harmonics_I24.Checked = False
        Chk_Harmonics_I24.Enabled = False

        Btn_SelectColor29.Enabled = False

        Chk_Harmonics_I25.Checked = False
        Chk_Harmonics_I25.Enabled = False

        Btn_SelectColor30.Enabled = False

        Chk_Harmonics_I26.Checked = False
        Chk_Harmonics_I26.Enabled = False

        Btn_SelectColor31.Enabled = False

        Chk_Harmonics_I27.Checked = False
        Chk_Harmonics_I27.Enabled = False

        Btn_SelectColor32.Enabled = False

        Chk_Harmonics_I28.Checked = False
        Chk_Harmonics_I28.Enabled = False

        Btn_SelectColor33.Enabled = False

        Chk_Harmonics_I30.Checked = False
        Chk_Harmonics_I30.Enabled = False

        Btn_SelectColor35.Enabled = False
    End Sub

    ''' <summary>
    ''' Same pattern again; here Chk_Harmonics_I30 and Btn_SelectColor35 are the pair that is
    ''' neither cleared nor disabled.
    ''' </summary>
    Private Sub RemoveScopeCheckBox36()
        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False

        Btn_SelectColor.Enabled = False

        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False

        Btn_SelectColor1.Enabled = False

        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False

        Btn_SelectColor2.Enabled = False

        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False

        Btn_SelectColor3.Enabled = False

        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False

        Btn_SelectColor4.Enabled = False

        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False

        Btn_SelectColor5.Enabled = False

        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False

        Btn_SelectColor6.Enabled = False

        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False

        Btn_SelectColor7.Enabled = False

        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False

        Btn_SelectColor8.Enabled = False

        Chk_Harmonics_I4.Checked = False
        Chk_Harmonics_I4.Enabled = False

        Btn_SelectColor9.Enabled = False

        Chk_Harmonics_I5.Checked = False
        Chk_Harmonics_I5.Enabled = False

        Btn_SelectColor10.Enabled = False

        Chk_Harmonics_I6.Checked = False
        Chk_Harmonics_I6.Enabled = False

        Btn_SelectColor11.Enabled = False

        Chk_Harmonics_I7.Checked = False
        Chk_Harmonics_I7.Enabled = False

        Btn_SelectColor12.Enabled = False

        Chk_Harmonics_I8.Checked = False
        Chk_Harmonics_I8.Enabled = False

        Btn_SelectColor13.Enabled = False

        Chk_Harmonics_I9.Checked = False
        Chk_Harmonics_I9.Enabled = False

        Btn_SelectColor14.Enabled = False

        Chk_Harmonics_I10.Checked = False
        Chk_Harmonics_I10.Enabled = False

        Btn_SelectColor15.Enabled = False

        Chk_Harmonics_I11.Checked = False
        Chk_Harmonics_I11.Enabled = False

        Btn_SelectColor16.Enabled = False

        Chk_Harmonics_I12.Checked = False
        Chk_Harmonics_I12.Enabled = False

        Btn_SelectColor17.Enabled = False

        Chk_Harmonics_I13.Checked = False
        Chk_Harmonics_I13.Enabled = False

        Btn_SelectColor18.Enabled = False

        Chk_Harmonics_I14.Checked = False
        Chk_Harmonics_I14.Enabled = False

        Btn_SelectColor19.Enabled = False

        Chk_Harmonics_I15.Checked = False
        Chk_Harmonics_I15.Enabled = False

        Btn_SelectColor20.Enabled = False

        Chk_Harmonics_I16.Checked = False
        Chk_Harmonics_I16.Enabled = False

        Btn_SelectColor21.Enabled = False

        Chk_Harmonics_I17.Checked = False
        Chk_Harmonics_I17.Enabled = False

        Btn_SelectColor22.Enabled = False

        Chk_Harmonics_I18.Checked = False
        Chk_Harmonics_I18.Enabled = False

        Btn_SelectColor23.Enabled = False

        Chk_Harmonics_I19.Checked = False
        Chk_Harmonics_I19.Enabled = False

        Btn_SelectColor24.Enabled = False

        Chk_Harmonics_I20.Checked = False
        Chk_Harmonics_I20.Enabled = False

        Btn_SelectColor25.Enabled = False

        Chk_Harmonics_I21.Checked = False
        Chk_Harmonics_I21.Enabled = False

        Btn_SelectColor26.Enabled = False

        Chk_Harmonics_I22.Checked = False
        Chk_Harmonics_I22.Enabled = False

        Btn_SelectColor27.Enabled = False

        Chk_Harmonics_I23.Checked = False
        Chk_Harmonics_I23.Enabled = False

        Btn_SelectColor28.Enabled = False

        Chk_Harmonics_I24.Checked = False
        Chk_Harmonics_I24.Enabled = False

        Btn_SelectColor29.Enabled = False

        Chk_Harmonics_I25.Checked = False
        Chk_Harmonics_I25.Enabled = False

        Btn_SelectColor30.Enabled = False

        Chk_Harmonics_I26.Checked = False
        Chk_Harmonics_I26.Enabled = False

        Btn_SelectColor31.Enabled = False

        Chk_Harmonics_I27.Checked = False
        Chk_Harmonics_I27.Enabled = False

        Btn_SelectColor32.Enabled = False

        Chk_Harmonics_I28.Checked = False
        Chk_Harmonics_I28.Enabled = False

        Btn_SelectColor33.Enabled = False

        Chk_Harmonics_I29.Checked = False
        Chk_Harmonics_I29.Enabled = False

        Btn_SelectColor34.Enabled = False
    End Sub

    ''' <summary>
    ''' Enables every CheckBox and Button that is a direct child of Grp_Harmonics_Channel_Selected.
    ''' Controls inside a nested container are not visited, since Controls lists only direct
    ''' children. Unlike the RemoveScopeCheckBox methods, it does not change Checked.
    ''' </summary>
    Private Sub AllScopeCheckBox_ColorButtonEnable()
        For Each ctl As Control In Me.Grp_Harmonics_Channel_Selected.Controls
            If TypeOf ctl Is CheckBox Or TypeOf ctl Is Button Then
                If ctl.Enabled = False Then ctl.Enabled = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mirror of AllScopeCheckBox_ColorButtonEnable: it disables the same direct children and
    ''' leaves their Checked state as it is.
    ''' </summary>
    Private Sub AllScopeCheckBox_ColorButtonDisable()
        For Each ctl As Control In Me.Grp_Harmonics_Channel_Selected.Controls
            If TypeOf ctl Is CheckBox Or TypeOf ctl Is Button Then
                If ctl.Enabled = True Then ctl.Enabled = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Does no device traffic itself; it only hands Jobs.ReadFlashDataLog, 1 and False to AddJob.
    ''' </summary>
    Private Sub Btn_ReadDataLogFromDevice_Click(sender As Object, e As EventArgs) Handles Btn_ReadDataLogFromDevice.Click

        AddJob(Jobs.ReadFlashDataLog, 1, False)

    End Sub

    ''' <summary>
    ''' Reads up to 250 records of the device data log into Records and shows them with LoadEvents.
    ''' The slot pointer comes from one holding register. Each record is then fetched by writing its
    ''' slot number with Glb_WriteSingleRegister and reading the record registers back with
    ''' Glb_ReadHoldingRegister. A result of &amp;H1 is the only one treated as success.
    ''' </summary>
    Private Sub Read_FlashDataLogFromDevice()

        ' The states are captured before anything is disabled, so the failure branch can put back
        ' what the user had.
        Dim Saved_Btn_RdFrmFile_State As Boolean = Btn_RdFrmFile.Enabled
        Dim Saved_Btn_RdFrmDev_State As Boolean = Btn_RdFrmDev.Enabled
        Dim Saved_Btn_WrToDev_State As Boolean = Btn_WrToDev.Enabled
        Dim Saved_Btn_WrToFile_State As Boolean = Btn_WrToFile.Enabled
        Dim Saved_Btn_WriteDataLogToFile_State As Boolean = Btn_WriteDataLogToFile.Enabled

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        Btn_WriteDataLogToFile.Enabled = False
        Btn_ReadDataLogFromDevice.Enabled = False

        Dim i As Integer

        Dim result As Integer
        Dim StartAddr As UInt16

        StartAddr = &H5552
        ' Zeroing the buffer first means a failed read cannot leave an earlier register value in
        ' MBRdRegBuf(0).
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

        SetMBVars(StartAddr, &H1, &H1)
        result = Glb_ReadHoldingRegister()

        SetPrgrssBrVal(True, 32, 1, 250, 0)

        ' Everything below depends on the pointer read. If it fails, Records is not cleared and
        ' the previous list stays.
        If result = &H1 Then

            ' EventIndexPointer is the last slot number the first loop requests.
            EventIndexPointer = MBRdRegBuf(0)

            Records.Clear()

            TlStrp_ReadState.Text = "Read Data Log Started"

            Dim tmp_io As UInt16 = 0
            ' tmp_io is the slot just before the first one read. A pointer of 300 gives 50 and
            ' slots 51 to 300. A pointer of 250 gives 0 and slots 1 to 250. A pointer of 0 gives 0
            ' and an empty first loop, so all 250 records come from the wrap loop, slots 1751 to
            ' 2000.
            If EventIndexPointer >= 250 Then tmp_io = EventIndexPointer - 250
            For i = tmp_io + 1 To EventIndexPointer
                MBRegisterDataVar = i
                SetMBVars(&H4012, &H1, &H1)
                ' Each slot waits 100 ms before the write and another 100 ms before the read. So
                ' 250 slots spend at least 50 seconds in Sleep alone, blocking the calling thread
                ' for that time.
                System.Threading.Thread.Sleep(100)
                result = Glb_WriteSingleRegister()
                ' A failed write or read skips that slot without retry. Records can therefore end
                ' with fewer than 250 entries, and the part numbers shown may jump.
                If result = &H1 Then

                    ' Shows the position within this read, counting from 1, not the slot number;
                    ' with a pointer of 300, slot 51 shows as part 1.
                    TlStrp_ReadState.Text = "Part No: " & (i - tmp_io)

                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    System.Threading.Thread.Sleep(100)
                    SetMBVars(&H1000, 8, 4)
                    result = Glb_ReadHoldingRegister()
                    If result = &H1 Then
                        ' A fresh record per slot, built with the sizing constructor so its arrays
                        ' exist before it is parsed.
                        Dim Loc_RecordS As New EventLog(&H1)
                        Resolve_EventLogRawData(Loc_RecordS, MBRdRegBuf)
                        Records.Add(Loc_RecordS)
                    End If

                End If

            Next

            ' With a pointer below 250 the read wraps to the end of the 2000-slot log. For a
            ' pointer of 100 the first loop reads 1 to 100, then tmp_io is 1850 and this loop
            ' reads 1851 to 2000, 250 records in all, the ring LoadEvents lists.
            If EventIndexPointer < 250 Then

                tmp_io = 2000 - (250 - EventIndexPointer)
                For i = tmp_io + 1 To 2000
                    MBRegisterDataVar = i
                    SetMBVars(&H4012, &H1, &H1)
                    System.Threading.Thread.Sleep(100)
                    result = Glb_WriteSingleRegister()
                    If result = &H1 Then

                        ' Continues the part count from the first loop. With a pointer of 100 this
                        ' shows 101 to 250.
                        TlStrp_ReadState.Text = "Part No: " & (i - tmp_io + EventIndexPointer)

                        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                        System.Threading.Thread.Sleep(100)

                        SetMBVars(&H1000, 8, 4)
                        result = Glb_ReadHoldingRegister()
                        ' These records are appended after those of the first loop, so for a
                        ' pointer of 100, Records holds slots 1 to 100 followed by 1851 to 2000.
                        If result = &H1 Then
                            Dim Loc_RecordS As New EventLog(&H1)
                            Resolve_EventLogRawData(Loc_RecordS, MBRdRegBuf)
                            Records.Add(Loc_RecordS)
                        End If

                    End If

                Next

            End If


            ' The read can last close to a minute. If the form was disposed meanwhile, as
            ' ExitToolStripMenuItem_Click does, no control is touched.
            If Not Me.IsDisposed Then


                SetPrgrssBrVal(False, 64, 32, 1, 0)
                ' LoadEvents is called only after both loops finish, so it sees the full set in
                ' Records.
                LoadEvents()


                ' On success only the two data log buttons are re-enabled. The four read/write
                ' buttons are not restored here; the saved states are used only on the failure
                ' branch below.
                Btn_WriteDataLogToFile.Enabled = True
                Btn_ReadDataLogFromDevice.Enabled = True
            End If
        ElseIf Not Me.IsDisposed Then
            ' The pointer read failed: the saved states are put back. Btn_ReadDataLogFromDevice
            ' had no saved state and is set to True.
            SetPrgrssBrVal(False, 64, 32, 1, 0)

            Btn_RdFrmFile.Enabled = Saved_Btn_RdFrmFile_State
            Btn_RdFrmDev.Enabled = Saved_Btn_RdFrmDev_State
            Btn_WrToDev.Enabled = Saved_Btn_WrToDev_State
            Btn_WrToFile.Enabled = Saved_Btn_WrToFile_State

            Btn_WriteDataLogToFile.Enabled = Saved_Btn_WriteDataLogToFile_State
            Btn_ReadDataLogFromDevice.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Like the read button, it queues Jobs.WriteFlashDataLog with 1 and False through AddJob
    ''' instead of saving here.
    ''' </summary>
    Private Sub Btn_WriteDataLogToFile_Click(sender As Object, e As EventArgs) Handles Btn_WriteDataLogToFile.Click

        AddJob(Jobs.WriteFlashDataLog, 1, False)

    End Sub

    ''' <summary>
    ''' Saves the rows of Dgv_DataLog to a file the user chooses. FilterIndex 1 goes to
    ''' EventListSaveToCSV and any other index to EventListSaveToText. The buttons and
    ''' BtMdTlStrpMnItm are disabled during the dialog and restored after the Try block, whether the
    ''' save worked, was cancelled or threw.
    ''' </summary>
    Private Sub Write_FlashDataLogToFile()

        Dim Saved_Btn_RdFrmFile_State As Boolean = Btn_RdFrmFile.Enabled
        Dim Saved_Btn_RdFrmDev_State As Boolean = Btn_RdFrmDev.Enabled

        Dim Saved_Btn_WrToDev_State As Boolean = Btn_WrToDev.Enabled
        Dim Saved_Btn_WrToFile_State As Boolean = Btn_WrToFile.Enabled

        ' Captured just before the next line disables it, so the restore at the end returns the
        ' user's state.
        Dim Saved_Btn_RldClbrtnData_State As Boolean = Btn_ReadDataLogFromDevice.Enabled
        Btn_ReadDataLogFromDevice.Enabled = False

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        ' This state is read after Set_ReadWriteButtons(AllDisable) has run, so it holds whatever
        ' that call left on Btn_WriteDataLogToFile.
        Dim Saved_Btn_WrClbrtnDataFile_State As Boolean = Btn_WriteDataLogToFile.Enabled
        Btn_WriteDataLogToFile.Enabled = False

        ' Stored in a form field rather than a local; the last line of this method puts it back on
        ' the menu item.
        BtMdTlStrpMnItmSts = Me.BtMdTlStrpMnItm.Enabled
        Me.BtMdTlStrpMnItm.Enabled = False

        Dim savefile As New SaveFileDialog

        Try

            With savefile
                .Title = Me.DtLgSvFileTitle
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = (My.Settings.CnfgPrmPath)
                ' FileSaveTime is set once and used twice, so the date and time in the name come
                ' from the same moment. The name is DataLogRecord_, then DevTypInfo(0) as four
                ' uppercase hex digits, then _ID with the slave address padded to three digits,
                ' then ddMMyy_HHmmss. A type value of 418 and address 7 give
                ' DataLogRecord_01A2_ID007_ followed by the stamp.
                FileSaveTime = Now
                .FileName = "DataLogRecord_" & DevTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
            End With

            ' Cancel writes nothing and leaves the settings untouched, falling through to the
            ' restore lines.
            If savefile.ShowDialog = Windows.Forms.DialogResult.OK Then

                If savefile.FilterIndex = 1 Then

                    ' The chosen folder goes into My.Settings.CnfgPrmPath only when the writer
                    ' returns True; a False result shows no message.
                    If Me.EventListSaveToCSV(savefile.FileName, Dgv_DataLog) Then

                        MsgBox("Write OK!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.DtLgSvFileTitle)

                        Dim mnm1 As New System.IO.FileInfo(savefile.FileName)
                        My.Settings.CnfgPrmPath = mnm1.DirectoryName

                    End If

                Else
                    If Me.EventListSaveToText(savefile.FileName, Dgv_DataLog) Then

                        MsgBox("Write OK!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.DtLgSvFileTitle)

                        Dim mnm1 As New System.IO.FileInfo(savefile.FileName)
                        My.Settings.CnfgPrmPath = mnm1.DirectoryName

                    End If

                End If

            End If

        Catch ex As Exception

            Dim Wrng As Boolean = True

            ' Exceptions from the dialog or either writer end up here as a message box; the
            ' buttons are still restored below.
            If Wrng Then MsgBox("Write_FlashToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        Finally

            ' Dispose runs in Finally, so the dialog is released after an exception too.
            savefile.Dispose()
            savefile = Nothing

        End Try

        ' The restore sits after the Try block, so it runs on every path, including cancel and
        ' caught exceptions.
        Btn_RdFrmFile.Enabled = Saved_Btn_RdFrmFile_State
        Btn_RdFrmDev.Enabled = Saved_Btn_RdFrmDev_State

        Btn_WrToDev.Enabled = Saved_Btn_WrToDev_State
        Btn_WrToFile.Enabled = Saved_Btn_WrToFile_State

        Btn_ReadDataLogFromDevice.Enabled = Saved_Btn_RldClbrtnData_State
        Btn_WriteDataLogToFile.Enabled = Saved_Btn_WrClbrtnDataFile_State

        Me.BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click

        ' ShowDialog keeps the about form modal; this handler returns only when that form closes.
        AboutFrm.ShowDialog()

    End Sub
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' The loop flag is cleared before the form is disposed; Read_FlashDataLogFromDevice guards
        ' its control updates with IsDisposed for the case where disposal happens mid-read.
        MBVariable.AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub

End Class
End Namespace
