' Declares the shared state of the main device configuration form and runs its start-up. The
' constructor builds the designer controls, then packs offline parameters into buffers, reads the
' matrix enable table from the device when online, and creates the IEC-104 and IEC-103 controls.
' Load then hands status labels and the polling timer to other modules, connects, builds tabs, the
' matrix grid and the events table, and in offline mode fills the controls from the loaded file.
' Most fields are buffers, flags and fixed label tables that the rest of this partial class reads
' and writes. Closing the form disposes it and shows the connection form again.
Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits Form

    'Definition DTView State 
    Public Event SelectedIndexChanged As TabControlEventHandler

    'Definition Connection Parameters
    '.  Buffers
    Public DK411_ConfigBuffer(0 To 10 * 1024 + 1) As Byte
    ''' <summary>
    ''' Holds 8192 bytes (indexes 0 to 8191), while the buffer above holds 10242 because its upper
    ''' bound is 10*1024+1.
    ''' </summary>
    Public DK411_ConfigBuffer_Latch_M(0 To 8 * 1024 - 1) As Byte
    ''' <summary>
    ''' An upper bound of 16*20 gives 321 UInt32 entries (0 to 320); LatchMatrix_Buff below has the
    ''' same shape.
    ''' </summary>
    Private Matrix_Buff(0 To 16 * 20) As UInt32
    Private LatchMatrix_Buff(0 To 16 * 20) As UInt32
    '  Definition Parameter display controls list
    Private ParameterControlsList As New List(Of Control)
    '.  Definition Configuration Flow Control parameters
    Private RequestPending As Boolean = False
    Private bool_ScadaDataCancel As Boolean = False
    Private ScanModeActive As Boolean = False
    ''' <summary>
    ''' Set True only by WorkOffLineBuffOp in offline mode; in online mode nothing in this part
    ''' changes it from False.
    ''' </summary>
    Private DeviceIsWriteable As Boolean = False
    Private FirstTimeDataReady As Boolean = False
    ''' <summary>
    ''' Cleared in getMatrixEnableDisableTable just before its holding-register read; nothing in
    ''' this part sets it True.
    ''' </summary>
    Private ReadSequenceSuccesfullyDone As Boolean = False
    '.  Definition Output Constructor for data view
    Private DT_Config As New DataSet
    Private MainForm_ConfigurationTabs As New List(Of TabControl)
    '.  Definition timer parameters
    Private WithEvents PollingTimer As New Timer

    Private JobList As New List(Of JobToDo)
    Private ParameterRead As Boolean = False

    Private VoltTrfRatio As Integer = 0
    Private CurrTrfRatio As Integer = 0
    Private ActRatio As Integer = 0
    Private UseFahrenheit As Integer = 0
    Friend PStart As Point
    Friend PEnd As Point
    '.  Arrays for Matrix 48 bytes 8 bytes for each row
    Private arrMatrix() As Byte
    Private Records As New List(Of EventLog)
    Private RecordsSorted As New List(Of EventLog)

    Friend EventsDataSet As New DataSet
    '.  Variables for selecting the 128 windows from 2 K locations
    '   for download and we can select a time
    Private EventIndexPointer As Integer = 0
    Private maxRecordNum As Integer = 0

    'Add Holding Register Variables
    Private DK411_Counters As New Counters
    Private DK411_Measurments As New Calculations

    Private ParamsDataViewStates() As Integer

    'List Of Custom Message Constract
    Private Str411_EventCode() As String = {"Alarm", "Input Alarm", "Warning", "Periodic", "Power On", "Programming Entry", "Output Change", "Input Change"}
    ''' <summary>
    ''' 32 names, indexes 0 to 31; entries 16 to 31 are reserved placeholders, as in the warning
    ''' list below.
    ''' </summary>
    Private str411_Alarms() As String = {"High Voltage Alarm", "Low Voltage Alarm", "High Frequency Alarm", "Low Frequency Alarm",
                                         "Hi Active Power Alarm", "Lo Active Power Alarm", "Reactive Capacitive A", "Reactive Inductive Al",
                                         "Cos Capacitive Alarm", "Cos Inductive Alarm", "High Current Alarm", "High THDV Alarm",
                                         "High THDI Alarm", "Voltage Unbalance Alarm", "Current Unbalance Alarm", "Phase Sequence Alarm",
                                         "Rsrvd Alarm 01", "Rsrvd Alarm 02", "Rsrvd Alarm 03", "Rsrvd Alarm 04",
                                         "Rsrvd Alarm 05", "Rsrvd Alarm 06", "Rsrvd Alarm 07", "Rsrvd Alarm 08",
                                         "Rsrvd Alarm 09", "Rsrvd Alarm 10", "Rsrvd Alarm 11", "Rsrvd Alarm 12",
                                         "Rsrvd Alarm 13", "Rsrvd Alarm 14", "Rsrvd Alarm 15", "Rsrvd Alarm 16"}
    ''' <summary>
    ''' 32 names, indexes 0 to 31, with the last 16 reserved.
    ''' </summary>
    Private strDPR400_Alarms() As String = {"Phase Over Current", "Neq. Seq. OverCurrent", "Broken Conductor", "Earth Fault",
                                            "Directional Earth Fault", "Sensitive Earth Fault", "Res. Voltage", "High Voltage",
                                            "Low Voltage", "NS Voltage", "Breaker Fail", "ThrF Alarm",
                                            "Protect2", "Protect3", "Protect4", "Protect5",
                                            "Rsrvd Alarm 01", "Rsrvd Alarm 02", "Rsrvd Alarm 03", "Rsrvd Alarm 04",
                                            "Rsrvd Alarm 05", "Rsrvd Alarm 06", "Rsrvd Alarm 07", "Rsrvd Alarm 08",
                                            "Rsrvd Alarm 09", "Rsrvd Alarm 10", "Rsrvd Alarm 11", "Rsrvd Alarm 12",
                                            "Rsrvd Alarm 13", "Rsrvd Alarm 14", "Rsrvd Alarm 15", "Rsrvd Alarm 16"}
    ''' <summary>
    ''' 32 trip labels, indexes 0 to 31; three entries in the middle of the last group are reserved.
    ''' </summary>
    Private strDPR400_Trips() As String = {"I >", "I >>", "I >>>", "I >>>>", "I' >", "I' >>", "IN >", "IN >>",
                                           "I2/I1", "Idef >", "Isef >", "Isef >>", "VN >", "VN >>", "T >", "V <",
                                           "V <<", "V >", "V >>", "VN' >", "I1", "F <", "F <<", "F >",
                                           "F >>", "Inp <", "Rsrvd", "Rsrvd", "Rsrvd", "CBFail 1", "CBFail 2", "CBFail Relay"}
    Private str411_Warnings() As String = {"High Voltage Warning", "Low Voltage Warning", "High Frequency Warning", "Low Frequency Warning",
                                           "Hi Active Power Warning", "Lo Active Power Warning", "Reactive Capacitive A", "Reactive Inductive Al",
                                           "Cos Capacitive Warning", "Cos Inductive Warning", "High Current Warning", "High THDV Warning",
                                           "High THDI Warning", "Voltage Unbalance Warning", "Current Unbalance Warning", "Phase Sequence Warning",
                                           "Rsrvd Warning 01", "Rsrvd Warning 02", "Rsrvd Warning 03", "Rsrvd Warning 04",
                                           "Rsrvd Warning 05", "Rsrvd Warning 06", "Rsrvd Warning 07", "Rsrvd Warning 08",
                                           "Rsrvd Warning 09", "Rsrvd Warning 10", "Rsrvd Warning 11", "Rsrvd Warning 12",
                                           "Rsrvd Warning 13", "Rsrvd Warning 14", "Rsrvd Warning 15", "Rsrvd Warning 16"}
    ''' <summary>
    ''' 16 names, one fewer group than the 32-entry alarm and warning lists.
    ''' </summary>
    Private str411_InputAlarms() As String = {"User Input Alarm 1", "User Input Alarm 2", "User Input Alarm 3", "User Input Alarm 4",
                                              "User Input Alarm 5", "User Input Alarm 6", "User Input Alarm 7", "User Input Alarm 8",
                                              "User Input Alarm 9", "User Input Alarm 10", "User Input Alarm 11", "User Input Alarm 12",
                                              "User Input Alarm 13", "User Input Alarm 14", "User Input Alarm 15", "User Input Alarm 16"}
    ''' <summary>
    ''' 8 names, indexes 0 to 7.
    ''' </summary>
    Private str411_OutputAlarms() As String = {"User Output Alarm 1", "User Output Alarm 2", "User Output Alarm 3", "User Output Alarm 4",
                                               "User Output Alarm 5", "User Output Alarm 6", "User Output Alarm 7", "User Output Alarm 8"}
    Private str411_ProgrammingLevel() As String = {"Level 1 Password", "Level 2 Password", "Level 3 Password"}
    'Define The States of DataView
    Private enDataViewGType As Dictionary(Of String, Integer)
    ''' <summary>
    ''' These two and the G-type dictionary above are not created here, so they stay Nothing until
    ''' assigned and throw NullReferenceException if read first.
    ''' </summary>
    Private enDataViewEType As Dictionary(Of String, Integer)
    Private enDataViewTType As Dictionary(Of String, Integer)
    'Define Matrix Labels
    Private arrMatrixInputs() As String = {"INPUT01", "INPUT02", "INPUT03", "INPUT04", "INPUT05", "INPUT06", "INPUT07", "INPUT08",
                                           "INPUT09", "INPUT10", "INPUT11", "INPUT12", "INPUT13", "INPUT14", "INPUT15", "INPUT16",
                                           "INPUT17", "INPUT18", "INPUT19", "INPUT20", "INPUT21", "INPUT22", "INPUT23", "INPUT24",
                                           "INPUT25", "INPUT26", "INPUT27", "INPUT28", "INPUT29", "INPUT30", "INPUT31", "INPUT32",
                                           "I>    t", "I>>   t", "I>>>  t", "I>>>> t", "I'>   t", "I'>>  t", "IN>   t", "IN>>  t",
                                           "I2/I1 t", "Idef> t", "Isef> t", "Isef>>t", "VN>   t", "VN>>  t", "T>    t", "V<    t",
                                           "V<<   t", "V>    t", "V>>   t", "VN'>  t", "I1    t", "F<    t", "F<<   t", "F>    t",
                                           "F>>   t", "INPUT t", "In  088", "CB Open", "CB Cls", "CBFail1", "CBFail2", "CB Rly ",
                                           "I>    s", "I>>   s", "I>>>  s", "I>>>> s", "I'>   s", "I'>>  s", "IN>   s", "IN>>  s",
                                           "I2/I1 s", "Idef> s", "Isef> s", "Isef>>s", "VN>   s", "VN>>  s", "T>    s", "V<    s",
                                           "V<<   s", "V>    s", "V>>   s", "VN'>  s", "I1    s", "F<    s", "F<<   s", "F>    s",
                                           "F>>   s", "INPUT s", "In  096", "In  097", "In  098", "ReClose", "SUCCES ", "CLP    ",
                                           "WD Rly ", "Rly2Err", "Rly3Err", "BTN - O", "BTN - I", "Pil    ", "Hbr Led", "Self   ",
                                           "In  104", "In  105", "In  106", "In  107", "In  108", "In  109", "In  110", "In  111",
                                           "In  112", "In  113", "In  114", "In  115", "In  116", "In  117", "In  118", "In  119",
                                           "In  120", "In  121", "In  122", "In  123", "In  124", "In  125", "In  126", "In  127"}
    ''' <summary>
    ''' 40 output labels in four rows of ten, against 128 input labels in arrMatrixInputs.
    ''' </summary>
    Private arrMatrixOutputs() As String = {"R1", "R2", "R3", "R4", "R5", "R6", "R7", "R8", "R9", "R10",
                                            "R11", "R12", "R13", "R14", "R15", "R16", "R17", "R18", "R19", "R20",
                                            "R21", "L1", "L2", "L3", "L4", "L5", "L6", "L7", "L8", "L9",
                                            "L10", "ARC", "ML", "MG", "MC", "MO", "L2", "O0", "I1", "VC"}
    'Deifine The EventShov String
    Private EvntSvFileTitle As String = "Events Save To File"
    'Define Measurement Rows Names
    Private arrIEC104MeasurementRows() As String = {"V_R_rms", "V_S_rms", "V_T_rms", "V_RS_rms", "V_ST_rms", "V_TR_rms",
                                                    "I_R_rms", "I_S_rms", "I_T_rms", "I_N_rms", "I_Ns_rms", "I_Rs_rms", "I_Ss_rms", "I_Ts_rms",
                                                    "P_R", "P_S", "P_T", "P_Tot", "Q_R", "Q_S", "Q_T", "Q_Tot",
                                                    "S_R", "S_S", "S_T", "S_Tot", "CosR", "CosS", "CosT", "CosTot",
                                                    "Freq", "Temp", "Vavr_rms", "Uavr_rms", "Iavr_rms",
                                                    "TanR", "TanS", "TanT", "TanTot",
                                                    "V_2_rms", "I_2_rms", "T_32Q_rms", "V_1_rms", "I_1_rms", "V_0_rms", "I_0_rms"}
    ''' <summary>
    ''' 8 columns for the 46 measurement rows above.
    ''' </summary>
    Private arrIEC104MeasurementCols() As String = {"IOA2", "IOA1", "HALM", "LALM", "MUL", "GI", "PER", "SPON"}
    'Define Events Table Rows And Cols
    Private arrIEC104ExtraRows() As String = {"A.P.Gr", "CB Pos"}
    ''' <summary>
    ''' Two rows and four columns; the columns match arrIEC104ProtectionCols.
    ''' </summary>
    Private arrIEC104ExtraCols() As String = {"IOA2", "IOA1", "GI", "SPON"}
    'Define Commands Table Rows And Cols
    Private arrIEC104CommandRows() As String = {"Clr Alms", "Ch A.P.Gr", "Ch CB Pos", "Res Dev"}
    ''' <summary>
    ''' Four command rows with one group-change row, where the IEC-103 command list below has six
    ''' rows with three group-change rows.
    ''' </summary>
    Private arrIEC104CommandCols() As String = {"IOA2", "IOA1", "SBO"}
    'Define Protections Table
    Private arrIEC104ProtectionRows() As String = {"INPUT01", "INPUT02", "INPUT03", "INPUT04", "INPUT05", "INPUT06", "INPUT07", "INPUT08",
                                                   "INPUT09", "INPUT10", "INPUT11", "INPUT12", "INPUT13", "INPUT14", "INPUT15", "INPUT16",
                                                   "INPUT17", "INPUT18", "INPUT19", "INPUT20", "INPUT21", "INPUT22", "INPUT23", "INPUT24",
                                                   "INPUT25", "INPUT26", "INPUT27", "INPUT28", "INPUT29", "INPUT30", "INPUT31", "INPUT32",
                                                   "I>    t", "I>>   t", "I>>>  t", "I>>>> t", "I'>   t", "I'>>  t", "IN>   t", "IN>>  t",
                                                   "I2/I1 t", "Idef> t", "Isef> t", "Isef>>t", "VN>   t", "VN>>  t", "T>    t", "V<    t",
                                                   "V<<   t", "V>    t", "V>>   t", "VN'>  t", "I1    t", "F<    t", "F<<   t", "F>    t",
                                                   "F>>   t", "INPUT t", "In  088", "CB Open", "CB Cls", "CBFail1", "CBFail2", "TripRly",
                                                   "I>    s", "I>>   s", "I>>>  s", "I>>>> s", "I'>   s", "I'>>  s", "IN>   s", "IN>>  s",
                                                   "I2/I1 s", "Idef> s", "Isef> s", "Isef>>s", "VN>   s", "VN>>  s", "T>    s", "V<    s",
                                                   "V<<   s", "V>    s", "V>>   s", "VN'>  s", "I1    s", "F<    s", "F<<   s", "F>    s",
                                                   "F>>   s", "INPUT s", "In  096", "In  097", "In  098", "ReClose", "SUCCES ", "CLP    ",
                                                   "WD Rly ", "Rly2Err", "Rly3Err", "BTN - O", "BTN - I", "Pil   ", "Hbr Led", "Self   ",
                                                   "In  104", "In  105", "In  106", "In  107", "In  108", "In  109", "In  110", "In  111",
                                                   "In  112", "In  113", "In  114", "In  115", "In  116", "In  117", "In  118", "In  119",
                                                   "In  120", "In  121", "In  122", "In  123", "In  124", "In  125", "In  126", "In  127",
                                                   "RELAY01", "RELAY02", "RELAY03", "RELAY04", "RELAY05", "RELAY06",
                                                   "RELAY07", "RELAY08", "RELAY09", "RELAY10", "RELAY11", "RELAY12"}
    ''' <summary>
    ''' The 140 rows above are the 128 matrix input names followed by 12 relay rows; entry 63 reads
    ''' "TripRly" where arrMatrixInputs has "CB Rly ".
    ''' </summary>
    Private arrIEC104ProtectionCols() As String = {"IOA2", "IOA1", "GI", "SPON"}
    '.  Define Protection and Events  Part of IEC-103 Tabs
    Private arrIEC103ProtectionCols() As String = {"FUN", "INF", "GI", "SPON"}
    '.   Define Commands table parameters
    Private arrIEC103CommandCols() As String = {"FUN", "INF"}
    ''' <summary>
    ''' Only two columns, against four in the IEC-103 protection columns above.
    ''' </summary>
    Private arrIEC103CommandRows() As String = {"Clr Alms", "Ch A.P.Gr1", "Ch A.P.Gr2", "Ch A.P.Gr3", "Ch CB Pos", "Res Dev"}
    '.  Define Password form
    Private passForm As New PassFrm()
    Private PassPrtctEnbl As Boolean = True
    ''' <summary>
    ''' Starts True; InitUsrSettings sets it to the opposite of the saved password setting.
    ''' </summary>
    Private CnfgModeEnable As Boolean = True
    'Define Textbox Dictionary Phrases 
    Private txtHexDict As New Dictionary(Of String, Integer) From {
        {"Disable", 3},
        {"DT", 58399},
        {"IEC S", 58671},
        {"IEC V", 58671},
        {"IEC E", 58671},
        {"UK LT", 58671},
        {"UK RC", 58671},
        {"RI", 58511},
        {"IEEE M", 59215},
        {"IEEE V", 59215},
        {"IEEE E", 59215},
        {"US", 59215},
        {"US ST", 59215},
        {"IDG", 64527}}
    Friend PSelectedObject As Control
    Private clickmouse As String = ""
    Private x_mousedown As Integer = 0
    Private y_mousedown As Integer = 0
    ''' <summary>
    ''' 8193 UInt16 entries, indexes 0 to 8192.
    ''' </summary>
    Private equal_number(0 To 8192) As UInt16
    Private protectionFunctionGroup As UInt16 = 0
    Private protectionFunctionParamGroup As New ParamGroup

    ''' <summary>
    ''' Every step after InitializeComponent runs once the designer controls exist and before Load
    ''' fires: offline parameter packing, then the online matrix table read, then creation of the
    ''' IEC-104 and IEC-103 controls.
    ''' </summary>
    Public Sub New()
        AllEvntEnb = False              'the designer sets values before their slider ranges; Load enables the events
        ' This call is required by the designer.
        InitializeComponent()
        ' Does nothing unless working offline.
        WorkOffLineBuffOp()
        ' Does nothing offline; online it unlocks and reads from the device here, before Load has
        ' called Remote_Connect.
        getMatrixEnableDisableTable()
        createIEC104Controls()
        createIEC103Controls()
    End Sub

    ''' <summary>
    ''' Disposes the form from inside its own closing event, then makes the connection form's
    ''' default instance visible again and clears its _FormShowEnable flag.
    ''' </summary>
    Private Sub frmGlobalMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing

        Dispose()
        frmMainConnection.Visible = True
        frmMainConnection._FormShowEnable = False
    End Sub

    Private Sub frmGlobalMain_OG0201_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Hands this form's Timer object to MainControlModule, so both references point to the
        ' same timer.
        MainControlModule.PollingTimer = PollingTimer
        UploadLogoToolStripMenuItem.Visible = False
        LanguageMangmentToolStripMenuItem.Visible = False
        '.  Sending Object Status Label to The Main_Control Module
        MBVariable.StateDataReady = TlStrpLbl6_ConSts ' Data State Ready 
        ' The status labels and progress bar are handed over before any connection or read step in
        ' this method runs.
        MBVariable.StateLabel = TlStrpLbl1_DataSts ' Device Status 
        MBVariable.StateLedRx = TlStrpLbl2_ConSts ' Receiving Data 
        MBVariable.StateLedTx = TlStrpLbl4_ConSts ' Sending Data 
        MBVariable.StateProgress = TlStrpPrgrssBr
        'Init UserSettings
        InitUsrSettings()
        '.  Initialize Connection Parameters
        Remote_Connect()
        '.  Read Number of Input Output in Use
        ReadInputOutputCount()
        '.  Read Protection Function Parameter Group
        ReadProtectionFunctionParamGroup()
        'Initialize Tabpage Control
        InitFormControls()
        'Define Matrix Rows and Cols
        createMatrixTableColumnsAndRows()
        'Define Scada Panel
        CheckIfScadaPanelSelected()

        ' These set-up calls and the offline value load below all come after InitFormControls and
        ' the matrix grid set-up.
        resizeInputOutputlabelGroupBoxes()
        Init_EventsTable()
        getTrfRatio()

        'Init the controls with values
        WorkOffLineSetValuesOp()

        'Active Buttons
        DataGrid_Matix.DefaultCellStyle.ForeColor = Color.Red
        ' The form opens with read actions enabled and with writing to the device and saving events
        ' disabled; writing to file stays enabled offline, where WorkOffLineSetValuesOp enabled it.
        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = MBVariable.workOfflineDKM411
        Btn_ReadEventLogFromDevice.Enabled = True
        Btn_WriteEventsToFile.Enabled = False
        ' Set last, after all the control values above have been assigned, so those assignments
        ' happen while the flag is still off.
        MBVariable.AllEvntEnb = True
    End Sub

    ''' <summary>
    ''' The menu checks mirror the saved setting and CnfgModeEnable takes its opposite: password on
    ''' means config mode off. If reading the setting throws, the empty Catch leaves both menu items
    ''' and CnfgModeEnable as they were, and CnfgModeEnable starts True.
    ''' </summary>
    Private Sub InitUsrSettings()
        Try
            If My.Settings.UsrSt_PassEnb Then
                EnableTlStrpMnItm.Checked = True
                DisableTlStrpMnItm.Checked = False
                CnfgModeEnable = False
            Else
                EnableTlStrpMnItm.Checked = False
                DisableTlStrpMnItm.Checked = True
                CnfgModeEnable = True
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Online only: after a successful unlock and holding-register read, packs the first eight
    ''' 16-bit registers of MBRdRegBuf into four UInt32 words and turns them into a 128-character
    ''' string of '0' and '1' in which character n is bit n. A result other than 1 from either step
    ''' leaves the words and the string unchanged.
    ''' </summary>
    Private Sub getMatrixEnableDisableTable()
        Dim UnlockConnOk As Integer
        Dim Mtrxstr As String = ""
        Dim arrMtrx() As Char
        Dim rvrsMtrxstr As String = ""
        Dim ii As Int16 = 0
        If Not MBVariable.workOfflineDKM411 Then
            ' A return of 1 counts as success; any other value skips the read entirely.
            UnlockConnOk = UnLockDevCnfgRdPassWord()
            If UnlockConnOk = 1 Then
                Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
                MBVariable.SetMBVars(&H13C0, 16, 1)
                ReadSequenceSuccesfullyDone = False
                UnlockConnOk = MBVariable.Glb_ReadHoldingRegister()
                If UnlockConnOk = 1 Then
                    Mtrxstr = ""
                    rvrsMtrxstr = ""
                    ' Reset only after a successful read, since the loop appends with &=; without
                    ' it a second call would grow the string to 256 characters.
                    MBVariable.IEC104ProtectionRowsEnableDisableTable = ""

                    ' ii runs 0 to 3 and reads the register pairs (0,1), (2,3), (4,5) and (6,7).
                    For ii = 0 To 3
                        ' The odd register is the high word: registers &H0005 at index 0 and
                        ' &H0001 at index 1 give &H00010005, which is 65541.
                        MBVariable.Uint32ArrMatrixEnableDisableTable(ii) = (CUInt(MBVariable.MBRdRegBuf(ii * 2 + 1)) << 16) Or MBVariable.MBRdRegBuf(ii * 2)
                        ' Binary text comes most significant bit first and is padded to 32
                        ' characters, so 5 becomes 29 zeros followed by "101".
                        Mtrxstr = Convert.ToString(MBVariable.Uint32ArrMatrixEnableDisableTable(ii), 2).PadLeft(32, "0")
                        arrMtrx = Mtrxstr.ToCharArray
                        ' Reversing puts bit 0 first, so 5 becomes "101" followed by 29 zeros, and
                        ' word ii fills characters ii*32 to ii*32+31 of the table string.
                        Array.Reverse(arrMtrx)
                        rvrsMtrxstr = New String(arrMtrx)
                        MBVariable.IEC104ProtectionRowsEnableDisableTable &= rvrsMtrxstr
                    Next
                Else
                End If

            Else
            End If
        End If
    End Sub

    ''' <summary>
    ''' Offline only: converts parameters into the byte buffers and marks the device writeable;
    ''' online it changes neither.
    ''' </summary>
    Private Sub WorkOffLineBuffOp()
        If MBVariable.workOfflineDKM411 Then
            'Matrix Parameter Convert to buffer
            ConvertParametersToByte()
            DeviceIsWriteable = True
        End If
    End Sub

    ''' <summary>
    ''' Offline only. Load calls it after the grids and tabs are built; it fills the controls from
    ''' the loaded parameters in the order below and then enables Save To File.
    ''' </summary>
    Private Sub WorkOffLineSetValuesOp()
        If MBVariable.workOfflineDKM411 Then
            'Get Device Type
            getDeviceTypeWhenOffline()
            ' The offline open read the file's type words into PrmTypInfo; Save To File writes
            ' DevTypInfo, as Read From File fills it.
            Array.Copy(MBVariable.PrmTypInfo, MBVariable.DevTypInfo, 3)
            'Set Parameters 
            UpdateParametersGUIObjects(Module_DKM_411.ParameterReadWriteOperation.Read)
            'Set Process output
            SetProcGUIComp()
            'Set IEC_104 Objects
            SetIEC104()
            'Matrix Parameter Convert to buffer
            ConvertMatrixParametersToIntForFile()
            'Active Save to File 
            Btn_WrToFile.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only the first type word is checked: 54272 or 54273 both label the device DPR400, and any
    ''' other value leaves the label with just the "Device ID : " prefix.
    ''' </summary>
    Private Sub getDeviceTypeWhenOffline()
        Dim DevType As String = ""
        If MBVariable.PrmTypInfo(0) = 54272 Or MBVariable.PrmTypInfo(0) = 54273 Then
            DevType = "DPR400"
        End If
        TlStrpLbl1_DeviceID.Text = "Device ID : " + DevType
    End Sub

    ''' <summary>
    ''' Returns a control rather than adding one. It searches only the form's direct child controls,
    ''' not controls nested inside panels or tabs, and returns the last one whose Name matches
    ''' exactly, or Nothing if none matches.
    ''' </summary>
    Private Function AddControlToContainer(ByVal CntrlName As String) As Control
        Dim result As Control = Nothing
        Dim ctrl As Control 'Define ctrl As whatever type you want
        For Each ctrl In Me.Controls
            If ctrl.Name = CntrlName Then
                result = ctrl
            End If
        Next
        Return result
    End Function
    ''' <summary>
    ''' Shows the Test_Debug window modally, then disposes it, because a form shown with ShowDialog
    ''' is hidden rather than disposed when it closes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim popup As New Test_Debug
        popup.ShowDialog()
        popup.Dispose()
    End Sub
End Class
End Namespace
