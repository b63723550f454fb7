Imports System.IO


Namespace D9001D
Partial Public Class frmGlobalMain_440
    Inherits System.Windows.Forms.Form

    '###########################---DK411 COM Variables---###########################
    Dim DK411_ConfigBuffer(4095) As Byte
    ''' <summary>
    ''' A second 4096-byte array of the same shape. Each Dim allocates its own array, so writing
    ''' into one buffer never alters the other, and both can hold different contents at the same
    ''' time.
    ''' </summary>
    Dim DK411_ConfigBufferNoneConverted(4095) As Byte
    ''' <summary>
    ''' Starts empty. The list holds references to controls, not copies, so a control added here is
    ''' the same object that is shown on the form, and changing it through the list changes the
    ''' form.
    ''' </summary>
    Dim ParameterControlsList As New List(Of Control)
    ''' <summary>
    ''' Starts False, so a newly created form has no outstanding request.
    ''' </summary>
    Dim RequestPending As Boolean = False
    ''' <summary>
    ''' Starts False. As an instance field it is independent per form, so setting it on one form
    ''' instance has no effect on another.
    ''' </summary>
    Dim bool_ScadaDataCancel As Boolean = False

    ''' <summary>
    ''' Starts False, as do the three flags that follow, so a new form begins with scanning off,
    ''' writing not allowed and no data or finished read sequence recorded.
    ''' </summary>
    Dim ScanModeActive As Boolean = False
    ''' <summary>
    ''' Stays False until some code sets it, so any check against it refuses writes on a freshly
    ''' created form.
    ''' </summary>
    Dim DeviceIsWriteable As Boolean = False
    ''' <summary>
    ''' Starts False on each new form.
    ''' </summary>
    Dim FirstTimeDataReady As Boolean = False
    ''' <summary>
    ''' Starts False for every new form instance.
    ''' </summary>
    Dim ReadSequenceSuccesfullyDone As Boolean = False 'en son okunan verileri listeye atmak tespit etmek.
    ''' <summary>
    ''' The starting value 0 is outside the 1 to 3 codes listed beside it, so a freshly created form
    ''' has no last request type recorded. A test for any of the three codes fails until one is
    ''' assigned.
    ''' </summary>
    Dim RequestType As Integer = 0 'Yapılan son request sorgusu.(1-Metering, 2-Status, 3-Configuration)

    ''' <summary>
    ''' Created with no tables. Indexing Tables by position before any table is added throws, while
    ''' looking up a missing table by name returns Nothing.
    ''' </summary>
    Private DT_Config As New DataSet()
    ''' <summary>
    ''' Starts as an empty list of TabControl references, so walking it before anything is added
    ''' does nothing.
    ''' </summary>
    Dim MainForm_ConfigurationTabs As New List(Of TabControl)

    ''' <summary>
    ''' Constructed without an interval or Tick handler in this declaration, so it does nothing
    ''' until other code configures and starts it.
    ''' </summary>
    Dim DelayTimer As New Timer                 'Operation Delay
    ''' <summary>
    ''' Starts at 0. It is a separate field from DelayTimer, so stopping or restarting the timer
    ''' does not reset this count; that has to be done explicitly.
    ''' </summary>
    Dim DelayCount As Integer = 0             'Sayaç.

    ''' <summary>
    ''' A second Timer object, separate from DelayTimer, so starting, stopping or changing the
    ''' interval of one leaves the other as it is.
    ''' </summary>
    Dim PollingTimer As New Timer               'Sürekli polling için
    ''' <summary>
    ''' Starts at 0 on a new form.
    ''' </summary>
    Dim PollCnt As Integer = 0              'Servis her alım aldığım yeni değer atanıyor.(=!0)
    ''' <summary>
    ''' Starts False, so no cancel is pending at creation.
    ''' </summary>
    Dim PollCancel As Boolean = False       'Polling iptali için boolean.
    ''' <summary>
    ''' Starts False, so a new form begins with no polling in progress.
    ''' </summary>
    Dim PollStatus As Boolean = False       'Polling işlemi Yapılıopyapılmadığını gösterir.

    ''' <summary>
    ''' Starts with no JobToDo entries. List(Of T) keeps insertion order, so walking it by index
    ''' returns jobs in the order they were added.
    ''' </summary>
    Private JobList As New List(Of JobToDo)
    ''' <summary>
    ''' Starts at 0 on a new form.
    ''' </summary>
    Private JobRequest As Integer = 0
    ''' <summary>
    ''' Starts False; this flag and ParameterRead below are independent of each other.
    ''' </summary>
    Dim ScadaReadActive As Boolean = False
    ''' <summary>
    ''' Starts False on a new form.
    ''' </summary>
    Dim ParameterRead As Boolean = False


    ''' <summary>
    ''' Starts False, so harmonics reading is off on a new form.
    ''' </summary>
    Dim HarmonicsReadEnable As Boolean = False
    ''' <summary>
    ''' New Boolean(0 To 10) gives 11 elements at indices 0 through 10, all False. Index 11 or
    ''' higher throws IndexOutOfRangeException.
    ''' </summary>
    Dim HarmonicScopeChannles() As Boolean = New Boolean(0 To 10) {}
    ''' <summary>
    ''' The same 11-element shape as HarmonicScopeChannles but an independent array, so the scope
    ''' and THD switches for a channel can be set separately.
    ''' </summary>
    Dim HarmonicTHDChannels() As Boolean = New Boolean(0 To 10) {}

    ''' <summary>
    ''' Starts at 1, not 0, as does ScopeScaleValue below.
    ''' </summary>
    Dim THDScaleValue As Integer = 1
    ''' <summary>
    ''' Independent of THDScaleValue, so the two scales can differ.
    ''' </summary>
    Dim ScopeScaleValue As Integer = 1

    ''' <summary>
    ''' Starts at 0, as do CurrTrfRatio and ActRatio below. VB's integer division with \ or Mod by 0
    ''' raises DivideByZeroException, while / by 0 returns an infinite or NaN Double instead.
    ''' </summary>
    Dim VoltTrfRatio As Integer = 0
    ''' <summary>
    ''' Starts at 0 and is separate from VoltTrfRatio, so each ratio has to be set on its own.
    ''' </summary>
    Dim CurrTrfRatio As Integer = 0
    ''' <summary>
    ''' Starts at 0 on a new form.
    ''' </summary>
    Dim ActRatio As Integer = 0
    ''' <summary>
    ''' Declared as Integer rather than Boolean and starts at 0. If it is used in a Boolean test, VB
    ''' converts any non-zero value to True, so 0 is the only value that reads as False.
    ''' </summary>
    Dim UseFahrenheit As Integer = 0


    ''' <summary>
    ''' Starts empty; EventLog here is whatever type of that name is in scope for this namespace.
    ''' </summary>
    Dim Records As New List(Of EventLog)
    ''' <summary>
    ''' A second, separate list that starts empty and shares no storage with Records. Sorting or
    ''' clearing one leaves the other unchanged, though both can hold references to the same
    ''' EventLog objects.
    ''' </summary>
    Dim RecordsSorted As New List(Of EventLog)
    ''' <summary>
    ''' Created with no tables, with the same empty-DataSet behaviour as DT_Config.
    ''' </summary>
    Dim EventsDataSet As New DataSet
    ''' <summary>
    ''' Starts at 0, the first index of a zero-based list. On an empty list, reading the item at
    ''' that index throws ArgumentOutOfRangeException.
    ''' </summary>
    Dim EventIndexPointer As Integer = 0


    ''' <summary>
    ''' A single Counters instance created with the form and kept for its lifetime.
    ''' </summary>
    Dim DK411_Counters As New Counters

    ' Kullanılabilir Geri Sayaç (Counter)Fonksiyon Listesinin Tanımlanması
    Dim str411_InputFunctions() As String = {"User Functions 1", _
                                   "User Functions 2", _
                                   "User Functions 3", _
                                   "User Functions 4", _
                                   "User Functions 5", _
                                   "User Functions 6", _
                                   "User Functions 7", _
                                   "User Functions 8", _
                                   "Reset Input Counter 1", _
                                   "Incrmnt Input Countr1", _
                                   "Reset Input Counter 2", _
                                   "Incrmnt Input Countr2", _
                                   "Switch Counter", _
                                   "Alarm Mute", _
                                   "High Temp. Switch", _
                                   "Panel Lock"}

    ''' <summary>
    ''' Holds 46 labels at indices 0 to 45. The input-function table declared just above holds 16,
    ''' at indices 0 to 15.
    ''' </summary>
    Dim str411_OutputFunctions() As String = {"Horn", _
                                    "Flashing Relay", _
                                    "Phase Order Fail", _
                                    "Voltage Fail", _
                                    "Voltage Ok", _
                                    "Internal Alarm", _
                                    "Input Alarm", _
                                    "Warning", _
                                    "Internal & Input Alarm", _
                                    "kWh Tick", _
                                    "kVArh Tick", _
                                    "Low Voltage Alarm", _
                                    "High Voltage Alarm", _
                                    "Low Frequency Alarm", _
                                    "High Frequency Alarm", _
                                    "Frequency Alarm", _
                                    "Low Active Power", _
                                    "High Active Power", _
                                    "Active Power Alarm", _
                                    "Cap. Reactive", _
                                    "Ind. Reactive", _
                                    "Reactive Power Alarm", _
                                    "Cap. Cos Alarm", _
                                    "Ind. Cos Alarm", _
                                    "Cos Alarm", _
                                    "High Current Alarm", _
                                    "THDV Alarm", _
                                    "THDI Alarm", _
                                    "THD Alarm", _
                                    "Voltage Unbalance", _
                                    "Current Unbalance", _
                                    "Unbalance Alarm", _
                                    "User Input Alarm 1", _
                                    "User Input Alarm 2", _
                                    "User Input Alarm 3", _
                                    "User Input Alarm 4", _
                                    "User Input Alarm 5", _
                                    "User Input Alarm 6", _
                                    "User Input Alarm 7", _
                                    "User Input Alarm 8", _
                                    "Button 1 Simulation", _
                                    "Button 2 Simulation", _
                                    "Button 3 Simulation", _
                                    "Button 4 Simulation", _
                                    "Input 1 Simulation", _
                                    "Input 2 Simulation"}

    ''' <summary>
    ''' Eight entries at indices 0 to 7. "Warning" and "Periodic" share one source line but are
    ''' separate elements at indices 2 and 3.
    ''' </summary>
    Dim Str411_EventCode() As String = {"Alarm", _
                                        "Input Alarm", _
                                        "Warning", "Periodic", _
                                        "Power On", _
                                        "Programming Entry", _
                                        "Output Change", _
                                        "Input Change"}

    ''' <summary>
    ''' Holds 32 entries. Indices 0 to 15 name specific alarms, and 16 to 31 are numbered reserved
    ''' placeholders.
    ''' </summary>
    Dim str411_Alarms() As String = {"High Voltage Alarm", _
                                     "Low Voltage Alarm", _
                                     "High Frequency Alarm", _
                                     "Low Frequency Alarm", _
                                     "Hi Active Power Alarm", _
                                     "Lo Active Power Alarm", _
                                     "Reactive Capacitive A", _
                                     "Reactive Inductive Al", _
                                     "Cos Capacitive Alarm", _
                                     "Cos Inductive Alarm", _
                                     "High Current Alarm", _
                                     "High THDV Alarm", _
                                     "High THDI Alarm", _
                                     "Voltage Unbalance Alarm", _
                                     "Current Unbalance Alarm", _
                                     "Phase Sequence Alarm", _
                                     "Rsrvd Alarm 01", _
                                     "Rsrvd Alarm 02", _
                                     "Rsrvd Alarm 03", _
                                     "Rsrvd Alarm 04", _
                                     "Rsrvd Alarm 05", _
                                     "Rsrvd Alarm 06", _
                                     "Rsrvd Alarm 07", _
                                     "Rsrvd Alarm 08", _
                                     "Rsrvd Alarm 09", _
                                     "Rsrvd Alarm 10", _
                                     "Rsrvd Alarm 11", _
                                     "Rsrvd Alarm 12", _
                                     "Rsrvd Alarm 13", _
                                     "Rsrvd Alarm 14", _
                                     "Rsrvd Alarm 15", _
                                     "Rsrvd Alarm 16"}
    ''' <summary>
    ''' Matches str411_Alarms position for position: 32 entries, 16 named and 16 reserved. Indices 6
    ''' and 7 hold exactly the same text as in the alarm table, so those two labels alone cannot
    ''' tell an alarm from a warning.
    ''' </summary>
    Dim str411_Warnings() As String = {"High Voltage Warning", _
                                       "Low Voltage Warning", _
                                       "High Frequency Warning", _
                                       "Low Frequency Warning", _
                                       "Hi Active Power Warning", _
                                       "Lo Active Power Warning", _
                                       "Reactive Capacitive A", _
                                       "Reactive Inductive Al", _
                                       "Cos Capacitive Warning", _
                                       "Cos Inductive Warning", _
                                       "High Current Warning", _
                                       "High THDV Warning", _
                                       "High THDI Warning", _
                                       "Voltage Unbalance Warning", _
                                       "Current Unbalance Warning", _
                                       "Phase Sequence Warning", _
                                       "Rsrvd Warning 01", _
                                       "Rsrvd Warning 02", _
                                       "Rsrvd Warning 03", _
                                       "Rsrvd Warning 04", _
                                       "Rsrvd Warning 05", _
                                       "Rsrvd Warning 06", _
                                       "Rsrvd Warning 07", _
                                       "Rsrvd Warning 08", _
                                       "Rsrvd Warning 09", _
                                       "Rsrvd Warning 10", _
                                       "Rsrvd Warning 11", _
                                       "Rsrvd Warning 12", _
                                       "Rsrvd Warning 13", _
                                       "Rsrvd Warning 14", _
                                       "Rsrvd Warning 15", _
                                       "Rsrvd Warning 16"}

    ''' <summary>
    ''' Eight labels at indices 0 to 7. The same eight strings also appear at indices 32 to 39 of
    ''' str411_OutputFunctions as separate entries, so editing one table does not change the other.
    ''' </summary>
    Dim str411_InputAlarms() As String = {"User Input Alarm 1", _
                                          "User Input Alarm 2", _
                                          "User Input Alarm 3", _
                                          "User Input Alarm 4", _
                                          "User Input Alarm 5", _
                                          "User Input Alarm 6", _
                                          "User Input Alarm 7", _
                                          "User Input Alarm 8"}

    ''' <summary>
    ''' Eight labels at indices 0 to 7, matching str411_InputAlarms in count and numbering.
    ''' </summary>
    Dim str411_OutputAlarms() As String = {"User Output Alarm 1", _
                                           "User Output Alarm 2", _
                                           "User Output Alarm 3", _
                                           "User Output Alarm 4", _
                                           "User Output Alarm 5", _
                                           "User Output Alarm 6", _
                                           "User Output Alarm 7", _
                                           "User Output Alarm 8"}

    ''' <summary>
    ''' Three entries at indices 0 to 2, ordered from Level 1 to Level 3, so a zero-based index is
    ''' one less than the level number.
    ''' </summary>
    Dim str411_ProgrammingLevel() As String = {"Level 1 Password", _
                                               "Level 2 Password", _
                                               "Level 3 Password"}


    ''' <summary>
    ''' A single Calculations instance, created with the other field initializers before the
    ''' constructor body runs.
    ''' </summary>
    Dim DK411_Measurments As New Calculations

    '###########################---End DK411 COM Variables---###########################

    '###########################---Common Values---###########################
    ''' <summary>
    ''' Varsayılan dosya adı.
    ''' </summary>
    Dim EvntSvFileTitle As String = "Events Save To File"
    ''' <summary>
    ''' Gözüken fider sayısını tutmak için kullanılır.
    ''' </summary>
    Dim activeFiderCount As Integer = 4

    ''' <summary>
    ''' Harmonik Grafiklerinin (12 adet) tutuldugu listedir..
    ''' </summary>
    Dim lstHarmonics As New List(Of DK_MultiControls.DK_HRM_440)


    ''' <summary>
    ''' Akım değerlerini okuması gereken sekmede güncel çarpma katsayısını tespit etmek için kullanılır.
    ''' </summary>
    Dim CurrentTrfRatioMul As Double = 0

    ''' <summary>
    ''' İlk okuma yapıldı mı bilgisini tutmaktadır.
    ''' True olduğunda kesin ilk okuma yapılmıştır.
    ''' </summary>
    Dim FirstReadStts As Boolean = True

    ''' <summary>
    ''' Akım değerlerini okurken bir önceki adımdaki katsayıyı tutmak için kullanılır.
    ''' </summary>
    Dim CurrenTrfRaioMulLast As Double = 0

    '###########################---End Common Values---###########################

    Dim str440_Alarms() As String = {"ANA BARA L1 YÜKSEK GERİLİM ALARMI   ", _
                                   "ANA BARA L2 YÜKSEK GERİLİM ALARMI   ", _
                                   "ANA BARA L3 YÜKSEK GERİLİM ALARMI   ", _
                                   "ANA BARA NÖTR YÜKSEK GERİLİM ALARMI ", _
                                   "ANA BARA L1 DÜŞÜK GERİLİM ALARMI    ", _
                                   "ANA BARA L2 DÜŞÜK GERİLİM ALARMI    ", _
                                   "ANA BARA L3 DÜŞÜK GERİLİM ALARMI    ", _
                                   "ANA BARA L1 YÜKSEK AKIM ALARMI      ", _
                                   "ANA BARA L2 YÜKSEK AKIM ALARMI      ", _
                                   "ANA BARA L3 YÜKSEK AKIM ALARMI      ", _
                                   "ANA BARA NÖTR YÜKSEK AKIM ALARMI    ", _
                                   "FİDER 1 L1 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 1 L2 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 1 L3 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 2 L1 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 2 L2 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 2 L3 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 3 L1 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 3 L2 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 3 L3 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 4 L1 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 4 L2 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 4 L3 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 5 L1 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 5 L2 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 5 L3 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 6 L1 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 6 L2 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 6 L3 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 7 L1 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 7 L2 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 7 L3 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 8 L1 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 8 L2 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 8 L3 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 9 L1 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 9 L2 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 9 L3 YÜKSEK AKIM ALARMI       ", _
                                   "FİDER 10 L1 YÜKSEK AKIM ALARMI      ", _
                                   "FİDER 10 L2 YÜKSEK AKIM ALARMI      ", _
                                   "FİDER 10 L3 YÜKSEK AKIM ALARMI      ", _
                                   "FİDER 11 L1 YÜKSEK AKIM ALARMI      ", _
                                   "FİDER 11 L2 YÜKSEK AKIM ALARMI      ", _
                                   "FİDER 11 L3 YÜKSEK AKIM ALARMI      ", _
                                   "FİDER 12 L1 YÜKSEK AKIM ALARMI      ", _
                                   "FİDER 12 L2 YÜKSEK AKIM ALARMI      ", _
                                   "FİDER 12 L3 YÜKSEK AKIM ALARMI      ", _
                                   "ANA BARA L1 DÜŞÜK AKIM ALARMI       ", _
                                   "ANA BARA L2 DÜŞÜK AKIM ALARMI       ", _
                                   "ANA BARA L3 DÜŞÜK AKIM ALARMI       ", _
                                   "FİDER 1 L1 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 1 L2 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 1 L3 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 2 L1 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 2 L2 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 2 L3 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 3 L1 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 3 L2 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 3 L3 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 4 L1 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 4 L2 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 4 L3 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 5 L1 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 5 L2 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 5 L3 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 6 L1 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 6 L2 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 6 L3 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 7 L1 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 7 L2 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 7 L3 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 8 L1 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 8 L2 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 8 L3 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 9 L1 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 9 L2 DÜŞÜK AKIM ALARMI         ", _
                                   "FİDER 9 L3 DÜŞÜK AKIM ALARMI         ", _
                                   "FİDER 10 L1 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 10 L2 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 10 L3 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 11 L1 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 11 L2 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 11 L3 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 12 L1 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 12 L2 DÜŞÜK AKIM ALARMI        ", _
                                   "FİDER 12 L3 DÜŞÜK AKIM ALARMI        ", _
                                   "ANA BARA YÜKSEK FREKANS ALARMI       ", _
                                   "ANA BARA DÜŞÜK FREKANS ALARMI        ", _
                                   "ANA BARA L1 YÜKSEK GÜÇ FAKTÖRÜ ALARMI", _
                                   "ANA BARA L2 YÜKSEK GÜÇ FAKTÖRÜ ALARMI", _
                                   "ANA BARA L3 YÜKSEK GÜÇ FAKTÖRÜ ALARMI", _
                                   "FİDER 1 L1 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 1 L2 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 1 L3 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 2 L1 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 2 L2 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 2 L3 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 3 L1 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 3 L2 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 3 L3 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 4 L1 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 4 L2 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 4 L3 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 5 L1 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 5 L2 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 5 L3 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 6 L1 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 6 L2 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 6 L3 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 7 L1 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 7 L2 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 7 L3 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 8 L1 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 8 L2 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 8 L3 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 9 L1 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 9 L2 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 9 L3 YÜKSEK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 10 L1 YÜKSEK GÜÇ FAKTÖRÜ ALARMI", _
                                   "FİDER 10 L2 YÜKSEK GÜÇ FAKTÖRÜ ALARMI", _
                                   "FİDER 10 L3 YÜKSEK GÜÇ FAKTÖRÜ ALARMI", _
                                   "FİDER 11 L1 YÜKSEK GÜÇ FAKTÖRÜ ALARMI", _
                                   "FİDER 11 L2 YÜKSEK GÜÇ FAKTÖRÜ ALARMI", _
                                   "FİDER 11 L3 YÜKSEK GÜÇ FAKTÖRÜ ALARMI", _
                                   "FİDER 12 L1 YÜKSEK GÜÇ FAKTÖRÜ ALARMI", _
                                   "FİDER 12 L2 YÜKSEK GÜÇ FAKTÖRÜ ALARMI", _
                                   "FİDER 12 L3 YÜKSEK GÜÇ FAKTÖRÜ ALARMI", _
                                   "ANA BARA L1 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "ANA BARA L2 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "ANA BARA L3 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI ", _
                                   "FİDER 1 L1 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI  ", _
                                   "FİDER 1 L2 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI  ", _
                                   "FİDER 1 L3 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI  ", _
                                   "FİDER 2 L1 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI  ", _
                                   "FİDER 2 L2 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI  ", _
                                   "FİDER 2 L3 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI  ", _
                                   "FİDER 3 L1 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI  ", _
                                   "FİDER 3 L2 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI  ", _
                                   "FİDER 3 L3 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI  ", _
                                   "FİDER 4 L1 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI  ", _
                                   "FİDER 4 L2 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI  ", _
                                   "FİDER 4 L3 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI  ", _
                                   "FİDER 5 L1 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI  ", _
                                   "FİDER 5 L2 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI  ", _
                                   "FİDER 5 L3 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI  ", _
                                   "FİDER 6 L1 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI  ", _
                                   "FİDER 6 L2 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI  ", _
                                   "FİDER 6 L3 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI  ", _
                                   "FİDER 7 L1 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI  ", _
                                   "FİDER 7 L2 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI  ", _
                                   "FİDER 7 L3 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI                ", _
                                   "FİDER 8 L1 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI                ", _
                                   "FİDER 8 L2 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI                ", _
                                   "FİDER 8 L3 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI                ", _
                                   "FİDER 9 L1 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI                ", _
                                   "FİDER 9 L2 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI                ", _
                                   "FİDER 9 L3 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI                ", _
                                   "FİDER 10 L1 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI               ", _
                                   "FİDER 10 L2 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI               ", _
                                   "FİDER 10 L3 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI               ", _
                                   "FİDER 11 L1 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI               ", _
                                   "FİDER 11 L2 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI               ", _
                                   "FİDER 11 L3 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI               ", _
                                   "FİDER 12 L1 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI               ", _
                                   "FİDER 12 L2 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI               ", _
                                   "FİDER 12 L3 DÜŞÜK GÜÇ FAKTÖRÜ ALARMI               ", _
                                   "ANA BARA L1 YÜKSEK GERİLİM THB ALARMI              ", _
                                   "ANA BARA L2 YÜKSEK GERİLİM THB ALARMI              ", _
                                   "ANA BARA L3 YÜKSEK GERİLİM THB ALARMI              ", _
                                   "ANA BARA L1 YÜKSEK AKIM THB ALARMI                 ", _
                                   "ANA BARA L2 YÜKSEK AKIM THB ALARMI                 ", _
                                   "ANA BARA L3 YÜKSEK AKIM THB ALARMI                 ", _
                                   "ANA BARA FAZ SIRASI ALARMI                         ", _
                                   "FİDER 1 FAZ SIRASI ALARMI                          ", _
                                   "FİDER 2 FAZ SIRASI ALARMI                          ", _
                                   "FİDER 3 FAZ SIRASI ALARMI                          ", _
                                   "FİDER 4 FAZ SIRASI ALARMI                          ", _
                                   "FİDER 5 FAZ SIRASI ALARMI                          ", _
                                   "FİDER 6 FAZ SIRASI ALARMI                          ", _
                                   "FİDER 7 FAZ SIRASI ALARMI                          ", _
                                   "FİDER 8 FAZ SIRASI ALARMI                          ", _
                                   "FİDER 9 FAZ SIRASI ALARMI                          ", _
                                   "FİDER 10 FAZ SIRASI ALARMI                         ", _
                                   "FİDER 11 FAZ SIRASI ALARMI                         ", _
                                   "FİDER 12 FAZ SIRASI ALARMI                         ", _
                                   "ANA BARA AKIM-GERİLİM BAĞLANTI HATASI ALARMI       ", _
                                   "FİDER 1 AKIM-GERİLİM BAĞLANTI HATASI ALARMI        ", _
                                   "FİDER 2 AKIM-GERİLİM BAĞLANTI HATASI ALARMI        ", _
                                   "FİDER 3 AKIM-GERİLİM BAĞLANTI HATASI ALARMI        ", _
                                   "FİDER 4 AKIM-GERİLİM BAĞLANTI HATASI ALARMI        ", _
                                   "FİDER 5 AKIM-GERİLİM BAĞLANTI HATASI ALARMI        ", _
                                   "FİDER 6 AKIM-GERİLİM BAĞLANTI HATASI ALARMI        ", _
                                   "FİDER 7 AKIM-GERİLİM BAĞLANTI HATASI ALARMI        ", _
                                   "FİDER 8 AKIM-GERİLİM BAĞLANTI HATASI ALARMI        ", _
                                   "FİDER 9 AKIM-GERİLİM BAĞLANTI HATASI ALARMI        ", _
                                   "FİDER 10 AKIM-GERİLİM BAĞLANTI HATASI ALARMI       ", _
                                   "FİDER 11 AKIM-GERİLİM BAĞLANTI HATASI ALARMI       ", _
                                   "FİDER 12 AKIM-GERİLİM BAĞLANTI HATASI ALARMI       ", _
                                   "ANA BARA GERİLİM POLARİTE TERSLİĞİ HATASI ALARMI   ", _
                                   "FİDER 1 GERİLİM POLARİTE TERSLİĞİ HATASI ALARMI    ", _
                                   "FİDER 2 GERİLİM POLARİTE TERSLİĞİ HATASI ALARMI    ", _
                                   "FİDER 3 GERİLİM POLARİTE TERSLİĞİ HATASI ALARMI    ", _
                                   "FİDER 4 GERİLİM POLARİTE TERSLİĞİ HATASI ALARMI    ", _
                                   "FİDER 5 GERİLİM POLARİTE TERSLİĞİ HATASI ALARMI    ", _
                                   "FİDER 6 GERİLİM POLARİTE TERSLİĞİ HATASI ALARMI    ", _
                                   "FİDER 7 GERİLİM POLARİTE TERSLİĞİ HATASI ALARMI    ", _
                                   "FİDER 8 GERİLİM POLARİTE TERSLİĞİ HATASI ALARMI    ", _
                                   "FİDER 9 GERİLİM POLARİTE TERSLİĞİ HATASI ALARMI    ", _
                                   "FİDER 10 GERİLİM POLARİTE TERSLİĞİ HATASI ALARMI   ", _
                                   "FİDER 11 GERİLİM POLARİTE TERSLİĞİ HATASI ALARMI   ", _
                                   "FİDER 12 GERİLİM POLARİTE TERSLİĞİ HATASI ALARMI   ", _
                                   "ANA BARA AKIM POLARİTE TERSLİĞİ HATASI ALARMI      ", _
                                   "FİDER 1 AKIM POLARİTE TERSLİĞİ HATASI ALARMI       ", _
                                   "FİDER 2 AKIM POLARİTE TERSLİĞİ HATASI ALARMI       ", _
                                   "FİDER 3 AKIM POLARİTE TERSLİĞİ HATASI ALARMI       ", _
                                   "FİDER 4 AKIM POLARİTE TERSLİĞİ HATASI ALARMI       ", _
                                   "FİDER 5 AKIM POLARİTE TERSLİĞİ HATASI ALARMI       ", _
                                   "FİDER 6 AKIM POLARİTE TERSLİĞİ HATASI ALARMI       ", _
                                   "FİDER 7 AKIM POLARİTE TERSLİĞİ HATASI ALARMI       ", _
                                   "FİDER 8 AKIM POLARİTE TERSLİĞİ HATASI ALARMI       ", _
                                   "FİDER 9 AKIM POLARİTE TERSLİĞİ HATASI ALARMI       ", _
                                   "FİDER 10 AKIM POLARİTE TERSLİĞİ HATASI ALARMI      ", _
                                   "FİDER 11 AKIM POLARİTE TERSLİĞİ HATASI ALARMI      ", _
                                   "FİDER 12 AKIM POLARİTE TERSLİĞİ HATASI ALARMI      "}

    ''' <summary>
    ''' VB runs every field initializer above after the implicit base-class constructor call and
    ''' before this body. The buffers, lists, timers and label arrays therefore already exist when
    ''' InitializeComponent builds the designer's controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list (the Scada timer among them).
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the component container
        ' throws, so the form's own resources are still released.
        Try
            ' disposing is False when the call comes from the finalizer, and other managed objects
            ' must not be touched then. components can be Nothing when the designer created none,
            ' which is why both conditions are checked.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposes every component registered in the designer's container.
                components.Dispose()
            End If
        Finally
            ' Runs on every path, after the components are released. It disposes the form's child
            ' controls and window handle, so the form must not be used afterwards.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

End Namespace
