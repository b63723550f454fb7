' Holds the form-wide state of a device configuration form: designer control fields, byte and
' UInt32 buffers, request and mode flags, and fixed string tables that give labels for event
' codes, alarm and trip bits, matrix inputs and outputs, and IEC 104 and IEC 103 grid rows and
' columns. The string arrays are read by position, so an entry's index is its meaning and
' reordering or inserting entries shifts every later label. Field initializers run before the
' constructor body. The constructor then calls InitializeComponent before three setup methods, in
' a fixed order.
Imports System.IO.Ports
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.ComponentModel.ByteConverter

Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

#Enable Warning BC42105 ' Function does not return a value on all code paths
#Enable Warning BC42105 ' Function does not return a value on all code paths

#Enable Warning BC42353 ' Function 'frmGlobalMain_DPR400_MultiControls_RequestEvent' can crash at run time because it does not return a value along all possible code paths. Consider adding a Return statement to the end of the function.
    ''' <summary>
    ''' WithEvents lets methods declared with Handles clauses attach to the events of whatever
    ''' control is assigned to these fields; reassigning a field moves those handlers to the new
    ''' control.
    ''' </summary>
    Friend WithEvents Btn_RdFrmFile As Button
    Friend WithEvents Btn_WrToFile As Button
    Friend WithEvents TblLytPnl_Main_FrqNCur As TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_QT32 As Label
    Friend WithEvents Label622 As Label
    Friend WithEvents Lbl_Mains_Nm_Hz_NA As Label
    Friend WithEvents Lbl_Mains_Nm_A_NCur As Label
    Friend WithEvents Lbl_Mains_Val_Hz_NA As Label
    Friend WithEvents Lbl_Mains_Val_A_NCur As Label
    Friend WithEvents RestartDeviceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BtnClearScreen As Button

    ''' <summary>
    ''' A VB array declaration gives the upper bound, not the length, so this buffer holds 10242
    ''' bytes, indexes 0 to 10241.
    ''' </summary>
    Dim DK411_ConfigBuffer(10241) As Byte
    ''' <summary>
    ''' Holds 8192 bytes (0 to 8191), fewer than the main buffer above, so a copy between them must
    ''' not run past index 8191.
    ''' </summary>
    Dim DK411_ConfigBuffer_Latch_M(8191) As Byte '-------------------------------------------
    ''' <summary>
    ''' 321 UInt32 elements (0 to 320), the same size as LatchMatrix_Buff, so the two can be copied
    ''' or compared index for index.
    ''' </summary>
    Dim Matrix_Buff(320) As UInt32
    Dim LatchMatrix_Buff(320) As UInt32

    Dim ParameterControlsList As New List(Of Control)

    Dim RequestPending As Boolean = False
    ''' <summary>
    ''' An uninitialized Integer field starts at 0.
    ''' </summary>
    Dim ErrorOccured As Integer
    Dim bool_ScadaDataCancel As Boolean = False
    ''' <summary>
    ''' Public so code outside the class can read or set these mode flags; all three start False.
    ''' </summary>
    Public ScanModeActive As Boolean = False
    Public DeviceIsWriteable As Boolean = False
    Dim FirstTimeDataReady As Boolean = False
    Public ReadSequenceSuccesfullyDone As Boolean = False
    ''' <summary>
    ''' Created empty; it has no tables until code adds or loads them.
    ''' </summary>
    Dim DT_Config As New DataSet

    Dim MainForm_ConfigurationTabs As New List(Of TabControl)


    '    'TEMP DEFINITIONS

    Dim JobList As New List(Of JobToDo)
    Dim ParameterRead As Boolean = False

    Dim VoltTrfRatio As Integer = 0
    Dim CurrTrfRatio As Integer = 0

    Dim ActRatio As Integer = 0
    Dim UseFahrenheit As Integer = 0

    ''' <summary>
    ''' Two separate lists, so sorting RecordsSorted leaves the order of Records unchanged.
    ''' </summary>
    Dim Records As New List(Of EventLog)
    Dim RecordsSorted As New List(Of EventLog)
    Dim EventsDataSet As New DataSet


    ''' <summary>
    ''' Private events can be handled only inside this class and are raised with RaiseEvent; the
    ''' handler receives the QueueID string as given.
    ''' </summary>
    Private Event ComPortDataReceived_OG0201(ByVal QueueID As String) ' AS_MultiControls.DataReceived
    Private Event CustomError_OG0201(ByVal ErrorReturned As Integer) 'AS_MultiControls.CustomError





    ''' <summary>
    ''' Both start at 0.
    ''' </summary>
    Dim EventIndexPointer As Integer = 0
    Dim maxRecordNum As Integer = 0

    'These Integers Show which part of the code called the multicontol event
    Dim DK411_Counters As New Counters

    Public clickmouse As String = ""
    Public x_mousedown As Single = 0
    Public y_mousedown As Single = 0
    ''' <summary>
    ''' The declared bound is 8192, so there are 8193 UInt16 elements (0 to 8192), one more than the
    ''' 8192-byte latch buffer.
    ''' </summary>
    Dim equal_number(8192) As UInt16
    ''' <summary>
    ''' Eight labels, indexes 0 to 7; for example, index 4 gives "Power On". An index of 8 or more
    ''' throws IndexOutOfRangeException.
    ''' </summary>
    Public Str411_EventCode() As String = {"Alarm", "Input Alarm", "Warning", "Periodic", "Power On", "Programming Entry", "Output Change", "Input Change"}
    ''' <summary>
    ''' 32 entries, 16 named alarms followed by 16 reserved ones, so a 32-bit flag word has one
    ''' label per bit when the bit number is used as the index. For example, bit 10 gives "High
    ''' Current Alarm".
    ''' </summary>
    Public str411_Alarms() As String = {"High Voltage Alarm", "Low Voltage Alarm", "High Frequency Alarm", "Low Frequency Alarm", "Hi Active Power Alarm",
                                            "Lo Active Power Alarm", "Reactive Capacitive A", "Reactive Inductive Al", "Cos Capacitive Alarm", "Cos Inductive Alarm",
                                            "High Current Alarm", "High THDV Alarm", "High THDI Alarm", "Voltage Unbalance Alarm", "Current Unbalance Alarm", "Phase Sequence Alarm",
                                            "Rsrvd Alarm 01", "Rsrvd Alarm 02", "Rsrvd Alarm 03", "Rsrvd Alarm 04", "Rsrvd Alarm 05", "Rsrvd Alarm 06", "Rsrvd Alarm 07", "Rsrvd Alarm 08", "Rsrvd Alarm 09",
                                        "Rsrvd Alarm 10", "Rsrvd Alarm 11", "Rsrvd Alarm 12", "Rsrvd Alarm 13", "Rsrvd Alarm 14", "Rsrvd Alarm 15", "Rsrvd Alarm 16"}

    ''' <summary>
    ''' Also 32 entries, 16 named and 16 reserved, written with explicit " _" line continuation
    ''' where the other arrays use implicit continuation. Both forms compile the same.
    ''' </summary>
    Public strDPR400_Alarms() As String = {"Phase Over Current", "Neq. Seq. OverCurrent", "Broken Conductor", "Earth Fault", "Directional Earth Fault", _
                                           "Sensitive Earth Fault", "Res. Voltage", "High Voltage", "Low Voltage", "NS Voltage", "Breaker Fail", "ThrF Alarm", "Protect2", _
                                           "Protect3", "Protect4", "Protect5", "Rsrvd Alarm 01", "Rsrvd Alarm 02", "Rsrvd Alarm 03", "Rsrvd Alarm 04", "Rsrvd Alarm 05", _
                                           "Rsrvd Alarm 06", "Rsrvd Alarm 07", "Rsrvd Alarm 08", "Rsrvd Alarm 09", "Rsrvd Alarm 10", "Rsrvd Alarm 11", "Rsrvd Alarm 12", _
                                           "Rsrvd Alarm 13", "Rsrvd Alarm 14", "Rsrvd Alarm 15", "Rsrvd Alarm 16"}


    ''' <summary>
    ''' 32 trip labels (10 + 10 + 10 + 2 across the lines); index 0 is "I &gt;" and index 31 is
    ''' "CBFail Relay". Entries 26 to 28 are all "Rsrvd", so a name lookup cannot tell them apart.
    ''' </summary>
    Public strDPR400_Trips() As String = {"I >", "I >>", "I >>>", "I >>>>", "I' >", "I' >>", "IN >", "IN >>", "I2/I1", "Idef >", _
                                          "Isef >", "Isef >>", "VN >", "VN >>", "T >", "V <", "V <<", "V >", "V >>", "VN' >", _
                                          "I1", "F <", "F <<", "F >", "F >>", "Inp <", "Rsrvd", "Rsrvd", "Rsrvd", "CBFail 1", _
                                          "CBFail 2", "CBFail Relay"}



    ''' <summary>
    ''' 32 entries laid out like str411_Alarms, so the same index gives the matching warning. For
    ''' example, index 0 gives "High Voltage Warning".
    ''' </summary>
    Public str411_Warnings() As String = {"High Voltage Warning", "Low Voltage Warning", "High Frequency Warning", "Low Frequency Warning", "Hi Active Power Warning",
                                          "Lo Active Power Warning", "Reactive Capacitive A", "Reactive Inductive Al", "Cos Capacitive Warning", "Cos Inductive Warning",
                                          "High Current Warning", "High THDV Warning", "High THDI Warning", "Voltage Unbalance Warning", "Current Unbalance Warning", "Phase Sequence Warning",
                                          "Rsrvd Warning 01", "Rsrvd Warning 02", "Rsrvd Warning 03", "Rsrvd Warning 04", "Rsrvd Warning 05", "Rsrvd Warning 06", "Rsrvd Warning 07", "Rsrvd Warning 08", "Rsrvd Warning 09",
                                        "Rsrvd Warning 10", "Rsrvd Warning 11", "Rsrvd Warning 12", "Rsrvd Warning 13", "Rsrvd Warning 14", "Rsrvd Warning 15", "Rsrvd Warning 16"}
    ''' <summary>
    ''' 16 labels, indexes 0 to 15; for example, index 15 gives "User Input Alarm 16".
    ''' </summary>
    Public str411_InputAlarms() As String = {"User Input Alarm 1", "User Input Alarm 2", "User Input Alarm 3", "User Input Alarm 4", "User Input Alarm 5", "User Input Alarm 6", "User Input Alarm 7", "User Input Alarm 8",
                                             "User Input Alarm 9", "User Input Alarm 10", "User Input Alarm 11", "User Input Alarm 12", "User Input Alarm 13", "User Input Alarm 14", "User Input Alarm 15", "User Input Alarm 16"}


    Public str411_OutputAlarms() As String = {"User Output Alarm 1", "User Output Alarm 2", "User Output Alarm 3", "User Output Alarm 4", "User Output Alarm 5", "User Output Alarm 6", "User Output Alarm 7", "User Output Alarm 8"}
    Public str411_ProgrammingLevel() As String = {"Level 1 Password", "Level 2 Password", "Level 3 Password"}


    'Tree View control menu data
    Public arrMatrixInputs() As String = {"INPUT01", "INPUT02", "INPUT03", "INPUT04", _
                           "INPUT05", "INPUT06", "INPUT07", "INPUT08", _
                           "INPUT09", "INPUT10", "INPUT11", "INPUT12", _
                           "INPUT13", "INPUT14", "INPUT15", "INPUT16", _
                           "INPUT17", "INPUT18", "INPUT19", "INPUT20", _
                           "INPUT21", "INPUT22", "INPUT23", "INPUT24", _
                           "INPUT25", "INPUT26", "INPUT27", "INPUT28", _
                           "INPUT29", "INPUT30", "INPUT31", "INPUT32", _
                           "I>    t", "I>>   t", "I>>>  t", "I>>>> t", _
                           "I'>   t", "I'>>  t", "IN>   t", "IN>>  t", _
                           "I2/I1 t", "Idef> t", "Isef> t", "Isef>>t", _
                           "VN>   t", "VN>>  t", "T>    t", "V<    t", _
                           "V<<   t", "V>    t", "V>>   t", "VN'>  t", _
                           "I1    t", "F<    t", "F<<   t", "F>    t", _
                           "F>>   t", "INPUT t", "In  088", "CB Open", _
                           "CB Cls", "CBFail1", "CBFail2", "CB Rly ", _
                           "I>    s", "I>>   s", "I>>>  s", "I>>>> s", _
                           "I'>   s", "I'>>  s", "IN>   s", "IN>>  s", _
                           "I2/I1 s", "Idef> s", "Isef> s", "Isef>>s", _
                           "VN>   s", "VN>>  s", "T>    s", "V<    s", _
                           "V<<   s", "V>    s", "V>>   s", "VN'>  s", _
                           "I1    s", "F<    s", "F<<   s", "F>    s", _
                           "F>>   s", "INPUT s", "In  096", "In  097", _
                           "In  098", "ReClose", "SUCCES ", "CLP    ", _
                           "WD Rly ", "Rly2Err", "Rly3Err", "BTN - O", _
                           "BTN - I", "In  101", "In  102", "In  103", _
                           "In  104", "In  105", "In  106", "In  107", _
                           "In  108", "In  109", "In  110", "In  111", _
                           "In  112", "In  113", "In  114", "In  115", _
                           "In  116", "In  117", "In  118", "In  119", _
                           "In  120", "In  121", "In  122", "In  123", _
                           "In  124", "In  125", "In  126", "In  127"}

    ''' <summary>
    ''' 40 labels: 16 "R", 16 "L", then 8 more. "L2" appears both at index 17 and at index 36, so
    ''' IndexOf("L2") returns 17.
    ''' </summary>
    Public arrMatrixOutputs() As String = {"R1", "R2", "R3", "R4", "R5", "R6", "R7", "R8", "R9", "R10", "R11", "R12", "R13", "R14", "R15", "R16", _
                                             "L1", "L2", "L3", "L4", "L5", "L6", "L7", "L8", "L9", "L10", "L11", "L12", _
                                             "L13", "L14", "L15", "L16", "ML", "MG", "MC", "MO", "L2", "O0", "I1", "VC"}

    ''' <summary>
    ''' 46 measurement names; with the 8 columns below, the measurement grid is 46 rows by 8
    ''' columns.
    ''' </summary>
    Public arrIEC104MeasurementRows() As String = {"V_R_rms", "V_S_rms", "V_T_rms", "V_RS_rms", "V_ST_rms", "V_TR_rms", "I_R_rms", "I_S_rms", "I_T_rms", "I_N_rms", "I_Ns_rms", "I_Rs_rms", "I_Ss_rms", "I_Ts_rms", "P_R", "P_S", "P_T", "P_Tot", "Q_R", "Q_S", "Q_T", "Q_Tot", _
                                       "S_R", "S_S", "S_T", "S_Tot", "CosR", "CosS", "CosT", "CosTot", "Freq", "Temp", "Vavr_rms", "Uavr_rms", "Iavr_rms", "TanR", "TanS", "TanT", "TanTot", "V_2_rms", "I_2_rms", "T_32Q_rms", "V_1_rms", "I_1_rms", "V_0_rms", "I_0_rms"}

    Public arrIEC104MeasurementCols() As String = {"IOA2", "IOA1", "HALM", "LALM", "MUL", "GI", "PER", "SPON"}

    ''' <summary>
    ''' Together with arrIEC104ExtraCols, this makes a 2-by-4 grid.
    ''' </summary>
    Public arrIEC104ExtraRows() As String = {"A.P.Gr", "CB Pos"}
    Public arrIEC104ExtraCols() As String = {"IOA2", "IOA1", "GI", "SPON"}

    ''' <summary>
    ''' Together with arrIEC104CommandCols, this makes a 4-by-3 grid.
    ''' </summary>
    Public arrIEC104CommandRows() As String = {"Clr Alms", "Ch A.P.Gr", "Ch CB Pos", "Res Dev"}
    Public arrIEC104CommandCols() As String = {"IOA2", "IOA1", "SBO"}

    ''' <summary>
    ''' 140 rows: the same 128 labels as arrMatrixInputs except "TripRly" at index 63 in place of
    ''' "CB Rly ", then 12 "RELAYnn" rows.
    ''' </summary>
    Public arrIEC104ProtectionRows() As String = {"INPUT01", "INPUT02", "INPUT03", "INPUT04", _
                           "INPUT05", "INPUT06", "INPUT07", "INPUT08", _
                           "INPUT09", "INPUT10", "INPUT11", "INPUT12", _
                           "INPUT13", "INPUT14", "INPUT15", "INPUT16", _
                           "INPUT17", "INPUT18", "INPUT19", "INPUT20", _
                           "INPUT21", "INPUT22", "INPUT23", "INPUT24", _
                           "INPUT25", "INPUT26", "INPUT27", "INPUT28", _
                           "INPUT29", "INPUT30", "INPUT31", "INPUT32", _
                           "I>    t", "I>>   t", "I>>>  t", "I>>>> t", _
                           "I'>   t", "I'>>  t", "IN>   t", "IN>>  t", _
                           "I2/I1 t", "Idef> t", "Isef> t", "Isef>>t", _
                           "VN>   t", "VN>>  t", "T>    t", "V<    t", _
                           "V<<   t", "V>    t", "V>>   t", "VN'>  t", _
                           "I1    t", "F<    t", "F<<   t", "F>    t", _
                           "F>>   t", "INPUT t", "In  088", "CB Open", _
                           "CB Cls", "CBFail1", "CBFail2", "TripRly", _
                           "I>    s", "I>>   s", "I>>>  s", "I>>>> s", _
                           "I'>   s", "I'>>  s", "IN>   s", "IN>>  s", _
                           "I2/I1 s", "Idef> s", "Isef> s", "Isef>>s", _
                           "VN>   s", "VN>>  s", "T>    s", "V<    s", _
                           "V<<   s", "V>    s", "V>>   s", "VN'>  s", _
                           "I1    s", "F<    s", "F<<   s", "F>    s", _
                           "F>>   s", "INPUT s", "In  096", "In  097", _
                           "In  098", "ReClose", "SUCCES ", "CLP    ", _
                           "WD Rly ", "Rly2Err", "Rly3Err", "BTN - O", _
                           "BTN - I", "In  101", "In  102", "In  103", _
                           "In  104", "In  105", "In  106", "In  107", _
                           "In  108", "In  109", "In  110", "In  111", _
                           "In  112", "In  113", "In  114", "In  115", _
                           "In  116", "In  117", "In  118", "In  119", _
                           "In  120", "In  121", "In  122", "In  123", _
                           "In  124", "In  125", "In  126", "In  127", _
                           "RELAY01", "RELAY02", "RELAY03", "RELAY04", _
                           "RELAY05", "RELAY06", "RELAY07", "RELAY08", _
                           "RELAY09", "RELAY10", "RELAY11", "RELAY12"}

    Public arrIEC104ProtectionCols() As String = {"IOA2", "IOA1", "GI", "SPON"}

    ''' <summary>
    ''' Same column count and order as arrIEC104ProtectionCols, with FUN and INF in place of IOA2
    ''' and IOA1, so code that fills columns by index can serve both protocols.
    ''' </summary>
    Public arrIEC103ProtectionCols() As String = {"FUN", "INF", "GI", "SPON"}
    Public arrIEC103CommandCols() As String = {"FUN", "INF"}


    ''' <summary>
    ''' Six command rows against four for IEC 104, because the group change is split into three
    ''' separate rows here.
    ''' </summary>
    Public arrIEC103CommandRows() As String = {"Clr Alms", "Ch A.P.Gr1", "Ch A.P.Gr2", "Ch A.P.Gr3", "Ch CB Pos", "Res Dev"}

    Public strDeviceInfo As String

    Public DK411_Measurments As New Calculations


    Dim EvntSvFileTitle As String = "Events Save To File"

    ''' <summary>
    ''' Maps a text key to an integer. The default comparer is case-sensitive, so "dt" is not found,
    ''' and reading a missing key with the indexer throws KeyNotFoundException. Five keys share
    ''' &amp;HE52F and five share &amp;HE74F, so the value alone does not tell which key produced
    ''' it.
    ''' </summary>
    Dim txtHexDict As New Dictionary(Of String, Integer) From {
        {"Disable", 3}, {"DT", &HE41F}, {"IEC S", &HE52F}, {"IEC V", &HE52F}, {"IEC E", &HE52F},
        {"UK LT", &HE52F}, {"UK RC", &HE52F}, {"RI", &HE48F}, {"IEEE M", &HE74F},
        {"IEEE V", &HE74F}, {"IEEE E", &HE74F}, {"US", &HE74F}, {"US ST", &HE74F},
        {"IDG", &HFC0F}
    }

    ''' <summary>
    ''' The instance is built by a field initializer, so it exists before InitializeComponent runs.
    ''' </summary>
    Dim passForm As New PassFrm
    ''' <summary>
    ''' Both flags start True and are Public, so other code can turn them off.
    ''' </summary>
    Public PassPrtctEnbl As Boolean = True
    Public CnfgModeEnable As Boolean = True

    ''' <summary>
    ''' The order matters: the designer controls must exist before the setup methods that follow run
    ''' against the form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Called right after InitializeComponent and before the matrix table and IEC 104 control
        ' setup, so those two steps run after it.
        WorkOffLineBuffOp()
        getMatrixEnableDisableTable()
        createIEC104Controls()
    End Sub

    ''' <summary>
    ''' Declared on the form itself with the TabControlEventHandler signature. Form has no event of
    ''' this name, so it hides nothing, and it fires only when this class raises it with RaiseEvent.
    ''' </summary>
    Public Event SelectedIndexChanged As System.Windows.Forms.TabControlEventHandler
End Class
End Namespace
